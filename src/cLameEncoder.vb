' Encodes a 16-bit PCM WAV file to an MP3 file through lame_enc.dll.
Public Class cLameEncoder

    ' The DLL's quality presets (nPreset).
    Public Enum ELamePresetEncodingOption
        NORMAL_QUALITY = 0
        LOW_QUALITY = 1
        HIGH_QUALITY = 2
        VOICE = 3
        R3MIX_QUALITY = 4
        VERY_HIGH_QUALITY = 5
        STANDARD_QUALITY = 6
        STANDARD_FAST_QUALITY = 7
        EXTREME_QUALITY = 8
        EXTREME_FAST_QUALITY = 9
        INSANE_QUALITY = 10
        ABR = 11
        CBR = 12
        MEDIUM_QUALITY = 13
        LAME_CUSTOM_MEDIUM_FAST_QUALITY = 14
    End Enum

    ' MP3 bit rates in kbps.
    Public Enum ELameBitRate As Integer
        KBPS_8 = 8
        KBPS_16 = 16
        KBPS_24 = 24
        KBPS_32 = 32
        KBPS_40 = 40
        KBPS_48 = 48
        KBPS_56 = 56
        KBPS_64 = 64
        KBPS_80 = 80
        KBPS_96 = 96
        KBPS_112 = 112
        KBPS_128 = 128
        KBPS_144 = 144
        KBPS_160 = 160
        KBPS_192 = 192
        KBPS_224 = 224
        KBPS_256 = 256
        KBPS_320 = 320
    End Enum

    ' The LAME form of the DLL's configuration (dwConfig = BE_CONFIG_LAME).
    <StructLayout(LayoutKind.Sequential, Pack:=1, Size:=331)>
    Private Structure BE_CONFIG
        ''' <summary>
        ''' Pack:=1 with Size:=331 lays these integers end to end and pads the block to a fixed
        ''' size, so Marshal.SizeOf in Encode reports 331 rather than the 68 bytes of the 17 fields.
        ''' </summary>
        Public dwConfig As Integer
        Public dwStructVersion As Integer
        Public dwStructSize As Integer
        Public dwSampleRate As Integer
        Public dwReSampleRate As Integer
        Public nMode As Integer
        Public dwBitrate As Integer
        Public dwMaxBitrate As Integer
        Public nPreset As Integer
        Public dwMpegVersion As Integer
        Public dwPsyModel As Integer
        Public dwEmphasis As Integer
        Public bPrivate As Integer
        Public bCRC As Integer
        Public bCopyright As Integer
        Public bOriginal As Integer
        Public bWriteVBRHeader As Integer
    End Structure

    Private Const BE_CONFIG_LAME As Integer = 256
    Private Const BE_MP3_MODE_JSTEREO As Integer = 1
    Private Const BE_MP3_MODE_MONO As Integer = 3

    ''' <summary>
    ''' CheckResult indexes this with a nonzero DLL result code; entry 0 is never shown, since a
    ''' zero result raises nothing.
    ''' </summary>
    Private Shared ReadOnly m_sErrors() As String = {"", "invalid format", "invalid format parameters",
        "no more handles", "invalid handle", "buffer too small"}

    <DllImport("lame_enc.dll", CallingConvention:=CallingConvention.Cdecl)>
    Private Shared Function beInitStream(ByRef config As BE_CONFIG, ByRef samples As Integer, ByRef bufferSize As Integer, ByRef stream As IntPtr) As Integer
    End Function
    <DllImport("lame_enc.dll", CallingConvention:=CallingConvention.Cdecl)>
    Private Shared Function beEncodeChunk(ByVal stream As IntPtr, ByVal nSamples As Integer, ByVal samples() As Short, ByVal output() As Byte, ByRef outputBytes As Integer) As Integer
    End Function
    <DllImport("lame_enc.dll", CallingConvention:=CallingConvention.Cdecl)>
    Private Shared Function beDeinitStream(ByVal stream As IntPtr, ByVal output() As Byte, ByRef outputBytes As Integer) As Integer
    End Function
    <DllImport("lame_enc.dll", CallingConvention:=CallingConvention.Cdecl)>
    Private Shared Function beCloseStream(ByVal stream As IntPtr) As Integer
    End Function
    <DllImport("lame_enc.dll", CallingConvention:=CallingConvention.Cdecl)>
    Private Shared Function beWriteVBRHeader(ByVal mp3FileName As String) As Integer
    End Function

    ' Raised after each chunk, and last with samplesDone = totalSamples. Setting cancel stops Encode.
    Public Event Progress(ByVal samplesDone As Integer, ByVal totalSamples As Integer, ByRef cancel As Boolean)

    Public Property WavFile As String
    Public Property Mp3File As String
    ''' <summary>
    ''' The default of -1 matches none of the members and goes to nPreset unchanged.
    ''' </summary>
    Public Property EncodingPreset As ELamePresetEncodingOption = CType(-1, ELamePresetEncodingOption)
    ' The rate for no preset, CBR and ABR.
    Public Property BitRate As ELameBitRate = ELameBitRate.KBPS_128

    Public ReadOnly Property Version As cLameEncoderVersion
        Get
            Return New cLameEncoderVersion
        End Get
    End Property

    ''' <summary>
    ''' Any nonzero code throws, and codes 1 to 5 add their m_sErrors text: 4 gives "lame_enc.dll
    ''' error 4: invalid handle", while 9 or -1 give the number alone.
    ''' </summary>
    Private Shared Sub CheckResult(ByVal result As Integer)
        If result <> 0 Then
            Throw New Exception("lame_enc.dll error " & result & If(result > 0 AndAlso result < m_sErrors.Length, ": " & m_sErrors(result), ""))
        End If
    End Sub

    ' Reads the header of a RIFF/WAVE file up to its "data" chunk; returns the number of samples.
    Private Function ReadWavHeader(ByVal reader As BinaryReader, ByRef sampleRate As Integer, ByRef channels As Integer) As Integer
        Dim sId As String, lSize As Integer, iFormat As Integer = 0, iBits As Integer = 0
        ' The four size bytes match ????; a file shorter than 12 bytes yields fewer characters and
        ' fails the pattern too.
        If Not reader.ReadChars(12) Like "RIFF????WAVE" Then
            Throw New InvalidDataException(WavFile & " is not a WAV file")
        End If
        Do
            ' With fewer than 8 bytes left, no complete chunk header remains, so the search throws
            ' instead of reading past the end.
            If reader.BaseStream.Length - reader.BaseStream.Position < 8 Then
                Throw New InvalidDataException(WavFile & " has no data chunk")
            End If
            sId = New String(reader.ReadChars(4))
            lSize = reader.ReadInt32()
            If sId = "data" Then Exit Do
            ' Only the first 16 bytes of fmt are read: the tag, channels and rate, six skipped
            ' bytes, then the bit depth. Subtracting 16 lets the seek below skip any extension. A
            ' data chunk met before fmt leaves iFormat at 0, which fails the check after the loop.
            If sId = "fmt " Then
                iFormat = reader.ReadInt16()
                channels = reader.ReadInt16()
                sampleRate = reader.ReadInt32()
                reader.ReadBytes(6)
                iBits = reader.ReadInt16()
                lSize -= 16
            End If
            ' Chunks are word-aligned, so an odd size skips one pad byte: the tests' 3-byte LIST
            ' chunk skips 3 + 1 = 4 bytes.
            reader.BaseStream.Seek(lSize + (lSize And 1), SeekOrigin.Current)
        Loop
        If iFormat <> 1 OrElse iBits <> 16 OrElse channels < 1 OrElse channels > 2 Then
            Throw New InvalidDataException(WavFile & " is not 16-bit PCM mono or stereo")
        End If
        ' Counts 16-bit samples over all channels, capped by the bytes actually present: a
        ' two-second 22050 Hz mono data chunk of 88200 bytes gives 44100.
        Return CInt(Math.Min(lSize, reader.BaseStream.Length - reader.BaseStream.Position) \ 2)
    End Function

    ' Encodes WavFile into Mp3File; returns when done or cancelled.
    Public Sub Encode()
        Dim tConfig As New BE_CONFIG, iChannels As Integer, iTotal As Integer
        Dim iSamples As Integer, iBufferSize As Integer, iOutBytes As Integer, hStream As IntPtr
        Dim iDone As Integer = 0, bCancel As Boolean = False, abIn() As Byte
        Using reader As New BinaryReader(File.OpenRead(WavFile), System.Text.Encoding.ASCII)
            iTotal = ReadWavHeader(reader, tConfig.dwSampleRate, iChannels)
            tConfig.dwConfig = BE_CONFIG_LAME
            tConfig.dwStructVersion = 1
            tConfig.dwStructSize = Marshal.SizeOf(tConfig)
            ' ReadWavHeader has already refused channel counts other than 1 and 2.
            tConfig.nMode = If(iChannels = 1, BE_MP3_MODE_MONO, BE_MP3_MODE_JSTEREO)
            tConfig.dwBitrate = BitRate
            tConfig.nPreset = EncodingPreset
            tConfig.dwMpegVersion = If(tConfig.dwSampleRate >= 32000, 1, 0)
            tConfig.bWriteVBRHeader = 1
            ' The DLL returns the samples it takes per chunk and the output buffer size, which
            ' size both arrays below. The Try that closes hStream starts only after this call
            ' succeeds.
            CheckResult(beInitStream(tConfig, iSamples, iBufferSize, hStream))
            Try
                Dim aiPcm(iSamples - 1) As Short, abOut(iBufferSize - 1) As Byte
                Using mp3 As New FileStream(Mp3File, FileMode.Create)
                    Do While iDone < iTotal
                        ' Asks for at most one chunk of the samples still owed. iTotal was capped
                        ' to the bytes present, so each read returns the full request and the loop
                        ' ends.
                        abIn = reader.ReadBytes(Math.Min(iSamples, iTotal - iDone) * 2)
                        ' A short last chunk overwrites only the front of aiPcm, and only
                        ' abIn.Length \ 2 samples are passed on, so the stale tail is ignored.
                        Buffer.BlockCopy(abIn, 0, aiPcm, 0, abIn.Length)
                        CheckResult(beEncodeChunk(hStream, abIn.Length \ 2, aiPcm, abOut, iOutBytes))
                        mp3.Write(abOut, 0, iOutBytes)
                        iDone += abIn.Length \ 2
                        RaiseEvent Progress(iDone, iTotal, bCancel)
                        ' Cancelling returns at once. The Finally and both Using blocks still
                        ' close the stream and the files, but beDeinitStream and beWriteVBRHeader
                        ' are skipped, so the MP3 keeps only the frames written so far.
                        If bCancel Then Exit Sub
                    Loop
                    ' Ends the stream after the last chunk; its final output is appended before
                    ' the file closes.
                    CheckResult(beDeinitStream(hStream, abOut, iOutBytes))
                    mp3.Write(abOut, 0, iOutBytes)
                End Using
            Finally
                ' Runs whether the loop finished, threw or was cancelled.
                beCloseStream(hStream)
            End Try
        End Using
        ' The LAME tag frame, written once the file is closed, carries the stream's length.
        CheckResult(beWriteVBRHeader(Mp3File))
    End Sub

End Class
