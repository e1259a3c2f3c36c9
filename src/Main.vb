' Checks that lame_enc.dll loads through kernel32's LoadLibraryA, then shows frmVBLame as a modal
' dialog, or a critical message box on failure.
#Region "Imports"
#End Region

Module Main
#Region " Member Field Declarations "
#End Region
#Region " Methods "
    Private Declare Function LoadLibrary Lib "kernel32" Alias _
        "LoadLibraryA" (ByVal lpFileName As String) As IntPtr

    ''' <summary>
    ''' Determines the application's main entry point
    ''' </summary>
    ''' <remarks></remarks>
    <STAThread()> Public Sub Main()

        Dim vbLameForm As frmVBLame
        Dim lameLib As String = "lame_enc.dll"

        ' A zero handle means the DLL could not be loaded, so the form is never created.
        If LoadLibrary(lameLib) = 0 Then
            MsgBox("Error loading lame_enc.dll", MsgBoxStyle.OkOnly Or _
                MsgBoxStyle.Critical, "Encoder")
        Else

            vbLameForm = New frmVBLame
            ' Blocks until the form closes, after which Main returns.
            vbLameForm.ShowDialog()

        End If

    End Sub
#End Region
End Module
