''' <summary>
''' Exercises the built pVBLame.exe as a whole. Three tests start it under mono as a separate
''' process and answer its message boxes through xdotool, finding each by exact window title. One
''' test runs the entry point inside the test process while a timer reads the main window's controls
''' and then closes every window so the call returns.
''' </summary>
Public Class ProgramTests
    Private ReadOnly m_sProgramDir As String = AppDomain.CurrentDomain.BaseDirectory
    Private ReadOnly m_sDir As String = NewFolder()

    ' Starts the built program under Mono, as a user does.
    Private Function Start(ByVal folder As String, ByVal args As String) As Process
        Return Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(folder, "pVBLame.exe") & """ " & args) With {.UseShellExecute = False})
    End Function

    ' Waits for the program's window with this title and presses Enter in it.
    Private Sub Answer(ByVal title As String)
        ' timeout caps the wait at 60 seconds, and --sync waits until a window titled exactly this
        ' exists. A nonzero exit code means no such window appeared or the key was not sent.
        Dim xdotool = Process.Start(New ProcessStartInfo("timeout", "60 xdotool search --sync --name ^" & title & "$ sleep 1 key --window %1 Return") With {.UseShellExecute = False})
        xdotool.WaitForExit()
        Assert.Equal(0, xdotool.ExitCode)
    End Sub

    Private ReadOnly m_asTexts As New List(Of String)

    ' Reads the main window's controls once, then closes every open window, message boxes included.
    Private Sub ReadAndCloseForms(ByVal sender As Object, ByVal e As EventArgs)
        ' ToList takes a copy because closing forms changes Application.OpenForms during the loop.
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
            If form.Name = "frmVBLame" AndAlso m_asTexts.Count = 0 Then
                For Each name In {"txtDLLMajorVersion", "txtDLLMinorVersion", "txtMajorVersion", "txtMinorVersion", "txtReleaseDate", "txtHomePage", "cboOption"}
                    m_asTexts.Add(form.Controls.Find(name, True)(0).Text)
                Next
                m_asTexts.Add(CStr(CType(form.Controls.Find("cboOption", True)(0), ComboBox).Items.Count))
            End If
            form.Close()
        Next
    End Sub

    <Fact> Public Sub MainOpensTheWindowWithItsControlsFilled()
        Dim timer As New Timer With {.Interval = 300}
        ' The test host's own arguments reach ScanCommandLine, whose message box is closed too.
        AddHandler timer.Tick, AddressOf ReadAndCloseForms
        timer.Start()
        GetType(cLameEncoder).Assembly.EntryPoint.Invoke(Nothing, Nothing)
        timer.Stop()
        Assert.DoesNotContain("-", m_asTexts)
        Assert.Equal("3", m_asTexts(2))
        ' Skip(6) leaves cboOption's text and the item count added after it.
        Assert.Equal({"(Defaults)", "16"}, m_asTexts.Skip(6))
    End Sub

    <Fact> Public Sub WithoutLameEncDllTheProgramEndsAfterItsMessage()
        ' lame_enc.dll is not copied, so the program shows its "Encoder" message. After Enter it
        ' must exit within 30 seconds.
        For Each file In {"pVBLame.exe", "libkernel32.so"}
            IO.File.Copy(Path.Combine(m_sProgramDir, file), Path.Combine(m_sDir, file))
        Next
        Dim program = Start(m_sDir, "")
        Answer("Encoder")
        Assert.True(program.WaitForExit(30000))
    End Sub

    <Fact> Public Sub CommandLineEncodesAtTheLowestBitRateAndCloses()
        Dim mp3 As String = Path.Combine(m_sDir, "out.mp3")
        ' An 8000 Hz mono, one-second input at -bitrate:8. Its frames are not MPEG-1, so
        ' ReadFrames reads them through the second rate table, which holds 8 kbps.
        Dim program = Start(m_sProgramDir, """" & MakeWav(Path.Combine(m_sDir, "in.wav"), 8000, 1, 1) & """ """ & mp3 & """ -bitrate:8 -start")
        Answer("pVBLame")
        Assert.True(program.WaitForExit(30000))
        Assert.All(ReadFrames(mp3), Sub(f) Assert.Equal(8, f(0)))
    End Sub

    <Fact> Public Sub OneArgumentIsAnInvalidCommandLine()
        Dim program = Start(m_sProgramDir, """" & MakeWav(Path.Combine(m_sDir, "in.wav"), 8000, 1, 1) & """")
        Answer("pVBLame")
        ' The program is killed instead of awaited. The folder must still hold only in.wav, so
        ' nothing was written.
        program.Kill()
        Assert.Single(Directory.GetFiles(m_sDir))
    End Sub
End Class
