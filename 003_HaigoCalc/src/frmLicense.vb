''' <summary>
''' Lets the user register a license key and reports the result to the caller through flgConfirm. On
''' load it centres itself on the primary screen. Save rejects an empty key, then hands the text to
''' the clsLicense object supplied to the constructor and rejects any key for which funcSetLicense
''' returns False. Only a successful check sets flgConfirm to True before closing, so Close leaves
''' it False.
''' </summary>
Public Class frmLicense


#Region "プロパティー"
    Dim objLicense As clsLicense                '// ライセンスクラス
    Public strInputCode As String = ""          '// 入力コード
    Public flgConfirm As Boolean = False
#End Region

#Region "イベント"
    Public Sub New(ByVal _objLicense As clsLicense)

        InitializeComponent()

        objLicense = _objLicense
    End Sub
    Private Sub frmLicense_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Dim intWidth, intHeight As Integer


        '// プライマリスクリーンの幅と高さを取得
        intWidth = Screen.PrimaryScreen.Bounds.Width
        intHeight = Screen.PrimaryScreen.Bounds.Height

        Me.Left = (intWidth - Me.Width) / 2
        Me.Top = (intHeight - Me.Height) / 2

    End Sub
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click

        If txtLicense.TextLength = 0 Then
            MsgBox("ライセンスキーを入力してください",
                   vbOKOnly + vbCritical,
                   "ライセンス登録")
            Exit Sub
        End If
        Dim strCode As String = txtLicense.Text

        If Not objLicense.funcSetLicense(strCode) Then
            MsgBox("ライセンスキーが違います",
                   vbOKOnly + vbCritical,
                   "ライセンス登録")
            Exit Sub
        End If

        flgConfirm = True

        Me.Close()
    End Sub

#End Region
End Class
