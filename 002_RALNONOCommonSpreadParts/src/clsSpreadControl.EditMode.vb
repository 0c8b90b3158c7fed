' The part of clsSpreadControl that subMakeSpread and Dispose refer to (EditModeOn handler); it was missing.
Partial Public Class clsSpreadControl
    ''' <summary>
    ''' Number, currency and numeric-charset columns are typed with the IME off; other columns leave it to the user.
    ''' </summary>
    Private Sub subSpreadEditOn(ByVal sender As Object, ByVal e As EventArgs)
        Dim col As Integer = ocxSpread.ActiveColumnIndex
        If ocxFpSpread.EditingControl Is Nothing OrElse col >= arryColumn.Count Then Exit Sub
        Dim objCol As clsSpreadColumn = CType(arryColumn(col), clsSpreadColumn)
        Dim bNumeric As Boolean = objCol.colType = clsSpreadColumn.cellType.typeNumber OrElse _
            objCol.colType = clsSpreadColumn.cellType.typeCurrency OrElse _
            objCol.colCharset = FarPoint.Win.Spread.CellType.CharacterSet.Numeric
        ocxFpSpread.EditingControl.ImeMode = If(bNumeric, ImeMode.Off, ImeMode.NoControl)
    End Sub
End Class
