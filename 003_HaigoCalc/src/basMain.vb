''' <summary>
''' Starts and stops the application around a shared clsSystem object. funcSystemInitialize runs in
''' a fixed order: it refuses a second running copy, stores the assembly GUID, installs the global
''' exception handlers, reads appSettings, builds the log and then the database object, and finally
''' connects. Any early exit returns False. subSystemTermination disconnects, logs a stop banner and
''' ends the process, and subFormInitialize centers a form on the primary screen.
''' </summary>
Module basMain
    '====================================================================
    '    ×                     システム初期処理
    ' 機能説明
    '    システムの初期処理
    ' 戻り値
    '
    ' 機能説明
    '
    '
    '====================================================================
    Public Function funcSystemInitialize(ByVal objSystem As RALNONO.Common.Sys.clsSystem, ByVal strInitFile As String) As Boolean
        Dim blnResult As Boolean = False
        Dim strDbName As String = ""
        Dim strLogFilePath As String = ""
        Dim intLogLevel As Integer = 0

        '重複起動確認
        If funcPrevInstance() Then Exit Function

        'キー情報の取得
        Dim Asm As System.Reflection.Assembly
        Asm = System.Reflection.Assembly.GetExecutingAssembly


        ' The executing assembly must carry a GuidAttribute, because Att.Value is read without a
        ' Nothing check.
        Dim Att As System.Runtime.InteropServices.GuidAttribute = CType(System.Attribute.GetCustomAttribute(Asm, GetType(System.Runtime.InteropServices.GuidAttribute)), System.Runtime.InteropServices.GuidAttribute)
        objSystem.strSysGuid = Att.Value

        '例外処理を設定
        basException.subSetException()


        '実行環境設定
        objSystem.subMakeApplicationEnvironment()

        '設定ファイルを読み込んでインスタンスを設定する
        Dim AppSettings As System.Collections.Specialized.NameValueCollection
        AppSettings = System.Configuration.ConfigurationManager.AppSettings

        strDbName = ""
        strLogFilePath = ""
        intLogLevel = 0

        ' Only the keys DEBUG, DBNAME, LogFolder and the empty key are used. Other keys are
        ' ignored, and missing ones keep the empty or zero values set above. The log level is
        ' converted implicitly from String to Integer, so a non-numeric value raises an exception.
        If AppSettings.Count <> 0 Then
            For Each key As String In AppSettings
                Select Case key
                    Case "DEBUG"
                        objSystem.flgDebug = AppSettings(key)
                    Case "DBNAME"
                        strDbName = AppSettings(key)
                    Case "LogFolder"
                        strLogFilePath = AppSettings(key)
                    Case ""
                        intLogLevel = AppSettings(key)
                End Select
            Next
        End If

        ' The log object is created first because the database object is constructed with it.
        objSystem.log = New RALNONO.Common.Sys.clsLog(intLogLevel, strLogFilePath, "")
        objSystem.db = New RALNONO.Common.Sys.clsDb(objSystem.log, strDbName)

        'ログ出力
        objSystem.log.LogOut(vbNewLine & vbNewLine & "==========< Start " & objSystem.strAppName & " >==========")

        'DB接続
        If objSystem.db.connectDatabase() = False Then
            ' By this point the start banner has already been written to the log, even though the
            ' caller now gets False.
            MsgBox("DB接続エラーです", vbCritical, "試験室管理")
            Return False
        End If

        '正常終了
        Return (True)


    End Function

    '====================================================================
    '                       システム終了処理
    ' 機能説明
    '    システムの終了処理
    ' 戻り値
    '
    ' 機能説明
    '
    '
    '====================================================================
    Public Sub subSystemTermination(ByVal objSystem As RALNONO.Common.Sys.clsSystem)

        'DB切断処理
        objSystem.db.disConnectDatabase()

        'ログ出力
        objSystem.log.LogOut(vbNewLine & vbNewLine & "==========< Stop " & objSystem.strAppName & " >==========")

        End

    End Sub

    '====================================================================
    '        ×                       重複起動確認
    ' 機能説明
    '   このプログラムの二重起動を防ぐ
    ' 戻り値
    '   なし
    ' 機能説明
    '
    '====================================================================
    Public Function funcPrevInstance() As Boolean
        ' The result starts as True, meaning duplicate, and is cleared only when no other process
        ' has this name. The running copy counts itself, so a count above 1 means another instance
        ' exists.
        funcPrevInstance = True
        Dim procName As String = System.Diagnostics.Process.GetCurrentProcess.ProcessName
        'プロセス名から0か1なら初回起動（2以上なら既に起動中）
        'Ver1.00
        If System.Diagnostics.Process.GetProcessesByName(procName).Length > 1 Then
            'アプリケーションは既に起動していると判断する
            MsgBox("二重起動です", vbCritical, "配合計算")
        Else
            funcPrevInstance = False
        End If
    End Function

    '====================================================================
    '        ×                        初期フォーム実行
    ' 機能説明
    '   最初に表示するメニューフォームを配置
    ' 戻り値
    '   なし
    ' 機能説明
    '
    '====================================================================
    Public Sub subFormInitialize(ByVal frm As System.Windows.Forms.Form)

        Dim w, h As Integer
        w = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
        ' The centering below divides with /, which gives a Double that is rounded back to
        ' Integer. For example, a 1920 px screen and an 801 px form give 559.5, which is stored as
        ' 560 by banker's rounding.
        h = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height

        '----------------------------------------
        '左端　水平位置調節
        '----------------------------------------
        frm.Left = (w - frm.Width) / 2

        '----------------------------------------
        '上端　垂直位置調節
        '----------------------------------------
        frm.Top = (h - frm.Height) / 2

    End Sub
End Module
