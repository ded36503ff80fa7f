' Declares the native entry points of the "PXI2511_32" library, covering device handles, the
' device list dialog, digital input and output, raw port access and system events. Each Declare
' binds a Visual Basic call to the library export of the same name, so the parameter types here
' must match the native signatures. Every device call takes the device handle as its first
' argument.
Namespace Sys
Module PXI2511
	''' <summary>
	''' The three access modes are distinct small values, and 0x1000 and 0x4000 use separate higher
	''' bits, so 0x1 Or 0x1000 = 0x1001 keeps both parts.
	''' </summary>
	Public Const PXI2511_modeRead As Integer = &H0
	Public Const PXI2511_modeWrite As Integer = &H1
	Public Const PXI2511_modeReadWrite As Integer = &H2
	Public Const PXI2511_modeCreate As Integer = &H1000
	Public Const PXI2511_typeText As Integer = &H4000

	Declare Function PXI2511_CreateDevice Lib "PXI2511_32" (ByVal DeviceID As IntPtr) As Integer
	Declare Function PXI2511_GetDeviceCount Lib "PXI2511_32" (ByVal hDevice As IntPtr) As Integer
	Declare Function PXI2511_GetDeviceCurrentID Lib "PXI2511_32" (ByVal hDevice As IntPtr) As Integer
	Declare Function PXI2511_ListDeviceDlg Lib "PXI2511_32" (ByVal hDevice As IntPtr) As Boolean
	Declare Function PXI2511_ReleaseDevice Lib "PXI2511_32" (ByVal hDevice As IntPtr) As Boolean

	''' <summary>
	''' Each byte array is passed as a pointer to its first element, and no length is passed with
	''' it.
	''' </summary>
	Declare Function PXI2511_SetDeviceDO Lib "PXI2511_32" (ByVal hDevice As IntPtr, ByVal bDOSts() As Byte) As Boolean
	Declare Function PXI2511_GetDeviceDI Lib "PXI2511_32" (ByVal hDevice As IntPtr, ByVal bDISts() As Byte) As Boolean
	Declare Function PXI2511_GetDeviceAddr Lib "PXI2511_32" (ByVal hDevice As IntPtr, ByRef LinearAddr As UInteger, ByRef PhysAddr As UInteger, ByVal RegisterID As Integer) As Boolean

	''' <summary>
	''' Because the port address is passed ByRef, the library receives a pointer to the UInteger
	''' rather than its value.
	''' </summary>
	Declare Function PXI2511_WritePortByte Lib "PXI2511_32" (ByVal hDevice As IntPtr, ByRef pbPort As UInteger, ByVal Value As Byte) As Boolean
	Declare Function PXI2511_WritePortWord Lib "PXI2511_32" (ByVal hDevice As IntPtr, ByRef pbPort As UInteger, ByVal Value As UInt16) As Boolean
	Declare Function PXI2511_WritePortULong Lib "PXI2511_32" (ByVal hDevice As IntPtr, ByRef bPort As UInteger, ByVal Value As UInteger) As Boolean

	Declare Function PXI2511_ReadPortByte Lib "PXI2511_32" (ByVal hDevice As IntPtr, ByRef pbPort As UInteger) As Integer
	Declare Function PXI2511_ReadPortWord Lib "PXI2511_32" (ByVal hDevice As IntPtr, ByRef pbPort As UInteger) As Int16
	Declare Function PXI2511_ReadPortULong Lib "PXI2511_32" (ByVal hDevice As IntPtr, ByRef pbPort As UInteger) As UInteger

	Declare Function PXI2511_CreateSystemEvent Lib "PXI2511_32" () As Integer
	Declare Function PXI2511_ReleaseSystemEvent Lib "PXI2511_32" (ByVal hEvent As IntPtr) As Boolean
End Module
End Namespace
