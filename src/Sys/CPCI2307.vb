' Exposes the native CPCI2307 library to the rest of the program as declarations, plus constants
' for its file-object modes. Callers obtain a handle from CPCI2307_CreateDevice and pass it as the
' first argument to most of the other calls, finishing with CPCI2307_ReleaseDevice.
Namespace Sys
Friend Module CPCI2307
	''' <summary>
	''' The values 0, 1 and 2 are consecutive rather than separate bits, so only one of them can be
	''' chosen. &amp;H1000 and &amp;H4000 are distinct bits that can be combined with any of them
	''' using Or without overlapping.
	''' </summary>
	Public Const CPCI2307_modeRead As Integer = &H0
	Public Const CPCI2307_modeWrite As Integer = &H1
	Public Const CPCI2307_modeReadWrite As Integer = &H2
	Public Const CPCI2307_modeCreate As Integer = &H1000
	Public Const CPCI2307_typeText As Integer = &H4000
	'CPCI2307驱动函数声明
	Declare Function CPCI2307_CreateDevice Lib "CPCI2307" (ByVal DeviceID As IntPtr) As Int32
	Declare Function CPCI2307_GetDeviceCount Lib "CPCI2307" (ByVal hDevice As IntPtr) As Int32
	Declare Function CPCI2307_ListDeviceDlg Lib "CPCI2307" (ByVal hDevice As IntPtr) As Boolean
	Declare Function CPCI2307_GetDeviceCurrentID Lib "CPCI2307" (ByVal hDevice As IntPtr) As Int32
	Declare Function CPCI2307_ReleaseDevice Lib "CPCI2307" (ByVal hDevice As IntPtr) As Boolean
	Declare Function CPCI2307_InitDeviceInt Lib "CPCI2307" (ByVal hDevice As IntPtr, ByVal hEventInt As IntPtr) As Int32
	Declare Function CPCI2307_ReleaseDeviceInt Lib "CPCI2307" (ByVal hDevice As IntPtr) As Int32
	Declare Function CPCI2307_GetDeviceIntCount Lib "CPCI2307" (ByVal hDevice As Int32, ByRef IntCount As Int32) As Int32
	''' <summary>
	''' The byte array is passed as a pointer to its first element with no length, so the caller
	''' must allocate it large enough for the native side to read from or write into.
	''' </summary>
	Declare Function CPCI2307_SetDeviceDO Lib "CPCI2307" (ByVal hDevice As IntPtr, ByVal bDOSts() As Byte) As Boolean
	Declare Function CPCI2307_GetDeviceDI Lib "CPCI2307" (ByVal hDevice As IntPtr, ByVal bDISts() As Byte) As Boolean
	Declare Function CPCI2307_GetDeviceAddr Lib "CPCI2307" (ByVal hDevice As IntPtr, ByRef LinearAddr As UInteger, ByRef PhysAddr As UInteger, ByVal RegisterID As Int32) As Int32
	Declare Function CPCI2307_WritePortByte Lib "CPCI2307" (ByVal hDevice As IntPtr, ByRef pbPort As UInteger, ByVal Value As Byte) As Boolean
	Declare Function CPCI2307_WritePortWord Lib "CPCI2307" (ByVal hDevice As IntPtr, ByRef pbPort As UInteger, ByVal Value As UInt16) As Boolean
	Declare Function CPCI2307_WritePortULong Lib "CPCI2307" (ByVal hDevice As IntPtr, ByRef bPort As UInteger, ByVal Value As UInteger) As Boolean
	Declare Function CPCI2307_ReadPortByte Lib "CPCI2307" (ByVal hDevice As IntPtr, ByRef pbPort As UInteger) As Int32
	Declare Function CPCI2307_ReadPortWord Lib "CPCI2307" (ByVal hDevice As IntPtr, ByRef pbPort As UInteger) As Int16
	Declare Function CPCI2307_ReadPortULong Lib "CPCI2307" (ByVal hDevice As IntPtr, ByRef pbPort As UInteger) As UInteger
	''' <summary>
	''' A Declare without a charset modifier marshals String as ANSI.
	''' </summary>
	Declare Function CPCI2307_CreateFileObject Lib "CPCI2307" (ByVal hDevice As IntPtr, ByVal NewFileName As String, ByVal Mode As Int32) As Int32
	''' <summary>
	''' Passing an array's first Int16 element ByRef hands over the buffer's address. Sizes are
	''' counted in bytes, so 512 samples means 1024.
	''' </summary>
	Declare Function CPCI2307_WriteFile Lib "CPCI2307" (ByVal hDevice As IntPtr, ByRef pDataBuffer As Int16, ByVal nWriteSizeBytes As UInteger) As Int32
	Declare Function CPCI2307_ReadFile Lib "CPCI2307" (ByVal hDevice As IntPtr, ByRef pDataBuffer As Int16, ByVal OffsetBytes As UInteger, ByVal nReadSizeBytes As UInteger) As Int32
	Declare Function CPCI2307_SetFileOffset Lib "CPCI2307" (ByVal hFileObject As IntPtr, ByVal nOffsetBytes As UInteger) As Int32
	Declare Function CPCI2307_GetFileLength Lib "CPCI2307" (ByVal hFileObject As IntPtr) As UInteger
	Declare Function CPCI2307_ReleaseFile Lib "CPCI2307" (ByVal hFileObject As IntPtr) As Int32
	Declare Function CPCI2307_GetDiskFreeBytes Lib "CPCI2307" (ByVal DiskName As Int16) As Int32
	Declare Function CPCI2307_CreateSystemEvent Lib "CPCI2307" () As Int32
	Declare Function CPCI2307_ReleaseSystemEvent Lib "CPCI2307" (ByVal hEvent As IntPtr) As Boolean
End Module

End Namespace
