' Writes timestamped lines to a log file that is rotated by day, and can mirror each line to a
' ListBox. The constructor resolves the folder (My Documents when empty, one trailing backslash
' removed) and the base name (the executable's name when empty). funcInitLog then rotates an
' existing file that was last written on another day. Rotation drops the oldest numbered copy,
' shifts name1.Log and up by one, and moves the current file to name1.Log. Each write compares
' dtLast with today and rotates first when the day has changed, so a new day starts a new file.
Imports System.IO
Imports System.Windows.Forms

Public Class clsLog
    '
    'ログファイル名
    '   GetProcess.GetModule.Base
    '
    Private intMaxLogs As Integer = 10
    Private strLogFolder As String = ""
    Private strLogFileName As String = ""
    Private strLogFile As String = ""
    ''' <summary>
    ''' Time of the last day check; only its calendar day matters.
    ''' </summary>
    Private dtLast As Date
    Private lstLog As ListBox
    ''' <summary>
    ''' In subAddLogList, with maxList 3 the fifth line removes the first, so the list holds maxList
    ''' plus one rows.
    ''' </summary>
    Private maxList As Integer = 0
    Public Sub New()
        Call MyClass.New("", "")
    End Sub
    Public Sub New(ByVal intMaxLogFiles As Integer, ByVal strFolderName As String, ByVal strFileName As String)
        Call MyClass.New(strFolderName, strFileName, intMaxLogFiles)
    End Sub

    Sub New(ByVal strFolderName As String, ByVal strFileName As String, Optional ByVal intMaxLogFiles As Integer = 10)
        ' The three-argument public constructor and the parameterless one both land here, the
        ' latter with empty names and 10 files.
        intMaxLogs = intMaxLogFiles

        If strFolderName.Length = 0 Then
            strLogFolder = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Else
            strLogFolder = strFolderName
        End If
        ' ------------------------------------------
        ' Fix Folder Name
        ' ------------------------------------------
        If Right(strLogFolder, 1) = "\" Then
            strLogFolder = strLogFolder.Substring(0, strLogFolder.Length - 1)
        End If
        ' ------------------------------------------
        ' Check Log File
        ' ------------------------------------------
        If strFileName.Length = 0 Then
            strLogFileName = System.IO.Path.GetFileNameWithoutExtension(System.Windows.Forms.Application.ExecutablePath)
        Else
            strLogFileName = strFileName
        End If
        ' ------------------------------------------
        ' Policy prepare
        ' ------------------------------------------
        If funcInitLog() Then
            subInitMessage()
        End If

    End Sub
    Public Sub subSetListBox(ByVal comListBox As ListBox, ByVal maxListRow As Integer)
        lstLog = comListBox
        maxList = maxListRow
    End Sub
    '
    ' ログの初期処理
    '
    Private Function funcInitLog() As Boolean
        Dim flgReturn As Boolean = True
        Dim dtCreate As Date
        Dim fi As System.IO.FileInfo

        ' Setting dtLast to now before the check means the first LogOut today does not rotate
        ' again.
        dtLast = Now

        strLogFile = funcGetLogFileName()
        ' ------------------------------------------
        ' Check file create year and month
        '
        '                        2008/06/30
        ' ------------------------------------------
        Try
            ' Dir returns an empty string for a missing file, so a first run skips rotation.
            If Dir(strLogFile) <> "" Then
                '
                ' FileName
                '
                ' ------------------------------------------
                fi = My.Computer.FileSystem.GetFileInfo(strLogFile)
                ' ------------------------------------------
                ' get last update
                ' ------------------------------------------
                dtCreate = fi.LastWriteTime
                ' ------------------------------------------
                ' check year anf month
                ' ------------------------------------------
                If Not funcCheckLogDate(dtCreate, dtLast) Then
                    ' Rotation happens when the existing file was last written on an earlier day;
                    ' an exception here only reaches debug output, and construction goes on.
                    subChangeLogFile()
                End If
            End If
            flgReturn = True
        Catch ex As Exception
            Debug.Print(ex.Message)
            flgReturn = False
        End Try
        Return flgReturn
    End Function
    Private Sub subInitMessage()
    End Sub
    Private Function funcGetLogFileName() As String
        Return strLogFolder & "\" & strLogFileName & ".Log"
    End Function
    Private Function funcGetOldLogFileName(ByVal intLogNo As Integer) As String
        Return strLogFolder & "\" & strLogFileName & intLogNo & ".Log"
    End Function
    Private Function funcCheckLogDate(ByVal date1 As Date, ByVal date2 As Date) As Boolean
        ' Comparing yyyyMMdd strings ignores the time, so 23:59 and 00:01 of the next day differ,
        ' while 00:01 and 23:59 of one day match.
        Dim strDate1 As String = Format(date1, "yyyyMMdd")
        Dim strDate2 As String = Format(date2, "yyyyMMdd")
        If strDate1 <> strDate2 Then
            Return False
        End If
        Return True

    End Function
    Private Function funcCheckLogDate() As Boolean
        Dim strDateLast As String = Format(dtLast, "yyyyMMdd")
        Dim strDateNow As String = Format(Now, "yyyyMMdd")
        If strDateLast <> strDateNow Then
            Return False
        End If
        Return True

    End Function
    ' ------------------------------------------
    ' Change Log File
    ' ------------------------------------------
    Private Sub subChangeLogFile()
        ' The oldest slot is intMaxLogs, at least 1; with 10, name10.Log is deleted and name9.Log
        ' moves into its place.
        Dim strLogFileOld As String = funcGetOldLogFileName(Math.Max(intMaxLogs, 1))
        Dim strFileA As String = ""
        Dim strFileB As String = ""

        '
        ' 最終ファイルが存在すれば削除
        '
        If Dir(strLogFileOld) <> "" Then
            Kill(strLogFileOld)
        End If
        '
        ' 最終ファイル手前からログファイルのリネーム
        '
        strFileB = ""
        strFileA = ""
        ' Runs from highest to lowest so each target is already free; slot 1 is free afterwards,
        ' also when intMaxLogs is below 2 and the loop never runs.
        For seq As Integer = intMaxLogs - 1 To 1 Step -1
            strFileB = funcGetOldLogFileName(seq + 1)
            strFileA = funcGetOldLogFileName(seq)
            If Dir(strFileA) <> "" Then
                File.Move(strFileA, strFileB)
            End If
        Next

        '
        ' 現在のログファイルの移動
        '
        File.Move(strLogFile, funcGetOldLogFileName(1))
    End Sub

    Public Sub LogOut(ByVal strMessage As String, ByVal ParamArray args() As Object)
        LogOut(" ", strMessage, args)
    End Sub
    Public Sub logControl(ByVal ctl As Object, ByVal strMessage As String)
        Dim strFullMessage As String = "[" & ctl.ToString() & "] " & strMessage
        LogOut(" ", strFullMessage)
    End Sub
    ''' <summary>
    ''' An asterisk in the first column marks error lines; ordinary lines start with a space.
    ''' </summary>
    Public Sub ErrorOut(ByVal strMessage As String, ByVal ParamArray args() As Object)
        LogOut("*", strMessage, args)
    End Sub
    Private Sub LogOut(ByVal strFlg As String, ByVal strMessage As String, ByVal ParamArray args() As Object)
        ' Each line is the flag, then month/day and time to the second, then the message, then
        ' each arg after a space.
        Dim strPrefix As String = strFlg & Format(Now, "MM/dd HH:mm:ss ")
        Dim strPostfix As String = ""
        Dim strWrite As String

        For seq% = 0 To UBound(args)
            strPostfix += Space(1) & CStr(args(seq%))
        Next
        strWrite = strPrefix & strMessage & strPostfix
        If Not funcCheckLogDate() Then
            If Dir(strLogFile) <> "" Then
                subChangeLogFile()
            End If
            ' dtLast is reset even when no file existed to rotate, so the check passes for the
            ' rest of the day.
            dtLast = Now
        End If
        subWriteLog(strLogFile, strWrite)
        subAddLogList(strWrite)
        Debug.Print(strWrite)
    End Sub
    Private Sub subWriteLog(ByVal strFileName As String, ByVal strLog As String)
        Try
            ' Append creates the file when it is missing, and the file is opened and closed for
            ' each line; a write failure only goes to debug output, and the line still reaches the
            ' ListBox.
            Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(New IO.FileStream(strFileName, System.IO.FileMode.Append))

            sw.WriteLine(strLog)

            sw.Close()
        Catch ex As Exception
            Debug.Print(ex.Message)
        End Try
    End Sub
    Private Sub subAddLogList(ByVal strLog As String)
        If lstLog Is Nothing Then
            Return
        End If
        If lstLog.Items.Count > maxList Then
            lstLog.Items.RemoveAt(0)
        End If
        lstLog.Items.Add(strLog)
        ' Selecting the newest row keeps it in view.
        lstLog.SetSelected(lstLog.Items.Count - 1, True)

    End Sub
End Class
