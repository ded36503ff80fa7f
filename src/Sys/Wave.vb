Namespace Sys
Module Wave
    ''' <summary>
    ''' Every index in the sine, random, pulse, triangle and DC generators is offset by this
    ''' value. The target array must hold at least SegmentAddr + BufferSize samples, or an
    ''' IndexOutOfRangeException is thrown.
    ''' </summary>
    Public SegmentAddr As Integer     '内存段的起始地址

    Public Const WAVE_SINE As Integer = 0 '正弦波
    Public Const WAVE_RAND As Integer = 1 '随机波
    Public Const WAVE_PULSE As Integer = 2 ' 脉冲波
    Public Const WAVE_TRIGANGLE As Integer = 3 '三角波
    Public Const WAVE_DC As Integer = 4 '直流波

    '本函数用于生成各种指定的波形
    '输入参数:
    '       DataBuffer  - 存放生成的波形数据的缓冲区
    '       BufferSize  - 缓冲区的大小(以采样数为单位)
    '       Cycle       - 所生成波形的周期(以采样数为单位)
    '       WaveType    - 所生成的波形类型
    '返回值:
    '       如果函数调用成功, 返回1; 否则返回0.
    Public Function GenerateWave(ByVal DataBuffer() As UInt16, ByVal BufferSize As Integer, ByVal Cycle As Integer, ByVal WaveType As Integer) As Integer
        ' An unknown WaveType writes nothing, yet 1 is still returned, so a result of 1 does not
        ' confirm that a buffer was filled.
        Select Case WaveType
            Case WAVE_SINE
                GenerateSineWave(DataBuffer, BufferSize, Cycle)
            Case WAVE_RAND
                GenerateRandWave(DataBuffer, BufferSize)
            Case WAVE_PULSE
                GeneratePulseWave(DataBuffer, BufferSize, Cycle)
            Case WAVE_TRIGANGLE
                ' A peak of 2047 around the 2047 midpoint spans codes 0 to 4094.
                TriangleWave(DataBuffer, 2047, BufferSize, Cycle)
            Case WAVE_DC
                GenerateDCWave(DataBuffer, BufferSize)
        End Select
        Return 1
    End Function

    '本函数用于生成正弦波
    '输入参数:
    '       DataBuffer  - 存放生成的波形数据的缓冲区
    '       BufferSize  - 缓冲区的大小(以采样数为单位)
    '       Cycle       - 所生成波形的周期(以采样数为单位)
    '返回值:
    '       如果函数调用成功, 返回1; 否则返回0.
    Public Function GenerateSineWave(ByVal DataBuffer() As UInt16, ByVal BufferSize As Integer, ByVal Cycle As Integer) As Integer
        ' TempData has 1024 * 1024 entries, so nPointCount + SegmentAddr must also stay below
        ' 1048576.
        Dim TempData() As Integer = New Integer(1024 * 1024 - 1) {}

        '这里使用的是一种简单的算法, 可以用更高效的算法代替.
        '这个算法一共用了Cycle个值来表示SIN的一个周期, 所以误差会比较大.
        For nPointCount = 0 To BufferSize - 1
            ' Sin times 2048 plus 2047 spans -1 to 4095: a quarter cycle gives about 4095 and
            ' three quarters about -1. Cycle must not be zero, since Integer Mod by zero throws.
            TempData(nPointCount + SegmentAddr) = Convert.ToInt32(Math.Sin(6.28 * (nPointCount Mod Cycle) / Cycle) * 2048 + 2047)
            ' -1 cannot go into a UInt16 element, so it is clamped to 0 before being copied to
            ' DataBuffer.
            If TempData(nPointCount + SegmentAddr) = -1 Then
                TempData(nPointCount + SegmentAddr) = 0
            End If
            DataBuffer(nPointCount + SegmentAddr) = TempData(nPointCount + SegmentAddr)
        Next nPointCount

        Return 1
    End Function

    '本函数用于生成随机波
    '输入参数:
    '       DataBuffer  - 存放生成的波形数据的缓冲区
    '       BufferSize  - 缓冲区的大小(以采样数为单位)
    '返回值:
    '       如果函数调用成功, 返回1; 否则返回0.
    Public Function GenerateRandWave(ByVal DataBuffer() As UInt16, ByVal BufferSize As Integer) As Integer
        Dim nPointCount As Integer

        For nPointCount = 0 To BufferSize - 1
            ' Rnd returns a value in [0, 1), so samples fall in 0 to 4095. Without Randomize, the
            ' same sequence repeats on each run.
            DataBuffer(nPointCount + SegmentAddr) = Math.Round(Rnd() * 4095)
        Next nPointCount

        Return 1
    End Function

    '本函数用于生成脉冲波
    '输入参数:
    '       DataBuffer  - 存放生成的波形数据的缓冲区
    '       BufferSize  - 缓冲区的大小(以采样数为单位)
    '返回值:
    '       如果函数调用成功, 返回1; 否则返回0.
    Public Function GeneratePulseWave(ByVal DataBuffer() As UInt16, ByVal BufferSize As Integer, ByVal Cycle As Integer) As Integer
        Dim nPointCount As Integer
        Dim Amplitude As Integer
        Dim nFlag As Boolean

        Amplitude = 32    '指定幅度.
        nFlag = False
        '要求脉冲之间的间隔均匀,且能指定占空比的话,请自行编程实现.
        For nPointCount = 0 To BufferSize - 1
            ' The level flips every 32 samples, giving a 64-sample period with 50% duty. For
            ' example, samples 0 to 31 are 4095 and 32 to 63 are 0.
            If (nPointCount Mod Amplitude) = 0 Then
                '本判断条件为num\32时, 也就是一共有num/32个脉冲.
                nFlag = Not nFlag
            End If
            If nFlag Then
                DataBuffer(nPointCount + SegmentAddr) = 1024 * 4 - 1
            Else
                DataBuffer(nPointCount + SegmentAddr) = 0
            End If
        Next nPointCount

        Return 1
    End Function

    '本函数用于生成三角波
    '输入参数:
    '       pBuffer     - 存放生成的波形数据的缓冲区
    '       PeakValue   - 所生成波形的幅度
    '       BufferSize  - 缓冲区的大小(以采样数为单位)
    '       Cycle       - 所生成波形的周期(以采样数为单位)
    '返回值:
    '       如果函数调用成功, 返回1; 否则返回0.
    Public Function TriangleWave(ByVal pBuffer() As UInt16, ByVal PeakValue As Integer, ByVal BufferSize As Integer, ByVal Cycle As Integer) As Integer
        Dim nPointCount As Integer
        Dim nTemp As Integer    '临时变量
        Dim DCValue As Int16    '偏移

        '把数据定位上去
        For nPointCount = 0 To BufferSize - 1
            DCValue = 0
            ' nTemp runs 0 to Cycle - 1, and / is floating-point division, so quarter boundaries
            ' need not fall on whole samples. With Cycle 100 and PeakValue 2047, sample 25 gives
            ' 4094, sample 50 gives 2047 and sample 75 gives 0.
            nTemp = nPointCount Mod Cycle
            If nTemp >= 0 And nTemp <= Cycle / 4 Then
                ' The Double result is rounded on assignment to UInt16. A result outside 0 to
                ' 65535 throws OverflowException, so the absolute value of PeakValue must not
                ' exceed 2047.
                pBuffer(nPointCount + SegmentAddr) = 4 * (PeakValue * nTemp) / Cycle + 2047 + DCValue
            End If
            If nTemp > Cycle / 4 And nTemp <= 3 * Cycle / 4 Then
                pBuffer(nPointCount + SegmentAddr) = 4 * (PeakValue * (Cycle / 2 - nTemp)) / Cycle + 2047 + DCValue
            End If
            If nTemp > 3 * Cycle / 4 And nTemp <= Cycle Then
                pBuffer(nPointCount + SegmentAddr) = -4 * (PeakValue * (Cycle - nTemp)) / Cycle + 2047 + DCValue
            End If
        Next nPointCount
        Return 1
    End Function

    '本函数用于生成直流波
    '输入参数:
    '       DataBuffer  - 存放生成的波形数据的缓冲区
    '       BufferSize  - 缓冲区的大小(以采样数为单位)
    '返回值:
    '       如果函数调用成功, 返回1; 否则返回0.
    Public Function GenerateDCWave(ByVal DataBuffer() As UInt16, ByVal BufferSize As Integer) As Integer
        Dim nPointCount As Integer

        For nPointCount = 0 To BufferSize - 1
            DataBuffer(nPointCount + SegmentAddr) = 0
        Next nPointCount

        For nPointCount = 0 To BufferSize - 1
            ' Every sample ends at 4095, so the output stays at the top code.
            DataBuffer(nPointCount + SegmentAddr) = 1024 * 4 - 1
        Next nPointCount


        Return 1
    End Function

End Module
End Namespace
