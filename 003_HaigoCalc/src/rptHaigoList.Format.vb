' Fills a formulation list report from the clsHaigoCalc object handed to the constructor and nests
' a sub-report for the detail rows. At ReportStart the watermark is dropped unless the run is a
' demo. Each page header is then filled with the lot, product, worker, the two timestamps and the
' bag weight. The header also gets up to sixteen component columns, whose controls are found by
' building their names from the loop index. Detail.Format binds a fresh sub-report to the same
' calc object, and the footer joins the page number and page count into one text.
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

Partial Public Class rptHaigoList
    Inherits DataDynamics.ActiveReports.ActiveReport

    ''' <summary>
    ''' In this file these header fields are never touched directly; they are reached by name
    ''' through PageHeader.Controls in the component loop of PageHeader_Format.
    ''' </summary>
    Private WithEvents txtUpper12 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtUpper13 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtUpper14 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtUpper15 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtUpper16 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label6 As DataDynamics.ActiveReports.Label
    Private WithEvents Label7 As DataDynamics.ActiveReports.Label
    Private WithEvents Label8 As DataDynamics.ActiveReports.Label
    Private WithEvents Label9 As DataDynamics.ActiveReports.Label
    Private WithEvents Label10 As DataDynamics.ActiveReports.Label
    Private WithEvents Label11 As DataDynamics.ActiveReports.Label
    Private WithEvents txtPrint As DataDynamics.ActiveReports.TextBox
    Private WithEvents lblSeibun As DataDynamics.ActiveReports.Label
    Private WithEvents Label12 As DataDynamics.ActiveReports.Label
    Private WithEvents txtProductWeight As DataDynamics.ActiveReports.TextBox
    ''' <summary>
    ''' The values of txtPageNumber and txtPages are read in PageFooter_BeforePrint and merged into
    ''' txtPage.
    ''' </summary>
    Private WithEvents txtPageNumber As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtPages As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtPage As DataDynamics.ActiveReports.TextBox
    Private WithEvents Shape1 As DataDynamics.ActiveReports.Shape
    Private WithEvents Line1 As DataDynamics.ActiveReports.Line
    Private WithEvents Line2 As DataDynamics.ActiveReports.Line
    Private WithEvents Line3 As DataDynamics.ActiveReports.Line
    Private WithEvents Line4 As DataDynamics.ActiveReports.Line
    Private WithEvents Line5 As DataDynamics.ActiveReports.Line
    Private WithEvents Line6 As DataDynamics.ActiveReports.Line
    Private WithEvents Line7 As DataDynamics.ActiveReports.Line
    Private WithEvents Line8 As DataDynamics.ActiveReports.Line
    Private WithEvents Line9 As DataDynamics.ActiveReports.Line
    Private WithEvents Line10 As DataDynamics.ActiveReports.Line
    Private WithEvents Line11 As DataDynamics.ActiveReports.Line
    Private WithEvents Line12 As DataDynamics.ActiveReports.Line
    Private WithEvents Line13 As DataDynamics.ActiveReports.Line
    Private WithEvents Line14 As DataDynamics.ActiveReports.Line
    Private WithEvents Line15 As DataDynamics.ActiveReports.Line
    Private WithEvents Line16 As DataDynamics.ActiveReports.Line
    Private WithEvents Line17 As DataDynamics.ActiveReports.Line
    Private WithEvents Line18 As DataDynamics.ActiveReports.Line
    Private WithEvents Line19 As DataDynamics.ActiveReports.Line
    Private WithEvents Line20 As DataDynamics.ActiveReports.Line
    Private WithEvents Line21 As DataDynamics.ActiveReports.Line
    Private WithEvents Label4 As DataDynamics.ActiveReports.Label
    Private WithEvents Label13 As DataDynamics.ActiveReports.Label
    Private WithEvents txtWorker As DataDynamics.ActiveReports.TextBox
    Private WithEvents TextBox1 As DataDynamics.ActiveReports.TextBox

#Region " Event "

    ''' <summary>
    ''' Every event handler below reads objHaigoCalc, so the report must be built through this
    ''' constructor. InitializeComponent runs first so the controls exist before any event fires.
    ''' </summary>
    Public Sub New(_objHaigoCalc As clsHaigoCalc)
        InitializeComponent()

        Me.objHaigoCalc = _objHaigoCalc

    End Sub

#Region " フッター "

    ''' <summary>
    ''' This runs before the footer is printed, so the page number and page count boxes already hold
    ''' values by then; page 2 of 5 shows as "2 / 5".
    ''' </summary>
    Private Sub PageFooter_BeforePrint(sender As Object, e As EventArgs) Handles PageFooter.BeforePrint
        '頁番号
        Me.txtPage.Text = Me.txtPageNumber.Text & " / " & Me.txtPages.Text
    End Sub

#End Region

