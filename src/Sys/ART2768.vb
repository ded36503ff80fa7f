' Declares the constants, record layouts and native entry points for a device driven through the
' external "ART2768" library, with nothing implemented in managed code. ART2768_CreateDevice
' returns an Integer handle, and every other call takes that handle as hDevice. The DA calls also
' take a channel number. ART2768_PARA_DA and ART2768_STATUS_DA are passed by reference, so the
' native side reads or fills the caller's copy. The constant groups supply the values for
' particular fields of ART2768_PARA_DA.
Namespace Sys
Module ART2768
    ''' <summary>
    ''' These values go in ART2768_PARA_DA.TriggerSource. They are not consecutive, so compare
    ''' against the named constants rather than testing a numeric range.
    ''' </summary>
    Public Const ART2768_TRIGSRC_SOFT As Integer = 0
    Public Const ART2768_TRIGSRC_ATR As Integer = 1
    Public Const ART2768_TRIGSRC_DTR As Integer = 16

    ''' <summary>
    ''' Values for ART2768_PARA_DA.TriggerDir.
    ''' </summary>
    Public Const ART2768_TRIGDIR_NEGATIVE As Integer = 0
    Public Const ART2768_TRIGDIR_POSITIVE As Integer = 1
    Public Const ART2768_TRIGDIR_POSIT_NEGAT As Integer = 2

    ''' <summary>
    ''' Values for ART2768_PARA_DA.ClockSource.
    ''' </summary>
    Public Const ART2768_CLOCKSRC_IN As Integer = 0
    Public Const ART2768_CLOCKSRC_OUT As Integer = 1

    ''' <summary>
    ''' Values for ART2768_PARA_DA.bClockOutput, which is an Integer despite its flag-like name.
    ''' </summary>
    Public Const ART2768_CLOCKOUT_DISABLE As Integer = 0
    Public Const ART2768_CLOCKOUT_ENABLE As Integer = 1

    ''' <summary>
    ''' The fields are laid out in declaration order and all are 32-bit Integers, because the
    ''' structure is passed ByRef to InitDeviceDA, SaveParaDA and LoadParaDA. Reordering, adding or
    ''' retyping a field changes what the native side reads at each position.
    ''' </summary>
    Public Structure ART2768_PARA_DA
        Dim Frequency As Integer                      'nFrequency Output frequency
        Dim LoopCount As Integer                  'nCycleCount Waveform output circulation count
        Dim TriggerSource As Integer          'nTrigsrc Trigger source
        Dim TriggerDir As Integer
        Dim ClockSource As Integer
        Dim bClockOutput As Integer               'bClockOutput
        Dim OutputRange As Integer             'nRange Output range
    End Structure

    ''' <summary>
    ''' Filled in by ART2768_GetDevStatusDA for the requested channel. Keep the field order and
    ''' types for the same layout reason as ART2768_PARA_DA.
    ''' </summary>
    Public Structure ART2768_STATUS_DA
        Dim bEnable As Integer                        'Device enable condition
        Dim nCurLoopCount As Integer                      ' Current waveform output times
    End Structure

    ''' <summary>
    ''' Values for ART2768_PARA_DA.OutputRange, covering two unipolar ranges and two bipolar ranges.
    ''' </summary>
    Public Const ART2768_OUTPUT_0_P5000mV As Integer = &H0            '新增输入量程
    Public Const ART2768_OUTPUT_0_P10000mV As Integer = &H1
    Public Const ART2768_OUTPUT_N5000_P5000mV As Integer = &H2
    Public Const ART2768_OUTPUT_N10000_P10000mV As Integer = &H3

    ''' <summary>
    ''' The returned Integer is the hDevice handle used by every later call here, and it is handed
    ''' back to ART2768_ReleaseDevice.
    ''' </summary>
    Public Declare Function ART2768_CreateDevice Lib "ART2768" (ByVal DeviceLgcID As Integer) As Integer
    Public Declare Function ART2768_ReleaseDevice Lib "ART2768" (ByVal hDevice As Integer) As Boolean

    Public Declare Function ART2768_SetDevTrigLevelDA Lib "ART2768" (ByVal hDevice As Integer, ByVal fTrigLevelVolt As Double) As Boolean
    Public Declare Function ART2768_SetDevFrequencyDA Lib "ART2768" (ByVal hDevice As Integer, ByVal nFrequency As Integer, ByVal nDAChannel As UInteger) As Boolean
    Public Declare Function ART2768_SetLoopRegion Lib "ART2768" (ByVal hDevice As Integer, ByVal nBeginAddr As Integer, ByVal nEndAddr As Integer, ByVal nDAChannel As UInteger) As Boolean

    Public Declare Function ART2768_InitDeviceDA Lib "ART2768" (ByVal hDevice As Integer, ByRef pDAPara As ART2768_PARA_DA, ByVal nDAChannel As UInteger) As Boolean
    ''' <summary>
    ''' DABuffer is declared as a single UInt16 by reference, so callers pass the first sample of
    ''' their buffer. Offsets and sizes count 16-bit words, not bytes, and nRetSizeWords receives
    ''' the word count the library reports.
    ''' </summary>
    Public Declare Function ART2768_WriteDeviceBulkDA Lib "ART2768" (ByVal hDevice As Integer, ByRef DABuffer As UInt16, ByVal nWriteOffsetWords As Integer, ByVal nWriteSizeWords As Integer, ByRef nRetSizeWords As Integer, ByVal nDAChannel As UInteger) As Boolean
    Public Declare Function ART2768_ReadDeviceBulkDA Lib "ART2768" (ByVal hDevice As Integer, ByRef DABuffer As UInt16, ByVal nReadOffsetWords As Integer, ByVal nReadSizeWords As Integer, ByRef nRetSizeWords As Integer, ByVal nDAChannel As UInteger) As Boolean
    Public Declare Function ART2768_EnableDeviceDA Lib "ART2768" (ByVal hDevice As Integer, ByVal nDAChannel As UInteger) As Boolean
    Public Declare Function ART2768_GetDevStatusDA Lib "ART2768" (ByVal hDevice As Integer, ByRef pDAStatus As ART2768_STATUS_DA, ByVal nDAChannel As UInteger) As Boolean
    Public Declare Function ART2768_DisableDeviceDA Lib "ART2768" (ByVal hDevice As Integer, ByVal nDAChannel As UInteger) As Boolean
    Public Declare Function ART2768_ReleaseDeviceDA Lib "ART2768" (ByVal hDevice As Integer, ByVal nDAChannel As UInteger) As Boolean

    Public Declare Function ART2768_WriteDeviceOneDA Lib "ART2768" (ByVal hDevice As Integer, ByVal DAData As UInt16, ByVal nDAChannel As UInteger) As Boolean
    Public Declare Function ART2768_SaveParaDA Lib "ART2768" (ByVal hDevice As Integer, ByRef pDAPara As ART2768_PARA_DA, ByVal nDAChannel As Integer) As Boolean
    Public Declare Function ART2768_LoadParaDA Lib "ART2768" (ByVal hDevice As Integer, ByRef pDAPara As ART2768_PARA_DA, ByVal nDAChannel As Integer) As Boolean

    ''' <summary>
    ''' One Byte by reference carries the digital lines, read into bDISts or written from bDOSts.
    ''' </summary>
    Public Declare Function ART2768_GetDeviceDI Lib "ART2768" (ByVal hDevice As Integer, ByRef bDISts As Byte) As Boolean
    Public Declare Function ART2768_SetDeviceDO Lib "ART2768" (ByVal hDevice As Integer, ByRef bDOSts As Byte) As Boolean

    ''' <summary>
    ''' Four addresses come back through the ByRef Integer arguments, selected by RegisterID.
    ''' </summary>
    Public Declare Function ART2768_GetDeviceAddr Lib "ART2768" (ByVal hDevice As Integer, ByRef MemCPLDBase As Integer, ByRef MemADBuffer As Integer, ByRef MemDA0Buffer As Integer, ByRef MemDA1Buffer As Integer, ByVal RegisterID As Integer) As Boolean
    Public Declare Function ART2768_GetDeviceBar Lib "ART2768" (ByVal hDevice As Integer, ByRef pulPCIBar As Integer) As Boolean

    ''' <summary>
    ''' Register access uses a linear address plus a byte offset. The Word variants carry their
    ''' value in an Integer.
    ''' </summary>
    Public Declare Function ART2768_WriteRegisterByte Lib "ART2768" (ByVal hDevice As Integer, ByVal LinearAddr As Integer, ByVal OffsetBytes As Integer, ByVal Value As Byte) As Boolean
    Public Declare Function ART2768_WriteRegisterWord Lib "ART2768" (ByVal hDevice As Integer, ByVal LinearAddr As Integer, ByVal OffsetBytes As Integer, ByVal Value As Integer) As Boolean
    Public Declare Function ART2768_ReadRegisterByte Lib "ART2768" (ByVal hDevice As Integer, ByVal LinearAddr As Integer, ByVal OffsetBytes As Integer) As Byte
    Public Declare Function ART2768_ReadRegisterWord Lib "ART2768" (ByVal hDevice As Integer, ByVal LinearAddr As Integer, ByVal OffsetBytes As Integer) As Integer

    ''' <summary>
    ''' Port access addresses a port number directly, with no linear base address.
    ''' </summary>
    Public Declare Function ART2768_WritePortByte Lib "ART2768" (ByVal hDevice As Integer, ByVal nPort As Integer, ByVal Value As Byte) As Boolean
    Public Declare Function ART2768_WritePortWord Lib "ART2768" (ByVal hDevice As Integer, ByVal nPort As Integer, ByVal Value As Integer) As Boolean
    Public Declare Function ART2768_ReadPortByte Lib "ART2768" (ByVal hDevice As Integer, ByVal nPort As Integer) As Byte
    Public Declare Function ART2768_ReadPortWord Lib "ART2768" (ByVal hDevice As Integer, ByVal nPort As Integer) As Integer

End Module
End Namespace
