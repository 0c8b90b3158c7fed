' Copies a FarPoint Spread sheet into a new Excel workbook driven by late binding, then saves it
' and opens it in Excel. The constructor starts Excel and leaves a one-sheet workbook. From there,
' either subExportExcel writes a whole clsSpreadControl and saves, or the caller runs
' subExportSheetExcel once per SheetView, calls subExportSheetExcelNewSheet between sheets, and
' ends with subExportSheetExcelEnd. Every path shares objExcel, objBook and objSheet, and
' funcExcelColor keeps the workbook palette in step through indColor. subSaveExcel closes Excel
' and clears these references, so each instance can save only once.
Imports System.Drawing
Imports FarPoint.Win.Spread

Public Class clsSpreadToExcel

    ''' <summary>
    ''' objExcel, objBook and objSheet are typed Object, so every Excel call below is late bound and
    ''' resolved at run time; objSheet is the sheet currently being written.
    ''' </summary>
    Dim objExcel As Object
    Dim objBook As Object
    Dim objSheet As Object
    Dim fileName As String = "" '生成するｴｸｾﾙﾌｧｲﾙ
    ''' <summary>
    ''' Elements 1 to 16 record colours that funcExcelColor has written into palette slots 17 to 32;
    ''' element 0 is never read, and a 0 marks a free slot.
    ''' </summary>
    Dim indColor(16) As Integer

    '-------------------------------------------------------
    '   SpreadからExcelファイルへ出力する
    '
    Const xlMinimized = -4140
    ''' <summary>
    ''' The late-bound Excel calls cannot see Excel's enumerations, so these constants carry Excel's
    ''' numeric enumeration values in their place.
    ''' </summary>
    Const xlMaximized = -4137
    Const xlNormal = -4143
    Const xlHAlignCenter = -4108
    Const xlHAlignCenterAcrossSelection = 7
    Const xlHAlignLeft = -4131
    Const xlHAlignRight = -4152
    Const xlHAlignJustify = -4130
    Const xlContinuous = 1
    Const xlDash = -4115
    Const xlDashDot = 4
    Const xlDashDotDot = 5
    Const xlDot = -4118
    Const xlDouble = -4119
    Const xlLineStyleNone = -4142
    Const xlSlantDashDot = 13
    Const xlDiagonalDown = 5
    Const xlDiagonalUp = 6
    Const xlEdgeBottom = 9
    Const xlEdgeLeft = 7
    Const xlEdgeRight = 10
    Const xlEdgeTop = 8
    Const xlInsideHorizontal = 12
    Const xlInsideVertical = 11
    Const xlNone = -4142
    Const xlAutomatic = -4105
    Const xlDatabase = 1
    Const xlDataField = 4
    Const xlMedium = -4138
    Const xlHairline = 1
    Const xlThin = 2
    Const xlThick = 4
    Const xlTop = -4160
    Const xlBottom = -4107
    Const xlRight = -4152
    Const xlLeft = -4131


    ''' <summary>
    ''' Creates a new Excel instance with dialogs suppressed, adds one workbook and trims it to a
    ''' single sheet, which then becomes objSheet.
    ''' </summary>
    Public Sub New(ByVal excelFileName As String)
        Me.fileName = excelFileName

        ' Excelを起動して新しいブックを作成する
        objExcel = GetObject("", "Excel.Application")
        ' With alerts off, the sheet deletions below and the later SaveAs over an existing file
        ' happen without Excel prompting.
        objExcel.DisplayAlerts = False
        objBook = objExcel.Workbooks.add

        ' 2枚目以降のシートを削除する
        Dim i As Integer
        ' The loop always deletes index 2, so it runs Count-1 times whatever the positions are;
        ' with 3 sheets it deletes twice and leaves sheet 1.
        For i = 1 To objBook.WorkSheets.Count - 1
            objBook.WorkSheets(2).Delete()
        Next

        objSheet = objExcel.activesheet
    End Sub


    '-------------------------------------------------------
    '   ファイル保存
    '
    Private Sub subSaveExcel()
        ' Ends the instance: the workbook is saved under fileName, Excel is closed, and the file
        ' is opened for the user only when the save did not throw.
        Dim strCommand As String
        Dim intError As Integer
        intError = 0
        Try
            objBook.SaveAs(fileName:=fileName)
        Catch errOBJ As Exception
            intError = 1
            ' A failed SaveAs is reported here and then falls through, so the workbook is still
            ' closed and Excel still quits; the flag only stops the relaunch.
            MsgBox("EXCELが開いていませんか？", CType(vbCritical + vbOKOnly, Microsoft.VisualBasic.MsgBoxStyle), "EXCEL保存エラー")
        End Try

        ' Close(False) discards unsaved changes, so after a failed save nothing of the export is
        ' kept.
        objBook.Close(False)

        objExcel.Quit()

        ' After these assignments the instance has no workbook, so any later export or save call
        ' on it would fail.
        objSheet = Nothing
        objBook = Nothing
        objExcel = Nothing
        If intError = 0 Then
            ' The path is wrapped in quotes so a path containing spaces reaches EXCEL.EXE as one
            ' argument.
            strCommand = """" & fileName & """"
            Process.Start("EXCEL.EXE", strCommand)
        End If
    End Sub

    '-------------------------------------------------------
    '   全てをエクセルに出力する
    '
    Public Sub subExportExcel(ByVal sp As clsSpreadControl)
        ' Whole-sheet export: header rows first, then data rows starting below them, then save;
        ' the header function returns the last header row or -1.
        Dim hrow As Integer
        hrow = funcExportHeader(sp)

        ' On -1 the method returns before subSaveExcel, so the file is not saved or opened.
        If (hrow < 0) Then
            '' エクセル出力に失敗
            Exit Sub
        End If

        ' データをエクセル出力する
        hrow = funcExportData(hrow, sp)

        ' エクセルをセーブする
        subSaveExcel()
    End Sub

    '-------------------------------------------------------
    '  ｶﾗｰが無ければ定義し直す
    '
    Private Function funcExcelColor(ByVal c As System.Drawing.Color) As Integer
        ' Returns the Win32 colour value of c (red in the low byte, blue in the high byte), which
        ' is the form Excel's Interior.Color takes. Before returning it also makes sure the colour
        ' is in the workbook palette.
        Dim Color As Integer

        Color = System.Drawing.ColorTranslator.ToWin32(c)
        funcExcelColor = Color

        Dim intIdx As Integer
        ' If any of the 56 palette entries already equals the colour, nothing is changed.
        For intIdx = 1 To 56
            If objBook.Colors(intIdx) = Color Then
                Exit Function
            End If
        Next
        ' Otherwise the colour goes into the first free tracking slot and into palette entry
        ' slot+16, so custom colours fill entries 17 to 32 in order. When all 16 slots are full,
        ' the palette is left as it is, but the return value is unchanged.
        For intIdx = 1 To 16
            If (indColor(intIdx) = Color) Then
                Exit Function
            ElseIf indColor(intIdx) = 0 Then
                indColor(intIdx) = Color
                objBook.Colors(intIdx + 16) = Color
                Exit For
            End If
        Next

    End Function

    '--------------------------------------------------
    '   幅を計算
    '
    Private Function funcExcelWidth(ByVal pval As Single) As Single
        ' Turns a Spread pixel width into Excel character-width units as (pixels-5)/6; for
        ' example, a 65-pixel column becomes 10.
        Return CType((pval - 5) / 6.0, Single)
    End Function

    '--------------------------------------------------
    '   高さを計算
    '
    Private Function funcExcelHeight(ByVal pval As Single) As Single
        ' Turns pixels into points at 96 DPI; for example, a 20-pixel row becomes 15 points.
        Return CType(pval * 72.0 / 96.0, Single)
    End Function

    '-------------------------------------------------------
    '   エクセル出力ｶﾗﾑ数を検索
    '
    Private Function funcExcelColumns(ByVal sp As clsSpreadControl) As Integer
        ' Counts the active-sheet columns with a width above zero, which are the columns the
        ' whole-sheet export writes.
        Dim ActSheet As FarPoint.Win.Spread.SheetView
        Dim intIdx As Integer = 0

        funcExcelColumns = 0

        ActSheet = sp.ocxFpSpread.ActiveSheet

        '' ｺﾗﾑ定義を検索してｶｳﾝﾄする
        For intIdx = 0 To ActSheet.ColumnHeader.Columns.Count - 1
            If (ActSheet.GetColumnWidth(intIdx) > 0) Then
                funcExcelColumns = funcExcelColumns + 1
            End If
        Next

        ActSheet = Nothing
    End Function

    '-------------------------------------------------------
    '   矩形選択に合わせてExcelシートに出力する
    '
    Public Sub subExportSheetExcel(ByVal objSpSheet As FarPoint.Win.Spread.SheetView, ByVal strSheetName As String)

        Dim objFont As System.Drawing.Font
        ' Copies the Spread control's font name and size into the workbook's Normal style, so
        ' cells without their own font match the grid.
        objFont = objSpSheet.FpSpread.Font
        With objBook
            With .Styles("Normal").Font
                .Name = objFont.Name
            End With

            With .Styles("Normal").Font
                .Size = objFont.Size
            End With
        End With


        ' Header rows are written first because the data routine starts its rows at
        ' ColumnHeaderRowCount+1, directly under them.
        subExportCustomSheetColumnHeader(objSpSheet)

        subExportCustomSheetRowData(objSpSheet)

        ' An empty name keeps Excel's default sheet name. A name Excel rejects, such as one that
        ' is too long or has forbidden characters, throws and is ignored, leaving the old name.
        If strSheetName.Length > 0 Then
            Try
                objSheet.Name = strSheetName
            Catch err As Exception
                '' シート名が無効
            End Try
        End If

    End Sub

    Public Sub subExportSheetExcelEnd()
        subSaveExcel()
    End Sub

    ''' <summary>
    ''' Appends a sheet after the current last one and makes it objSheet. Excel activates a newly
    ''' added sheet, so the next subExportSheetExcel writes there.
    ''' </summary>
    Public Sub subExportSheetExcelNewSheet()
        Dim intSheetCount As Integer = objBook.WorkSheets.Count
        objBook.WorkSheets.Add(After:=objBook.WorkSheets(intSheetCount))
        objSheet = objExcel.activesheet
    End Sub


    '-------------------------------------------------------
    '   Custom エクセル出力ヘッダー
    '
    Private Sub subExportCustomSheetColumnHeader(ByVal objSpSheet As FarPoint.Win.Spread.SheetView)
        ' Writes every column-header row: Excel row irow+1 gets sheet-corner cells in columns 1 to
        ' RowHeader.ColumnCount and column-header cells to their right, with spans turned into
        ' merged ranges.
        Dim colcnt As Integer = 0
        Dim objSheetView As SheetView = objSpSheet
        Dim drow As Integer
        Dim dcol As Integer
        Dim irow As Integer
        Dim ldrow As Integer
        Dim lcol As Integer

        For irow = 0 To objSheetView.ColumnHeaderRowCount - 1
            drow = irow + 1

            ' Row heights, and the column widths further down, are set again on every header row;
            ' the final value is the same each time.
            objSheet.Rows(drow).RowHeight = funcExcelHeight(objSheetView.ColumnHeader.Rows(irow).Height)

            For dcol = 0 To objSheetView.RowHeader.ColumnCount - 1
                colcnt = dcol + 1
                objSheet.cells(drow, colcnt) = objSheetView.SheetCorner.Cells(irow, dcol).Text
                objSheet.cells(drow, colcnt).Interior.Color = _
                            funcExcelColor(objSheetView.ColumnHeader.DefaultStyle.BackColor)

                ' A span of R rows and C columns at (drow, colcnt) becomes a merge up to
                ' (drow+R-1, colcnt+C-1); for example, a 2x1 span in row 1, column 3 merges C1:C2.
                If objSheetView.SheetCorner.Cells(irow, dcol).ColumnSpan > 1 Or _
                   objSheetView.SheetCorner.Cells(irow, dcol).RowSpan > 1 Then
                    ldrow = drow + objSheetView.SheetCorner.Cells(irow, dcol).RowSpan - 1
                    lcol = colcnt + objSheetView.SheetCorner.Cells(irow, dcol).ColumnSpan - 1

                    objSheet.Range(objSheet.Cells(drow, colcnt), _
                                  objSheet.Cells(ldrow, lcol)).Merge()
                End If
            Next


            For dcol = 0 To objSheetView.ColumnCount - 1

                ' Header column dcol goes to Excel column dcol + row-header columns + 1; with one
                ' row-header column, Spread column 0 lands in column 2.
                colcnt = dcol + objSheetView.RowHeader.ColumnCount + 1
                objSheet.cells(drow, colcnt) = objSheetView.ColumnHeader.Cells(irow, dcol).Text
                objSheet.cells(drow, colcnt).Interior.Color = _
                        funcExcelColor(objSheetView.ColumnHeader.DefaultStyle.BackColor)
                objSheet.Columns(colcnt).ColumnWidth = funcExcelWidth(objSheetView.ColumnHeader.Columns(dcol).Width)

                If objSheetView.ColumnHeader.Cells(irow, dcol).ColumnSpan > 1 Or _
                   objSheetView.ColumnHeader.Cells(irow, dcol).RowSpan > 1 Then
                    ldrow = drow + objSheetView.ColumnHeader.Cells(irow, dcol).RowSpan - 1
                    lcol = colcnt + objSheetView.ColumnHeader.Cells(irow, dcol).ColumnSpan - 1

                    objSheet.Range(objSheet.Cells(drow, colcnt), _
                                  objSheet.Cells(ldrow, lcol)).Merge()
                End If

            Next

            ' Centres everything from A1 to the last cell written on this row, so by the last pass
            ' the whole header block is centred.
            objSheet.Range(objSheet.Cells(1, 1), _
            objSheet.Cells(drow, colcnt)).HorizontalAlignment = _
                                        xlHAlignCenter
        Next
    End Sub

    '-------------------------------------------------------
    '   Custom エクセルヘッダー
    '
    Private Sub subExportCustomSheetRowData(ByVal objSpSheet As FarPoint.Win.Spread.SheetView)
        Dim colcnt As Integer = 0
        ' hrow starts at the header row count and is incremented before each row is used, so with
        ' 2 header rows the first data row goes to Excel row 3.
        Dim hrow As Integer = objSpSheet.ColumnHeaderRowCount
        Dim objSheetView As SheetView = objSpSheet
        Dim dcol As Integer
        Dim irow As Integer
        Dim ldrow As Integer
        Dim lcol As Integer
        Dim sinfo As FarPoint.Win.Spread.StyleInfo


        For irow = 0 To objSheetView.RowCount - 1
            hrow = hrow + 1

            ' Each row writes its row-header cells into the leftmost columns, using the same merge
            ' rule as the header.
            objSheet.Rows(hrow).RowHeight = funcExcelHeight(objSheetView.Rows(irow).Height)
            For dcol = 0 To objSheetView.RowHeader.ColumnCount - 1
                colcnt = dcol + 1
                objSheet.cells(hrow, colcnt) = objSheetView.RowHeader.Cells(irow, dcol).Text
                objSheet.cells(hrow, colcnt).Interior.Color = _
                        funcExcelColor(objSheetView.RowHeader.DefaultStyle.BackColor)

                ' Row-header column widths are set only once, on the first row, and zero-width
                ' (hidden) row-header columns keep Excel's default width.
                If irow = 0 Then
                    If objSheetView.RowHeader.Columns(dcol).Width > 0 Then
                        objSheet.Columns(colcnt).ColumnWidth = _
                        funcExcelWidth(objSheetView.RowHeader.Columns(dcol).Width)
                    End If
                End If

                If objSheetView.RowHeader.Cells(irow, dcol).ColumnSpan > 1 Or _
                   objSheetView.RowHeader.Cells(irow, dcol).RowSpan > 1 Then
                    ldrow = hrow + objSheetView.RowHeader.Cells(irow, dcol).RowSpan - 1
                    lcol = colcnt + objSheetView.RowHeader.Cells(irow, dcol).ColumnSpan - 1

                    objSheet.Range(objSheet.Cells(hrow, colcnt), _
                                  objSheet.Cells(ldrow, lcol)).Merge()
                End If
            Next

            ' Only the row-header part of this row is centred here; the data cells get their
            ' alignment from the column style further down.
            objSheet.Range(objSheet.Cells(hrow, 1), _
                    objSheet.Cells(hrow, colcnt)).HorizontalAlignment = _
                                                xlHAlignCenter

            For dcol = 0 To objSheetView.ColumnCount - 1
                ' Row index -1 asks for the column-level direct style, which supplies the fallback
                ' back colour and the alignment of every cell in the column.
                sinfo = objSheetView.Models.Style.GetDirectInfo(-1, dcol, Nothing)

                colcnt = dcol + objSheetView.RowHeader.ColumnCount + 1
                objSheet.cells(hrow, colcnt) = objSheetView.Cells(irow, dcol).Text
                ' Back colour priority: the cell's own colour, then the row's colour, then the
                ' column style's colour.
                If objSheetView.Cells(irow, dcol).BackColor <> Color.Empty Then

                    objSheet.cells(hrow, colcnt).Interior.Color = _
                            funcExcelColor(objSheetView.Cells(irow, dcol).BackColor)
                ElseIf objSheetView.Rows(irow).BackColor <> Color.Empty Then
                    objSheet.cells(hrow, colcnt).Interior.Color = _
                            funcExcelColor(objSheetView.Rows(irow).BackColor)
                Else
                    objSheet.cells(hrow, colcnt).Interior.Color = _
                            funcExcelColor(sinfo.BackColor)
                End If

                If objSheetView.Cells(irow, dcol).ColumnSpan > 1 Or _
                   objSheetView.Cells(irow, dcol).RowSpan > 1 Then
                    ldrow = hrow + objSheetView.Cells(irow, dcol).RowSpan - 1
                    lcol = colcnt + objSheetView.Cells(irow, dcol).ColumnSpan - 1

                    objSheet.Range(objSheet.Cells(hrow, colcnt), _
                                  objSheet.Cells(ldrow, lcol)).Merge()
                End If

                Select Case sinfo.HorizontalAlignment

                    Case CellHorizontalAlignment.Center

                        objSheet.cells(hrow, colcnt).HorizontalAlignment = _
                                     xlHAlignCenter

                    Case CellHorizontalAlignment.Right

                        objSheet.cells(hrow, colcnt).HorizontalAlignment = _
                                     xlHAlignRight
                    Case Else
                        objSheet.cells(hrow, colcnt).HorizontalAlignment = _
                                     xlHAlignLeft
                End Select

            Next
        Next

        ' After the last row, hrow and colcnt point at the bottom-right cell written, so the
        ' continuous border covers the header and data together.
        objSheet.Range(objSheet.Cells(1, 1), _
                    objSheet.Cells(hrow, colcnt)).Borders.LineStyle = 1
    End Sub


    '-------------------------------------------------------
    '   エクセル出力ヘッダー
    '
    Private Function funcExportHeader(ByVal sp As clsSpreadControl) As Integer
        ' Writes the header for subExportExcel: the corner cell in A1, then each header row with
        ' only the visible columns, packed from column 2 onwards. Returns the number of header
        ' rows, or -1 after showing the error.
        Dim colcnt As Integer = 0
        Dim hrow As Integer = 0
        Dim ExColumns As Integer = funcExcelColumns(sp)
        Dim objFont As System.Drawing.Font
        Dim ActSheet As FarPoint.Win.Spread.SheetView
        Dim intColIdx As Integer
        Dim intRowIdx As Integer
        Dim cellColumnCount As Integer = sp.ocxFpSpread.ActiveSheet.SheetCorner.ColumnCount
        '' フォント名、サイズ
        objFont = sp.ocxFpSpread.Font
        With objBook
            With .Styles("Normal").Font
                .Name = objFont.Name
            End With

            With .Styles("Normal").Font
                .Size = objFont.Size
            End With
        End With

        '' ﾍｯﾀﾞー行  
        ActSheet = sp.ocxFpSpread.ActiveSheet
        ' Only corner cell (0,0) and corner column 0's width are copied; column 1 holds the row
        ' numbers that funcExportData writes later.
        objSheet.cells(1, 1) = ActSheet.SheetCorner.Cells(0, 0).Text
        objSheet.cells(1, 1).Interior.Color = _
                funcExcelColor(ActSheet.ColumnHeader.DefaultStyle.BackColor)

        objSheet.Columns(1).ColumnWidth = funcExcelWidth(ActSheet.SheetCorner.Columns(0).Width)

        For intRowIdx = 0 To ActSheet.ColumnHeader.RowCount - 1
            hrow = hrow + 1
            colcnt = 1
            objSheet.Rows(hrow).RowHeight = funcExcelHeight(ActSheet.ColumnHeader.Rows(intRowIdx).Height)

            For intColIdx = 0 To ActSheet.ColumnHeader.Columns.Count - 1
                ' Hidden columns are skipped and colcnt advances only for visible ones, so the
                ' Excel columns stay contiguous.
                If ActSheet.GetColumnWidth(intColIdx) > 0 Then
                    colcnt = colcnt + 1
                    Try
                        Dim header As String
                        '' ROW
                        'カラムヘッダー文字列をシート書き込みの為、＇追加
                        header = "'" & ActSheet.ColumnHeader.Cells(intRowIdx, intColIdx).Text
                        objSheet.cells(hrow, colcnt) = header
                        objSheet.cells(hrow, colcnt).Interior.Color = _
                                    funcExcelColor(ActSheet.ColumnHeader.DefaultStyle.BackColor)

                        ' Spread Define
                        Dim colDef As clsSpreadColumn = CType(sp.funcGetColumnDefine()(intColIdx), clsSpreadColumn)

                        '' COLUMN
                        objSheet.Columns(colcnt).ColumnWidth = funcExcelWidth(ActSheet.GetColumnWidth(intColIdx))

                    Catch err As Exception
                        MsgBox(err.Message)
                        Return -1
                    End Try
                End If
            Next

        Next
        ActSheet = Nothing

        ' Columnマージ
        For Each Span As Integer() In sp.funcGetSpan()
            Dim row As Integer = Span(0) + 1
            Dim rowend As Integer = row + Span(2) - 1
            Dim col As Integer = Span(1) + 2
            Dim colend As Integer = col + Span(3) - 1

            objSheet.Range(objSheet.Cells(row, col), _
                          objSheet.Cells(rowend, colend)).Merge()
        Next

        ' Centring and borders cover A1 to the last header row and the last visible column.
        objSheet.Range(objSheet.Cells(1, 1), _
                          objSheet.Cells(hrow, colcnt)).HorizontalAlignment = _
                                                      xlHAlignCenter
        ' ｾﾙに枠線を引く
        objSheet.Range(objSheet.Cells(1, 1), _
                          objSheet.Cells(hrow, colcnt)).Borders.LineStyle = 1

        funcExportHeader = hrow
    End Function

    '-------------------------------------------------------
    '  エクセル出力データー
    '
    Private Function funcExportData(ByVal hrow As Integer, ByVal sp As clsSpreadControl) As Integer
        ' Fills the data area of the whole-sheet export below hrow. Column 1 gets row numbers;
        ' columns 2 to ExColumns+1 get the visible cells as text, formatted per column.
        Dim ExColumns As Integer = funcExcelColumns(sp)
        Dim cellColumnCount As Integer = sp.ocxFpSpread.ActiveSheet.SheetCorner.ColumnCount
        Dim rowcnt As Integer = 0
        Dim colcnt As Integer = 0
        Dim hrowB As Integer = hrow + 1
        Dim intColIdx As Integer
        Dim info As StyleInfo
        Dim objRange As Object
        Dim La As FarPoint.Win.Spread.SheetView
        Dim i As Integer
        Dim CT As String
        Dim color As Color


        With objSheet
            ' ﾍｯﾀﾞー行 
            objRange = .Range(.Cells(hrowB, 1), _
                              .Cells(hrowB + sp.ocxFpSpread.ActiveSheet.RowCount - 1, 1))
            color = sp.ocxFpSpread.ActiveSheet.ColumnHeader.DefaultStyle.BackColor
            objRange.Interior.Color = funcExcelColor(color)
            objRange.HorizontalAlignment = xlHAlignCenter

            objRange = .Range(.Cells(hrowB, 1), _
                              .Cells(hrow + sp.ocxFpSpread.ActiveSheet.RowCount, ExColumns + 1))
            objRange.Borders.LineStyle = 1

            ' データ部
            objRange = .Range(.Cells(hrowB, 2), .Cells(hrowB, ExColumns + 1))
            ' Selecting the first data cell in column B before FreezePanes freezes the header rows
            ' above it and the row-number column to its left.
            objRange.Select()

            objExcel.ActiveWindow.FreezePanes = True
            objRange = Nothing
        End With


        For intColIdx = 0 To sp.ocxFpSpread.ActiveSheet.ColumnHeader.Columns.Count - 1
            ' Hidden columns are not exported, so colcnt counts the visible ones.
            If sp.ocxFpSpread.ActiveSheet.GetColumnWidth(intColIdx) <= 0 Then Continue For
            ' colcnt counts visible columns, so the nth visible column gets its column-level
            ' colour and alignment in Excel column n+1.
            colcnt = colcnt + 1
            info = sp.ocxFpSpread.ActiveSheet.Models.Style.GetDirectInfo(-1, intColIdx, Nothing)
            ' データ部 
            With objSheet
                With .Range(.Cells(hrowB, colcnt + 1), _
                    .Cells(hrowB + sp.ocxFpSpread.ActiveSheet.RowCount - 1, colcnt + 1))

                    .Interior.Color = funcExcelColor(info.BackColor)

                    ' データ部 左寄せ、右寄せ、中央寄せ
                    Select Case info.HorizontalAlignment

                        Case CellHorizontalAlignment.Center

                            .HorizontalAlignment = xlHAlignCenter

                        Case CellHorizontalAlignment.Right

                            .HorizontalAlignment = xlHAlignRight
                        Case Else
                            .HorizontalAlignment = xlHAlignLeft
                    End Select
                End With
            End With
        Next
        ' hrowB steps back to the last header row; the bulk write then starts at hrowB+1, and the
        ' row-number loop increments it before each use.
        hrowB = hrowB - 1
        rowcnt = 0

        ' シートをかざす
        La = sp.ocxFpSpread.ActiveSheet

        ' 数値書式をとる
        Dim Lc As ArrayList = sp.funcGetExcelFormat()
        ' The formats of hidden columns are dropped, so Lc lines up with the exported columns.
        For intColIdx = La.ColumnHeader.Columns.Count - 1 To 0 Step -1
            ' Going from the highest index down keeps the lower indices valid while items are
            ' removed.
            If La.GetColumnWidth(intColIdx) <= 0 Then Lc.RemoveAt(intColIdx)
        Next
        ' 新シートに書き込む データ

        Dim Le(La.RowCount - 1, ExColumns - 1)

        Dim t As Integer
        Dim s As Integer

        For s = 0 To La.RowCount - 1
            t = 0
            For intColIdx = 0 To La.ColumnHeader.Columns.Count - 1
                If La.GetColumnWidth(intColIdx) > 0 Then
                    ' The apostrophe keeps Excel from converting the displayed text into a number
                    ' or date, so values appear as the grid shows them.
                    Le(s, t) = "'" & La.Cells(s, intColIdx).Text
                    t = t + 1
                End If
            Next
        Next

        ' データ部 
        With objSheet

            With .Range(.Cells(hrowB + 1, 2), _
                        .Cells(hrowB + sp.ocxFpSpread.ActiveSheet.RowCount, _
                        ExColumns + 1))

                .Value = Le
            End With

        End With


        For t = 0 To ExColumns - 1
            Dim Ts As String = Lc(t)
            ' In a column whose format is "@", a displayed True becomes "v" and anything else
            ' becomes blank.
            If Ts = "@" Then
                For s = hrowB + 1 To hrowB + sp.ocxFpSpread.ActiveSheet.RowCount
                    CT = objSheet.Cells(s, t + 2).Text
                    objSheet.Cells(s, t + 2) = IIf(CT = "True", "v", "")
                Next
            End If
        Next
        For i = 0 To La.RowCount - 1
            rowcnt = rowcnt + 1
            hrowB = hrowB + 1
            ' The row-number loop copies each Spread row height and writes 1, 2, 3... as text in
            ' column 1. On exit hrowB is the last data row, which is returned.
            objSheet.Rows(hrowB).RowHeight = funcExcelHeight(La.Rows(i).Height)

            objSheet.cells(hrowB, 1) = "'" & rowcnt.ToString
        Next
        La = Nothing
        Return hrowB
    End Function


End Class
