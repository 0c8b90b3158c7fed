' Prints a saved blend calculation as an ActiveReports report, reading everything from the
' clsHaigoCalc object that the constructor stores before any section is formatted. At report start
' the watermark is dropped unless the system demo flag is set. The page header fills lot, product,
' worker, dates and up to 16 columns of component names, values and spec limits into designer
' controls looked up by name. The detail section attaches a sub-report built from the same object,
' and the footer shows page numbering.
Imports System.Drawing

Partial Public Class rptHaigoList_Save
    Inherits DataDynamics.ActiveReports.ActiveReport

    Public Sub New(ByVal _objHaigoCalc As clsHaigoCalc)
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化処理を追加します。
        objHaigoCalc = _objHaigoCalc

    End Sub

#Region "レポートの領域"

    ''' <summary>
    ''' Combines the page number and total page count from two hidden text boxes into one label,
    ''' e.g. "2 / 5".
    ''' </summary>
    Private Sub PageFooter_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter.BeforePrint

        'ページ番号表示
        txtPage.Text = txtPageNumber.Text + " / " + txtPages.Text

    End Sub

#End Region

#Region " ヘッダーセクションのフォーマット処理 "

    Private Sub PageHeader_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.Format

        ' Shown as "[code] name".
        Dim strProductName As String = "[" & objHaigoCalc.objProduct.strProductCode & "] " & objHaigoCalc.objProduct.strProductName
        Dim strControlName As String = ""
        Dim strBuffer As String = ""

        lblSeibun.Text = "成" + vbCrLf + _
                            "分" + vbCrLf + _
                            "規" + vbCrLf + _
                            "格"

        txtLotno.Text = objHaigoCalc.strLotno
        txtProductName.Text = strProductName
        txtWorker.Text = objHaigoCalc.strWorker       '作業者
        txtCalcDate.Text = objHaigoCalc.strCalcDate

        txtPrint.Text = Format(Now(), "yyyy/MM/dd HH:mm:ss")

        txtProductWeight.Text = Format(objHaigoCalc.objProduct.intProductWeight, "#,##0")

        strControlName = ""
        strBuffer = ""

        ' Index i fills the controls whose names end in i+1, e.g. i = 0 fills lblItem1 and
        ' txtItem1. Each list is checked against its own length, so with 5 components only columns
        ' 1 to 5 are set and the rest keep their designer text.
        For i As Integer = 0 To 15

            If objHaigoCalc.objKagakuSeibun.len > i Then
                strBuffer = objHaigoCalc.objKagakuSeibun.getName(i)
                strControlName = "lblItem" + (i + 1).ToString()
                CType(PageHeader.Controls(strControlName), DataDynamics.ActiveReports.Label).Text = strBuffer
            End If

            If objHaigoCalc.objSeibunArray.Count > i Then
                Dim clsSeibun As clsHaigoCalc.clsSeibun = CType(objHaigoCalc.objSeibunArray(i), clsHaigoCalc.clsSeibun)
                ' Zero or negative values are skipped and leave the box unchanged; 12.345 would
                ' print as "12.35" rounded to two decimals.
                If clsSeibun.dblValue > 0 Then
                    strBuffer = Format(clsSeibun.dblValue, "0.00")
                    strControlName = "txtItem" + (i + 1).ToString()
                    CType(PageHeader.Controls(strControlName), DataDynamics.ActiveReports.TextBox).Text = strBuffer
                End If
            End If

            If objHaigoCalc.objProduct.objSpecArray.Count > i Then
                Dim clsSpecValue As clsProduct.clsSpecValue = CType(objHaigoCalc.objProduct.objSpecArray(i), clsProduct.clsSpecValue)

                If clsSpecValue.dblTarget > 0 Then
                    strBuffer = Format(clsSpecValue.dblTarget, "0.00")
                    ' The name prefix must match the control name in the designer exactly as
                    ' spelled, or the lookup finds no control.
                    strControlName = "txtTerget" + (i + 1).ToString()
                    CType(PageHeader.Controls(strControlName), DataDynamics.ActiveReports.TextBox).Text = strBuffer
                End If

                If clsSpecValue.dblLower > 0 Then
                    strBuffer = Format(clsSpecValue.dblLower, "0.00")
                    strControlName = "txtLower" + (i + 1).ToString()
                    CType(PageHeader.Controls(strControlName), DataDynamics.ActiveReports.TextBox).Text = strBuffer
                End If

                If clsSpecValue.dblUpper > 0 Then
                    strBuffer = Format(clsSpecValue.dblUpper, "0.00")
                    strControlName = "txtUpper" + (i + 1).ToString()
                    CType(PageHeader.Controls(strControlName), DataDynamics.ActiveReports.TextBox).Text = strBuffer
                End If

            End If
        Next

    End Sub

#End Region

#Region " 詳細セクションのフォーマット処理 "

    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format
        ' A fresh sub-report is built on each detail pass, sharing the same calculation object.
        Dim subReport_Genryolist As New rptHaigoListSub(objHaigoCalc)

        Me.subGenryoList.Report = subReport_Genryolist

    End Sub

#End Region

    Private Sub rptHaigoList_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        If objHaigoCalc.objSystem.flgDemo = False Then
            Me.Watermark = Nothing
        End If
    End Sub
End Class