#Region " ヘッダー "

    Private Sub PageHeader_Format(sender As Object, e As EventArgs) Handles PageHeader.Format
        Dim strColName As String
        Dim strItemName As String
        ' A product with code A01 and name X is shown as "[A01] X".
        Dim strProduct As String = "[" & objHaigoCalc.objProduct.strProductCode & "] " & objHaigoCalc.objProduct.strProductName

        '成分ラベル
        Me.lblSeibun.Text = "成" & vbNewLine & "分" & vbNewLine & "規" & vbNewLine & "格"

        ' 表示
        Me.txtLotno.Text = objHaigoCalc.strLotno
        Me.txtProductName.Text = strProduct
        Me.txtWorker.Text = objHaigoCalc.strWorker

        '計量日時
        If objHaigoCalc.strCalcDate.Length > 0 Then
            ' An empty date string leaves the box as it is. Otherwise the string is parsed with
            ' CDate and shown to the minute.
            Me.txtCalcDate.Text = Format(CDate(objHaigoCalc.strCalcDate), "yyyy/MM/dd HH:mm")
        End If
        '印刷日時
        Me.txtPrint.Text = Format(Now, "yyyy/MM/dd HH:mm")
        '製品(/一袋)重量
        Me.txtProductWeight.Text = Format(objHaigoCalc.objProduct.intProductWeight, "#,##0") & " Kg"
        '
        ' 科学成分
        '
        strColName = ""
        strItemName = ""
        ' Index i from 0 to 15 maps to control suffixes 1 to 16, so entries past the sixteenth are
        ' not printed. Names, measured values and specs are each checked against their own count,
        ' so lists of different lengths fill different numbers of columns.
        For i As Integer = 0 To 15
            '項目名
            If objHaigoCalc.objKagakuSeibun.len > i Then
                strItemName = objHaigoCalc.objKagakuSeibun.getName(i)
                ' For i = 0 this gives "lblItem1"; the cast assumes a Label of that name exists in
                ' the page header.
                strColName = "lblItem" & (i + 1).ToString
                DirectCast(Me.PageHeader.Controls(strColName), DataDynamics.ActiveReports.Label).Text = strItemName
            End If
            ' 科学成分値
            If objHaigoCalc.objSeibunArray.Count > i Then
                Dim seibun As clsHaigoCalc.clsSeibun = CType(objHaigoCalc.objSeibunArray(i), clsHaigoCalc.clsSeibun)
                ' Only positive values are written, so a zero or negative value leaves the box's
                ' existing text. A value of 12.345 is shown as "12.35".
                If seibun.dblValue > 0 Then
                    strItemName = Format(seibun.dblValue, "0.00")
                    strColName = "txtItem" & (i + 1).ToString
                    DirectCast(Me.PageHeader.Controls(strColName), DataDynamics.ActiveReports.TextBox).Text = strItemName
                End If
            End If
            ' Spec
            If objHaigoCalc.objProduct.objSpecArray.Count > i Then
                Dim spec As clsProduct.clsSpecValue = CType(objHaigoCalc.objProduct.objSpecArray(i), clsProduct.clsSpecValue)
                ' Target
                If spec.dblTarget > 0 Then
                    strItemName = Format(spec.dblTarget, "0.00")
                    ' The name prefix must match the control names exactly as spelled,
                    ' "txtTerget1" through "txtTerget16".
                    strColName = "txtTerget" & (i + 1).ToString
                    DirectCast(Me.PageHeader.Controls(strColName), DataDynamics.ActiveReports.TextBox).Text = strItemName
                End If
                ' Lower
                If spec.dblLower > 0 Then
                    strItemName = Format(spec.dblLower, "0.00")
                    strColName = "txtLower" & (i + 1).ToString
                    DirectCast(Me.PageHeader.Controls(strColName), DataDynamics.ActiveReports.TextBox).Text = strItemName
                End If
                ' Upper
                If spec.dblUpper > 0 Then
                    strItemName = Format(spec.dblUpper, "0.00")
                    strColName = "txtUpper" & (i + 1).ToString
                    DirectCast(Me.PageHeader.Controls(strColName), DataDynamics.ActiveReports.TextBox).Text = strItemName
                End If
            End If
        Next
    End Sub

#End Region

    '
    ' 質量領域
    '
    Private Sub Detail_Format(sender As Object, e As EventArgs) Handles Detail.Format

        ' A new sub-report instance is created on each Detail format, and it shares the parent's
        ' calc object.
        Dim objSubReport As New rptHaigoListSub(objHaigoCalc)

        ' サブレポートの設定.
        Me.subGenryoList.Report = objSubReport

    End Sub

    ' ウォーターマーク
    Private Sub rptHaigoList_ReportStart(sender As Object, e As EventArgs) Handles Me.ReportStart
        ' Clearing the watermark only when the demo flag is False means only demo runs print with
        ' it.
        If objHaigoCalc.objSystem.flgDemo = False Then
            Me.Watermark = Nothing
        End If

    End Sub

#End Region

End Class
