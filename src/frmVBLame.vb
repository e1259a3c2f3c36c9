Option Strict On
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Imports System.IO

Friend Class frmVBLame
    Inherits System.Windows.Forms.Form

    Private EncodingFinished As Boolean = False
    Private CloseWhenFinished As Boolean = False


    'this class is used to encode
    Private WithEvents m_cEncoder As cLameEncoder
    'pointer to the cancel flag
    Private m_bCancel    As Boolean
    'Checks to see if files exist
    Private Function FileExists(ByVal sFile As String) As Boolean
        Dim sTemp As String

        ' Dir$ returns an empty string when nothing matches.
        sTemp = Dir$(sFile)
        FileExists = (Err.Number = 0 And Len(sTemp) > 0)
    End Function

    'Checks for a missing file
    'return true if missing but valid directory
    'return false if exists or invalid
    Private Function ValidMissingFile(ByVal sFile As String) As Boolean
        Dim i As Integer
        Dim sPath As String, sDir As String
        If Not FileExists(sFile) Then
            'check the directory portion is valid
            i = Len(sFile)
            For i = Len(sFile) To 1 Step -1
                If Mid$(sFile, i, 1) = "\" Then
                    sPath = VB.Left(sFile, i - 1)
                    Exit For
                End If

            Next
            ' With no "\" in the path, sPath stays empty and the result is False.
            If Len(sPath) > 0 Then
                sDir = Dir$(sPath, vbDirectory)
                If Err.Number = 0 And Len(sDir) > 0 Then
                    ' At least three characters must follow the last "\". For example,
                    ' "C:\out\a.mp3" has 5 after position 7, so it passes.
                    If Len(sFile) > i + 2 Then
                        ValidMissingFile = True
                    End If
                End If
            End If
        End If
    End Function
    'deletes a file if it exists (if you don't catch the overwrite in the dialog !)
    Private Sub KillFileIfExists(ByVal sFile As String)

        If FileIO.FileSystem.FileExists(sFile) Then
            File.Delete(sFile)

        End If

    End Sub
    'Called when you click Encode
    Private Sub cmdEncode_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEncode.Click

        If txtOutputMp3File.Text <> "" AndAlso txtSourceFile.Text <> "" Then
            'paths specified. Good !
        Else
            MsgBox("Please file source and output file")
            Exit Sub
        End If
        'do paths exist ?
        If Not FileExists(txtSourceFile.Text) Then
            MsgBox("Source file does not exist")
            Exit Sub
        End If
       
        'set the file paths
        m_cEncoder.WavFile = txtSourceFile.Text
        m_cEncoder.Mp3File = txtOutputMp3File.Text
        
        ' While Encode runs, the DoEvents call in the Progress handler lets this click come back
        ' in. The "Cancel" caption marks a run in progress, so this click only raises the flag and
        ' never starts a second encode.
        If cmdEncode.Text = "Cancel" Then
            m_bCancel = True
            Exit Sub
        End If
        ' Clear any cancel left over from an earlier run, or the new run would stop at its first
        ' progress report.
        m_bCancel = False
        'change the text to cancel
        cmdEncode.Text = "Cancel"
        'delete the file if it exists
        KillFileIfExists(m_cEncoder.Mp3File)

        'Disable the controls
        picEncode.Enabled = False

        'Start the encoding. This call blocks until finished. A failure is shown, and the controls
        'below come back as after any other run.
        Try
            m_cEncoder.Encode()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        'Re-enable controls
        picEncode.Enabled = True

        'change the button to the encode button
        cmdEncode.Text = "&Encode"
        ' The form closes only for command line runs that passed -start.
        If EncodingFinished Then
            If CloseWhenFinished Then
                MsgBox("File encoded successfully", MsgBoxStyle.Information)
                Me.Close()
            End If
        End If
    End Sub

    Private Sub cboOption_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOption.SelectedIndexChanged
        ' ItemData holds the preset enum value, or -1 for "(Defaults)", and it is cast straight to
        ' the enum.
        m_cEncoder.EncodingPreset = CType(VB6.GetItemData(cboOption, cboOption.SelectedIndex), cLameEncoder.ELamePresetEncodingOption)
    End Sub

    Private Sub cmdPickMp3File_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPickMp3File.Click
        Dim sFile As String
        If SaveFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            sFile = SaveFileDialog1.FileName
            KillFileIfExists(sFile)
            txtOutputMp3File.Text = sFile
        End If 

    End Sub

    Private Sub cmdPickSource_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPickSource.Click
        If OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            txtSourceFile.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub frmVBLame_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The form is shown and painted first, because ScanCommandLine may start a blocking encode
        ' before Load returns.
        Me.Show()
        Refresh()
        'create the lame encoder object
        m_cEncoder = New cLameEncoder
        ' Show the version information
        displayVersion(m_cEncoder.Version)
        'show the encoding options in the combo box
        displayOptions()
        ' This must run after the encoder exists and the presets are loaded, since it sets BitRate
        ' and calls cmdEncode_Click.
        ScanCommandLine()

    End Sub

    Private Sub displayVersion(ByRef cVer As cLameEncoderVersion)
        txtDLLMajorVersion.Text = CType(cVer.DllMajorVersion, String)
        txtDLLMinorVersion.Text = CType(cVer.DllMinorVersion, String)
        txtMajorVersion.Text = CType(cVer.MajorVersion, String)
        txtMinorVersion.Text = CType(cVer.MinorVersion, String)
        txtReleaseDate.Text = VB6.Format(cVer.ReleaseDate, "long date")
        txtHomePage.Text = cVer.HomePage
    End Sub
    Private Sub displayOptions()
        cboOption.Items.Add(New VB6.ListBoxItem("(Defaults)", -1))
        cboOption.Items.Add(New VB6.ListBoxItem("Voice Quality (VBR 32kHz, 100-140kbps)", cLameEncoder.ELamePresetEncodingOption.VOICE))
        cboOption.Items.Add(New VB6.ListBoxItem("R3 Mix Quality (VBR 44.1kHz, 190-200kbps)", cLameEncoder.ELamePresetEncodingOption.R3MIX_QUALITY))
        cboOption.Items.Add(New VB6.ListBoxItem("Standard (VBR 44.1kHz, 170-210kbps)", cLameEncoder.ELamePresetEncodingOption.STANDARD_QUALITY))
        cboOption.Items.Add(New VB6.ListBoxItem("Standard Fast (VBR 44.1kHz, 170-210kbps)", cLameEncoder.ELamePresetEncodingOption.STANDARD_FAST_QUALITY))
        cboOption.Items.Add(New VB6.ListBoxItem("Extreme (VBR 44.1kHz 200-240kbps)", cLameEncoder.ELamePresetEncodingOption.EXTREME_QUALITY))
        cboOption.Items.Add(New VB6.ListBoxItem("Extreme Fast (VBR 44.1kHz 200-240kbps)", cLameEncoder.ELamePresetEncodingOption.EXTREME_FAST_QUALITY))
        cboOption.Items.Add(New VB6.ListBoxItem("Insane (CBR 44.1kHz 320kbps)", cLameEncoder.ELamePresetEncodingOption.INSANE_QUALITY))
        cboOption.Items.Add(New VB6.ListBoxItem("Normal Quality (CBR 44.1kHz, 128kbps)", cLameEncoder.ELamePresetEncodingOption.NORMAL_QUALITY))
        cboOption.Items.Add(New VB6.ListBoxItem("Low Quality (CBR 44.1kHz, 128kbps)", cLameEncoder.ELamePresetEncodingOption.LOW_QUALITY))
        cboOption.Items.Add(New VB6.ListBoxItem("Medium Quality (CBR 44.1kHz, 128kbps)", cLameEncoder.ELamePresetEncodingOption.MEDIUM_QUALITY))
        cboOption.Items.Add(New VB6.ListBoxItem("Medium Fast (CBR 44.1kHz, 128kbps)", cLameEncoder.ELamePresetEncodingOption.LAME_CUSTOM_MEDIUM_FAST_QUALITY))
        cboOption.Items.Add(New VB6.ListBoxItem("High Quality (CBR 44.1kHz, 128kbps)", cLameEncoder.ELamePresetEncodingOption.HIGH_QUALITY))
        cboOption.Items.Add(New VB6.ListBoxItem("Very High Quality (CBR 44.1kHz, 128kbps, very slow)", cLameEncoder.ELamePresetEncodingOption.VERY_HIGH_QUALITY))
        cboOption.Items.Add(New VB6.ListBoxItem("ABR (Must set bit rate)", cLameEncoder.ELamePresetEncodingOption.ABR))
        cboOption.Items.Add(New VB6.ListBoxItem("CBR (Must set bit rate)", cLameEncoder.ELamePresetEncodingOption.CBR))
        ' Selecting index 0 fires SelectedIndexChanged, which sends the -1 "(Defaults)" item into
        ' m_cEncoder. The encoder must already exist at this point.
        cboOption.SelectedIndex = 0
    End Sub

    'This sub is called during the encoding process
    Private Sub m_cEncoder_Progress(ByVal samplesDone As Integer, ByVal totalSamples As Integer, ByRef cancel As Boolean) Handles m_cEncoder.Progress
        'see if the flag has been modified by clicking the Cancel button
        cancel = m_bCancel
        If cancel Then
            Label7.Text = "Encoding Cancelled"

            Exit Sub
        End If

        'process the events to see if the cancel button was pressed
        Static perc As Double
        ' The ratio is rounded to 3 places, so the label and DoEvents update only on 0.1% steps.
        ' For example, 12345 of 1000000 gives 0.012, shown as "1.2%".
        Dim pct As Double = 0
        'work out the current percentage
        pct = Math.Round(samplesDone / totalSamples, 3)
        'if it's not the last update
        If pct <> perc Then
            'let the other events for this control get processed
            'so that we can
            Application.DoEvents()
            'update the percentage label
            Label7.Text = "Encoding " & Format(pct, "##0.0%")
            perc = pct
        End If
        ' This is set only when the last sample is reported. A cancelled run never sets it.
        If samplesDone = totalSamples Then
            EncodingFinished = True
        End If
    End Sub
    Private Sub ScanCommandLine()
        ' -start 
        'SourceWavefile
        'DestinationMp3File 
        Dim s() As String = System.Environment.GetCommandLineArgs
        ' Element 0 is the program path, so this checks for at least one real argument.
        If s.GetUpperBound(0) > 0 Then
            Try

                Dim DestinationMp3File As String, SourceWavefile As String
                Dim StartProcessing As Boolean = False
                SourceWavefile = s(1)
                ' With only one argument this index is out of range. The Catch below reports it as
                ' an invalid command line.
                DestinationMp3File = s(2)
                Dim i As Integer
                For i = 3 To s.GetUpperBound(0)
                    If LCase(Microsoft.VisualBasic.Left(s(i), 8)) = "-bitrate" Then
                        ' Expects "-bitrate:N". A missing colon or a non-numeric N throws and ends
                        ' up in the Catch.
                        Dim sopt As String() = Split(s(i), ":")
                        Dim BitRateValue As Integer = CInt(sopt(1))
                        Dim BitRates() As Integer = CType([Enum].GetValues(GetType(cLameEncoder.ELameBitRate)), Integer())
                        ' A value is applied only if it is one of the ELameBitRate values. Any
                        ' other value leaves BitRate as it was.
                        If Array.IndexOf(BitRates, BitRateValue) >= 0 Then
                            m_cEncoder.BitRate = CType(BitRateValue, cLameEncoder.ELameBitRate)
                        End If
                    End If
                    If LCase(s(i)) = "-start" Then
                        StartProcessing = True
                    End If
                Next

                CloseWhenFinished = StartProcessing
                txtSourceFile.Text = SourceWavefile
                txtOutputMp3File.Text = DestinationMp3File
                ' Encoding starts whenever a source and target are given. -start only decides
                ' whether the form closes afterwards.
                cmdEncode_Click(Nothing, Nothing)

            Catch ex As Exception
                MsgBox("Invalid command line")
                Return
            End Try
        End If
    End Sub

End Class
