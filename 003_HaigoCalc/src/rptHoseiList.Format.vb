' Fills a correction-calculation report from one clsHoseiCalc object passed to the constructor and
' stored in objHoseiCalc, which every event handler then reads. At report start the watermark is
' cleared unless the system is in demo mode. Each page header shows product, lot, worker, dates
' and weights, plus a grid of up to 16 columns of component names, values, analysis results and
' spec target, lower and upper limits. The detail section hosts a rptHoseiListSub built on the
' same calculation object. The footer joins the page number and page count into one line.
Partial Public Class rptHoseiList

    Inherits DataDynamics.ActiveReports.ActiveReport

    ''' <summary>
    ''' txtUpper10 to 16 and txtBunseki1 to 16 are among the controls the header loop finds by name,
    ''' so renaming them breaks that lookup.
    ''' </summary>
    Private WithEvents txtUpper10 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtUpper11 As DataDynamics.ActiveReports.TextBox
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
    Private WithEvents Label14 As DataDynamics.ActiveReports.Label
    Private WithEvents Label13 As DataDynamics.ActiveReports.Label
    Private WithEvents txtRealWeight As DataDynamics.ActiveReports.TextBox
    Private WithEvents Line22 As DataDynamics.ActiveReports.Line
    Private WithEvents txtBunseki1 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtBunseki2 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtBunseki3 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtBunseki4 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtBunseki5 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtBunseki6 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtBunseki7 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtBunseki8 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtBunseki9 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtBunseki10 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtBunseki11 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtBunseki12 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtBunseki13 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtBunseki14 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtBunseki15 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtBunseki16 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label15 As DataDynamics.ActiveReports.Label
    Private WithEvents TextBox1 As DataDynamics.ActiveReports.TextBox

    Public Sub New(ByVal _objHoseiCalc As clsHoseiCalc)

        InitializeComponent()
        ' Must be stored before the report runs, because ReportStart, PageHeader and Detail all
        ' dereference objHoseiCalc.
        objHoseiCalc = _objHoseiCalc

    End Sub
    Private Sub PageFooter_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter.BeforePrint

        ' Builds a single "n / m" string from the two numbering boxes, for example "2 / 5", at the
        ' point the footer is about to print.
        txtPage.Text = txtPageNumber.Text + " / " + txtPages.Text

    End Sub

    Private Sub PageHeader_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.Format

        Dim i As Integer
        Dim stCont As String
        ' str holds the bracketed code and name here, for example "[A01] Name". It is reused
        ' inside the loop below as a control name.
        Dim str As String = "[" & objHoseiCalc.objProduct.strProductCode & "] " & objHoseiCalc.objProduct.strProductName
        Dim stValue As String
        ' Puts one character on each line so the label reads vertically in its narrow column.
        lblSeibun.Text() = "成" & vbNewLine &
                            "分" & vbNewLine &
                            "規" & vbNewLine &
                            "格"
        txtLotno.Text = objHoseiCalc.strLotno
        txtProductName.Text = str
        txtWorker.Text = objHoseiCalc.strWorker

        Dim objSeibun As clsHoseiCalc.clsSeibun
        '分析か否か
        Dim objBunseki As clsBunseki.clsSeibun
        Dim objSpec As clsProduct.clsSpecValue

        ' An empty date string is skipped, because CDate cannot convert it and the box would
        ' otherwise break the header. A stored value prints as, for example, "2024/01/05 13:07".
        If objHoseiCalc.strHoseiDate.Length > 0 Then
            txtCalcDate.Text() = Format(CDate(objHoseiCalc.strHoseiDate), "yyyy/MM/dd HH:mm")
        End If

        txtPrint.Text = Format(Now, "yyyy/MM/dd HH:mm")
        ' "#,##0" adds thousands separators and drops decimals, so 1500 prints as "1,500 Kg". The
        ' real blended weight below is formatted the same way.
        txtProductWeight.Text() = Format(objHoseiCalc.objProduct.intProductWeight, "#,##0") + " Kg"
        txtRealWeight.Text() = Format(objHoseiCalc.dblHaigoReal, "#,##0") + " Kg"

        stCont = ""
        stValue = ""
        ' There are always 16 columns. Each source collection is checked against i on its own, so
        ' a shorter collection just leaves its later columns as designed.
        For i = 0 To 15
            If objHoseiCalc.objKagakuSeibun.len > i Then
                stCont = objHoseiCalc.objKagakuSeibun.getName(i)
                ' Header controls are found by name with a 1-based suffix, so i = 0 targets
                ' "lblItem1". Each name built here must match a control of the cast type in the
                ' page header.
                str = "lblItem" + (i + 1).ToString
                CType(PageHeader.Controls.Item(str), DataDynamics.ActiveReports.Label).Text() = stCont
            End If

            If objHoseiCalc.objSeibunArray.Count > i Then
                '成分配列の参照
                objSeibun = objHoseiCalc.objSeibunArray(i)
                ' Values of zero or below are not written, so that cell keeps its designer text. A
                ' value of 3.5 prints as "3.50".
                If objSeibun.dblValue > 0 Then
                    stCont = Format(objSeibun.dblValue, "0.00")
                    str = "txtItem" + (i + 1).ToString
                    CType(PageHeader.Controls.Item(str), DataDynamics.ActiveReports.TextBox).Text() = stCont
                End If
            End If


            ' Analysis results come from objBunseki and fill the txtBunseki row under the same
            ' rules as the component values.
            If objHoseiCalc.objBunseki.objBunsekiArray.Count > i Then
                '分析配列の参照
                objBunseki = objHoseiCalc.objBunseki.objBunsekiArray(i)
                If objBunseki.dblValue > 0 Then
                    stCont = Format(objBunseki.dblValue, "0.00")
                    str = "txtBunseki" + (i + 1).ToString
                    CType(PageHeader.Controls.Item(str), DataDynamics.ActiveReports.TextBox).Text() = stCont
                End If
            End If

            If objHoseiCalc.objProduct.objSpecArray.Count > i Then
                '規格配列の参照
                objSpec = CType(objHoseiCalc.objProduct.objSpecArray(i), clsProduct.clsSpecValue)
                ' Target, lower and upper are each tested separately. A spec with only an upper
                ' limit fills only txtUpperN and leaves the other two cells blank.
                If objSpec.dblTarget > 0 Then
                    stCont = Format(objSpec.dblTarget, "0.00")
                    ' The prefix is "txtTerget", spelled as it stands, so the header controls must
                    ' carry that exact spelling.
                    str = "txtTerget" + (i + 1).ToString
                    CType(PageHeader.Controls.Item(str), DataDynamics.ActiveReports.TextBox).Text() = stCont
                End If

                If objSpec.dblLower > 0 Then
                    stCont = Format(objSpec.dblLower, "0.00")
                    str = "txtLower" + (i + 1).ToString
                    CType(PageHeader.Controls.Item(str), DataDynamics.ActiveReports.TextBox).Text() = stCont
                End If

                If objSpec.dblUpper > 0 Then
                    stCont = Format(objSpec.dblUpper, "0.00")
                    str = "txtUpper" + (i + 1).ToString
                    CType(PageHeader.Controls.Item(str), DataDynamics.ActiveReports.TextBox).Text() = stCont
                End If
            End If
        Next i

    End Sub
    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format
        ' A fresh subreport is created each time the detail section formats, and it is given the
        ' same calculation object so its rows match the header.
        Dim rpt As New rptHoseiListSub(objHoseiCalc)
        Me.subGenryoList.Report = rpt
    End Sub

    Private Sub rptHoseiList_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' The designer watermark stays only when flgDemo is True. In any other case it is removed
        ' before any page renders.
        If objHoseiCalc.objSystem.flgDemo = False Then Me.Watermark = Nothing
    End Sub
End Class
