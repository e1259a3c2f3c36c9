' The version details that lame_enc.dll reports through beVersion.
Public Class cLameEncoderVersion

    ''' <summary>
    ''' Pack:=1 keeps the six bytes and the Short adjacent, with the ANSI string after them. Size
    ''' pads the block to 265 bytes.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential, Pack:=1, Size:=265, CharSet:=CharSet.Ansi)>
    Private Structure BE_VERSION
        Public byDLLMajorVersion As Byte
        Public byDLLMinorVersion As Byte
        Public byMajorVersion As Byte
        Public byMinorVersion As Byte
        Public byDay As Byte
        Public byMonth As Byte
        Public wYear As Short
        ''' <summary>
        ''' ByValTStr reads the homepage from an inline fixed buffer of 129 characters.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=129)> Public zHomepage As String
    End Structure

    <DllImport("lame_enc.dll", CallingConvention:=CallingConvention.Cdecl)>
    Private Shared Sub beVersion(<Out()> ByRef version As BE_VERSION)
    End Sub

    Public ReadOnly Property DllMajorVersion As Integer
    Public ReadOnly Property DllMinorVersion As Integer
    Public ReadOnly Property MajorVersion As Integer
    Public ReadOnly Property MinorVersion As Integer
    Public ReadOnly Property ReleaseDate As Date
    Public ReadOnly Property HomePage As String

    Friend Sub New()
        Dim tVer As New BE_VERSION
        ' Out marshaling fills tVer, and each field is then copied into a read-only property.
        beVersion(tVer)
        DllMajorVersion = tVer.byDLLMajorVersion
        DllMinorVersion = tVer.byDLLMinorVersion
        MajorVersion = tVer.byMajorVersion
        MinorVersion = tVer.byMinorVersion
        ' New Date throws ArgumentOutOfRangeException if the reported day, month or year is not a
        ' real date.
        ReleaseDate = New Date(tVer.wYear, tVer.byMonth, tVer.byDay)
        HomePage = tVer.zHomepage
    End Sub

End Class
