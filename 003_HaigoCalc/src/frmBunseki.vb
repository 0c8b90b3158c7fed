Imports RALNONO.Common.Sys
Imports RALNONO.Common.SpreadParts

''' <summary>
''' 分析値登録: one lot's analysis values per component, beside its product's target and limits.
''' Saving replaces the lot's Tロット分析結果 row; frmHaigoList shows its 登録日時 as 分析値登録.
''' </summary>
Public Class frmBunseki
    '--------------------------------------------------------------
    'メンバー変数
    '--------------------------------------------------------------
    Private objSystem As clsSystem
    Private objLog As clsLog
    Private objDb As clsDb
    Private objForm As clsForm
    Private objSpList As clsSpreadControl
    Private objBunseki As clsBunseki
    Private objKagakuSeibun As clsKagakuSeibun
    Private strParamLot As String

    ' True while Load fills the controls, so their change events do not mark the form dirty.
    Private flgInit As Boolean = True
    Private flgDarty As Boolean = False

    '--------------------------------------------------------------
    'コンストラクタ
    '--------------------------------------------------------------
    Public Sub New(ByVal _objSystem As clsSystem, ByVal strLot As String)
        InitializeComponent()
        objSystem = _objSystem
        objLog = objSystem.log     'ログクラス
        objDb = objSystem.db       'DBクラス
        strParamLot = strLot
        ' The saved values, the lot's product and the component list all come through clsBunseki.
        objBunseki = New clsBunseki(objSystem, strLot)
        objKagakuSeibun = objBunseki.objKagakuSeibun
    End Sub

    '--------------------------------------------------------------
    'ロード時の処理
    '--------------------------------------------------------------
    Private Sub frmBunseki_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        objForm = New clsForm(objSystem, Me)  'フォームクラス
        objForm.subResizeForm(Panel2)   '画面サイズ設定
        objLog.logControl(Me, "フォームを開きました")
        Call subInitControl()
        Call subInitSpList()
        Call subDisp()
        flgInit = False
    End Sub

    '--------------------------------------------------------------
    '閉じるボタンの処理
    '--------------------------------------------------------------
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Closing with unsaved changes asks for confirmation; Cancel keeps the form open.
        If flgDarty Then
            If objForm.funcQuestionBox("保存されていませんが、本当に閉じますか？") = MsgBoxResult.Cancel Then Exit Sub
        End If
        Me.Close()
    End Sub

    '--------------------------------------------------------------
    '作業者コンボの初期設定
    '--------------------------------------------------------------
    Private Sub subInitControl()
        Dim arrData As ArrayList = objDb.funcGetCombData("SELECT 作業者名 FROM  M作業者 ORDER BY 作業者名")
        ' Index 0 of the returned list is the column header, so names start at index 1.
        For i As Integer = 1 To arrData.Count - 1
            txtWorker.Items.Add(New GrapeCity.Win.Editors.ListItem(CStr(arrData(i))))
        Next
        txtWorker.ReadOnly = False
        txtWorker.BackColor = Color.White
    End Sub

    '--------------------------------------------------------------
    '成分スプレッドの初期設定（1成分1行）
    '--------------------------------------------------------------
    Private Sub subInitSpList()
        Dim myCol As clsSpreadColumn
        objSpList = New clsSpreadControl
        With objSpList
            myCol = New clsSpreadColumn(1, "成　分", "", True, 10, 1)
            .subSetColumn(myCol)
            ' Only the analysis value is editable; target and limits come from the product.
            For Each strTitle As String In New String() {"分析値(%)", "目標値(%)", "下限値(%)", "上限値(%)"}
                myCol = New clsSpreadColumn(0, strTitle, "", strTitle <> "分析値(%)", 9, 2)
                myCol.subSetNumberPorpaty(2, 0, 99999)
                .subSetColumn(myCol)
            Next
            .subSetPropaty(objKagakuSeibun.len, objKagakuSeibun.len, 10, False)
            .subMakeSpread(spList)
            .subSetSpread(Me)
            .subSetSelectction(0)
            .subSetAutoSort(False)
            ' subSetSpread sized the grid to show every component, so it needs no scroll bars.
            .ocxFpSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
            .ocxFpSpread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        End With
    End Sub

    '--------------------------------------------------------------
    '表示
    '--------------------------------------------------------------
    Private Sub subDisp()
        txtLotno.Text = strParamLot
        If objBunseki.objProduct IsNot Nothing Then
            txtProductName.Text = "[" & objBunseki.objProduct.strProductCode & "] " & objBunseki.objProduct.strProductName
        End If
        txtWorker.Text = objBunseki.strWorker
        If objBunseki.strCreate.Length > 0 Then
            txtCreate.Text = Format(CDate(objBunseki.strCreate), "yyyy/MM/dd HH:mm")
        End If

        ' Row i is component i (numbered from 0), stored in column 化学成分(i+1). Zero shows blank,
        ' as in frmHoseiCalc.
        For i As Integer = 0 To objKagakuSeibun.len - 1
            Dim strRow As String = objKagakuSeibun.getName(i) & vbTab
            If objBunseki.objBunsekiArray.Count > i Then
                strRow &= funcValue(CType(objBunseki.objBunsekiArray(i), clsBunseki.clsSeibun).dblValue)
            End If
            strRow &= vbTab
            If objBunseki.objProduct IsNot Nothing AndAlso objBunseki.objProduct.objSpecArray.Count > i Then
                Dim objSpec As clsProduct.clsSpecValue = objBunseki.objProduct.objSpecArray(i)
                strRow &= funcValue(objSpec.dblTarget) & vbTab & funcValue(objSpec.dblLower) & vbTab & funcValue(objSpec.dblUpper)
            End If
            objSpList.subSetRowData(i, strRow)
        Next
    End Sub

    Private Function funcValue(ByVal dblValue As Double) As String
        If dblValue > 0 Then Return dblValue.ToString("0.00")
        Return ""
    End Function

    '--------------------------------------------------------------
    '保存ボタン
    '--------------------------------------------------------------
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        objLog.logControl(cmdSave, "保存")
        If Trim(txtWorker.Text).Length = 0 Then
            objForm.funcErrorBox("作業者が未入力です")
            Exit Sub
        End If

        ' The lot's row is replaced; blank cells are left out, so they read back as 0.
        Dim strCols As String = "ロット番号,配合者,登録日時"
        Dim strMarks As String = "?,?,?"
        Dim arrValues As New ArrayList
        arrValues.Add(strParamLot)
        arrValues.Add(Trim(txtWorker.Text))
        arrValues.Add(Format(Now, "yyyy/MM/dd HH:mm:ss"))
        With spList.ActiveSheet
            For i As Integer = 0 To objKagakuSeibun.len - 1
                If .Cells(i, 1).Text.Length = 0 Then Continue For
                strCols &= ",化学成分" & (i + 1)
                strMarks &= ",?"
                arrValues.Add(CDbl(.Cells(i, 1).Value))
            Next
        End With

        objDb.executeSqlCommand("DELETE FROM Tロット分析結果 WHERE ロット番号=?", strParamLot)
        objDb.executeSqlCommand("INSERT INTO Tロット分析結果 (" & strCols & ") VALUES (" & strMarks & ")", arrValues.ToArray())

        flgDarty = False
        Me.Close()
    End Sub

    '--------------------------------------------------------------
    '変更があったとき
    '--------------------------------------------------------------
    Private Sub spList_Change(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.ChangeEventArgs) Handles spList.Change
        If flgInit = False Then flgDarty = True
    End Sub

    Private Sub txtWorker_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWorker.TextChanged
        If flgInit = False Then flgDarty = True
    End Sub
End Class
