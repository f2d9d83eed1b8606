' Limits the grid's copy output to plain text by reading the base clipboard data and carrying only
' its text format into a new object.
Imports System.Windows.Forms


Public Class DataGridViewEx
    Inherits DataGridView

    Public Overrides Function GetClipboardContent() As DataObject
        '通常のコピー処理
        Dim tgtDo As DataObject = MyBase.GetClipboardContent()
        If tgtDo Is Nothing Then Return Nothing

        'コピーされたデータから新規DataObjectに貼り付ける
        Dim newDo As New DataObject()
        newDo.SetData(DataFormats.Text, True, tgtDo.GetData(DataFormats.Text))

        Return newDo
    End Function
End Class
