' Makes the WAV files that the tests encode and reads back the frame headers of the MP3 files.
Module TestFiles

    Function NewFolder() As String
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    End Function

    ' A RIFF/WAVE PCM file of a noisy tone that grows louder, with an extra chunk before "fmt ".
    Function MakeWav(ByVal file As String, ByVal rate As Integer, ByVal channels As Integer, ByVal seconds As Integer, Optional ByVal bits As Integer = 16) As String
        Dim random As New Random(1), n As Integer = rate * seconds * channels
        Using w As New BinaryWriter(IO.File.Create(file))
            w.Write("RIFF".ToCharArray()) : w.Write(36 + 12 + n * 2) : w.Write("WAVE".ToCharArray())
            w.Write("LIST".ToCharArray()) : w.Write(3) : w.Write(New Byte() {1, 2, 3, 0})
            w.Write("fmt ".ToCharArray()) : w.Write(16) : w.Write(1S) : w.Write(CShort(channels)) : w.Write(rate)
            w.Write(rate * channels * bits \ 8) : w.Write(CShort(channels * bits \ 8)) : w.Write(CShort(bits))
            w.Write("data".ToCharArray()) : w.Write(n * 2)
            For i As Integer = 0 To n - 1
                w.Write(CShort((Math.Sin(i * 0.07) * 20000 + random.Next(-8000, 8000)) * i / n))
            Next
        End Using
        Return file
    End Function

    ' Each frame's {kbps, sample rate, channel mode}; the file must be MP3 frames from end to end.
    Function ReadFrames(ByVal file As String) As List(Of Integer())
        Dim b() As Byte = IO.File.ReadAllBytes(file), i As Integer = 0, frames As New List(Of Integer())
        Dim rates1() As Integer = {0, 32, 40, 48, 56, 64, 80, 96, 112, 128, 160, 192, 224, 256, 320}
        Dim rates2() As Integer = {0, 8, 16, 24, 32, 40, 48, 56, 64, 80, 96, 112, 128, 144, 160}
        Do While i < b.Length
            Assert.True(b(i) = &HFF AndAlso (b(i + 1) And &HE6) = &HE2, "no MP3 layer III frame at byte " & i)
            Dim version As Integer = (b(i + 1) >> 3) And 3 ' 3 MPEG-1, 2 MPEG-2, 0 MPEG-2.5
            Dim kbps As Integer = If(version = 3, rates1, rates2)(b(i + 2) >> 4)
            Dim rate As Integer = {44100, 48000, 32000}((b(i + 2) >> 2) And 3) >> If(version = 3, 0, If(version = 2, 1, 2))
            frames.Add({kbps, rate, b(i + 3) >> 6})
            i += If(version = 3, 144, 72) * kbps * 1000 \ rate + ((b(i + 2) >> 1) And 1)
        Loop
        Return frames
    End Function

End Module
