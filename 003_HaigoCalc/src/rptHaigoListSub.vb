''' <summary>
''' Fills a report from the clsHaigoCalc given to the constructor. The group header writes up to 16
''' column titles, FetchData emits one detail row per entry of objGenryoArray, and the group footer
''' prints the memo and totals. intRow is the row cursor, advanced only by FetchData.
''' </summary>
Public Class rptHaigoListSub

    Private Const MAX_GENSO As Integer = 16
    ''' <summary>
    ''' Number of FetchData calls so far, so it is the 1-based number of the row being filled.
    ''' </summary>
    Dim intRow As Integer = 0
    Dim objHaigoCalc As clsHaigoCalc

    Public Sub New(ByVal _objHaigoCalc As clsHaigoCalc)

        Call InitializeComponent()
        objHaigoCalc = _objHaigoCalc
    End Sub

    Private Sub GroupHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeader1.Format
        Dim i As Integer = 0
        Do
            Dim strName As String = ""
            ' Names past len are set to blank, so all 16 labels are overwritten on every format.
            If objHaigoCalc.objKagakuSeibun.len > i Then
                strName = objHaigoCalc.objKagakuSeibun.getName(i)
            End If

            Dim strItem As String = "lblItem" & (i + 1).ToString
            ' The header must hold Label controls named lblItem1 to lblItem16, or the cast or
            ' lookup fails.
            DirectCast(GroupHeader1.Controls.Item(strItem), DataDynamics.ActiveReports.Label).Text = strName
            i += 1
        Loop Until i >= 16
    End Sub

    Private Sub GroupFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupFooter1.Format
        Me.txtMemo.Text = objHaigoCalc.strMemo
        Me.txtSumHaigo.Text = Format(objHaigoCalc.dblHaigoWeight, "#,##0")
        Me.txtSumReal.Text = Format(objHaigoCalc.dblRealWeight, "#,##0")
        Me.txtSumFee.Text = "\" & Format(objHaigoCalc.dblGenryoFee, "#,##0")
    End Sub

    Private Sub rptHaigoListSub_FetchData(ByVal sender As Object, ByVal eArgs As DataDynamics.ActiveReports.ActiveReport.FetchEventArgs) Handles Me.FetchData

        ' End of the data set.
        intRow += 1
        ' With 3 entries, calls 1 to 3 fill rows 1 to 3, and the fourth call sees 4 > 3 and ends
        ' the data.
        If intRow > objHaigoCalc.objGenryoArray.Count Then
            eArgs.EOF = True
        Else
            eArgs.EOF = False

            Me.txtNo.Text = intRow.ToString
            Dim objGenryo As clsGenryo = objHaigoCalc.objGenryoArray.Item(intRow - 1)
            Dim strWk As String = "[" & objGenryo.strGenryoCode & "] " & objGenryo.strGenryoName
            Me.txtGenryoName.Text = strWk

            ' Zero or negative weights print blank rather than 0.
            If objGenryo.dblHaigoWeight > 0 Then
                strWk = Format(objGenryo.dblHaigoWeight, "#,##0")
            Else
                strWk = ""
            End If
            Me.txtHaigoWeight.Text = strWk

            If objGenryo.dblRealWeight > 0 Then
                strWk = Format(objGenryo.dblRealWeight, "#,##0")
            Else
                strWk = ""
            End If
            Me.txtRealWeight.Text = strWk

            strWk = Format(objGenryo.intZaikoWeight, "#,##0")
            Me.txtZaiko.Text = strWk

            strWk = Format(objGenryo.dblBudomari, "0.0")
            Me.txtBudomari.Text = strWk

            strWk = "\" & Format(objGenryo.dblTanka, "#,##0.0")
            Me.txtTanka.Text = strWk

            ' The row fee uses the planned weight, not the real weight. A zero product prints
            ' blank.
            Dim dblGenryoFee As Double = objGenryo.dblHaigoWeight * objGenryo.dblTanka
            If dblGenryoFee = 0 Then
                Me.txtGenryoFee.Text = ""
            Else
                Me.txtGenryoFee.Text = "\" & Format(dblGenryoFee, "#,##0")
            End If

            Dim i As Integer = 0
            Do
                strWk = ""


                ' Column i lines up with header name i by index only. Missing entries or values of
                ' 0 or less print blank.
                If objGenryo.objSeibunArray.Count > i Then
                    Dim objSeibun As clsGenryo.clsSeibun = objGenryo.objSeibunArray.Item(i)
                    If objSeibun.dblValue > 0 Then
                        strWk = Format(objSeibun.dblValue, "0.00")
                    End If
                End If
                Dim strItem As String = "txtItem" & (i + 1).ToString
                DirectCast(Detail.Controls.Item(strItem), DataDynamics.ActiveReports.TextBox).Text = strWk
                i += 1
            Loop Until i >= 16

        End If
    End Sub
End Class
