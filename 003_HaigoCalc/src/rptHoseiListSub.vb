' An ActiveReports subreport that prints one detail row per raw material held by the clsHoseiCalc
' object passed to the constructor, which all three event handlers read. The group header sets up
' to 16 component column titles from objKagakuSeibun. FetchData walks objGenryoArray through the
' row counter and fills the detail row. The group footer shows the memo and the object's totals.
Imports DataDynamics.ActiveReports

Public Class rptHoseiListSub

    Private Const MAX_GENSO As Integer = 16

    ''' <summary>
    ''' One-based index of the row being fetched; FetchData increments it before checking it against
    ''' the array count.
    ''' </summary>
    Private intRow As Integer = 0

    Private objHoseiCalc As clsHoseiCalc

    Public Sub New(ByVal _objHoseiCalc As clsHoseiCalc)


        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        objHoseiCalc = _objHoseiCalc
    End Sub


    Private Sub GroupHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeader1.Format
        Dim i As Integer
        ' Labels lblItem1 to lblItem16 take component names by position; columns past
        ' objKagakuSeibun.len are blanked.
        For i = 0 To 15
            Dim strName As String = ""
            If objHoseiCalc.objKagakuSeibun.len > i Then
                strName = objHoseiCalc.objKagakuSeibun.getName(i)
            End If
            Dim strLabel As String = "lblItem" & (i + 1).ToString
            DirectCast(GroupHeader1.Controls(strLabel), DataDynamics.ActiveReports.Label).Text = strName
        Next
    End Sub

    Private Sub GroupFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter1.Format
        txtMemo.Text = objHoseiCalc.strMemo
        txtSumHaigo.Text = Format(objHoseiCalc.dblHoseiWeight, "#,##0")
        txtSumReal.Text = Format(objHoseiCalc.dblHoseiReal, "#,##0")
        txtSumFee.Text = "\" & Format(objHoseiCalc.dblHoseiFee, "#,##0")
    End Sub


    Private Sub rptHaigoListSub_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData
        intRow += 1

        ' With three materials, calls one to three emit rows and the fourth sets EOF, which ends
        ' the detail section.
        If intRow > objHoseiCalc.objGenryoArray.Count Then
            eArgs.EOF = True
            Exit Sub
        End If

        eArgs.EOF = False

        txtNo.Text = intRow.ToString

        Dim objGenryo As clsGenryo = objHoseiCalc.objGenryoArray.Item(intRow - 1)
        Dim txt As String

        txt = "[" & objGenryo.strGenryoCode & "] " & objGenryo.strGenryoName
        txtGenryoName.Text = txt

        ' Zero or negative weights print as blank cells rather than 0.
        If objGenryo.dblHoseiWeight > 0 Then
            txt = Format(objGenryo.dblHoseiWeight, "#,##0")
        Else
            txt = ""
        End If
        txtHaigoWeight.Text = txt

        If objGenryo.dblHoseiReal > 0 Then
            txt = Format(objGenryo.dblHoseiReal, "#,##0")
        Else
            txt = ""
        End If
        txtRealWeight.Text = txt

        txt = Format(objGenryo.intZaikoWeight, "#,##0")
        txtZaiko.Text = txt

        txt = Format(objGenryo.dblBudomari, "0.0")
        txtBudomari.Text = txt

        txt = "\" & Format(objGenryo.dblTanka, "#,##0.0")
        txtTanka.Text = txt

        ' Fee is weight times unit price, for example 2.5 × 120.0 = 300, shown as "\300"; a zero
        ' fee is left blank.
        Dim dblFee As Double = objGenryo.dblHoseiWeight * objGenryo.dblTanka

        If dblFee = 0 Then
            txt = ""
        Else
            txt = "\" & Format(dblFee, "#,##0")
        End If
        txtGenryoFee.Text = txt

        Dim i As Integer
        ' Component values fill txtItem1 to txtItem16 by the same index as the header labels, so
        ' each value sits under its name.
        For i = 0 To 15
            txt = ""
            If i < objGenryo.objSeibunArray.Count Then
                Dim objSeibun As clsGenryo.clsSeibun
                objSeibun = objGenryo.objSeibunArray.Item(i)
                If objSeibun.dblValue > 0 Then
                    txt = Format(objSeibun.dblValue, "0.00")
                End If
            End If
            Dim strLabel As String = "txtItem" & (i + 1).ToString
            DirectCast(Detail.Controls(strLabel), DataDynamics.ActiveReports.TextBox).Text = txt
        Next


    End Sub
End Class
