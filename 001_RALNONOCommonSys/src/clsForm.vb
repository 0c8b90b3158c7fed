' Gives an application form a common setup as soon as the constructor runs: it centers the form on
' the primary screen, fixes the border, sets the executable's icon, adds a status bar showing
' program name, version and computer name from clsSystem, and removes Close from the window's
' system menu through user32 calls. In demo mode a marker is appended to the caption, which the
' message box helpers then use as their title. subResizeForm can make the form sizable and tie one
' control's size to it. The first Activated event records the form-minus-control offsets, and each
' later Resize applies them. A gradient painter and a status refresh timer sit alongside as
' private helpers.
Option Explicit On
Imports System.Runtime.InteropServices

Public Class clsForm

    Private objSystem As clsSystem
    ''' <summary>
    ''' Icon associated with the running executable, given to every form this class sets up.
    ''' </summary>
    Private appIcon As Icon = System.Drawing.Icon.ExtractAssociatedIcon(Application.ExecutablePath)

    Private topForm As Form

    ''' <summary>
    ''' Created by subAddTimer, whose tick shows the status text again every TIMER_STATUS
    ''' milliseconds (10 seconds).
    ''' </summary>
    Private comTimer As Timer

    Private flgStatusBar As Integer
    Private stLabel As ToolStripStatusLabel
    ''' <summary>
    ''' Status text composed once by subSetStatus and copied into the label by subDispStatus.
    ''' </summary>
    Private strSourceStatus As String = ""
    Private Const TIMER_STATUS As Integer = 10000

    'MenuItem区分用の定数宣言 
    Const MF_BYPOSITION As Integer = &H400 'Win32API ヘッダーより定数流用 
    ''' <summary>
    ''' Menu flag values from the Win32 headers; RemoveMenu below passes 0 (MF_BYCOMMAND), so
    ''' SC_CLOSE is read as a command ID rather than a position.
    ''' </summary>
    Const MF_REMOVE As Integer = &H1000 'Win32API ヘッダーより定数流用 
    Const MF_BYCOMMAND As Integer = &H0 'Win32API ヘッダーより定数流用 
    Const SC_CLOSE As Integer = &HF060

    ''' <summary>
    ''' Stays 0 until the first Activated event, so subFormActivated runs its setup once and
    ''' subFormResize does nothing before it.
    ''' </summary>
    Private flgActive As Integer = 0

    ''' <summary>
    ''' Offsets captured at first activation, and the control that is stretched along with the form.
    ''' </summary>
    Private objReSize As clsReSize
    Private objReSizeControl As Control

    ''' <summary>
    ''' GetSystemMenu with bRevert False returns the window's own modifiable copy of the system
    ''' menu, which subRemoveClose edits.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="GetSystemMenu")> _
    Public Shared Function GetSystemMenu(ByVal hWnd As IntPtr, ByVal bRevert As Boolean) As IntPtr
    End Function

    <DllImport("user32.dll", EntryPoint:="GetMenuItemCount")> _
    Public Shared Function GetMenuItemCount(ByVal hMenu As IntPtr) As Integer
    End Function

    <DllImport("user32.dll", EntryPoint:="DrawMenuBar")> _
    Public Shared Function DrawMenuBar(ByVal hWnd As IntPtr) As Boolean
    End Function

    <DllImport("user32.dll", EntryPoint:="RemoveMenu")> _
    Public Shared Function RemoveMenu(ByVal hMenu As IntPtr, ByVal uPosition As Integer, ByVal uFlags As Integer) As Boolean
    End Function

    '■機能:コンストラクタ
    Public Sub New(ByVal _objSystem As clsSystem, ByVal frm As Form)
        ' Uses status flag 0.
        Me.New(0, _objSystem, frm)
    End Sub

    '■機能:コンストラクタ
    Public Sub New(ByVal flg As Integer, ByVal _objSystem As clsSystem, ByVal frm As Form)
        objSystem = _objSystem
        topForm = frm

        '初期化を行う
        subFormInitialize(flg, frm)

        'バージョン情報
        If objSystem.flgDemo = True Then
            ' The message boxes below use this caption, demo marker included, as their title.
            topForm.Text = topForm.Text & " (試用版)"
        End If
    End Sub

    '■機能:フォームのデフォルト設定を行う
    Private Sub subFormInitialize(ByVal flg As Integer, ByVal frm As Form)
        Dim Screen_Width As Integer
        Dim Screen_Height As Integer
        Screen_Width = Screen.PrimaryScreen.Bounds.Width
        Screen_Height = Screen.PrimaryScreen.Bounds.Height

        ' Centering uses the full screen bounds; e.g. a 1920-pixel-wide screen and an 800-pixel
        ' form give Left 560, and the Double from / is rounded when assigned to the Integer
        ' property.
        frm.Left = (Screen_Width - frm.Width) / 2
        frm.Top = (Screen_Height - frm.Height) / 2

        ' Fixed3D stops the user from resizing; subResizeForm later switches to a sizable border
        ' for forms that need it.
        frm.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        frm.Icon = appIcon
        frm.ControlBox = True

        'ステータスバーを表示する
        subAddStatusBar(flg, frm)

        'クローズを削除する
        subRemoveClose(frm)
    End Sub

    '■機能:フォームのサイズに合わせてオブジェクトのサイズ変更を行う
    Public Sub subResizeForm(ByVal objControl As Control)
        objReSizeControl = objControl

        ' The sizable border lets the form be resized, and using the current size as the minimum
        ' means it can only grow.
        topForm.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        ' The minimum that the first Activated sets, set here too: under Mono the window keeps the size it had with
        ' the fixed border, and so a smaller client area, until a new minimum size makes it take the form's size.
        topForm.MinimumSize = New System.Drawing.Size(topForm.Width, topForm.Height)

        ' Each call adds another pair of handlers; flgActive limits the activation setup to one
        ' run.
        AddHandler topForm.Activated, New System.EventHandler(AddressOf subFormActivated)
        AddHandler topForm.Resize, New System.EventHandler(AddressOf subFormResize)
    End Sub

    Private Sub subFormActivated(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '初期処理を行う
        If flgActive <> 0 Then Exit Sub

        flgActive = 1
        ' flgActive is set before this check, so the setup is attempted only on the first
        ' activation.
        If topForm.FormBorderStyle <> System.Windows.Forms.FormBorderStyle.SizableToolWindow Then Exit Sub

        'リサイズ処理
        topForm.MinimumSize = New System.Drawing.Size(topForm.Width, topForm.Height)

        ' The offsets are the part of the form the control does not fill. Example: a 600×400 form
        ' and a 560×300 control give intOffSetX 40 and intOffsetY 100, so resizing the form to
        ' 800×500 makes the control 760×400.
        objReSize = New clsReSize
        objReSize.intHeight = objReSizeControl.Height
        objReSize.intWidth = objReSizeControl.Width

        objReSize.intOffsetY = topForm.Height - objReSizeControl.Height
        objReSize.intOffSetX = topForm.Width - objReSizeControl.Width
    End Sub

    ''' <summary>
    ''' Holds the control's starting size and the form-minus-control offsets; subFormResize reads
    ''' only the offsets.
    ''' </summary>
    Private Class clsReSize
        Public intOffSetX As Integer
        Public intOffsetY As Integer
        Public intWidth As Integer
        Public intHeight As Integer
    End Class

    Private Sub subFormResize(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Resize events before the first activation are ignored because the offsets are not
        ' recorded yet.
        If flgActive = 0 Then Exit Sub

        objReSizeControl.Height = topForm.Height - objReSize.intOffsetY
        objReSizeControl.Width = topForm.Width - objReSize.intOffSetX
    End Sub

    ''' <summary>
    ''' Walks the control tree depth-first, giving each Button and Label a vertical gradient image,
    ''' and recurses into containers so nested controls are included.
    ''' </summary>
    Private Sub subBackGroundGradation(ByVal frm As Control)
        For Each ctl As Control In frm.Controls
            If TypeOf ctl Is Button Then subSetBackGroundGradation(0, ctl)
            If TypeOf ctl Is Label Then subSetBackGroundGradation(0, ctl)

            subBackGroundGradation(ctl)
        Next
    End Sub

    ''' <summary>
    ''' ctlBtm is Object, so BackColor, Width, Height and Image are late-bound. A flg of 0 fades
    ''' from the back color to a lighter one, and any other value fills with the lighter color only.
    ''' </summary>
    Private Sub subSetBackGroundGradation(ByVal flg As Integer, ByVal ctlBtm As Object)
        Dim backColor As System.Drawing.Color = ctlBtm.BackColor

        ' Transparent controls get no image.
        If backColor = Color.Transparent Then Exit Sub

        'イメージの作成
        Dim bmp As New Bitmap(CInt(ctlBtm.Width), CInt(ctlBtm.Height))
        Dim grp As Graphics = Graphics.FromImage(bmp)

        '描く長方形の表す範囲を、イメージ全体とする
        Dim r As System.Drawing.RectangleF = grp.VisibleClipBounds
        'LinearGradientBrushオブジェクトを線形グラデーションに設定
        Dim gm As Drawing2D.LinearGradientMode = Drawing2D.LinearGradientMode.Vertical
        'LinearGradientBrushオブジェクトを作成
        Dim TmpBrush As Drawing2D.LinearGradientBrush

        If flg = 0 Then
            TmpBrush = New System.Drawing.Drawing2D.LinearGradientBrush( _
                r, CType(ctlBtm.BackColor, System.Drawing.Color), funcLightColor(ctlBtm.BackColor), gm)
        Else
            TmpBrush = New System.Drawing.Drawing2D.LinearGradientBrush( _
                r, funcLightColor(ctlBtm.BackColor), funcLightColor(ctlBtm.BackColor), gm)
        End If

        '四角を描く
        grp.FillRectangle(TmpBrush, grp.VisibleClipBounds)

        '後始末
        TmpBrush.Dispose()
        grp.Dispose()

        ' A button that already has an image keeps it, while any other control's Image is
        ' overwritten.
        If TypeOf ctlBtm Is Button Then
            If DirectCast(ctlBtm, Button).Image Is Nothing Then
                DirectCast(ctlBtm, Button).Image = bmp
            End If
        Else
            ctlBtm.Image = bmp
        End If
    End Sub

    ''' <summary>
    ''' Adds 20 to each channel and caps it at 255, e.g. (240, 100, 30) becomes (255, 120, 50); RGB
    ''' packs red in the low byte, the Win32 order FromWin32 reads, and the input's alpha is
    ''' dropped.
    ''' </summary>
    Private Function funcLightColor(ByVal c As System.Drawing.Color) As System.Drawing.Color
        '色を明るくした時の数値の増加幅
        Dim num As Integer = 20

        Dim intRed As Integer = c.R + num
        Dim intGreen As Integer = c.G + num
        Dim intBlue As Integer = c.B + num

        If intRed > 255 Then intRed = 255
        If intGreen > 255 Then intGreen = 255
        If intBlue > 255 Then intBlue = 255

        Return System.Drawing.ColorTranslator.FromWin32(RGB(intRed, intGreen, intBlue))
    End Function

    '■機能:ステータスバーを追加する
    '■引数:frm:Form
    Private Sub subAddStatusBar(ByVal frm As Form)
        subAddStatusBar(0, frm)
    End Sub

    '■機能:ステータスバーを追加する
    '■引数:frm:Form
    '■引数:flg:0=状態表示無し、1=状態表示あり
    Private Sub subAddStatusBar(ByVal flg As Integer, ByVal frm As Form)
        flgStatusBar = flg

        Dim combar As New StatusStrip
        combar.SizingGrip = False

        'フォームの一番下にコントロールを配置
        combar.Dock = DockStyle.Bottom
        combar.Name = "barStatus"

        stLabel = New ToolStripStatusLabel
        'ToolStripStatusLabel の外観を 3D に設定する
        stLabel.BorderSides = ToolStripStatusLabelBorderSides.All
        stLabel.BorderStyle = Border3DStyle.SunkenOuter

        'ToolStripStatusLabel は、残りの領域をすべて取る
        stLabel.Spring = True
        '文字を左に配置
        stLabel.TextAlign = ContentAlignment.MiddleLeft
        stLabel.Name = "lblStatus"

        ' The label text is set before the strip is added to the form.
        subSetStatus()
        combar.Items.Add(stLabel)
        frm.Controls.Add(combar)
        ' The form grows by the strip's height so the docked bar does not cover controls already
        ' at the bottom.
        frm.Height = frm.Height + combar.Height
    End Sub

    Private Sub subSetStatus()
        Dim strStatus As String = ""

        ' An empty strSysVersion falls back to strExecVersion; either way the text reads program
        ' name / version / terminal name.
        If objSystem.strSysVersion = "" Then
            strStatus = strStatus & "ﾌﾟﾛｸﾞﾗﾑ名:" & objSystem.strExecName
            strStatus = strStatus & " / ﾊﾞｰｼﾞｮﾝ:" & objSystem.strExecVersion
        Else
            strStatus = strStatus & "ﾌﾟﾛｸﾞﾗﾑ名:" & objSystem.strExecName
            strStatus = strStatus & " / ﾊﾞｰｼﾞｮﾝ:" & objSystem.strSysVersion
        End If

        strStatus = strStatus & " / 端末名:" & objSystem.strCompName

        strSourceStatus = strStatus

        subDispStatus()
    End Sub

    Private Sub subDispStatus()
        Dim strWork As String

        strWork = strSourceStatus

        stLabel.Text = strWork
    End Sub

    Private Sub subAddTimer(ByVal frm As Form)
        comTimer = New Timer

        comTimer.Interval = TIMER_STATUS
        AddHandler comTimer.Tick, AddressOf subTimerTick

        comTimer.Start()
    End Sub

    Private Sub subTimerTick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        subDispStatus()
    End Sub

    '■機能:×クローズを削除する
    '■引数:frm:Form
    Private Sub subRemoveClose(ByVal frm As Form)
        Dim intMNo As Int32                          'ﾒﾆｭｰの項目数 
        Dim hMenu As IntPtr 'システムメニューのハンドル値 

        ' Reading frm.Handle creates the window handle if the form has none yet, which is the case
        ' while the constructor runs.
        hMenu = GetSystemMenu(frm.Handle, False)            '×のメニューのハンドルを取得 

        intMNo = GetMenuItemCount(hMenu)                    '項目数を取得 

        ' A menu with at most one item is left alone; removing the Close command by ID also
        ' disables the title-bar close button, while ControlBox stays True so the other title-bar
        ' buttons remain.
        If intMNo > 1 Then
            RemoveMenu(hMenu, SC_CLOSE, 0)
        End If
    End Sub

    '■機能:マウスポインターの設定する
    '■引数:flg:0=通常、1=待機状態
    Public Sub subSetMousePointer(ByVal flg As Integer)
        ' Any value other than 0 shows the wait cursor; only the form's cursor is set, so child
        ' controls with their own cursor keep it.
        If flg = 0 Then
            topForm.Cursor = System.Windows.Forms.Cursors.Default
        Else
            topForm.Cursor = System.Windows.Forms.Cursors.WaitCursor
        End If
    End Sub

    '■機能:メッセージボックスを表示する
    '■引数:msg:メッセージ
    '■戻値:MsgBoxResult
    Public Function funcMsgBox(ByVal msg As String) As MsgBoxResult
        ' OK/Cancel with an information icon; the result tells which button was pressed.
        Return MsgBox(msg, MsgBoxStyle.Information Or MsgBoxStyle.OkCancel, topForm.Text)
    End Function

    '■機能:エラーメッセージボックスを表示する
    '■引数:msg:メッセージ
    '■戻値:MsgBoxResult
    Public Function funcErrorBox(ByVal msg As String) As MsgBoxResult
        ' Error dialog with a single OK button.
        Return MsgBox(msg, MsgBoxStyle.Critical, topForm.Text)
    End Function

    '■機能:警告メッセージボックスを表示する
    '■引数:msg:メッセージ
    '■戻値:MsgBoxResult
    Public Function funcCautionBox(ByVal msg As String) As MsgBoxResult
        Return MsgBox(msg, MsgBoxStyle.Exclamation, topForm.Text)
    End Function

    '■機能:確認メッセージボックスを表示する
    '■引数:msg:メッセージ
    '■戻値:MsgBoxResult
    Public Function funcQuestionBox(ByVal msg As String) As MsgBoxResult
        ' Question icon with OK/Cancel, so callers can compare the result with MsgBoxResult.Ok to
        ' go on.
        Return MsgBox(msg, MsgBoxStyle.Question Or MsgBoxStyle.OkCancel, topForm.Text)
    End Function

End Class
