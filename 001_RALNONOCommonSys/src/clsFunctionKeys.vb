' Sends F1 to F12 presses on a form to registered buttons: the constructor turns on key preview
' and hooks KeyDown, subSetKey stores a button under its key number and labels it, and a key press
' clicks the stored button.
Option Strict On
Option Explicit On
Public Class clsFunctionKeys

    Private funcKeys(12) As Windows.Forms.Button

    Public Sub New(ByVal frm As Windows.Forms.Form)
        frm.KeyPreview = True

        AddHandler frm.KeyDown, AddressOf subKeyDown
    End Sub
    Public Sub subSetKey(ByVal keyNumber As Integer, ByVal ctlButtom As System.Windows.Forms.Button)
        funcKeys(keyNumber) = ctlButtom
        ctlButtom.Text = ctlButtom.Text & vbCr & "(F" & keyNumber & ")"
    End Sub
    Private Sub subKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        subFunctionKey(CInt(e.KeyCode))
    End Sub
    '
    ' 第７版の追加要素
    '
    '
    ' ファンクションキーを押された時の動作
    '   漢字変換もあるので
    '
    Private Sub subFunctionKey(ByVal keyCode As Integer)
        Dim fkn As Integer
        ' Check
        If keyCode < 112 Then Return
        If keyCode > 123 Then Return
        ' F1 to F12 have key codes 112 to 123, so F1 gives slot 1 and F12 slot 12; no key ever
        ' reaches slot 0.
        fkn = keyCode - 112 + 1
        ' Check

        If Me.funcKeys(fkn) Is Nothing Then Return

        Me.funcKeys(fkn).Select()
        Me.funcKeys(fkn).PerformClick()
    End Sub
End Class
