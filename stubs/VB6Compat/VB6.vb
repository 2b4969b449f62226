' Stub: stands in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6,
' not to be had here), with only what frmGonder.ReportLinks/.SendAndSigners/.SignerOrder call: a list box item carrying a text
' and a number (VB6's ItemData), and the two readers of them.
Imports System.Windows.Forms

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Class ListBoxItem
        Public ItemString As String
        Public ItemData As Integer

        Public Sub New(ByVal ItemString As String, ByVal ItemData As Integer)
            Me.ItemString = ItemString
            Me.ItemData = ItemData
        End Sub

        ' The list box shows this text.
        Public Overrides Function ToString() As String
            Return ItemString
        End Function
    End Class

    Public Module Support
        ' An item that is not a ListBoxItem carries no number: 0, as in VB6.
        Public Function GetItemData(ByVal lst As ListBox, ByVal Index As Integer) As Integer
            Dim it As ListBoxItem = TryCast(lst.Items(Index), ListBoxItem)
            Return If(it Is Nothing, 0, it.ItemData)
        End Function

        Public Function GetItemString(ByVal lst As ListBox, ByVal Index As Integer) As String
            Return lst.Items(Index).ToString()
        End Function
    End Module

End Namespace
