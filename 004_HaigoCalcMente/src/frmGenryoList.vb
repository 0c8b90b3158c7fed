Imports RALNONO.Common.Sys
Imports RALNONO.Common.SpreadParts

''' <summary>
''' Material picker for a product's composition: it lists every M材料 row by code and name, and adds
''' the active row's material to the clsGenryoKousei passed in, then asks the owning
''' frmSeihinKouseiMast to redraw its list.
''' </summary>
Public Class frmGenryoList

    Private objSystem As clsSystem
    Private objLog As clsLog
    Private objDb As clsDb
    Private objForm As clsForm

    ''' <summary>
    ''' This composition object belongs to the caller; funcAdd changes it here, and frmKousei reads
    ''' it back when subReDisplayList runs.
    ''' </summary>
    Private objGenryoKousei As clsGenryoKousei
    Private frmKousei As frmSeihinKouseiMast

    Private objSpList As clsSpreadControl
    Private Const CONST_MAX_LIST As Integer = 999

    ''' <summary>
    ''' Each 選択 adds the chosen material to _objGenryoKousei and redraws _frm's list; the picker
    ''' stays open until 閉じる.
    ''' </summary>
    Public Sub New(ByVal _objSystem As clsSystem, ByVal _objGenryoKousei As clsGenryoKousei, ByVal _frm As frmSeihinKouseiMast)

        InitializeComponent()
        objSystem = _objSystem
        objLog = objSystem.log
        objDb = objSystem.db
        objGenryoKousei = _objGenryoKousei
        frmKousei = _frm
    End Sub

    Private Sub frmGenryoList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        objLog.logControl(Me, "フォームを閉じました")
    End Sub

    Private Sub frmGenryoList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        objLog.logControl(Me, "フォームを開きました")
        objForm = New clsForm(1, objSystem, Me)
        objForm.subResizeForm(Panel2)

        ' The grid must be built before it is filled, because subSpListData writes its rows
        ' through objSpList.
        Call subInitSpList()
        Call subSpListData()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub subInitSpList()
        Dim objCol As clsSpreadColumn

        objSpList = New clsSpreadControl
        With objSpList
            ' The code must stay in column 0: cmdSelect reads Cells(row, 0) as the key for funcAdd
            ' and uses column 1 only in the error message.
            objCol = New clsSpreadColumn(1, "ｺｰﾄﾞ", "原料", True, 6, 1)
            .subSetColumn(objCol)
            objCol = New clsSpreadColumn(1, "名称", "原料", True, 24, 0)
            .subSetColumn(objCol)

            .subSetPropaty(25, CONST_MAX_LIST, 10, False)
            .subMakeSpread(spList)
            .subSetSpread(Me)
            ' With row selection the active row is one whole material, and cmdSelect acts on
            ' ActiveRowIndex alone.
            .subSetSelectction(clsSpreadControl.selection.rowSelection)
        End With
    End Sub

    Private Sub subSpListData()
        Dim objTbl As DataTable = objDb.getRecordset("SELECT [材料コード],[材料名] FROM [M材料] ORDER BY [材料コード]")
        ' A failed query (Nothing) and an empty table both leave zero rows, which makes cmdSelect
        ' return at once.
        If objTbl Is Nothing OrElse objTbl.Rows.Count = 0 Then
            objSpList.subSetRows(0)
            Exit Sub
        End If

        Dim intRow As Integer = 0
        ' Rows are written from index 0 in code order; Nz turns a NULL code or name into "".
        For Each objRow As DataRow In objTbl.Rows
            objSpList.subSetRowData(intRow, objDb.Nz(objRow("材料コード"), "") & vbTab & objDb.Nz(objRow("材料名"), ""))
            intRow += 1
        Next
    End Sub

    Private Sub cmdSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelect.Click
        objLog.logControl(cmdSelect, "選択")

        ' With no rows there is no material to pick, so the click does nothing.
        If spList.ActiveSheet.RowCount = 0 Then
            Exit Sub
        End If

        Dim intRow As Integer = spList.ActiveSheet.ActiveRowIndex
        Dim strCode As String = spList.ActiveSheet.Cells(intRow, 0).Text

        ' funcAdd refuses a material already in the composition.
        If objGenryoKousei.funcAdd(strCode) = False Then
            objForm.funcErrorBox("[" & strCode & "] " & spList.ActiveSheet.Cells(intRow, 1).Text & " は既に登録されています")
            Exit Sub
        End If
        ' The owner's list is redrawn only after a successful add, and the picker stays open for
        ' further picks.
        frmKousei.subReDisplayList()
    End Sub

End Class
