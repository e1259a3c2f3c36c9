' Stand-in for the VB6 compatibility library (not to be had here): only what frmVBLame.vb calls.

' A combo box or list box entry: the text it shows and an integer that goes with it.
Public Class ListBoxItem
    Public ItemString As String
    Public ItemData As Integer

    Public Sub New(ByVal ItemString As String, ByVal ItemData As Integer)
        Me.ItemString = ItemString
        Me.ItemData = ItemData
    End Sub

    Public Overrides Function ToString() As String
        Return ItemString
    End Function
End Class

Public Module Support
    ' The integer stored with the entry at Index.
    Public Function GetItemData(ByVal ListControl As ComboBox, ByVal Index As Integer) As Integer
        Return CType(ListControl.Items(Index), ListBoxItem).ItemData
    End Function

    Public Function Format(ByVal Expression As Object, ByVal Style As String) As String
        Return Strings.Format(Expression, Style)
    End Function
End Module
