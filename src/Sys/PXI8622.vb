' Declares managed bindings for a native library named PXI8622. The file holds structures laid out
' field by field for the native calls, numeric codes for their parameters, and Declare entries for
' device, acquisition, register, port, file, event, thread and parameter-file functions.
' CreateDevice returns an Integer of the same type that every other device call takes as hDevice.
' Each acquisition set (ProAD, IntAD, DmaAD) has Init, Start, Stop and Release entries, and
' settings go in and status comes out through ByRef structures. Option Strict Off lets callers
' pass Integer values to the Short and Byte parameters without explicit conversions.
Option Strict Off
Option Explicit On
Namespace Sys
Module PXI8622
	''' <summary>
	''' Fifteen 32-bit fields, 60 bytes, passed ByRef so the native side gets a pointer to them. A
	''' VB Structure is laid out sequentially by default, so this field order is the layout the
	''' native code reads, and adding, removing or reordering a field shifts every field after it.
	''' Fields hold the code constants below, not physical values: Gains = PXI8622_GAINS_5MULT
	''' stores 2, not 5.
	''' </summary>
	Public Structure PXI8622_PARA_AD
		Dim ADMode As Integer
		Dim FirstChannel As Integer
		Dim LastChannel As Integer
		Dim Frequency As Integer
		Dim GroupInterval As Integer
		Dim LoopsOfGroup As Integer
		Dim Gains As Integer
		Dim InputRange As Integer
		Dim TriggerMode As Integer
		Dim TriggerType As Integer
		Dim TriggerDir As Integer
		Dim TrigWindow As Integer
		Dim ClockSource As Integer
		Dim bClockOutput As Integer
		Dim GroundingMode As Integer
	End Structure
	
	''' <summary>
	''' Filled through the ByRef argument of PXI8622_GetDevStatusProAD as seven Integers, 28 bytes,
	''' in declared order, so the same layout rule as the parameter structure applies.
	''' </summary>
	Public Structure PXI8622_STATUS_AD
		Dim bNotEmpty As Integer
		Dim bHalf As Integer
		Dim bDynamic_Overflow As Integer
		Dim bStatic_Overflow As Integer
		Dim bConverting As Integer
		Dim bTriggerFlag As Integer
		Dim nRemainWords As Integer
	End Structure
	
	''' <summary>
	''' One current-segment field, one field per segment and a closing overflow field make 1 + 64 +
	''' 1 = 66 Integers, 264 bytes, written by PXI8622_GetDevStatusDmaAD. The 64 segment fields
	''' match PXI8622_MAX_SEGMENT_COUNT, so segment i maps to bSegmentSts{i}. Because they are
	''' separate fields and not an array, code that scans them must name each one.
	''' </summary>
	Public Structure PXI8622_STATUS_DMA
		Dim iCurSegmentID As Integer
		Dim bSegmentSts0 As Integer
		Dim bSegmentSts1 As Integer
		Dim bSegmentSts2 As Integer
		Dim bSegmentSts3 As Integer
		Dim bSegmentSts4 As Integer
		Dim bSegmentSts5 As Integer
		Dim bSegmentSts6 As Integer
		Dim bSegmentSts7 As Integer
		Dim bSegmentSts8 As Integer
		Dim bSegmentSts9 As Integer
		Dim bSegmentSts10 As Integer
		Dim bSegmentSts11 As Integer
		Dim bSegmentSts12 As Integer
		Dim bSegmentSts13 As Integer
		Dim bSegmentSts14 As Integer
		Dim bSegmentSts15 As Integer
		Dim bSegmentSts16 As Integer
		Dim bSegmentSts17 As Integer
		Dim bSegmentSts18 As Integer
		Dim bSegmentSts19 As Integer
		Dim bSegmentSts20 As Integer
		Dim bSegmentSts21 As Integer
		Dim bSegmentSts22 As Integer
		Dim bSegmentSts23 As Integer
		Dim bSegmentSts24 As Integer
		Dim bSegmentSts25 As Integer
		Dim bSegmentSts26 As Integer
		Dim bSegmentSts27 As Integer
		Dim bSegmentSts28 As Integer
		Dim bSegmentSts29 As Integer
		Dim bSegmentSts30 As Integer
		Dim bSegmentSts31 As Integer
		Dim bSegmentSts32 As Integer
		Dim bSegmentSts33 As Integer
		Dim bSegmentSts34 As Integer
		Dim bSegmentSts35 As Integer
		Dim bSegmentSts36 As Integer
		Dim bSegmentSts37 As Integer
		Dim bSegmentSts38 As Integer
		Dim bSegmentSts39 As Integer
		Dim bSegmentSts40 As Integer
		Dim bSegmentSts41 As Integer
		Dim bSegmentSts42 As Integer
		Dim bSegmentSts43 As Integer
		Dim bSegmentSts44 As Integer
		Dim bSegmentSts45 As Integer
		Dim bSegmentSts46 As Integer
		Dim bSegmentSts47 As Integer
		Dim bSegmentSts48 As Integer
		Dim bSegmentSts49 As Integer
		Dim bSegmentSts50 As Integer
		Dim bSegmentSts51 As Integer
		Dim bSegmentSts52 As Integer
		Dim bSegmentSts53 As Integer
		Dim bSegmentSts54 As Integer
		Dim bSegmentSts55 As Integer
		Dim bSegmentSts56 As Integer
		Dim bSegmentSts57 As Integer
		Dim bSegmentSts58 As Integer
		Dim bSegmentSts59 As Integer
		Dim bSegmentSts60 As Integer
		Dim bSegmentSts61 As Integer
		Dim bSegmentSts62 As Integer
		Dim bSegmentSts63 As Integer
		''' <summary>
		''' Comes after all 64 segment fields, so it is the 66th Integer, at byte offset 260.
		''' </summary>
		Dim bBufferOverflow As Integer
	End Structure
	
	
	''' <summary>
	''' Selectors for the RegisterID argument of PXI8622_GetDeviceAddr; they are declared Integer
	''' but fit the Short parameter without loss.
	''' </summary>
	Public Const PXI8622_REG_MEM_PLXCHIP As Integer = 0
	Public Const PXI8622_REG_IO_PLXCHIP As Integer = 1
	Public Const PXI8622_REG_IO_CPLD As Integer = 2
	Public Const PXI8622_REG_IO_ADFIFO As Integer = 3
	''' <summary>
	''' Lengths double at each step from 1024 to 32768. If nFifoHalfLength for
	''' PXI8622_InitDeviceIntAD is taken from one of these, FIFO_IDT7205_LENGTH gives 8192 \ 2 =
	''' 4096.
	''' </summary>
	Public Const FIFO_IDT7202_LENGTH As Integer = 1024
	Public Const FIFO_IDT7203_LENGTH As Integer = 2048
	Public Const FIFO_IDT7204_LENGTH As Integer = 4096
	Public Const FIFO_IDT7205_LENGTH As Integer = 8192
	Public Const FIFO_IDT7206_LENGTH As Integer = 16384
	Public Const FIFO_IDT7207_LENGTH As Integer = 32768
	'===============================================================================
	Public Const PXI8622_modeRead As Integer = &H0s
	Public Const PXI8622_modeWrite As Integer = &H1s
	Public Const PXI8622_modeReadWrite As Integer = &H2s
	Public Const PXI8622_modeCreate As Integer = &H1000s
	Public Const PXI8622_typeText As Integer = &H4000s
	''' <summary>
	''' Equals the number of bSegmentSts fields in PXI8622_STATUS_DMA.
	''' </summary>
	Public Const PXI8622_MAX_SEGMENT_COUNT As Integer = 64
	
	
	''' <summary>
	''' Each group below restarts at 0, so a stored number does not say which field it belongs to,
	''' and the mV figures in the input names are not the stored values.
	''' </summary>
	Public Const PXI8622_ADMODE_SEQUENCE As Integer = 0
	Public Const PXI8622_ADMODE_GROUP As Integer = 1
	Public Const PXI8622_INPUT_N10000_P10000mV As Integer = 0
	Public Const PXI8622_INPUT_N5000_P5000mV As Integer = 1
	Public Const PXI8622_INPUT_N2500_P2500mV As Integer = 2
	Public Const PXI8622_INPUT_0_P10000mV As Integer = 3
	Public Const PXI8622_INPUT_0_P5000mV As Integer = 4
	Public Const PXI8622_GAINS_1MULT As Integer = 0
	Public Const PXI8622_GAINS_2MULT As Integer = 1
	Public Const PXI8622_GAINS_5MULT As Integer = 2
	Public Const PXI8622_GAINS_10MULT As Integer = 3
	Public Const PXI8622_TRIGMODE_SOFT As Integer = 0
	Public Const PXI8622_TRIGMODE_POST As Integer = 1
	Public Const PXI8622_TRIGTYPE_EDGE As Integer = 0
	Public Const PXI8622_TRIGTYPE_PULSE As Integer = 1
	Public Const PXI8622_TRIGDIR_NEGATIVE As Integer = 0
	Public Const PXI8622_TRIGDIR_POSITIVE As Integer = 1
	Public Const PXI8622_TRIGDIR_POSIT_NEGAT As Integer = 2
	Public Const PXI8622_CLOCKSRC_IN As Integer = 0
	Public Const PXI8622_CLOCKSRC_OUT As Integer = 1
	Public Const PXI8622_GNDMODE_SE As Integer = 0
	Public Const PXI8622_GNDMODE_DI As Integer = 1
	'======================================================================================
	'  API functions used in lib.
	' Common used functions to manage PXI8622 Device
	Public Declare Function PXI8622_CreateDevice Lib "PXI8622" (ByVal DeviceLgcID As Integer) As Integer
	Public Declare Function PXI8622_GetDeviceCount Lib "PXI8622" (ByVal hDevice As Integer) As Short
	''' <summary>
	''' Both IDs are ByRef and come back in the caller's variables. A Declare Boolean result is
	''' marshaled from a 4-byte value by default.
	''' </summary>
	Public Declare Function PXI8622_GetDeviceCurrentID Lib "PXI8622" (ByVal hDevice As Integer, ByRef DeviceLgcID As Integer, ByRef DevicePhysID As Integer) As Boolean
	Public Declare Function PXI8622_ListDeviceDlg Lib "PXI8622" (ByVal hDevice As Integer) As Boolean
	Public Declare Function PXI8622_ReleaseDevice Lib "PXI8622" (ByVal hDevice As Integer) As Boolean
	' AD Sub System functions
	'AD Programmed IO Functions
	Public Declare Function PXI8622_InitDeviceProAD Lib "PXI8622" (ByVal hDevice As Integer, ByRef pADPara As PXI8622_PARA_AD) As Boolean
	Public Declare Function PXI8622_StartDeviceProAD Lib "PXI8622" (ByVal hDevice As Integer) As Boolean
	''' <summary>
	''' ByRef UShort passes the address of the one element given, so a caller passes an array's
	''' first element. Sizes count 16-bit words, one per element: reading 4096 words needs Dim
	''' buf(4095) As UShort, passed as buf(0).
	''' </summary>
	Public Declare Function PXI8622_ReadDeviceProAD_Npt Lib "PXI8622" (ByVal hDevice As Integer, ByRef ADBuffer As UShort, ByVal nReadSizeWords As Integer, ByRef nRetSizeWords As Integer) As Boolean
	Public Declare Function PXI8622_GetDevStatusProAD Lib "PXI8622" (ByVal hDevice As Integer, ByRef pADStatus As PXI8622_STATUS_AD) As Boolean
	''' <summary>
	''' Same buffer and word-count convention as PXI8622_ReadDeviceProAD_Npt.
	''' </summary>
	Public Declare Function PXI8622_ReadDeviceProAD_Half Lib "PXI8622" (ByVal hDevice As Integer, ByRef ADBuffer As UShort, ByVal nReadSizeWords As Integer, ByRef nRetSizeWords As Integer) As Boolean
	Public Declare Function PXI8622_StopDeviceProAD Lib "PXI8622" (ByVal hDevice As Integer) As Boolean
	Public Declare Function PXI8622_ReleaseDeviceProAD Lib "PXI8622" (ByVal hDevice As Integer) As Boolean
	'AD Interrupt Functions
	Public Declare Function PXI8622_InitDeviceIntAD Lib "PXI8622" (ByVal hDevice As Integer, ByVal hEvent As Integer, ByVal nFifoHalfLength As UInteger, ByRef pADPara As PXI8622_PARA_AD) As Boolean
	Public Declare Function PXI8622_StartDeviceIntAD Lib "PXI8622" (ByVal hDevice As Integer) As Boolean
	''' <summary>
	''' Same buffer convention as the ProAD reads; nRetSizeWords comes back ByRef.
	''' </summary>
	Public Declare Function PXI8622_ReadDeviceIntAD Lib "PXI8622" (ByVal hDevice As Integer, ByRef pADBuffer As UShort, ByVal nReadSizeWords As Integer, ByRef nRetSizeWords As Integer) As Boolean
	Public Declare Function PXI8622_StopDeviceIntAD Lib "PXI8622" (ByVal hDevice As Integer) As Boolean
	Public Declare Function PXI8622_ReleaseDeviceIntAD Lib "PXI8622" (ByVal hDevice As Integer) As Boolean
	'AD DMA Mode Function
	Public Declare Function PXI8622_InitDeviceDmaAD Lib "PXI8622" (ByVal hDevice As Integer, ByVal hDmaEvent As Integer, ByRef ADBuffer As UShort, ByVal nReadSizeWords As Integer, ByVal nSegmentCount As Integer, ByVal nSegmentSizeWords As Integer, ByRef pADPara As PXI8622_PARA_AD) As Boolean
	Public Declare Function PXI8622_StartDeviceDmaAD Lib "PXI8622" (ByVal hDevice As Integer) As Boolean
	''' <summary>
	''' Fills the 66-field DMA status structure ByRef, so that structure's layout must stay as
	''' declared.
	''' </summary>
	Public Declare Function PXI8622_GetDevStatusDmaAD Lib "PXI8622" (ByVal hDevice As Integer, ByRef pDMAStatus As PXI8622_STATUS_DMA) As Boolean
	''' <summary>
	''' iClrBufferID is a plain Integer; the status structure has segment fields for 0 through 63
	''' only.
	''' </summary>
	Public Declare Function PXI8622_SetDevStatusDmaAD Lib "PXI8622" (ByVal hDevice As Integer, ByVal iClrBufferID As Integer) As Boolean
	Public Declare Function PXI8622_StopDeviceDmaAD Lib "PXI8622" (ByVal hDevice As Integer) As Boolean
	Public Declare Function PXI8622_ReleaseDeviceDmaAD Lib "PXI8622" (ByVal hDevice As Integer) As Boolean
	'AD Parameter Functions
	Public Declare Function PXI8622_SaveParaAD Lib "PXI8622" (ByVal hDevice As Integer, ByRef pADPara As PXI8622_PARA_AD) As Boolean
	''' <summary>
	''' Load and Reset both take the structure ByRef, so the caller's variable is overwritten in
	''' place.
	''' </summary>
	Public Declare Function PXI8622_LoadParaAD Lib "PXI8622" (ByVal hDevice As Integer, ByRef pADPara As PXI8622_PARA_AD) As Boolean
	Public Declare Function PXI8622_ResetParaAD Lib "PXI8622" (ByVal hDevice As Integer, ByRef pADPara As PXI8622_PARA_AD) As Boolean
	'Advance Programmed IO Functions:Digital IO Special Functions
	Public Declare Function PXI8622_GetDeviceDI Lib "PXI8622" (ByVal hDevice As Integer, ByRef bDISts As Byte) As Boolean
	''' <summary>
	''' ByRef Byte passes the address of that single Byte.
	''' </summary>
	Public Declare Function PXI8622_SetDeviceDO Lib "PXI8622" (ByVal hDevice As Integer, ByRef bDOSts As Byte) As Boolean
	Public Declare Function PXI8622_RetDeviceDO Lib "PXI8622" (ByVal hDevice As Integer, ByRef DISts As Byte) As Boolean
	'Hardware Manipulations
	Public Declare Function PXI8622_GetDeviceAddr Lib "PXI8622" (ByVal hDevice As Integer, ByRef LinearAddr As Integer, ByRef PhysAddr As Integer, ByVal RegisterID As Short) As Boolean
	Public Declare Function PXI8622_WriteRegisterByte Lib "PXI8622" (ByVal hDevice As Integer, ByVal LinearAddr As Integer, ByVal OffsetBytes As Integer, ByVal Value As Byte) As Boolean
	''' <summary>
	''' An Integer literal such as &amp;HFFFF does not fit a Short; write &amp;HFFFFs, which is -1,
	''' to send all sixteen bits set.
	''' </summary>
	Public Declare Function PXI8622_WriteRegisterWord Lib "PXI8622" (ByVal hDevice As Integer, ByVal LinearAddr As Integer, ByVal OffsetBytes As Integer, ByVal Value As Short) As Boolean
	Public Declare Function PXI8622_WriteRegisterUinteger Lib "PXI8622" (ByVal hDevice As Integer, ByVal LinearAddr As Integer, ByVal OffsetBytes As Integer, ByVal Value As Integer) As Boolean
	Public Declare Function PXI8622_ReadRegisterByte Lib "PXI8622" (ByVal hDevice As Integer, ByVal LinearAddr As Integer, ByVal OffsetBytes As Integer) As Byte
	''' <summary>
	''' A word of &amp;H8000 or above comes back negative: &amp;HFFFF reads as -1, and CInt(v) And
	''' &amp;HFFFF recovers 65535.
	''' </summary>
	Public Declare Function PXI8622_ReadRegisterWord Lib "PXI8622" (ByVal hDevice As Integer, ByVal LinearAddr As Integer, ByVal OffsetBytes As Integer) As Short
	''' <summary>
	''' The result is a signed Integer, so a value with the top bit set is negative; CLng(v) And
	''' &amp;HFFFFFFFFL turns -1 back into 4294967295.
	''' </summary>
	Public Declare Function PXI8622_ReadRegisterUinteger Lib "PXI8622" (ByVal hDevice As Integer, ByVal LinearAddr As Integer, ByVal OffsetBytes As Integer) As Integer
	''' <summary>
	''' nPort is a Short, so port numbers from &amp;H8000 up must be passed as their negative Short
	''' equivalents.
	''' </summary>
	Public Declare Function PXI8622_WritePortByte Lib "PXI8622" (ByVal hDevice As Integer, ByVal nPort As Short, ByVal Value As Byte) As Boolean
	Public Declare Function PXI8622_WritePortWord Lib "PXI8622" (ByVal hDevice As Integer, ByVal nPort As Short, ByVal Value As Short) As Boolean
	Public Declare Function PXI8622_WritePortUinteger Lib "PXI8622" (ByVal hDevice As Integer, ByVal nPort As Short, ByVal Value As Integer) As Boolean
	Public Declare Function PXI8622_ReadPortByte Lib "PXI8622" (ByVal hDevice As Integer, ByVal nPort As Short) As Byte
	Public Declare Function PXI8622_ReadPortWord Lib "PXI8622" (ByVal hDevice As Integer, ByVal nPort As Short) As Short
	Public Declare Function PXI8622_ReadPortUinteger Lib "PXI8622" (ByVal hDevice As Integer, ByVal nPort As Short) As Integer
	'File Functions
	Public Declare Function PXI8622_CreateFileObject Lib "PXI8622" (ByVal hDevice As Integer, ByVal strFileName As String, ByVal Mode As Short) As Integer
	''' <summary>
	''' Sizes here are in bytes while the AD reads count words: 4096 two-byte samples need
	''' nWriteSizeBytes = 8192. Passing a UShort array element to this ByRef Short makes VB pass a
	''' converted temporary, so the native side sees only that copy and not the array. The buffer
	''' must therefore already be a Short array.
	''' </summary>
	Public Declare Function PXI8622_WriteFile Lib "PXI8622" (ByVal hFileObject As Integer, ByRef pDataBuffer As Short, ByVal nWriteSizeBytes As Integer) As Boolean
	''' <summary>
	''' nOffsetBytes is a byte offset, so with 2-byte samples sample n starts at 2 * n; sample 1000
	''' starts at byte 2000.
	''' </summary>
	Public Declare Function PXI8622_ReadFile Lib "PXI8622" (ByVal hFileObject As Integer, ByRef pDataBuffer As Short, ByVal nOffsetBytes As Integer, ByVal nReadSizeBytes As Integer) As Boolean
	Public Declare Function PXI8622_SetFileOffset Lib "PXI8622" (ByVal hFileObject As Integer, ByVal nOffsetBytes As Integer) As Boolean
	Public Declare Function PXI8622_GetFileLength Lib "PXI8622" (ByVal hFileObject As Integer) As Integer
	Public Declare Function PXI8622_ReleaseFile Lib "PXI8622" (ByVal hFileObject As Integer) As Boolean
	''' <summary>
	''' Returns a 64-bit Long and, unlike the other file calls, takes no device or file handle.
	''' </summary>
	Public Declare Function PXI8622_GetDiskFreeBytes Lib "PXI8622" (ByVal strDiskName As String) As Long
	'Thread Function
	Public Declare Function PXI8622_CreateSystemEvent Lib "PXI8622" () As Integer
	Public Declare Function PXI8622_ReleaseSystemEvent Lib "PXI8622" (ByVal hEvent As Integer) As Boolean
	''' <summary>
	''' hThread is ByRef, so the created thread's handle comes back in the caller's variable.
	''' </summary>
	Public Declare Function PXI8622_CreateVBThread Lib "PXI8622" (ByRef hThread As Integer, ByVal StartThread As Integer) As Boolean
	Public Declare Function PXI8622_TerminateVBThread Lib "PXI8622" (ByVal hThreadHandle As Integer) As Boolean
	'Tool Function
	Public Declare Function PXI8622_DelayTimeUs Lib "PXI8622" (ByVal hDevice As Integer, ByVal nTimeUs As Integer) As Boolean
	Public Declare Function PXI8622_kbhit Lib "PXI8622" () As Boolean
	Public Declare Function PXI8622_getch Lib "PXI8622" () As Integer
	'Ini FIle Functions
	Public Declare Function PXI8622_SaveParaInt Lib "PXI8622" (ByVal hDevice As Integer, ByVal strParaName As String, ByVal nValue As Short) As Boolean
	Public Declare Function PXI8622_LoadParaInt Lib "PXI8622" (ByVal hDevice As Integer, ByVal strParaName As String, ByVal nDefaultVal As Short) As Short
	Public Declare Function PXI8622_SaveParaString Lib "PXI8622" (ByVal hDevice As Integer, ByVal strParaName As String, ByVal strParaVal As String) As Boolean
	Public Declare Function PXI8622_LoadParaString Lib "PXI8622" (ByVal hDevice As Integer, ByVal strParaName As String, ByVal strParaVal As String, ByVal strDefaultVal As String) As Boolean
	'All Error Reporting Functions
	Public Declare Function PXI8622_GetLastErrorEx Lib "PXI8622" (ByVal strFuncName As String, ByVal strErrorMsg As String) As Short
End Module
End Namespace
