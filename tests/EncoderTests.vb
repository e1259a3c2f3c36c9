''' <summary>
''' Runs cLameEncoder on WAV files built by MakeWav and checks the frame headers that ReadFrames
''' parses from the output. Every test goes through the Encode helper, which points the shared
''' encoder at the input and at out.mp3 in the instance's temp folder. The Progress handler keeps
''' the last report, counts the reports and can cancel at the first one.
''' </summary>
Public Class EncoderTests
    Private ReadOnly m_sDir As String = NewFolder()
    Private WithEvents m_cEncoder As New cLameEncoder
    Private m_aiLastProgress() As Integer
    Private m_iReports As Integer
    Private m_bCancelAtFirst As Boolean

    Private Sub m_cEncoder_Progress(ByVal samplesDone As Integer, ByVal totalSamples As Integer, ByRef cancel As Boolean) Handles m_cEncoder.Progress
        m_aiLastProgress = {samplesDone, totalSamples}
        m_iReports += 1
        cancel = m_bCancelAtFirst
    End Sub

    Private Function Encode(ByVal wav As String, ByVal preset As cLameEncoder.ELamePresetEncodingOption) As List(Of Integer())
        m_cEncoder.WavFile = wav
        m_cEncoder.Mp3File = Path.Combine(m_sDir, "out.mp3")
        m_cEncoder.EncodingPreset = preset
        m_cEncoder.Encode()
        Return ReadFrames(m_cEncoder.Mp3File)
    End Function

    <Fact> Public Sub CbrFramesCarryTheSetRateAndTheSourcesSampleRateAndMode()
        m_cEncoder.BitRate = cLameEncoder.ELameBitRate.KBPS_64
        Dim frames = Encode(MakeWav(Path.Combine(m_sDir, "in.wav"), 22050, 1, 2), cLameEncoder.ELamePresetEncodingOption.CBR)
        ' 22050 Hz mono for two seconds is 44100 samples. Each frame must show 64 kbps, the source
        ' rate and channel mode 3, the single-channel code.
        Assert.All(frames, Sub(f) Assert.Equal({64, 22050, 3}, f))
        Assert.Equal({44100, 44100}, m_aiLastProgress)
    End Sub

    <Fact> Public Sub VbrPresetGivesFramesOfMoreThanOneRate()
        Dim frames = Encode(MakeWav(Path.Combine(m_sDir, "in.wav"), 44100, 2, 2), cLameEncoder.ELamePresetEncodingOption.STANDARD_QUALITY)
        Assert.True(frames.Select(Function(f) f(0)).Distinct().Count() > 1)
    End Sub

    <Fact> Public Sub CancellingFromProgressStopsTheEncode()
        m_bCancelAtFirst = True
        Encode(MakeWav(Path.Combine(m_sDir, "in.wav"), 44100, 2, 2), cLameEncoder.ELamePresetEncodingOption.CBR)
        Assert.Equal(1, m_iReports)
        ' Only one chunk went in before the cancel, so the reported count stays under the total.
        Assert.True(m_aiLastProgress(0) < m_aiLastProgress(1))
    End Sub

    <Fact> Public Sub ASourceThatIsNotA16BitPcmWavIsRefused()
        Dim text As String = Path.Combine(m_sDir, "in.txt")
        File.WriteAllText(text, "not a WAV file at all")
        Assert.Contains("not a WAV", Assert.Throws(Of InvalidDataException)(Sub() Encode(text, -1)).Message)
        ' An 8-bit file passes the RIFF check but fails the sample-size test, which gives the
        ' second message.
        Dim eightBit As String = MakeWav(Path.Combine(m_sDir, "in8.wav"), 22050, 1, 1, 8)
        Assert.Contains("16-bit PCM", Assert.Throws(Of InvalidDataException)(Sub() Encode(eightBit, -1)).Message)
    End Sub
End Class
