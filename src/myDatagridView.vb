''' <summary>
''' RowHeaderの隣に選択アイコンを表示しないようにする
''' </summary>
Public Class dgvRowHeaderCell
    Inherits DataGridViewRowHeaderCell

    ''' <summary>
    ''' Drawing is handed to the base class after one flag is removed, so every other requested part
    ''' is still drawn as usual.
    ''' </summary>
    Protected Overrides Sub Paint(ByVal graphics As System.Drawing.Graphics, _
                                  ByVal clipBounds As System.Drawing.Rectangle, _
                                  ByVal cellBounds As System.Drawing.Rectangle, _
                                  ByVal rowIndex As Integer, _
                                  ByVal cellState As System.Windows.Forms.DataGridViewElementStates, _
                                  ByVal value As Object, _
                                  ByVal formattedValue As Object, _
                                  ByVal errorText As String, _
                                  ByVal cellStyle As System.Windows.Forms.DataGridViewCellStyle, _
                                  ByVal advancedBorderStyle As System.Windows.Forms.DataGridViewAdvancedBorderStyle, _
                                  ByVal paintParts As System.Windows.Forms.DataGridViewPaintParts)
        ' And Not clears only the ContentBackground bit. For example, if paintParts is All, paint
        ' becomes All without that one flag. If the caller did not ask for ContentBackground, the
        ' value stays the same.
        Dim paint As DataGridViewPaintParts = _
                paintParts And Not DataGridViewPaintParts.ContentBackground
        ' All other arguments pass through unchanged, so bounds, state and style come from the
        ' grid as usual.
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, _
            value, formattedValue, errorText, cellStyle, advancedBorderStyle, paint)
    End Sub

End Class

''' <summary>
''' This class applies the same masking as dgvRowHeaderCell under a different class name.
''' </summary>
Public Class myDataGridViewRowHeaderCell
    Inherits DataGridViewRowHeaderCell

    Protected Overrides Sub Paint(ByVal graphics As System.Drawing.Graphics, _
                                  ByVal clipBounds As System.Drawing.Rectangle, _
                                  ByVal cellBounds As System.Drawing.Rectangle, _
                                  ByVal rowIndex As Integer, _
                                  ByVal cellState As System.Windows.Forms.DataGridViewElementStates, _
                                  ByVal value As Object, _
                                  ByVal formattedValue As Object, _
                                  ByVal errorText As String, _
                                  ByVal cellStyle As System.Windows.Forms.DataGridViewCellStyle, _
                                  ByVal advancedBorderStyle As System.Windows.Forms.DataGridViewAdvancedBorderStyle, _
                                  ByVal paintParts As System.Windows.Forms.DataGridViewPaintParts)
        ' This uses the same bit mask as above: ContentBackground is removed and every other flag
        ' passes through.
        Dim paint As DataGridViewPaintParts = _
                paintParts And Not DataGridViewPaintParts.ContentBackground
        ' The base class does all the real drawing with the reduced set of parts.
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, _
            value, formattedValue, errorText, cellStyle, advancedBorderStyle, paint)
    End Sub

End Class
