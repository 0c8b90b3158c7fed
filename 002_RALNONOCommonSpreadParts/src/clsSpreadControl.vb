' Wraps a FarPoint Spread grid and its one sheet so that screens can declare columns, build the
' grid and track row edits. Callers first store the display and row counts with subSetPropaty and
' add column definitions with subSetColumn. They then call subMakeSpread, which attaches the grid,
' wires the click, edit and sort handlers, and builds header texts, spans, widths and per-column
' cell styles from the stored definitions. Rows are loaded from tab-separated strings, and each
' row's Tag holds its state (normal, edit, add, delete), from which pending changes, changed-row
' data and key duplicates are gathered. The same column list also yields header spans and
' per-column formats for Excel export.
Imports System.Drawing
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.PluginCalendar.WinForms
Imports FarPoint.Win
Imports FarPoint.Excel

Partial Public Class clsSpreadControl
    Implements IDisposable
    ''' <summary>
    ''' Row states kept in each sheet row's Tag; isChanged and funcGetChangeRowData treat any value
    ''' other than normal as a pending change, and subSetRowTag never overwrites add.
    ''' </summary>
    Enum Tag
        normal = 0
        edit = 1
        add = 2
        delete = 3
    End Enum
    ''' <summary>
    ''' Values accepted by subSetSelectction; anything other than 0 or 1 falls through to read-only
    ''' operation mode.
    ''' </summary>
    Enum selection
        singleSelection = 0
        rowSelection = 1
        noneSelection = 2
    End Enum

    'COLOR
    Private COLOR_COLUMN_HEADBACK As Color = Color.LightCyan    '列ヘッダー背景色
    ''' <summary>
    ''' Serves both as the base colour of the row-header gradient for changed rows and as the
    ''' background of rows flagged for deletion.
    ''' </summary>
    Private COLOR_CELL_EDIT As Color = Color.MistyRose    '変更行背景色
    Private COLOR_CELL_SELECT As Color = Color.Black        '選択色
    ''' <summary>
    ''' Background given to read-only columns by funcMakeColStyle; editable columns get COLOR_EDIT.
    ''' </summary>
    Private COLOR_LOCK As Color = Color.LightYellow         'ロックセル背景色
    Private COLOR_EDIT As Color = Color.White               '編集可能色
    Private COLOR_CALENDAR_YEAR As Color = Color.Moccasin   'カレンダー年背景色
    Private COLOR_CALENDAR_MONTH As Color = Color.Moccasin  'カレンダー月背景色
    Private COLOR_CALENDAR_WEEK As Color = Color.LightYellow ' カレンダー週背景色
    Private COLOR_CALENDAR_DAY As Color = Color.Khaki       'カレンダー日背景色
    Private COLOR_CALENDAR_FORE As Color = Color.Navy       'カレンダー文字色
    Private BaseFont As Font = SystemInformation.MenuFont
    ''' <summary>
    ''' Applied to number and currency columns and to any column passed to subSetNumericFont; a
    ''' column's own colFont, when set, still overrides it in funcMakeColStyle.
    ''' </summary>
    Private NumericFont As Font = New Font("MS ゴシック", 9)

    ''' <summary>
    ''' Set by subMakeSpread; the methods that measure text, build header styles, resize or scroll
    ''' the grid all read it, so they only work after subMakeSpread has run.
    ''' </summary>
    Public ocxFpSpread As FpSpread	 'スプレッドコントロール用変数

    ''' <summary>
    ''' The single sheet placed at index 0 of the grid; all data, style and tag operations go
    ''' through this sheet rather than through the grid's active sheet.
    ''' </summary>
    Public ocxSpread As New SheetView
    ''' <summary>
    ''' Built once in subMakeSpread and shared by the row header of every changed row.
    ''' </summary>
    Private rowChangeRenderer As GradientHeaderRenderer

    ''' <summary>
    ''' clsSpreadColumn definitions in the order they were added; the list index is the sheet column
    ''' index used by subMakeSpread, funcNewKeyCheck, funcGetSpan and funcGetExcelFormat.
    ''' </summary>
    Private arryColumn As New ArrayList
    ''' <summary>
    ''' Kept equal to the number of defined columns; funcGetRowData and subClearRowData use it as
    ''' the column span of a row.
    ''' </summary>
    Private intMaxCol As Integer
    ''' <summary>
    ''' Number of rows the grid should show at once; funcSpreadHeight multiplies a row height by it
    ''' and subSetSpread compares it with intMaxRow.
    ''' </summary>
    Private intDispRow As Integer
    ''' <summary>
    ''' Initial row count; a value of 1 or less turns off both scrollbars, and exactly 1 also hides
    ''' the row header.
    ''' </summary>
    Private intMaxRow As Integer
    Private intFontSize As Integer
    Private bAutoSize As Boolean
    ''' <summary>
    ''' Header-click sorting switch; subMakeSpread sets it to False when any column is editable, so
    ''' a value set earlier through subSetAutoSort does not survive that.
    ''' </summary>
    Private bAutoSort As Boolean = True
    ''' <summary>
    ''' Becomes True once any column has a non-empty second title, which gives the grid two
    ''' column-header rows.
    ''' </summary>
    Private bMultiHeader As Boolean = False
    ''' <summary>
    ''' Stays True only while every added column is read-only; funcNewKeyCheck skips its check in
    ''' that case.
    ''' </summary>
    Private bReadOnly As Boolean = True
    'For dispose
    Private disposed As Boolean = False

    ''' <summary>
    ''' Detaches the four grid handlers that subMakeSpread attached so the grid stops calling back
    ''' into this object; ocxFpSpread must already be set.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        RemoveHandler ocxFpSpread.CellClick, AddressOf subCellClick
        RemoveHandler ocxFpSpread.CellDoubleClick, AddressOf subCellDoubleClick
        RemoveHandler ocxFpSpread.EditModeOn, AddressOf subSpreadEditOn
        RemoveHandler ocxFpSpread.AutoSortingColumn, AddressOf subSortColumn

        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' A value set before subMakeSpread is replaced by False there when any column is editable.
    ''' </summary>
    Public Sub subSetAutoSort(ByVal bAuto As Boolean)
        bAutoSort = bAuto
    End Sub

    ''' <summary>
    ''' Returns the list itself rather than a copy, so changes made by the caller affect later
    ''' builds and exports.
    ''' </summary>
    Public Function funcGetColumnDefine() As ArrayList
        Return arryColumn
    End Function
    'スプレッドのプロパティを設定する
    Public Sub subSetPropaty(ByVal _intDispRow As Integer, _
      ByVal _intMaxRow As Integer)
        ' Shortcut that passes a font size of 0 and auto size True.
        subSetPropaty(_intDispRow, _intMaxRow, 0, True)
    End Sub

    Public Sub subSetPropaty(ByVal _intDispRow As Integer, _
      ByVal _intMaxRow As Integer, _
      ByVal _intFontSize As Integer, _
      ByVal _bAutoSize As Boolean)
        ' Only stores the values; they take effect when subMakeSpread and subSetSpread run, so
        ' this call has to come before them.
        intDispRow = _intDispRow
        intMaxRow = _intMaxRow
        intFontSize = _intFontSize
        bAutoSize = _bAutoSize
    End Sub

    'Column情報を設定する
    Public Sub subSetColumn(ByVal objSpreadColumn As clsSpreadColumn)
        ' A single non-empty second title switches the whole grid to two header rows; colTitle2
        ' must not be Nothing because its Length is read.
        If objSpreadColumn.colTitle2.Length > 0 Then
            bMultiHeader = True
        End If
        ' One editable column is enough to clear bReadOnly for the grid.
        If objSpreadColumn.colReadOnly = False Then
            bReadOnly = False
        End If

        ' The order of subSetColumn calls fixes the column order on the sheet.
        arryColumn.Add(objSpreadColumn)
        intMaxCol = arryColumn.Count
    End Sub
    '色を明るくさせる
    Private Function funcLightColor(ByVal c As Color) As Color
        ' Adds 20 to each channel and clamps at 255; LightCyan (224,255,255) becomes
        ' (244,255,255). RGB packs the channels into a Win32 colour value that FromWin32 turns
        ' back into an opaque Color.
        Dim r As Integer = c.R + 20
        Dim g As Integer = c.G + 20
        Dim b As Integer = c.B + 20
        If r > 255 Then
            r = 255
        End If
        If g > 255 Then
            g = 255
        End If
        If b > 255 Then
            b = 255
        End If
        Return ColorTranslator.FromWin32(RGB(r, g, b))
    End Function
    '色を暗くする
    Private Function funcDarkColor(ByVal c As Color) As Color
        ' Subtracts 20 from each channel and clamps at 0; MistyRose (255,228,225) becomes
        ' (235,208,205).
        Dim r As Integer = c.R - 20
        Dim g As Integer = c.G - 20
        Dim b As Integer = c.B - 20
        If r < 0 Then
            r = 0
        End If
        If g < 0 Then
            g = 0
        End If
        If b < 0 Then
            b = 0
        End If
        Return ColorTranslator.FromWin32(RGB(r, g, b))
    End Function


    'スプレッドファンクションセット
    Private Sub subSetFunctionKey(ByVal sp As FpSpread)
        Dim imap As InputMap
        ' F2, F3 and F4 are mapped to no action in both the ancestor-of-focused and the focused
        ' input maps, so the grid performs nothing of its own for these keys.
        imap = sp.GetInputMap(InputMapMode.WhenAncestorOfFocused)
        imap.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), SpreadActions.None)
        imap.Put(New FarPoint.Win.Spread.Keystroke(Keys.F3, Keys.None), SpreadActions.None)
        imap.Put(New FarPoint.Win.Spread.Keystroke(Keys.F4, Keys.None), SpreadActions.None)
        imap = sp.GetInputMap(InputMapMode.WhenFocused)
        imap.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), SpreadActions.None)
        imap.Put(New FarPoint.Win.Spread.Keystroke(Keys.F3, Keys.None), SpreadActions.None)
        imap.Put(New FarPoint.Win.Spread.Keystroke(Keys.F4, Keys.None), SpreadActions.None)
    End Sub
    'ソート一括クリア
    Public Sub subSortClear()
        Dim I As Integer
        ' Does nothing while sorting is off; otherwise each column that shows a sort indicator
        ' loses both the indicator and its auto-sort permission.
        If Not bAutoSort Then Exit Sub
        For I = 0 To ocxSpread.ColumnCount - 1
            If Not ocxSpread.GetColumnSortIndicator(I) = Model.SortIndicator.None Then
                ocxSpread.SetColumnAllowAutoSort(I, False)
                ocxSpread.SetColumnSortIndicator(I, Model.SortIndicator.None)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Marks header clicks as cancelled; with sorting on, a click on an unsorted column allows
    ''' auto-sort on it, a click on a sorted column removes its indicator and auto-sort, and every
    ''' other column loses auto-sort, so afterwards at most the clicked column is sortable.
    ''' </summary>
    Private Sub subCellClick(ByVal sender As Object, ByVal e As CellClickEventArgs)
        Dim iSort As Integer
        Dim I As Integer
        If e.ColumnHeader Then
            e.Cancel = True
            If bAutoSort Then
                iSort = ocxSpread.GetColumnSortIndicator(e.Column)
                If (ocxSpread.GetColumnSortIndicator(e.Column) = Model.SortIndicator.None) Then
                    ocxSpread.SetColumnAllowAutoSort(e.Column, True)
                Else
                    ocxSpread.SetColumnAllowAutoSort(e.Column, False)
                    ocxSpread.SetColumnSortIndicator(e.Column, Model.SortIndicator.None)
                End If
                For I = 0 To ocxSpread.ColumnCount - 1
                    If Not I = e.Column Then
                        ocxSpread.SetColumnAllowAutoSort(I, False)
                    End If
                Next
            End If
        End If
        ' Row-header clicks are marked as cancelled as well.
        If e.RowHeader Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' With sorting on, a header double-click turns auto-sort off on the clicked column whenever
    ''' any column in the sheet shows no sort indicator.
    ''' </summary>
    Private Sub subCellDoubleClick(ByVal sender As Object, ByVal e As CellClickEventArgs)
        Dim I As Integer
        If e.ColumnHeader Then
            e.Cancel = True
            If bAutoSort Then
                For I = 0 To ocxSpread.ColumnCount - 1
                    With ocxSpread
                        If .GetColumnSortIndicator(I) = FarPoint.Win.Spread.Model.SortIndicator.None Then
                            .SetColumnAllowAutoSort(e.Column, False)
                        End If
                    End With
                Next
            End If
        End If
        If e.RowHeader Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Replaces the grid's own sort with a SortRows call that uses clsStringComparer, so the rows
    ''' are ordered by the text of the sorted column.
    ''' </summary>
    Private Sub subSortColumn(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AutoSortingColumnEventArgs)

        ' Static, so it takes e.Ascending only on the first sort, is flipped after every sort and
        ' is shared by all columns; consecutive sorts therefore alternate direction even when a
        ' different column is clicked.
        Static autoSort As Boolean = e.Ascending

        ' Cancelling stops the built-in sort, so the SortRows call below is the only one that
        ' orders the rows.
        e.Cancel = True
        e.Sheet.SortRows(e.Column, autoSort, e.ShowIndicator, New clsStringComparer())
        autoSort = Not (autoSort)
    End Sub
    ''' <summary>
    ''' Must follow subSetPropaty and every subSetColumn call, since the row count, header rows,
    ''' widths and styles are read from them here; a second call would attach the four handlers
    ''' again.
    ''' </summary>
    Public Sub subMakeSpread(ByVal sp As FpSpread)

        Dim imap As New InputMap
        Dim ii As Integer
        Dim prevTitle As String
        Dim startCol As Integer
        Dim stInfo As StyleInfo
        Dim colHeadWidth As Integer
        Dim objCol As clsSpreadColumn
        Dim J As Integer

        ocxFpSpread = sp
        imap = sp.GetInputMap(InputMapMode.WhenFocused)
        ' Ctrl+V on the focused grid is mapped to pasting values only.
        imap.Put(New Keystroke(Keys.V, Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardPasteValues)

        AddHandler sp.CellClick, AddressOf subCellClick
        AddHandler sp.CellDoubleClick, AddressOf subCellDoubleClick
        AddHandler sp.EditModeOn, AddressOf subSpreadEditOn
        AddHandler sp.AutoSortingColumn, AddressOf subSortColumn


        subSetFunctionKey(sp)

        sp.AutoClipboard = False

        'テーマ設定
        sp.Skin = DefaultSpreadSkins.Default

        '選択行背景色変更用レンダラー
        rowChangeRenderer = funcChangeRowHeaderRenderer()
        '選択色変更
        sp.FocusRenderer = New FarPoint.Win.Spread.SolidFocusIndicatorRenderer(COLOR_CELL_SELECT, 2)

        'コラム移動
        sp.AllowColumnMove = False
        '行移動
        sp.AllowRowMove = False

        '行1行の時スクロールバーなし
        If intMaxRow <= 1 Then
            'スクロールバーなし
            sp.VerticalScrollBarPolicy = ScrollBarPolicy.Never
            ' A grid with at most one row shows no scrollbars; subSetSpread later resets the
            ' horizontal policy from the form width.
            sp.HorizontalScrollBarPolicy = ScrollBarPolicy.Never
        Else
            sp.VerticalScrollBarPolicy = ScrollBarPolicy.Always
            sp.HorizontalScrollBarPolicy = ScrollBarPolicy.Always
        End If
        'シートセット
        sp.Sheets(0) = ocxSpread
        ' The header style and the row, column and header-row counts are set first because the
        ' header texts and spans below index into those rows and columns.
        With ocxSpread
            With .RowHeader.Rows.Default
                .Resizable = False
            End With
            'スタイルフィルター
            stInfo = funcMakeHeaderStyle()
            '列ヘッダースタイル設定
            .ColumnHeader.DefaultStyle = stInfo
            '行数設定
            .RowCount = intMaxRow
            '列数設定
            .ColumnCount = arryColumn.Count
            '列ヘッダー行数設定
            .ColumnHeader.RowCount = IIf(bMultiHeader = False, 1, 2)

            'タイトル設定
            '行1行の時ヘッダーなし
            If intMaxRow = 1 Then
                ' A one-row grid has no row header; for 0 rows or more than 1 the row header stays
                ' visible and uses the column-header style.
                .RowHeader.ColumnCount = 0
                .RowHeader.Visible = False
            Else
                .RowHeader.ColumnCount = 1
                .RowHeader.Visible = True
                .RowHeader.DefaultStyle = stInfo
            End If

            ' Index of the header row that holds colTitle: 0 with a single header, 1 with two
            ' rows, where row 0 then carries the group titles or two-row spans.
            colHeadWidth = IIf(bMultiHeader = False, 0, 1)
            ' startCol marks where the current run of equal colTitle2 group titles began, and is
            ' -1 while no run is open.
            startCol = -1
            prevTitle = ""
            ' Example with group titles "A","A","","B": columns 0-1 get one span under "A", column
            ' 2 puts its own title in a span over both header rows, and the run "B" opened at
            ' column 3 is closed after the loop as a span from column 3 to the last column.
            For ii = 0 To arryColumn.Count - 1
                objCol = arryColumn(ii)

                'データカラムがある場合はスプレッドにセット
                'COLUMN　FORMAT
                If objCol.colReadOnly = False Then
                    ' Any editable column turns off header sorting for the whole grid.
                    bAutoSort = False
                End If
                '列ヘッダー書き込み
                .ColumnHeader.Cells(colHeadWidth, ii).Text = objCol.colTitle
                If objCol.colTitle2.Length > 0 Then   'Multi Header
                    If startCol = -1 Then
                        .ColumnHeader.Cells(colHeadWidth - 1, ii).Text = objCol.colTitle2
                        startCol = ii
                        prevTitle = objCol.colTitle2
                    ElseIf Not objCol.colTitle2 = prevTitle Then
                        ' A change of group title closes the previous run as a one-row span from
                        ' startCol up to the column before ii, then opens a new run at ii.
                        .AddColumnHeaderSpanCell(colHeadWidth - 1, startCol, 1, ii - startCol)
                        .ColumnHeader.Cells(colHeadWidth - 1, ii).Text = objCol.colTitle2
                        startCol = ii
                        prevTitle = objCol.colTitle2
                    End If
                Else
                    If colHeadWidth > 0 Then  'マルチヘッダー
                        If Not startCol = -1 Then
                            .AddColumnHeaderSpanCell(colHeadWidth - 1, startCol, 1, ii - startCol)
                            startCol = -1
                        End If
                        .ColumnHeader.Cells(colHeadWidth - 1, ii).Text = objCol.colTitle
                        ' A column without a group title shows its own title in a span covering
                        ' both header rows.
                        .AddColumnHeaderSpanCell(colHeadWidth - 1, ii, 2, 1)
                    End If
                End If
                ' The width is the pixel width of colWidth letters 'S', so colWidth is a character
                ' count rather than pixels.
                .SetColumnWidth(ii, funcColWidth(objCol.colWidth))
                ' Row index -1 applies the built style to the whole column.
                .SetStyleInfo(-1, ii, funcMakeColStyle(objCol))

            Next
            If .RowHeader.ColumnCount > 0 Then
                ' The sheet corner gets "#" and the header style only when a row header is shown.
                .SheetCorner.Cells(0, 0).Text = "#"
                .SheetCorner.DefaultStyle = stInfo
            End If
            If colHeadWidth > 0 Then
                If Not startCol = -1 Then
                    ' A run still open at the last column is closed here, spanning up to the final
                    ' column.
                    .AddColumnHeaderSpanCell(colHeadWidth - 1, startCol, 1, arryColumn.Count - startCol)
                    startCol = -1
                End If
            End If
        End With
    End Sub

    '列ヘッダー用スタイル作成
    Private Function funcMakeHeaderStyle() As StyleInfo

        ' Header cells use the grid font in regular style on COLOR_COLUMN_HEADBACK, with a
        ' gradient from the base colour at the top to a lighter bottom, a darker top when active
        ' and the normal colours when selected; ocxFpSpread must be set.
        Dim slColor As Color
        Dim scColor As Color
        Dim stInfo As New StyleInfo
        Dim ins As New Font(ocxFpSpread.Font, FontStyle.Regular)
        Dim renderer As GradientHeaderRenderer
        stInfo.Font = ins
        stInfo.BackColor = COLOR_COLUMN_HEADBACK
        stInfo.Border = New FarPoint.Win.RoundedLineBorder(Color.Gainsboro, 1, False, False, True, True)
        renderer = New GradientHeaderRenderer()
        slColor = funcLightColor(stInfo.BackColor)
        scColor = funcDarkColor(stInfo.BackColor)
        renderer.TopColor = stInfo.BackColor
        renderer.BottomColor = slColor
        renderer.ActiveTopColor = scColor
        renderer.ActiveBottomColor = renderer.TopColor
        renderer.SelectionTopColor = renderer.TopColor
        renderer.SelectionBottomColor = renderer.BottomColor
        stInfo.Renderer = renderer

        Return stInfo

    End Function
    '選択行の色を変更する為スタイルを取得
    Private Function funcChangeRowHeaderRenderer() As GradientHeaderRenderer

        ' Same gradient scheme as the column header but based on COLOR_CELL_EDIT; the result marks
        ' the row headers of changed rows.
        Dim slColor As Color
        Dim scColor As Color
        Dim renderer As GradientHeaderRenderer
        renderer = New GradientHeaderRenderer()
        slColor = funcLightColor(COLOR_CELL_EDIT)
        scColor = funcDarkColor(COLOR_CELL_EDIT)
        renderer.TopColor = COLOR_CELL_EDIT
        renderer.BottomColor = slColor
        renderer.ActiveTopColor = scColor
        renderer.ActiveBottomColor = renderer.TopColor
        renderer.SelectionTopColor = renderer.TopColor
        renderer.SelectionBottomColor = renderer.BottomColor

        Return renderer

    End Function
    '列幅取得
    Public Function funcColWidth(ByVal len As Integer) As Integer
        ' Measures a string of len letters 'S' in the grid font with a temporary Graphics; len 10
        ' gives the width of "SSSSSSSSSS" converted to Integer.
        Dim gs As Graphics
        Dim w As Integer
        gs = ocxFpSpread.CreateGraphics()
        w = gs.MeasureString(StrDup(len, "S"), ocxFpSpread.Font).Width
        gs.Dispose()
        Return w
    End Function
    '列スタイル作成
    Private Function funcMakeColStyle(ByVal col As clsSpreadColumn) As StyleInfo

        ' Builds the whole-column style: lock state and background from colReadOnly, 2-pixel
        ' padding, a cell type chosen by colType, then the font override and alignment.
        Dim st As New StyleInfo
        Dim cm As MaskCellType
        Dim bc As ButtonCellType
        Dim ck As CheckBoxCellType
        Dim mo As MultiOptionCellType
        Dim mn As MultiColumnComboBoxCellType
        Dim cn As ComboBoxCellType
        Dim nm As NumberCellType
        Dim cu As CurrencyCellType
        Dim dt As DateTimeCellType
        Dim gn As GeneralCellType
        Dim tc As TextCellType
        Dim and_mask As Integer
        Dim focus_mask As Integer
        Dim curCol As Integer

        ' Read-only columns are locked with COLOR_LOCK and editable ones unlocked with COLOR_EDIT;
        ' subAddRow still unlocks each cell of a new row, even in read-only columns.
        If col.colReadOnly = True Then
            st.Locked = True
            st.BackColor = COLOR_LOCK
        Else
            st.Locked = False
            st.BackColor = COLOR_EDIT
        End If
        'パディング設定
        st.CellPadding = New FarPoint.Win.Spread.CellPadding(2)

        'セルタイプ設定
        Select Case col.colType
            Case 9 'セルタイプMask
                cm = New MaskCellType()
                cm.Mask = col.colMask
                st.CellType = cm
            Case 6 'セルタイプボタン
                bc = New ButtonCellType()
                ' An empty button text falls back to the column title.
                If col.colButtonText.Length = 0 Then
                    bc.Text = col.colTitle
                Else
                    bc.Text = col.colButtonText
                End If
                st.CellType = bc
            Case 4 'セルタイプチェックボックス
                ck = New CheckBoxCellType()
                st.CellType = ck
            Case 5 'セルタイプMultiOption
                mo = New MultiOptionCellType()
                mo.Orientation = RadioOrientation.Horizontal
                mo.ItemData = col.multiOptionVal
                ' With EditorValue set to ItemData the cell stores the multiOptionVal entry of the
                ' chosen option, while multiOptionData supplies the labels shown.
                mo.EditorValue = EditorValue.ItemData
                mo.Items = col.multiOptionData
                st.CellType = mo
            Case 3 'セルタイプMultiComBo
                mn = New MultiColumnComboBoxCellType()
                mn.DataSourceList = col.combDs
                ' The drop count starts at 10; a positive combMaxDrop replaces it and a negative
                ' one sets 0. The edited list column starts at 1 and changes only for a positive
                ' colCmbEdit.
                mn.MaxDrop = 10
                mn.DataColumn = 0
                mn.ColumnEdit = 1
                mn.ListResizeColumns = FarPoint.Win.Spread.CellType.ListResizeColumns.Horizontal
                If col.colCmbEdit > 0 Then
                    mn.ColumnEdit = col.colCmbEdit
                End If
                If col.combMaxDrop > 0 Then
                    mn.MaxDrop = col.combMaxDrop
                ElseIf col.combMaxDrop < 0 Then
                    mn.MaxDrop = 0
                End If
                If col.combListWidth > 0 Then
                    mn.ListWidth = col.combListWidth
                End If
                st.CellType = mn
            Case 2 'セルタイプComBo
                cn = New ComboBoxCellType()
                ' An editable combo whose stored value is the colCmbVal entry matching the chosen
                ' colCmbData label; drop count and list width follow the same rules as the
                ' multi-column combo.
                cn.Editable = True
                cn.MaxDrop = 10
                cn.ItemData = col.colCmbVal
                cn.Items = col.colCmbData
                cn.EditorValue = EditorValue.ItemData
                If col.combMaxDrop > 0 Then
                    cn.MaxDrop = col.combMaxDrop
                ElseIf col.combMaxDrop < 0 Then
                    cn.MaxDrop = 0
                End If
                If col.combListWidth > 0 Then
                    cn.ListWidth = col.combListWidth
                End If
                ' A colCmbOpt of 0 or more replaces the drop-down options, while a negative value
                ' keeps the cell type's default.
                If col.colCmbOpt >= 0 Then
                    cn.DropDownOptions = col.colCmbOpt
                End If

                st.CellType = cn
            Case 0 ' セルタイプ数値
                nm = New NumberCellType()
                nm.FocusPosition = EditorFocusCursorPosition.End
                nm.EnableSubEditor = False
                ' A maximum of 0 or less leaves the cell type's own maximum, while the minimum and
                ' the decimal places are always copied from the column.
                If col.colMaxValue > 0 Then
                    nm.MaximumValue = col.colMaxValue
                End If
                If col.colSeparator = True Then
                    nm.ShowSeparator = True
                Else
                    nm.ShowSeparator = False
                End If
                nm.MinimumValue = col.colMinValue
                nm.DecimalPlaces = col.colDecPoint
                st.CellType = nm
                st.Font = NumericFont
            ' Currency cells follow the same limit, separator and decimal rules as number cells
            ' and also use NumericFont.
            Case 10
                cu = New CurrencyCellType()
                cu.FocusPosition = EditorFocusCursorPosition.End
                cu.EnableSubEditor = False
                If col.colMaxValue > 0 Then
                    cu.MaximumValue = col.colMaxValue
                End If
                If col.colSeparator = True Then
                    cu.ShowSeparator = True
                Else
                    cu.ShowSeparator = False
                End If
                cu.MinimumValue = col.colMinValue
                cu.DecimalPlaces = col.colDecPoint
                st.CellType = cu
                st.Font = NumericFont
            Case 7 '　セルタイプDateTime
                dt = New DateTimeCellType()
                dt.FocusPosition = EditorFocusCursorPosition.End
                dt.CalendarYearHeaderHeight = 25
                dt.CalendarMonthHeaderHeight = 25
                dt.CalendarWeekdayHeaderHeight = 22
                dt.CalendarSingleLineHeader = SingleLineHeader.YearAndMonth
                dt.SimpleEdit = col.colSimpleEdit
                ' A non-empty dateFormat switches the cell to a user-defined format; the calendar
                ' drop-down button appears only on editable columns.
                If Not col.dateFormat.Length = 0 Then
                    dt.UserDefinedFormat = col.dateFormat
                    dt.DateTimeFormat = DateTimeFormat.UserDefined
                End If
                If col.colReadOnly = False Then
                    dt.DropDownButton = True
                End If
                If Not col.colDefaultDate.Length = 0 Then
                    ' CDate parses colDefaultDate using the current culture and throws when the
                    ' text is not a date.
                    dt.DateDefault = CDate(col.colDefaultDate)
                End If
                st.CellType = dt
            Case 8 'セルタイプ　Combo検索
                ' A general cell that only shows a drop-down button.
                gn = New GeneralCellType
                gn.DropDownButton = True
                st.CellType = gn
            Case Else   'その他　テキスト
                tc = New TextCellType
                tc.FocusPosition = EditorFocusCursorPosition.End
                ' MaxLength is set only for positive values and CharacterSet only for values of 0
                ' or more; any password character other than vbNullChar masks the input.
                If col.colMaxLength > 0 Then
                    tc.MaxLength = col.colMaxLength
                End If
                If Not col.colCharset < 0 Then
                    tc.CharacterSet = col.colCharset
                End If
                'パスワード
                If col.colPasswordChar <> vbNullChar Then
                    tc.PasswordChar = col.colPasswordChar
                End If
                tc.Multiline = col.colMultiLine
                st.CellType = tc
        End Select
        'フォント設定 
        If Not col.colFont Is Nothing Then
            ' A column font replaces the NumericFont set above for number and currency columns.
            st.Font = col.colFont
        End If
        'アライメント設定
        Select Case col.colAliment
            ' colAliment 1 centres, 2 right-aligns and any other value left-aligns; vertical
            ' alignment is always centred.
            Case 1
                st.HorizontalAlignment = CellHorizontalAlignment.Center
            Case 2
                st.HorizontalAlignment = CellHorizontalAlignment.Right
            Case Else
                st.HorizontalAlignment = CellHorizontalAlignment.Left
        End Select
        st.VerticalAlignment = CellVerticalAlignment.Center

        Return st

    End Function

    'セルの背景色
    Public Sub subSetBackColor(ByVal row As Integer, ByVal col As Integer, ByVal bcolor As Color)
        Dim st As StyleInfo
        ' Copies the cell's style with Clone, changes only the background and writes it back, so
        ' cell type, font and lock state are kept.
        st = ocxSpread.GetStyleInfo(row, col).Clone
        st.BackColor = bcolor
        ocxSpread.SetStyleInfo(row, col, st)

    End Sub
    '列スタイルを設定
    Public Sub subSetNumericFont(ByVal col As Integer)
        Dim st As StyleInfo
        ' Reads the whole-column style (row -1), swaps in NumericFont and writes it back, leaving
        ' cell type and alignment as they were.
        st = ocxSpread.GetStyleInfo(-1, col)
        st.Font = NumericFont
        ocxSpread.SetStyleInfo(-1, col, st)
    End Sub
    '行クリア　addRowで先に行数をセットすること
    Public Sub subClearRowData(ByVal row As Integer)
        ' Clears data only, for the given row across all defined columns; styles stay.
        ocxSpread.ClearRange(row, 0, 1, intMaxCol, True)
    End Sub


    'キー存在チェック
    Public Function funcNewKeyCheck() As Integer

        Dim spData(,) As Object
        Dim ii As Integer
        Dim keyCount As Integer    'Key column数

        Dim objCol As clsSpreadColumn
        Dim keyStart As Integer ' key column始まり
        Dim jj As Integer
        Dim strCheck As String

        ' Returns the index of the first added row whose key duplicates a row above it, or -1.
        ' Also -1 when every column is read-only (bReadOnly).
        funcNewKeyCheck = -1
        If bReadOnly Then
            Exit Function
        End If
        ' The key is the first run of consecutive read-only columns: with columns read-only,
        ' read-only, editable, read-only, keyStart is 0 and keyCount 2, and the later read-only
        ' column is not part of the key.
        keyStart = -1
        keyCount = 0
        With ocxSpread
            'KEY カラム数取得
            For ii = 0 To .ColumnCount - 1

                ' Indexes arryColumn by sheet column, so the sheet may not have more columns than
                ' there are definitions.
                objCol = arryColumn(ii)

                If objCol.colReadOnly = True Then
                    If keyStart = -1 Then        'key start
                        keyStart = ii
                    End If
                    keyCount = keyCount + 1
                Else    'key終わり
                    If keyCount > 0 Then
                        Exit For
                    End If
                End If
            Next
            ' Copies the key columns of every row into a row-by-column array that funcCheckKey
            ' compares row against row.
            spData = .GetArray(0, keyStart, .RowCount, keyCount)

            For ii = 0 To .RowCount - 1
                ' Only added rows are checked, each against all rows above it whatever their
                ' state; the first duplicate found ends the search.
                If .Rows(ii).Tag = Tag.add Then
                    If Not funcCheckKey(spData, ii) Then
                        Return ii
                    End If
                End If
            Next

        End With
        Return -1

    End Function

    ''' <summary>
    ''' Returns False when some row above row equals it in every key column, True otherwise; row 0
    ''' always passes because the outer loop does not run.
    ''' </summary>
    Private Function funcCheckKey(ByVal spData(,) As Object, _
          ByVal row As Integer) As Boolean

        'spData スプレッドデータ(0,0) = 1行目 key1  (0,1) = 1行目key2
        '                      (1,0) = 2行目 key1　(1,1) = 2行目key2
        'row   チェック行
        Dim ii As Integer
        Dim jj As Integer
        Dim msgBoxStyle As Integer
        Dim strMsg As String
        Dim answer As String
        Dim bKey As Boolean

        For ii = 0 To row - 1
            bKey = True
            For jj = 0 To UBound(spData, 2)
                ' bKey stays True only when no key column of row ii differs from the checked row.
                If spData(ii, jj) <> spData(row, jj) Then
                    bKey = False
                End If
            Next
            If bKey Then
                Return False
            End If
        Next
        Return True

    End Function
    '変更が無いときFalseが返る。
    Public Function isChanged() As Boolean
        ' Scans the rows and returns True at the first Tag other than normal, so added, edited and
        ' delete-flagged rows all count as changes.
        Dim ii As Integer
        With ocxSpread
            For ii = 0 To .RowCount - 1
                If .Rows(ii).Tag <> Tag.normal Then
                    Return True
                End If
            Next
        End With
        Return False
    End Function

    '先頭に行追加
    Public Sub subAddRowTop()
        With ocxSpread
            ' Inserts a blank row at the top without tagging, unlocking or scrolling, unlike
            ' subAddRow.
            .AddRows(0, 1)
        End With
    End Sub

    '行追加　引数がない場合最終行に追加
    Public Sub subAddRow()
        Dim ii As Integer
        Dim intRow As Integer
        With ocxSpread
            ' Appends after the current last row, unlocks and whitens each of its cells so they
            ' can be typed into even in read-only columns, tags it add, then activates its first
            ' cell and scrolls it into view at the bottom.
            intRow = .RowCount
            .Rows.Add(intRow, 1)

            For ii = 0 To ocxSpread.ColumnCount - 1
                .Cells(intRow, ii).Locked = False
                .Cells(intRow, ii).BackColor = COLOR_EDIT
            Next
            ' subSetRowTag also paints the new row's header with the changed-row renderer.
            subSetRowTag(intRow, Tag.add)
            .SetActiveCell(intRow, 0)
            ocxFpSpread.ShowRow(0, intRow, VerticalPosition.Bottom)
        End With
    End Sub

    '行追加　引数がある場合指定位置に追加
    Public Sub subAddRow(ByVal intRow As Integer)
        ' Inserts at intRow, so the rows at and below it move down one and any row index held from
        ' earlier now points one row higher; otherwise the same as the appending overload.
        Dim ii As Integer
        With ocxSpread
            .Rows.Add(intRow, 1)
            For ii = 0 To ocxSpread.ColumnCount - 1

                .Cells(intRow, ii).Locked = False
                .Cells(intRow, ii).BackColor = COLOR_EDIT
            Next
            subSetRowTag(intRow, Tag.add)
            .SetActiveCell(intRow, 0)
            ocxFpSpread.ShowRow(0, intRow, VerticalPosition.Bottom)
        End With
    End Sub
    '行を変更済
    Public Sub subSetRowChange(ByVal row As Integer)
        ' Rows already tagged add keep that tag, because subSetRowTag refuses to overwrite it.
        subSetRowTag(row, Tag.edit)
    End Sub

    '行削除：引数-1以下の場合行を全て削除
    Public Sub subRemoveRow(ByVal row As Integer)
        With ocxSpread
            ' Rows are removed outright without a delete tag, so they never appear in
            ' funcGetChangeRowData.
            If row < 0 Then
                .RemoveRows(0, .RowCount)
            Else
                .RemoveRows(row, 1)
            End If
        End With
    End Sub
    '行削除（削除フラグをつける）
    Public Sub subSetRowDelete(ByVal row As Integer)

        Dim del As Object
        Dim ii As Integer
        Dim rowTag As Object
        del = Tag.delete
        rowTag = funcGetRowTag(row)
        ' A row that was added and is not yet saved is simply removed; any other row is kept,
        ' tagged delete, locked and tinted with COLOR_CELL_EDIT so it shows up in the change list.
        If rowTag = Tag.add Then
            ocxSpread.RemoveRows(row, 1)
        Else
            subSetRowTag(row, del)
            For ii = 0 To ocxSpread.ColumnCount - 1
                ocxSpread.Cells(row, ii).Locked = True
                ocxSpread.Cells(row, ii).BackColor = COLOR_CELL_EDIT

            Next
        End If
    End Sub

    '追加行の状態は変わらないようにする
    Public Sub subSetRowTag(ByVal row As Integer, ByVal tagData As Tag)
        Dim rtag As Object
        ' Once a row is add it stays add, so editing or deleting a new row never turns it into an
        ' update; any tag other than normal also recolours the row header, while normal leaves the
        ' header renderer as it was.
        rtag = funcGetRowTag(row)
        If rtag = Tag.add Then
            Exit Sub
        End If
        ocxSpread.Rows(row).Tag = tagData
        If Not tagData = Tag.normal Then
            subChangeRowHeader(row)
        End If
    End Sub

    '行の状態取得
    Public Function funcGetRowTag(ByVal row As Integer) As Object

        ' Returns the raw Tag object; callers compare it with the Tag values.
        Return ocxSpread.Rows(row).Tag

    End Function

    Private Sub subChangeRowHeader(ByVal row As Integer)
        ' Every changed row shares the single renderer built in subMakeSpread.
        ocxSpread.RowHeader.Rows(row).Renderer = rowChangeRenderer
    End Sub

    '状態クリア
    Public Sub subCleatTag(ByVal tag As Tag)
        ocxSpread.Rows(-1).Tag = 0
    End Sub

    '配列データを画面にセット
    Public Sub subSetRowData(ByVal row As Integer, ByVal sdata As String)

        Dim dt As Model.DefaultSheetDataModel
        Dim prm() As String
        Dim ii As Integer

        ' Sets RowCount to row + 1, so loading rows 0, 1, 2 in order grows the sheet one row at a
        ' time, and loading a lower row afterwards drops every row after it; values go straight
        ' into the data model, leaving styles and tags untouched.
        ocxSpread.RowCount = row + 1
        dt = ocxSpread.Models.Data

        'SPREAD DATA SET
        prm = sdata.Split(vbTab)
        ' Example: "A", tab, empty, tab, "C" splits into three fields and writes A, Nothing and C
        ' into columns 0 to 2; an empty field always becomes Nothing.
        For ii = 0 To prm.Length - 1
            If prm(ii) = "" Then
                dt.SetValue(row, ii, Nothing)
            Else
                dt.SetValue(row, ii, prm(ii))
            End If
        Next ii

    End Sub
    '配列データを画面に修正
    Public Sub subChangeRowData(ByVal row As Integer, ByVal sdata As String)

        Dim dt As Model.DefaultSheetDataModel
        Dim prm() As String
        Dim ii As Integer
        ' Same field handling as subSetRowData but keeps the row count, so row must already exist;
        ' the row is not tagged as edited.
        dt = ocxSpread.Models.Data
        'SPREAD DATA SET

        prm = sdata.Split(vbTab)
        For ii = 0 To prm.Length - 1
            If prm(ii) = "" Then
                dt.SetValue(row, ii, Nothing)
            Else
                dt.SetValue(row, ii, prm(ii))
            End If

        Next ii
    End Sub

    '指定行の値を取得し配列に設定する
    Public Function funcGetRowData(ByVal row As Integer) As String()

        Dim aryData(,) As Object
        Dim ii As Integer
        Dim prm() As String

        ' Reads the first intMaxCol cells of the row and turns each into a string, with empty
        ' cells as "", matching the field order that subSetRowData writes.
        aryData = ocxSpread.GetArray(row, 0, 1, intMaxCol)
        ReDim prm(intMaxCol - 1)
        For ii = 0 To intMaxCol - 1
            If Not IsNothing(aryData(0, ii)) Then
                prm(ii) = aryData(0, ii).ToString()
            Else
                prm(ii) = ""
            End If
        Next ii
        Return prm
    End Function

    '変更データを全て取得する
    Public Function funcGetChangeRowData() As ArrayList

        Dim aryRet As New ArrayList
        Dim rData As clsChangedata
        Dim ii As Integer
        Dim iiCol As Integer
        Dim data() As String
        With ocxSpread
            For ii = 0 To .RowCount - 1
                ' One clsChangedata per row whose Tag is not normal, holding the tag, the sheet
                ' row index and every cell; a cell with empty display text yields "", others their
                ' Value converted to String, so the raw value is returned rather than the
                ' formatted text.
                If .Rows(ii).Tag <> Tag.normal Then
                    rData = New clsChangedata
                    rData.tagValue = .Rows(ii).Tag
                    ' The index is valid only at the time of the call; removing or inserting rows
                    ' afterwards shifts it.
                    rData.row = ii
                    ReDim data(.ColumnCount - 1)
                    For iiCol = 0 To .ColumnCount - 1 Step 1
                        If .Cells(ii, iiCol).Text.Length = 0 Then
                            data(iiCol) = ""
                        Else
                            data(iiCol) = .Cells(ii, iiCol).Value
                        End If
                    Next
                    rData.Values = data
                    aryRet.Add(rData)
                End If
            Next

            funcGetChangeRowData = aryRet

        End With

    End Function
    ''' <summary>
    ''' One changed row as returned by funcGetChangeRowData.
    ''' </summary>
    Public Class clsChangedata
        Public tagValue As Integer
        Public row As Integer
        Public Values() As String

        ''' <summary>
        ''' Example: an edited row 3 with values a and b prints "tag:Edit Row:3 Data:a,b"; a tag
        ''' outside the enum leaves the prefix empty.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim op As String = ""
            Select Case tagValue
                Case Tag.normal
                    op = "tag:Normal"
                Case Tag.add
                    op = "tag:Add"
                Case Tag.delete
                    op = "tag:Delete"
                Case Tag.edit
                    op = "tag:Edit"
            End Select
            op = op & " Row:" & row
            op = op & " Data:" & Join(Values, ",")

            Return op

        End Function
    End Class

    '行数をセット
    Public Sub subSetRows(ByVal rows As Integer)
        ' Rows added here are not tagged or unlocked; a smaller count drops the rows beyond it.
        ocxSpread.RowCount = rows
    End Sub
    '列ソート設定
    Public Sub subSetSortColumn(ByVal col As Integer)

        ' Enables header auto-sort on one column; subCellClick may turn it off again on the next
        ' header click.
        ocxSpread.SetColumnAllowAutoSort(col, True)

    End Sub

    '列数設定をしないと最初の列から2列には左右スクロールしてもスクロールしない
    Public Sub subSetFrozenColumn(ByVal col As Integer)

        Dim bdr As LineBorder
        With ocxSpread
            ' Freezes the first col columns and draws a one-pixel black line on the last frozen
            ' column; col must be at least 1 because column col - 1 is addressed.
            .FrozenColumnCount = col
            bdr = New LineBorder(Color.Black, 1, False, False, True, False)
            .Columns(col - 1).Border = bdr
        End With
    End Sub
    '行数設定をしないと最終行は縦スクロールしてもスクロールしない
    Public Sub subSetFrozenRow(ByVal row As Integer)

        Dim bdr As LineBorder
        With ocxSpread
            ' Freezes the first row rows and draws a one-pixel black line on the last frozen row;
            ' row must be at least 1 because row row - 1 is addressed.
            .FrozenRowCount = row
            bdr = New LineBorder(Color.Black, 1, False, False, True, False)
            .Rows(row - 1).Border = bdr
        End With
    End Sub

    '選択モード設定
    Public Sub subSetSelectction(ByVal flgSelection As Integer)

        With ocxSpread
            ' 0 allows single-cell selection, 1 selects whole rows, and any other value makes the
            ' sheet read-only.
            If flgSelection = selection.singleSelection Then
                .OperationMode = OperationMode.Normal
            ElseIf flgSelection = selection.rowSelection Then
                .OperationMode = OperationMode.RowMode
            Else
                .OperationMode = OperationMode.ReadOnly
            End If
        End With
    End Sub
    'スプレッドをサイズ変更する
    Public Sub subSetSpread(ByVal frm As Form)

        Dim ii As Integer
        Dim wd As Integer
        Dim hi As Integer

        ' When the content width fits in the form, the grid is sized to its columns; otherwise it
        ' takes its parent's width less 10 and shows a horizontal scrollbar only as needed.
        With ocxFpSpread
            wd = 0
            wd = wd + funcSpreadWidth()
            If wd <= frm.Width Then
                If intMaxRow > 1 Then
                    .HorizontalScrollBarPolicy = ScrollBarPolicy.Always
                Else
                    .HorizontalScrollBarPolicy = ScrollBarPolicy.Never
                End If
                '行数が画面表示行数より大きい場合　縦スクロールバーの幅を加える
                If intMaxRow > intDispRow Then
                    wd = wd + SystemInformation.VerticalScrollBarWidth
                End If
                .Width = wd
            Else
                .HorizontalScrollBarPolicy = ScrollBarPolicy.AsNeeded
                .Width = .Parent.Width - 10
            End If
            hi = 0
            hi = hi + funcSpreadHeight()
            ' The height always comes from funcSpreadHeight, whichever width branch ran.
            .Height = hi

        End With

    End Sub
    'スプレッドのサイズを取得　幅
    Private Function funcSpreadWidth() As Integer
        Dim w As Integer
        Dim ii As Integer
        Dim jj As Integer
        ' Starts at 4 and adds the row-header column widths and every column width; a row header
        ' of 40 and columns of 100 and 80 give 224.
        w = 4
        With ocxSpread
            For ii = 0 To .RowHeader.ColumnCount - 1
                w = w + .RowHeader.Columns(ii).Width
            Next

            For jj = 0 To .ColumnHeader.Columns.Count - 1
                w = w + .ColumnHeader.Columns(jj).Width
            Next
        End With
        Return w
    End Function

    'スプレッドのサイズを取得　高さ
    Private Function funcSpreadHeight() As Integer
        Dim hi As Integer
        Dim ii As Integer

        ' Starts at 4, adds every column-header row height, then intDispRow times the first data
        ' row height, or the first header row height when the sheet has no rows; one header row of
        ' 20, rows of 20 and intDispRow 10 give 224.
        hi = 4
        With ocxSpread
            For ii = 0 To .ColumnHeader.RowCount - 1
                hi = hi + .ColumnHeader.Rows(ii).Height
            Next
            If .RowCount > 0 Then
                hi = hi + .Rows(0).Height * intDispRow
            Else
                hi = hi + .ColumnHeader.Rows(0).Height * intDispRow
            End If
        End With
        Return hi
    End Function
    'エクセル出力
    Public Sub subSaveExcel(ByVal fname As String)
        Dim bReadOnlyField As Boolean
        ' Delegates the export to clsSpreadToExcel with the target file name and this object.
        Dim exp As New clsSpreadToExcel(fname)
        exp.subExportExcel(Me)

    End Sub
    Public Sub subSaveExcelOrg(ByVal fname As String)
        Dim bReadOnlyField As Boolean
        ' Unprotects the active sheet, saves data and custom column headers only, then opens the
        ' file by starting EXCEL.EXE with the path in quotes so paths containing spaces stay one
        ' argument.
        ocxFpSpread.ActiveSheet.Protect = False
        ocxFpSpread.SaveExcel(fname, ExcelSaveFlags.SaveCustomColumnHeaders Or ExcelSaveFlags.DataOnly)

        System.Diagnostics.Process.Start("EXCEL.EXE", """" & fname & """")

    End Sub
    'Spanデータを取得する
    Public Function funcGetSpan() As ArrayList

        Dim aryRet As New ArrayList
        Dim ii As Integer
        Dim jj As Integer
        Dim startCol As Integer
        Dim prevTitle As String
        Dim objcRet(3) As Integer
        Dim objCol As clsSpreadColumn

        With ocxSpread

            ' Repeats subMakeSpread's header-span logic without touching the sheet and returns
            ' each span as {row, column, row count, column count}; in multi-header mode the first
            ' entry covers column -1 across every header row.
            jj = IIf(bMultiHeader = False, 0, 1)
            startCol = -1
            prevTitle = ""
            If bMultiHeader = True Then
                objcRet = New Integer() {0, -1, .ColumnHeader.RowCount, 1}
                aryRet.Add(objcRet)
            End If

            ' Example with group titles "A","A","" in two-row mode: the list is {0,-1,2,1},
            ' {0,0,1,2} and {0,2,2,1}.
            For ii = 0 To arryColumn.Count - 1
                objCol = arryColumn(ii)
                If objCol.colTitle2.Length > 0 Then
                    If startCol = -1 Then
                        startCol = ii
                        prevTitle = objCol.colTitle2
                    ElseIf Not objCol.colTitle2 = prevTitle Then
                        objcRet = New Integer() {jj - 1, startCol, 1, ii - startCol}

                        aryRet.Add(objcRet)

                        startCol = ii
                        prevTitle = objCol.colTitle2
                    End If
                Else
                    If jj > 0 Then  'マルチヘッダー
                        If Not startCol = -1 Then
                            objcRet = New Integer() {jj - 1, startCol, 1, ii - startCol}

                            aryRet.Add(objcRet)
                            startCol = -1
                        End If
                        objcRet = New Integer() {jj - 1, ii, 2, 1}
                        aryRet.Add(objcRet)

                    End If
                End If

            Next
            If jj > 0 Then  'マルチヘッダー
                If Not startCol = -1 Then
                    objcRet = New Integer() {jj - 1, startCol, 1, arryColumn.Count - startCol}

                    aryRet.Add(objcRet)

                End If
            End If
        End With

        Return aryRet

    End Function
    'Excelフォーマット設定取得
    Public Function funcGetExcelFormat() As ArrayList

        Dim aryRet As New ArrayList
        Dim ii As Integer
        Dim objCol As clsSpreadColumn
        Dim fmt As String
        Dim ws As String
        Dim wd As String
        Dim wn As String

        With ocxSpread
            ' One format string per defined column in column order: "@" for checkbox columns, a
            ' number pattern for number columns, a date pattern for date columns and "" for every
            ' other type, currency included.
            For ii = 0 To arryColumn.Count - 1
                objCol = arryColumn(ii)
                Select Case objCol.colType
                    Case 4
                        fmt = "@"
                        aryRet.Add(fmt)
                    Case 0
                        ' With separator and 2 decimals this gives "#,##0.00", and without
                        ' separator "##0.00".
                        ws = "#,##0"
                        If objCol.colSeparator = False Then
                            ws = "##0"
                        End If
                        If objCol.colDecPoint > 0 Then
                            ws = ws & "." & StrDup(objCol.colDecPoint, "0")
                        End If

                        aryRet.Add(ws)
                    Case 7
                        wd = "YYYY/MM/DD"
                        If objCol.dateFormat.Length > 0 Then
                            ' A non-empty dateFormat is upper-cased as a whole, so yyyy/MM/dd
                            ' becomes YYYY/MM/DD; otherwise YYYY/MM/DD is used.
                            wd = objCol.dateFormat.ToUpper()
                        End If
                        aryRet.Add(wd)
                    Case Else
                        wn = ""
                        aryRet.Add(wn)
                End Select

            Next
        End With

        Return aryRet

    End Function


    ''' <summary>
    ''' Converts both values with Convert.ToString and compares them with culture-aware,
    ''' case-sensitive String.Compare, so numbers sort as text and "10" comes before "9".
    ''' </summary>
    Public Class clsStringComparer
        Implements IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim xstr As String
            Dim ystr As String

            xstr = Convert.ToString(x)
            ystr = Convert.ToString(y)
            If xstr Is Nothing And ystr Is Nothing Then
                Return String.Compare(xstr, ystr)
            ElseIf xstr Is Nothing And Not ystr Is Nothing Then
                Return -1
            ElseIf Not xstr Is Nothing And ystr Is Nothing Then
                Return 1
            Else
                Return String.Compare(xstr, ystr, False)
            End If
        End Function
    End Class

End Class
