' Declares the managed entry points to a native ART1010 motion-control library, plus two console
' helpers from a PXI8622 library, along with the constants and structures those calls exchange. A
' caller opens a device with ART1010_CreateDevice and passes the returned Integer as hDevice to
' every other ART1010 call, including ART1010_ResetDevice and ART1010_ReleaseDevice. Motion
' follows a configure-then-start shape: Set and Init calls hand speeds and path data to the driver
' by value or by reference, and Start calls with few or no arguments launch the move. Status comes
' back either as raw Integers from the Read calls or as structures written through ByRef
' parameters. The module itself holds no fields, so all device state lives in the native library
' behind the handle.
Imports System.Runtime.InteropServices

Namespace Sys

''' <summary>
''' As a VB Module, its members are implicitly Shared and it cannot be instantiated, so code in Sys
''' reaches every constant and function by bare name. Each Function below has an empty body and is
''' bound by DllImport. The runtime loads the named DLL and resolves the entry point only on the
''' first call to it, so a missing library or export shows up at that call as DllNotFoundException
''' or EntryPointNotFoundException, not at startup.
''' </summary>
Module ART1010

    ''' <summary>
    ''' Axis selectors are single bits: X is 1 and Y is 2. ART1010_XYAXIS is 3, which equals
    ''' ART1010_XAXIS Or ART1010_YAXIS, so the combined value has both bits set.
    ''' </summary>
    Public Const ART1010_XAXIS As Integer = &H1
    Public Const ART1010_YAXIS As Integer = &H2
    Public Const ART1010_XYAXIS As Integer = &H3
    ''' <summary>
    ''' From here the constants come in 0/1 pairs, and the pairs reuse the same numbers. ART1010_LV,
    ''' ART1010_CWCCW, ART1010_A_B, ART1010_LINE and ART1010_MDIRECTION are all 0, so a value alone
    ''' does not show which choice was meant; only the field or parameter it is stored in does.
    ''' </summary>
    Public Const ART1010_LV As Integer = &H0
    Public Const ART1010_DV As Integer = &H1
    Public Const ART1010_CWCCW As Integer = &H0
    Public Const ART1010_CPDIR As Integer = &H1
    Public Const ART1010_A_B As Integer = &H0
    Public Const ART1010_U_D As Integer = &H1
    ''' <summary>
    ''' ART1010_LINE and ART1010_CURVE match the Line_Curve field, which appears in both
    ''' ART1010_PARA_LCData and ART1010_PARA_LineData.
    ''' </summary>
    Public Const ART1010_LINE As Integer = &H0
    Public Const ART1010_CURVE As Integer = &H1
    ''' <summary>
    ''' This pair matches ART1010_PARA_LCData.Direction. The M and P prefixes are the same ones used
    ''' by ART1010_SetMDirSoftwareLimit and ART1010_SetPDirSoftwareLimit.
    ''' </summary>
    Public Const ART1010_MDIRECTION As Integer = &H0
    Public Const ART1010_PDIRECTION As Integer = &H1

    ''' <summary>
    ''' ART1010_NOCONSTAND and ART1010_CONSTAND match the ConstantSpeed field of
    ''' ART1010_PARA_LineData and ART1010_PARA_CircleData.
    ''' </summary>
    Public Const ART1010_NOCONSTAND As Integer = &H0
    Public Const ART1010_CONSTAND As Integer = &H1
    ''' <summary>
    ''' ART1010_LOGIC and ART1010_FACT match the LogicFact parameter of the two direction
    ''' software-limit setters.
    ''' </summary>
    Public Const ART1010_LOGIC As Integer = &H0
    Public Const ART1010_FACT As Integer = &H1
    ''' <summary>
    ''' The stop-mode pair matches the StopMode parameter of ART1010_SetLMTEnable.
    ''' </summary>
    Public Const ART1010_SUDDEN_STOP As Integer = &H0
    Public Const ART1010_DEC_STOP As Integer = &H1
    ''' <summary>
    ''' ART1010_STOP0 and ART1010_STOP1 match the StopNum parameter of ART1010_SetStopEnable. Their
    ''' names also mirror the XSTOP0/XSTOP1 and YSTOP0/YSTOP1 fields of the RR3 and RR4 structures.
    ''' </summary>
    Public Const ART1010_STOP0 As Integer = &H0
    Public Const ART1010_STOP1 As Integer = &H1
    ''' <summary>
    ''' ART1010_ERROR is 255, outside the 0 to 3 range used by every other constant in this module,
    ''' so it cannot collide with any of them.
    ''' </summary>
    Public Const ART1010_ERROR As Integer = &HFF


    ''' <summary>
    ''' None of these structures carries a StructLayout attribute, so each takes the VB default of
    ''' sequential layout and marshals its fields in declaration order. Every field is a 4-byte
    ''' Integer or UInteger, so there is no padding and each structure is a run of 32-bit slots;
    ''' this one has six slots, 24 bytes. Reordering, inserting or retyping a field shifts every
    ''' later slot that the native side reads.
    ''' </summary>
    Public Structure ART1010_PARA_DataList
        ''' <summary>
        ''' This structure is the first ByRef argument of ART1010_InitLVDV,
        ''' ART1010_InitLineInterpolation, ART1010_InitCWInterpolation and
        ''' ART1010_InitBitInterpolation, so any change to its layout affects all four motion types
        ''' at once.
        ''' </summary>
        Public Multiple As Integer
        Public StartSpeed As Integer
        Public DriveSpeed As Integer
        Public Acceleration As Integer
        Public Deceleration As Integer
        Public AccelerationK As Integer
    End Structure

    ''' <summary>
    ''' Passed by reference to ART1010_InitLVDV next to the DataList; six slots, 24 bytes.
    ''' ART1010_StartLVDV later receives only the handle and an AxisNum, so this structure is how
    ''' the per-move values reach the driver.
    ''' </summary>
    Public Structure ART1010_PARA_LCData
        Public AxisNum As Integer
        Public LV_DV As Integer
        Public Mode As Integer
        Public Line_Curve As Integer
        Public Direction As Integer
        Public nPulseNum As Integer
    End Structure

    ''' <summary>
    ''' Line data for ART1010_InitLineInterpolation carries separate X and Y pulse counts in one
    ''' structure, because the line is started by ART1010_StartLineInterpolation, which takes no
    ''' axis argument. It has four slots, 16 bytes.
    ''' </summary>
    Public Structure ART1010_PARA_LineData
        Public Line_Curve As Integer
        Public ConstantSpeed As Integer
        Public nXAxisPulseNum As Integer
        Public nYAxisPulseNum As Integer
    End Structure

    ''' <summary>
    ''' Arc data for ART1010_InitCWInterpolation holds center and pulse values as signed Integers;
    ''' five slots, 20 bytes. It has no direction field, so the arc direction is set only by which
    ''' Start call follows.
    ''' </summary>
    Public Structure ART1010_PARA_CircleData
        Public ConstantSpeed As Integer
        Public XCenter As Integer
        Public YCenter As Integer
        Public XPulse As Integer
        Public YPulse As Integer
    End Structure

    ''' <summary>
    ''' Passed by reference to ART1010_SetInterruptBit with an AxisNum; seven UInteger slots, 28
    ''' bytes. Each condition takes a whole 32-bit field rather than one bit of a packed word, so
    ''' the native side reads one slot per flag.
    ''' </summary>
    Public Structure ART1010_PARA_Interrupt
        Public PBCM As UInteger
        Public PSCM As UInteger
        Public PSCP As UInteger
        Public PBCP As UInteger
        Public CDECLYB As UInteger
        Public CSTA As UInteger
        Public DEND As UInteger
    End Structure

    ''' <summary>
    ''' Passed by reference to ART1010_ExtMode; eight UInteger slots, 32 bytes, with FE0 to FE4
    ''' placed before FL0 to FL2 in that order.
    ''' </summary>
    Public Structure ART1010_PARA_ExpMode
        Public FE0 As UInteger
        Public FE1 As UInteger
        Public FE2 As UInteger
        Public FE3 As UInteger
        Public FE4 As UInteger
        Public FL0 As UInteger
        Public FL1 As UInteger
        Public FL2 As UInteger
    End Structure

    ''' <summary>
    ''' Filled through ART1010_GetRR0Status, which takes no AxisNum. One structure therefore holds
    ''' paired X and Y fields (XDRV/YDRV, XERROR/YERROR) next to fields that have no axis prefix. It
    ''' has eleven slots, 44 bytes.
    ''' </summary>
    Public Structure ART1010_PARA_RR0
        Public XDRV As UInteger
        Public YDRV As UInteger
        Public XERROR As UInteger
        Public YERROR As UInteger
        Public IDRV As UInteger
        Public CNEXT As UInteger
        Public ZONE0 As UInteger
        Public ZONE1 As UInteger
        Public ZONE2 As UInteger
        Public BPSC0 As UInteger
        Public BPSC1 As UInteger
    End Structure

    ''' <summary>
    ''' Filled through ART1010_GetRR1Status, which does take an AxisNum, so one call fills one
    ''' axis's view. That is why its fields carry no X or Y prefix. It has fourteen slots, 56 bytes.
    ''' </summary>
    Public Structure ART1010_PARA_RR1
        Public CMPP As UInteger
        Public CMPM As UInteger
        Public ASND As UInteger
        Public CNST As UInteger
        Public DSND As UInteger
        Public AASND As UInteger
        Public ACNST As UInteger
        Public ADSND As UInteger
        Public STOP0 As UInteger
        Public STOP1 As UInteger
        Public LMTP As UInteger
        Public LMTM As UInteger
        Public ALARM As UInteger
        Public EMG As UInteger
    End Structure

    ''' <summary>
    ''' Filled per axis, like RR1, through ART1010_GetRR2Status with an AxisNum; six slots, 24
    ''' bytes.
    ''' </summary>
    Public Structure ART1010_PARA_RR2
        Public SLMTP As UInteger
        Public SLMTM As UInteger
        Public HLMTP As UInteger
        Public HLMTM As UInteger
        Public ALARM As UInteger
        Public EMG As UInteger
    End Structure

    ''' <summary>
    ''' ART1010_GetRR3Status takes no AxisNum, and every field except EMG carries the X prefix, so
    ''' the call itself fixes the axis. It has eleven slots, 44 bytes.
    ''' </summary>
    Public Structure ART1010_PARA_RR3
        Public XSTOP0 As UInteger
        Public XSTOP1 As UInteger
        Public EMG As UInteger
        Public XEXPP As UInteger
        Public XEXPM As UInteger
        Public XINPOS As UInteger
        Public XALARM As UInteger
        Public XIN0 As UInteger
        Public XIN1 As UInteger
        Public XLMTP As UInteger
        Public XLMTM As UInteger
    End Structure

    ''' <summary>
    ''' Y-axis counterpart of RR3, filled through ART1010_GetRR4Status. It has the same field order
    ''' minus EMG, so it is ten slots, 40 bytes. Its offsets therefore differ from RR3: XEXPP sits
    ''' at byte 12 in RR3, while YEXPP sits at byte 8 here, and the two layouts cannot be read
    ''' through each other.
    ''' </summary>
    Public Structure ART1010_PARA_RR4
        Public YSTOP0 As UInteger
        Public YSTOP1 As UInteger
        Public YEXPP As UInteger
        Public YEXPM As UInteger
        Public YINPOS As UInteger
        Public YALARM As UInteger
        Public YIN0 As UInteger
        Public YIN1 As UInteger
        Public YLMTP As UInteger
        Public YLMTM As UInteger
    End Structure

    ''' <summary>
    ''' Every import from here sets ExactSpelling, so the runtime looks up exactly the EntryPoint
    ''' name with no A or W suffix. Each also sets SetLastError, so the thread's last Win32 error
    ''' after the call can be read with Marshal.GetLastWin32Error before another platform call
    ''' replaces it. CharSet.Ansi has no effect because no parameter is a string. The Integer
    ''' returned here is what every later ART1010 call takes as hDevice.
    ''' </summary>
    <DllImport("ART1010", EntryPoint:="ART1010_CreateDevice", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_CreateDevice(ByVal DeviceID As Integer) As Integer
    End Function
    ''' <summary>
    ''' hDevice is a 32-bit Integer throughout the module, so whatever ART1010_CreateDevice returns
    ''' is stored and passed back at that width.
    ''' </summary>
    <DllImport("ART1010", EntryPoint:="ART1010_ReleaseDevice", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_ReleaseDevice(ByVal hDevice As Integer) As Integer
    End Function
    ''' <summary>
    ''' Reset takes only the handle, with no axis argument.
    ''' </summary>
    <DllImport("ART1010", EntryPoint:="ART1010_ResetDevice", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_ResetDevice(ByVal hDevice As Integer) As Integer
    End Function

    ''' <summary>
    ''' PulseOutMode and PulseInputMode share the shape handle, axis, mode. Mode is a plain Integer,
    ''' so nothing on the managed side checks it against the 0/1 constant pairs; any Integer is
    ''' passed through unchanged.
    ''' </summary>
    <DllImport("ART1010", EntryPoint:="ART1010_PulseOutMode", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_PulseOutMode(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByVal Mode As Integer) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_PulseInputMode", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_PulseInputMode(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByVal Mode As Integer) As Integer
    End Function

    '*************************************************************************************************
    '同动设置函数
    '*************************************************************************************************
    <DllImport("ART1010", EntryPoint:="ART1010_SetR", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetR(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByVal Data As Integer) As Integer
    End Function
    ''' <summary>
    ''' These setters all pass hDevice, AxisNum and one Data by value. Data is therefore limited to
    ''' the signed 32-bit range, -2147483648 to 2147483647, and it reaches the native call with no
    ''' managed-side check.
    ''' </summary>
    <DllImport("ART1010", EntryPoint:="ART1010_SetA", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetA(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByVal Data As Integer) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_SetDec", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetDec(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByVal Data As Integer) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_SetAK", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetAK(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByVal Data As Integer) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_SetSV", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetSV(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByVal Data As Integer) As Integer
    End Function

    '*************************************************************************************************
    '单轴设置函数
    '*************************************************************************************************
    <DllImport("ART1010", EntryPoint:="ART1010_SetV", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetV(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByVal Data As Integer) As Integer
    End Function
    ''' <summary>
    ''' The single-axis setters use the same hDevice, AxisNum, Data shape. Because AxisNum is an
    ''' Integer, the combined value 3 of ART1010_XYAXIS can be passed to any of them, and its effect
    ''' is decided by the native side.
    ''' </summary>
    <DllImport("ART1010", EntryPoint:="ART1010_SetP", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetP(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByVal Data As Integer) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_SetIP", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetIP(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByVal Data As Integer) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_SetC", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetC(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByVal Data As Integer) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_SetLP", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetLP(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByVal Data As Integer) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_SetEP", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetEP(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByVal Data As Integer) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_SetAccofst", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetAccofst(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByVal Data As Integer) As Integer
    End Function

    '*************************************************************************************************
    '单轴定长运动开始函数
    '*************************************************************************************************
    <DllImport("ART1010", EntryPoint:="ART1010_InitLVDV", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_InitLVDV(ByVal hDevice As Integer, ByRef pDL As ART1010_PARA_DataList, ByRef pLC As ART1010_PARA_LCData) As Integer
    End Function
    ''' <summary>
    ''' StartLVDV takes only the handle and an axis, so speeds and the pulse count have to reach the
    ''' driver beforehand, through ART1010_InitLVDV or the single-value setters.
    ''' </summary>
    <DllImport("ART1010", EntryPoint:="ART1010_StartLVDV", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_StartLVDV(ByVal hDevice As Integer, ByVal AxisNum As Integer) As Integer
    End Function

    '*************************************************************************************************
    '两轴定长运动开始函数
    '*************************************************************************************************
    <DllImport("ART1010", EntryPoint:="ART1010_Start2D", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_Start2D(ByVal hDevice As Integer) As Integer
    End Function

    '*************************************************************************************************
    '两轴（平面）直线连续插补开始函数
    '*************************************************************************************************
    <DllImport("ART1010", EntryPoint:="ART1010_InitLineInterpolation", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_InitLineInterpolation(ByVal hDevice As Integer, ByRef pDL As ART1010_PARA_DataList, ByRef pLD As ART1010_PARA_LineData) As Integer
    End Function
    ''' <summary>
    ''' StartLineInterpolation carries only the handle, so line data reaches it only through an
    ''' earlier call such as ART1010_InitLineInterpolation. That call passes its structures ByRef,
    ''' as addresses of the caller's variables.
    ''' </summary>
    <DllImport("ART1010", EntryPoint:="ART1010_StartLineInterpolation", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_StartLineInterpolation(ByVal hDevice As Integer) As Integer
    End Function

    '*************************************************************************************************
    '两轴（平面）圆弧连续插补开始函数
    '*************************************************************************************************
    <DllImport("ART1010", EntryPoint:="ART1010_InitCWInterpolation", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_InitCWInterpolation(ByVal hDevice As Integer, ByRef pDL As ART1010_PARA_DataList, ByRef pCD As ART1010_PARA_CircleData) As Integer
    End Function
    ''' <summary>
    ''' Arc motion has one Init, named for CW, and two Starts. The direction comes from choosing
    ''' between this call and ART1010_StartCCWInterpolation, not from ART1010_PARA_CircleData.
    ''' </summary>
    <DllImport("ART1010", EntryPoint:="ART1010_StartCWInterpolation", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_StartCWInterpolation(ByVal hDevice As Integer) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_StartCCWInterpolation", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_StartCCWInterpolation(ByVal hDevice As Integer) As Integer
    End Function

    '*************************************************************************************************
    '两轴（平面）Bit连续插补开始函数
    '*************************************************************************************************
    <DllImport("ART1010", EntryPoint:="ART1010_InitBitInterpolation", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_InitBitInterpolation(ByVal hDevice As Integer, ByRef pDL As ART1010_PARA_DataList) As Integer
    End Function
    ''' <summary>
    ''' pBuffer is a single Integer passed by reference, so the native side receives an address.
    ''' Passing arr(0) of an Integer array hands over the start of that array. nCount is the only
    ''' length that crosses the boundary, so it must not exceed the array's length.
    ''' </summary>
    <DllImport("ART1010", EntryPoint:="ART1010_AutoBitInterpolation", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_AutoBitInterpolation(ByVal hDevice As Integer, ByRef pBuffer As Integer, ByVal nCount As Integer) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_ReleaseBitInterpolation", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_ReleaseBitInterpolation(ByVal hDevice As Integer) As Integer
    End Function
    ''' <summary>
    ''' SetBP passes four Integers by value in the order BP1P, BP1M, BP2P, BP2M. Swapping arguments
    ''' swaps which value lands in which slot, and no error is raised.
    ''' </summary>
    <DllImport("ART1010", EntryPoint:="ART1010_SetBP", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetBP(ByVal hDevice As Integer, ByVal BP1PData As Integer, ByVal BP1MData As Integer, ByVal BP2PData As Integer, ByVal BP2MData As Integer) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_StartBitInterpolation", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_StartBitInterpolation(ByVal hDevice As Integer) As Integer
    End Function
    ''' <summary>
    ''' BPWait, ClearBPData and NextWait take only the handle. A platform call runs synchronously on
    ''' the calling thread, so any waiting they do inside the native library holds that thread,
    ''' including a UI thread, until they return.
    ''' </summary>
    <DllImport("ART1010", EntryPoint:="ART1010_BPWait", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_BPWait(ByVal hDevice As Integer) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_ClearBPData", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_ClearBPData(ByVal hDevice As Integer) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_NextWait", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_NextWait(ByVal hDevice As Integer) As Integer
    End Function

    '***************************************
    '中断设置函数
    '***************************************
    <DllImport("ART1010", EntryPoint:="ART1010_SetInterruptBit", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetInterruptBit(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByRef pPara As ART1010_PARA_Interrupt) As Integer
    End Function

    '***************************************
    '外部信号模式设置函数
    '***************************************
    <DllImport("ART1010", EntryPoint:="ART1010_ExtMode", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_ExtMode(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByRef pPara As ART1010_PARA_ExpMode) As Integer
    End Function

    '*************************************************************************************************
    '输出设置
    '*************************************************************************************************
    <DllImport("ART1010", EntryPoint:="ART1010_SetOutEnableDV", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetOutEnableDV(ByVal hDevice As Integer, ByVal AxisNum As Integer) As Integer
    End Function
    ''' <summary>
    ''' The DV and LV output-enable calls differ only in entry point; each takes the handle and an
    ''' axis and no Data.
    ''' </summary>
    <DllImport("ART1010", EntryPoint:="ART1010_SetOutEnableLV", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetOutEnableLV(ByVal hDevice As Integer, ByVal AxisNum As Integer) As Integer
    End Function

    '*************************************************************************************************
    '软件限位设置1
    '*************************************************************************************************
    <DllImport("ART1010", EntryPoint:="ART1010_SetPDirSoftwareLimit", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetPDirSoftwareLimit(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByVal LogicFact As Integer, ByVal Data As Integer) As Integer
    End Function
    ''' <summary>
    ''' Both direction limits take LogicFact, matching ART1010_LOGIC or ART1010_FACT by name,
    ''' followed by Data as a signed 32-bit Integer, so negative positions can be passed.
    ''' </summary>
    <DllImport("ART1010", EntryPoint:="ART1010_SetMDirSoftwareLimit", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetMDirSoftwareLimit(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByVal LogicFact As Integer, ByVal Data As Integer) As Integer
    End Function
    ''' <summary>
    ''' ClearSoftwareLimit takes only an axis, with no direction, so it cannot target one
    ''' direction's limit alone.
    ''' </summary>
    <DllImport("ART1010", EntryPoint:="ART1010_ClearSoftwareLimit", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_ClearSoftwareLimit(ByVal hDevice As Integer, ByVal AxisNum As Integer) As Integer
    End Function

    '*************************************************************************************************
    '软件限位设置2
    '*************************************************************************************************
    <DllImport("ART1010", EntryPoint:="ART1010_SetLMTEnable", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetLMTEnable(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByVal StopMode As Integer) As Integer
    End Function

    '*************************************************************************************************
    '停止管脚设置
    '*************************************************************************************************
    <DllImport("ART1010", EntryPoint:="ART1010_SetStopEnable", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetStopEnable(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByVal StopNum As Integer) As Integer
    End Function
    ''' <summary>
    ''' SetStopDisable takes no StopNum, unlike SetStopEnable, so disabling is addressed per axis
    ''' rather than per stop input.
    ''' </summary>
    <DllImport("ART1010", EntryPoint:="ART1010_SetStopDisable", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetStopDisable(ByVal hDevice As Integer, ByVal AxisNum As Integer) As Integer
    End Function
    '*************************************************************************************************
    '报警设置
    '*************************************************************************************************
    <DllImport("ART1010", EntryPoint:="ART1010_SetALARMEnable", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetALARMEnable(ByVal hDevice As Integer, ByVal AxisNum As Integer) As Integer
    End Function
    ''' <summary>
    ''' The ALARM and INPOS enable/disable pairs each take only the handle and an axis.
    ''' </summary>
    <DllImport("ART1010", EntryPoint:="ART1010_SetALARMDisable", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetALARMDisable(ByVal hDevice As Integer, ByVal AxisNum As Integer) As Integer
    End Function
    '*************************************************************************************************
    '定位设置
    '*************************************************************************************************
    <DllImport("ART1010", EntryPoint:="ART1010_SetINPOSEnable", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetINPOSEnable(ByVal hDevice As Integer, ByVal AxisNum As Integer) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_SetINPOSDisable", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetINPOSDisable(ByVal hDevice As Integer, ByVal AxisNum As Integer) As Integer
    End Function
    '*************************************************************************************************
    '减速设置
    '*************************************************************************************************
    <DllImport("ART1010", EntryPoint:="ART1010_DecValid", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_DecValid(ByVal hDevice As Integer) As Integer
    End Function
    ''' <summary>
    ''' DecValid and DecInvalid take no AxisNum and so address the whole device, whereas DecStop,
    ''' InstStop, AutoDec and HanDec below are per axis.
    ''' </summary>
    <DllImport("ART1010", EntryPoint:="ART1010_DecInvalid", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_DecInvalid(ByVal hDevice As Integer) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_DecStop", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_DecStop(ByVal hDevice As Integer, ByVal AxisNum As Integer) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_InstStop", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_InstStop(ByVal hDevice As Integer, ByVal AxisNum As Integer) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_AutoDec", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_AutoDec(ByVal hDevice As Integer, ByVal AxisNum As Integer) As Integer
    End Function
    ''' <summary>
    ''' HanDec is the only call in this group with a Data argument.
    ''' </summary>
    <DllImport("ART1010", EntryPoint:="ART1010_HanDec", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_HanDec(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByVal Data As Integer) As Integer
    End Function

    '*************************************************************************************************
    '数据读取函数
    '*************************************************************************************************
    <DllImport("ART1010", EntryPoint:="ART1010_ReadLP", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_ReadLP(ByVal hDevice As Integer, ByVal AxisNum As Integer) As Integer
    End Function
    ''' <summary>
    ''' ReadLP, ReadEP, ReadCV and ReadCA return their value as the function result, a signed 32-bit
    ''' Integer, with no separate out-parameter.
    ''' </summary>
    <DllImport("ART1010", EntryPoint:="ART1010_ReadEP", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_ReadEP(ByVal hDevice As Integer, ByVal AxisNum As Integer) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_ReadCV", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_ReadCV(ByVal hDevice As Integer, ByVal AxisNum As Integer) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_ReadCA", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_ReadCA(ByVal hDevice As Integer, ByVal AxisNum As Integer) As Integer
    End Function

    '*************************************************************************************************
    '状态取得函数
    '*************************************************************************************************
    <DllImport("ART1010", EntryPoint:="ART1010_ReadRR", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_ReadRR(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByVal Num As Integer) As Integer
    End Function
    ''' <summary>
    ''' ART1010_ReadRR returns one register as a single Integer, chosen by Num. These Get calls
    ''' instead spread a register over the one-field-per-flag structures above, writing through the
    ''' ByRef parameter into the caller's variable. GetRR0Status takes no AxisNum, which matches
    ''' RR0's paired X and Y fields.
    ''' </summary>
    <DllImport("ART1010", EntryPoint:="ART1010_GetRR0Status", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_GetRR0Status(ByVal hDevice As Integer, ByRef pPara As ART1010_PARA_RR0) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_GetRR1Status", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_GetRR1Status(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByRef pPara As ART1010_PARA_RR1) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_GetRR2Status", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_GetRR2Status(ByVal hDevice As Integer, ByVal AxisNum As Integer, ByRef pPara As ART1010_PARA_RR2) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_GetRR3Status", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_GetRR3Status(ByVal hDevice As Integer, ByRef pPara As ART1010_PARA_RR3) As Integer
    End Function
    <DllImport("ART1010", EntryPoint:="ART1010_GetRR4Status", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_GetRR4Status(ByVal hDevice As Integer, ByRef pPara As ART1010_PARA_RR4) As Integer
    End Function
    '*************************************************************************************************
    '输出设置
    '*************************************************************************************************
    <DllImport("ART1010", EntryPoint:="ART1010_SetOutput", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_SetOutput(ByVal hDevice As Integer, ByVal XOut1 As Integer, ByVal XOut0 As Integer, ByVal YOut1 As Integer, ByVal YOut0 As Integer) As Integer
    End Function

    '*************************************************************************************************
    '状态检查
    '*************************************************************************************************
    <DllImport("ART1010", EntryPoint:="ART1010_ReadTYPE", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function ART1010_ReadTYPE(ByVal hDevice As Integer, ByVal AxisNum As Integer) As Integer
    End Function

    ''无键盘输入时返回1，有键盘按下返回0
    <DllImport("PXI8622", EntryPoint:="PXI8622_kbhit", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function PXI8622_kbhit() As Boolean
    End Function

    ''' <summary>
    ''' Like PXI8622_kbhit above, this comes from a separate PXI8622 library that must be loadable
    ''' on its own and is bound only on first call. kbhit's Boolean result is marshaled as a 4-byte
    ''' value in which any nonzero return is True, so True is the no-key case. getch returns its
    ''' result as a plain Integer.
    ''' </summary>
    <DllImport("PXI8622", EntryPoint:="PXI8622_getch", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)> _
    Public Function PXI8622_getch() As Integer
    End Function

End Module

End Namespace
