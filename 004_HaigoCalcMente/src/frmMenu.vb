''' <summary>
''' Main menu form that loads worker names into the worker combo box and opens one of four
''' maintenance forms per button. Each button first checks that a worker name was entered, passes
''' the shared system object and that name to the new form, then hides the menu. Each child form's
''' Closed event is wired to subFormClosed, which shows the menu again.
''' </summary>
Public Class frmMenu

    Dim objSystem As RALNONO.Common.Sys.clsSystem
    Dim objLog As RALNONO.Common.Sys.clsLog
    Dim objDb As RALNONO.Common.Sys.clsDb
    Dim objForm As RALNONO.Common.Sys.clsForm

    ''' <summary>
    ''' Holds the last worker name accepted by funcGetWorker, which every button handler passes on
    ''' to its child form.
    ''' </summary>
    Dim strWorker As String = ""

    Public Sub New(ByVal _objSystem As RALNONO.Common.Sys.clsSystem)
        InitializeComponent()
        objSystem = _objSystem
        objLog = objSystem.log
        objDb = objSystem.db
    End Sub

    Private Sub frmMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' funcGetWorker uses objForm for its error box, so the button handlers depend on Load
        ' having run first.
        objForm = New RALNONO.Common.Sys.clsForm(objSystem, Me)

        '作業者コンボボックスにデータをセット
        Dim strSQL As String = "SELECT 作業者名 FROM  M作業者 ORDER BY 作業者名"
        Dim alWorker As ArrayList = objDb.funcGetCombData(strSQL)
        ' This local shadows the strWorker field, so filling the list never changes the field.
        Dim strWorker As String
        ' Starts at index 1, skipping item 0; a list of 4 entries adds items 1 to 3, and an empty
        ' list adds nothing.
        For intIdx As Integer = 1 To alWorker.Count - 1 Step 1
            strWorker = alWorker.Item(intIdx)
            Dim objListItem As New GrapeCity.Win.Editors.ListItem(strWorker)
            txtWorker.Items.Add(objListItem)
        Next
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub subFormClosed(ByVal sender As Object, ByVal e As EventArgs)
        Me.Show()
    End Sub

    Private Function funcGetWorker() As Boolean
        ' Only a zero-length entry is rejected; text made only of spaces passes.
        If txtWorker.TextLength = 0 Then
            objForm.funcErrorBox("作業者が未入力です")
            Return False
        End If

        strWorker = txtWorker.Text
        Return True
    End Function

    Private Sub cmdKagakuSeibun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKagakuSeibun.Click
        If funcGetWorker() = False Then
            Exit Sub
        End If

        Dim objFrm As New frmKagakuSeibun(objSystem, strWorker)

        ' Without this handler the hidden menu would stay hidden after the child form closes.
        AddHandler objFrm.Closed, AddressOf subFormClosed
        objFrm.Show()
        Me.Hide()
    End Sub

    Private Sub cmdSeihin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSeihin.Click
        If funcGetWorker() = False Then
            Exit Sub
        End If

        Dim objFrm As New frmSeihinMast(objSystem, strWorker)
        AddHandler objFrm.Closed, AddressOf subFormClosed
        objFrm.Show()
        Me.Hide()
    End Sub

    Private Sub cmdZairyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZairyo.Click
        If funcGetWorker() = False Then
            Exit Sub
        End If

        Dim objFrm As New frmGenryoMast(objSystem, strWorker)
        AddHandler objFrm.Closed, AddressOf subFormClosed
        objFrm.Show()
        Me.Hide()
    End Sub

    Private Sub cmdWorker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWorker.Click
        If funcGetWorker() = False Then
            Exit Sub
        End If

        Dim objFrm As New frmWorkerMast(objSystem, strWorker)
        AddHandler objFrm.Closed, AddressOf subFormClosed
        objFrm.Show()
        Me.Hide()
    End Sub

End Class
