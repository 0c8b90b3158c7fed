' Shows an exception message in a dialog centered on the primary screen and can print it. The
' constructor stores the text, Load puts it in the text box, and the print button starts a
' PrintDocument whose PrintPage handler wraps the text one character at a time. Shared fields
' carry the read position and font from page to page.
Imports System.Windows.Forms
Imports System.Drawing.Printing

Public Class frmException

    Private strExceptionMessage As String

    ''' <summary>
    ''' Index of the next character to print; it persists between PrintPage calls so each page
    ''' resumes where the last stopped.
    ''' </summary>
    Private printingPosition As Integer
    Private printFont As Font

    Public Sub New(ByVal _strMessages As String)
        InitializeComponent()
        strExceptionMessage = _strMessages
    End Sub

    Private Sub frmException_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim screenWidth = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
        Dim screenHeight = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
        ' For example, a 1920-wide screen and a 500-wide form give Left = 710.
        Me.Left = (screenWidth - Me.Width) / 2
        Me.Top = (screenHeight - Me.Height) / 2

        Me.txtMessage.Text = strExceptionMessage
    End Sub

    Private Sub cmdEnd_Click(sender As System.Object, e As System.EventArgs) Handles cmdEnd.Click
        Me.Close()
    End Sub

    Private Sub cmdPrint_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrint.Click
        printingPosition = 0
        printFont = Me.txtMessage.Font
        Dim pd As New PrintDocument
        pd.DefaultPageSettings.Margins.Top = 30
        pd.DefaultPageSettings.Margins.Bottom = 30
        pd.DefaultPageSettings.Margins.Left = 30
        pd.DefaultPageSettings.Margins.Right = 30
        AddHandler pd.PrintPage, AddressOf pdPrintPage

        pd.Print()
    End Sub

    Private Sub pdPrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim txt2print As String = strExceptionMessage

        '改行コードを置換する
        txt2print = txt2print.Replace(vbCrLf, vbLf)
        ' CRLF must be replaced first, otherwise each CRLF would become two LFs and print a blank
        ' line.
        txt2print = txt2print.Replace(vbCr, vbLf)

        '印刷する位置を決定（左上）
        Dim px As Integer = e.MarginBounds.Left
        Dim py As Integer = e.MarginBounds.Top
        'マージン内に収まるだけの行数をカウントする
        Do While e.MarginBounds.Bottom > py + printFont.Height AndAlso printingPosition < txt2print.Length
            '1行ずつ切り取る
            Dim txt As String = ""
            Do
                ' At a line break or the end of the text, step past it and end this printed line.
                If Not (printingPosition < txt2print.Length AndAlso txt2print(printingPosition) <> vbLf) Then
                    printingPosition += 1
                    Exit Do
                End If
                txt += txt2print(printingPosition)
                '印刷する幅を超えるか調べる
                If e.Graphics.MeasureString(txt, printFont).Width > e.MarginBounds.Width Then
                    '幅を超えるときは、前の文字までにする
                    txt = txt.Substring(0, txt.Length - 1)
                    ' The position is not advanced, so the dropped character starts the next line.
                    Exit Do
                End If
                printingPosition += 1
            Loop
            '印刷する
            e.Graphics.DrawString(txt, printFont, Brushes.Black, px, py)
            py = CInt(py + printFont.GetHeight(e.Graphics))
        Loop
        'まだ印刷するものがあるときは、改ページする
        If printingPosition >= txt2print.Length Then
            '印刷が終われば初期化
            e.HasMorePages = False
            printingPosition = 0
        Else
            ' True makes PrintDocument raise PrintPage again for the next page.
            e.HasMorePages = True
        End If
    End Sub
End Class
