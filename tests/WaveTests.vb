Imports Sys
Imports Xunit

Public Class WaveTests

    ''' <summary>
    ''' The buffer holds Offset+128 samples, and the shared SegmentAddr is set to Offset, so writing
    ''' starts there. GenerateWave must return 1 for every type, including the unknown 99.
    ''' </summary>
    Private Shared Function Generate(ByVal WaveType As Integer, ByVal Offset As Integer) As UInt16()
        Dim Buffer(Offset + 127) As UInt16
        SegmentAddr = Offset
        Assert.Equal(1, GenerateWave(Buffer, 128, 100, WaveType))
        Return Buffer
    End Function

    <Fact>
    Public Sub GenerateWaveFillsEachTypeFromSegmentAddr()
        ' With 100 passed, indices 0, 25 and 75 are the quarter points of a 100-sample period:
        ' midpoint 2047, peak 4095 and trough 0.
        Dim Sine = Generate(WAVE_SINE, 0)
        Assert.Equal(2047US, Sine(0))
        Assert.Equal(4095US, Sine(25))
        Assert.Equal(0US, Sine(75))

        Dim Triangle = Generate(WAVE_TRIGANGLE, 0)
        Assert.Equal(2047US, Triangle(0))
        ' The triangle peaks at 4094, not 4095.
        Assert.Equal(4094US, Triangle(25))
        Assert.Equal(2047US, Triangle(50))
        Assert.Equal(0US, Triangle(75))
        Assert.Equal(2047US, Triangle(100))

        ' From offset 10, samples 10–41 are high and 42 is low, and 74 (10+64) is high again,
        ' giving a 64-sample cycle with 32 high.
        Dim Pulse = Generate(WAVE_PULSE, 10)
        Assert.Equal(0US, Pulse(9))
        Assert.Equal(4095US, Pulse(10))
        Assert.Equal(4095US, Pulse(41))
        Assert.Equal(0US, Pulse(42))
        Assert.Equal(4095US, Pulse(74))
        Assert.Equal(0US, Pulse(137))

        Dim DC = Generate(WAVE_DC, 10)
        ' Index 9 stays 0, showing nothing is written before SegmentAddr.
        Assert.Equal(0US, DC(9))
        Assert.All(DC.Skip(10), Sub(Sample) Assert.Equal(4095US, Sample))

        Dim Random = Generate(WAVE_RAND, 10)
        Assert.All(Random.Skip(10), Sub(Sample) Assert.InRange(Sample, 0US, 4095US))
        Assert.True(Random.Skip(10).Distinct().Count() > 1)

        ' An unknown type leaves the buffer all zero.
        Assert.All(Generate(99, 0), Sub(Sample) Assert.Equal(0US, Sample))
    End Sub

End Class
