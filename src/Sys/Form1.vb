' Runs a two-axis motion card from a Windows form. On load it opens device 0 and zeroes each
' axis's logical and encoder counters. It then loads linear speed profiles for the X and Y axes
' and starts both axes together. A timer polls each axis's speed, acceleration and logical
' position into six text boxes. On close it decelerates both axes and releases the device, so all
' three handlers share hDevice.
Namespace Sys
Public Class Form1

    Dim AX As Integer
    Dim AY As Integer
    Dim LPX As Integer
    Dim LPY As Integer
    Dim speedX As Integer
    Dim speedY As Integer
    ''' <summary>
    ''' Handle set by ART1010_CreateDevice in Form1_Load and passed to every later card call.
    ''' </summary>
    Dim hDevice As Integer
    ''' <summary>
    ''' Per-axis parameter structures, filled in Form1_Load; Timer1_Tick reads Multiple from them
    ''' again to scale its readings.
    ''' </summary>
    Dim DLX As ART1010_PARA_DataList
    Dim DLY As ART1010_PARA_DataList
    Dim LCX As ART1010_PARA_LCData
    Dim LCY As ART1010_PARA_LCData

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Stops both axes before the handle is released, since the release call follows and the
        ' handle is not used after it.
        ART1010_DecStop(hDevice, ART1010_XYAXIS)
        ART1010_ReleaseDevice(hDevice)
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        hDevice = ART1010_CreateDevice(0)

        LCX.AxisNum = ART1010_XAXIS
        LCX.LV_DV = ART1010_LV
        LCX.Mode = 0
        LCX.Line_Curve = ART1010_LINE
        DLX.Multiple = 1
        DLX.Acceleration = 2500
        DLX.AccelerationK = 1000

        DLX.StartSpeed = 100
        DLX.DriveSpeed = 8000
        ' X travels 140000 pulses in the positive direction, rising from StartSpeed 100 to
        ' DriveSpeed 8000 with a linear profile.
        LCX.nPulseNum = 140000
        LCX.Direction = ART1010_PDIRECTION

        '我们想将轴1的逻辑位置计数器的值设置为0

        '调用下面的这个函数之后，我们可以通过ART1010_ReadLP方法来读取轴1的逻辑位置计数器的值，会发现该值为0
        ART1010_SetLP(hDevice, LCX.AxisNum, 0)

        ' 为了保证逻辑位置计数器和编码器计数器一样，调用下面的函数，将轴1的编码器计数器的值也设置为0
        ART1010_SetEP(hDevice, LCX.AxisNum, 0)

        '--------------------------------------------------------------
        ' 在每次启动之前，我们建议您调用下面的函数，这样可以保证电脑上面开启了我们所提供的
        ' S曲线PC软件。对于提到的ART1010_SetAccofst这个函数，是协助我们调试曲线用的，正常使
        ' 用时不用考虑，故第三个参数Accofst设置为0，在前面的章节中也提到过，我们再说一次:
        ' 对于S曲线，有一个加速度误差值，即Accofst，可以这样理解，在设定的Acceleration、
        ' AccelerationK以及StartSpeed下，增大或减少加速假设为Accofst，那么无论初速度多
        ' 大，加速过程时间将增加或减少2*Accofst/Acceleration秒，加速到相同的速度将多运
        ' 动或少运动Accofst*Accofst/Acceleration步。Accofst这个参数可调，其范围是[-20,
        ' 10]，具体的效果因电机的不同而不同，所以需要实验来测定。实际使用时，我们建议设置
        ' 为0，因为在设置为非0的情况下，两次运动可能精度略有不同。对于直线，之前提到过，
        ' Accofst没有误差，对于直线或S曲线运动，也不会影响最大速度，所以对于直线运动，
        ' Accofst参数不是有用的。
        ART1010_SetAccofst(hDevice, LCX.AxisNum, 0)

        ' 调用下面的函数会将DLX这个结构体中的所有信息传递给C++，不包括S曲线中的加速度误差值
        ' AccOfst。
        ART1010_InitLVDV(hDevice, DLX, LCX)

        '-----------------------------------------------------------------

        LCY.AxisNum = ART1010_YAXIS
        LCY.LV_DV = ART1010_LV
        LCY.Mode = 0
        LCY.Line_Curve = ART1010_LINE
        DLY.Multiple = 1
        DLY.Acceleration = 2500
        DLY.AccelerationK = 1000
        DLY.StartSpeed = 100
        DLY.DriveSpeed = 8000
        ' Y uses the same speed profile as X but travels 110000 pulses.
        LCY.nPulseNum = 110000
        LCY.Direction = ART1010_PDIRECTION

        ' 我们想将轴2的逻辑位置计数器的值设置为0
        ART1010_SetLP(hDevice, LCY.AxisNum, 0)

        ' 为了保证逻辑位置计数器和编码器计数器一样，调用下面的函数，将轴2的编码器计数器的值也设置为0
        ART1010_SetEP(hDevice, LCY.AxisNum, 0)

        ' 调用下面的函数会将DLY这个结构体中的所有信息传递给C++
        ART1010_InitLVDV(hDevice, DLY, LCY)

        ' 开始两轴运动
        ART1010_Start2D(hDevice)

        ' Polling begins only after both axes are initialized and started.
        Timer1.Enabled = True

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        speedX = ART1010_ReadCV(hDevice, LCX.AxisNum) * DLX.Multiple
        ' The raw acceleration reading is scaled by Multiple and by 125; with Multiple 1, a
        ' reading of 20 shows as 2500.
        AX = ART1010_ReadCA(hDevice, LCX.AxisNum) * DLX.Multiple * 125

        LPX = ART1010_ReadLP(hDevice, LCX.AxisNum)
        speedY = ART1010_ReadCV(hDevice, LCY.AxisNum) * DLY.Multiple
        AY = ART1010_ReadCA(hDevice, LCY.AxisNum) * DLY.Multiple * 125

        LPY = ART1010_ReadLP(hDevice, LCY.AxisNum)

        TextBox_AD0.Text = CStr(speedX)
        TextBox_AD1.Text = CStr(AX)
        TextBox_AD2.Text = CStr(LPX)

        TextBox_AD3.Text = CStr(speedY)
        TextBox_AD4.Text = CStr(AY)
        TextBox_AD5.Text = CStr(LPY)

    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub
End Class
End Namespace
