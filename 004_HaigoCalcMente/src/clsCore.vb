' Keeps the list of material codes that make up one product in M配合構成, plus a lookup list of
' chemical components read from M化学成分. clsGenryoKousei loads the product's codes on construction.
' funcAdd and funcDelete change the in-memory list at once and queue each change as "code:1"
' (insert) or "code:9" (delete). subUpdate then replays the queue in order as SQL, writing one log
' row per change. clsKagakuSeibun numbers the components from 0 in component-code order and looks
' them up by symbol or by number.
Imports RALNONO.Common
Imports System.Data.OleDb


''' <summary>
''' flgDarty is True while queued changes have not yet been written by subUpdate.
''' </summary>
Public Class clsGenryoKousei
    Dim objSystem As New RALNONO.Common.Sys.clsSystem
    Dim objLog As RALNONO.Common.Sys.clsLog
    Dim objDb As RALNONO.Common.Sys.clsDb
    Dim strWorker As String
    Dim strSeibinCode As String

    Public arrayGenryo As New ArrayList
    ''' <summary>
    ''' Holds pending changes in call order, as "code:1" for an add or "code:9" for a delete.
    ''' </summary>
    Dim arrayGenryoUpdate As New ArrayList
    ''' <summary>
    ''' Per-instance counter for 処理連番 in the log. It is not reset by subUpdate, so numbering
    ''' continues across saves.
    ''' </summary>
    Dim intUpSeq As Integer = 0
    Public flgDarty As Boolean


    Public Sub New(ByVal _objSystem As RALNONO.Common.Sys.clsSystem, ByVal _strWorker As String, ByVal _strSeibinCode As String)
        objSystem = _objSystem
        objLog = objSystem.log
        objDb = objSystem.db
        strWorker = _strWorker
        strSeibinCode = _strSeibinCode

        ' The flag is cleared after loading, so the initial read never counts as a change.
        Call subGetKouseiData()
        flgDarty = False
    End Sub

    Private Sub subGetKouseiData()
        Dim intSeq As Integer
        Dim DR As DataRow
        Dim DT As DataTable
        Dim SQL As String
        Dim strGenryo As String

        ' ORDER BY keeps the list sorted, matching the Sort done in funcAdd.
        SQL = "SELECT 材料コード FROM M配合構成 WHERE 製品コード='" & Replace(strSeibinCode, "'", "''") & "' ORDER BY 材料コード"
        DT = objDb.getRecordset(SQL)
        ' No rows, or a Nothing result, leaves arrayGenryo empty.
        If DT Is Nothing Then Exit Sub
        If DT.Rows.Count = 0 Then Exit Sub

        intSeq = 0

        For Each DR In DT.Rows
            strGenryo = DR("材料コード")
            arrayGenryo.Add(strGenryo)
        Next
    End Sub

    Public Function funcAdd(ByVal strGenryo As String) As Boolean
        For Each obj In arrayGenryo
            ' An exact duplicate returns False and queues nothing.
            If obj = strGenryo Then
                Return False
            End If
        Next

        ' target list に入っていない場合、追加処理
        arrayGenryo.Add(strGenryo)
        arrayGenryo.Sort()

        ' Update 用データの追加
        arrayGenryoUpdate.Add(strGenryo & ":1")

        flgDarty = True
        Return True
    End Function

    Public Function funcDelete(ByVal strGenryo As String) As Boolean
        For Each obj In arrayGenryo
            If obj = strGenryo Then
                ' Returning right after Remove ends the loop before the enumerator advances past
                ' the modified list.
                arrayGenryo.Remove(obj)

                ' Update 用データの追加
                arrayGenryoUpdate.Add(strGenryo & ":9")

                flgDarty = True
                Return True
            End If
        Next

        Return False
    End Function

    ' データベース更新
    Public Sub subUpdate()
        Dim W1 As String
        Dim W() As String

        Dim intSeq As Integer = 0
        Dim strSQL As String = ""
        ' Captured once, so every row inserted in this call gets the same 登録日時 and 更新日付.
        Dim strNow As String = Now()

        ' The queue is replayed in order, so funcAdd("A") then funcDelete("A") gives "A:1","A:9"
        ' and runs an INSERT followed by a DELETE.
        For Each obj In arrayGenryoUpdate
            W1 = obj

            W = Split(W1, ":")
            ' Only "1" means insert; any other suffix, such as "9", takes the DELETE branch.
            If CDbl(W(1)) = 1 Then
                strSQL = "INSERT INTO M配合構成(製品コード,材料コード,登録日時,更新日付) "
                strSQL &= "VALUES('{0}', '{1}', '{2}', '{3}')"
                strSQL = String.Format(strSQL, Replace(strSeibinCode, "'", "''"), Replace(W(0), "'", "''"), strNow, strNow)

                objDb.executeSqlCommand(strSQL)
                ' Insert changes are logged as class 2 and deletes as class 3, with
                ' "product:material" in 備考.
                Call subUpdateLog(2, strSeibinCode & ":" & W(0))
            Else
                strSQL = "DELETE FROM M配合構成 WHERE 製品コード='{0}' AND 材料コード='{1}' "
                strSQL = String.Format(strSQL, Replace(strSeibinCode, "'", "''"), Replace(W(0), "'", "''"))

                objDb.executeSqlCommand(strSQL)
                Call subUpdateLog(3, strSeibinCode & ":" & W(0))
            End If

            intSeq += 1
        Next

        ' Update フラグを降ろす
        arrayGenryoUpdate.Clear()
        flgDarty = False
        Exit Sub
    End Sub

    Private Sub subUpdateLog(ByVal intClass As Integer, ByVal strCode As String)
        Dim strSQL As String
        ' Pre-increment, so the first log row of an instance gets sequence 1.
        intUpSeq += 1

        ' Update Log
        strSQL = "INSERT INTO [Tマスタ更新ログ](処理日時,テーブル名,処理連番,更新内容,担当者,備考)"
        strSQL &= " VALUES('{0}', '{1}', {2}, {3}, '{4}', '{5}')"
        strSQL = String.Format(strSQL, Now(), "M配合構成", intUpSeq, intClass, Replace(strWorker, "'", "''"), Replace(strCode, "'", "''"))
        objDb.executeSqlCommand(strSQL)
    End Sub
End Class

Public Class clsKagakuSeibun
    Dim objSeibunArray As New ArrayList
    Dim objSystem As RALNONO.Common.Sys.clsSystem
    Dim objDb As RALNONO.Common.Sys.clsDb
    Public flgCalcSum As Boolean
    Public strMainGenso As String

    ''' <summary>
    ''' One component entry: its position number, its symbol (strName), and the name stored in
    ''' strJName.
    ''' </summary>
    Public Class clsSeubin
        Public intSeq As Integer
        Public strName As String
        Public strJName As String
    End Class

    Public Sub New(ByVal _objSystem As RALNONO.Common.Sys.clsSystem)
        objSystem = _objSystem
        objDb = objSystem.db

        Call subGetSeibun()
    End Sub

    Private Sub subGetEnvironment()
        Dim SQL As String

        SQL = "[プロセス名称]='配合計算' AND [データ名称]='分析値' AND [区分]='自動計算'"
        SQL = objDb.DLookup("[データ]", "M定数", SQL)
        If SQL = "1" Then
            flgCalcSum = True
        Else
            flgCalcSum = False
        End If

        SQL = "[プロセス名称]='配合計算' AND [データ名称]='分析値' AND [区分]='主成分'"
        strMainGenso = objDb.DLookup("[データ]", "M定数", SQL)
    End Sub

    Private Sub subGetSeibun()
        Dim intSeq As Integer
        Dim objDb As RALNONO.Common.Sys.clsDb
        Dim DT As DataTable
        Dim DR As DataRow
        Dim SQL As String

        objDb = objSystem.db
        intSeq = 0

        ' 化学成分
        SQL = "SELECT * FROM M化学成分 ORDER BY 化学成分コード"
        DT = objDb.getRecordset(SQL)
        For Each DR In DT.Rows
            ' Nz turns a null symbol or name into "". Entries are numbered 0,1,2… in the order of
            ' 化学成分コード.
            add(intSeq, objDb.Nz(DR("化学成分記号"), ""), objDb.Nz(DR("化学成分名"), ""))
            intSeq += 1
        Next
    End Sub

    Public ReadOnly Property len As Integer
        Get
            Return objSeibunArray.Count
        End Get
    End Property

    Public Sub add(ByVal intSeq As Integer, ByVal strName As String, ByVal strJName As String)
        Dim obj As New clsSeubin
        obj.intSeq = intSeq
        obj.strName = strName
        obj.strJName = strJName
        objSeibunArray.Add(obj)
    End Sub

    ''' <summary>
    ''' Returns the number of the first entry with this exact symbol, or -1 if none matches.
    ''' </summary>
    Public Function getSeq(ByVal strName As String) As Integer
        Dim obj As clsSeubin

        For Each obj In objSeibunArray
            If obj.strName = strName Then
                Return obj.intSeq
            End If
        Next

        Return -1
    End Function

    ''' <summary>
    ''' Returns the symbol for a number, or "" when no entry has that number.
    ''' </summary>
    Public Function getName(ByVal intSeq As Integer) As String
        Dim obj As clsSeubin

        For Each obj In objSeibunArray
            If obj.intSeq = intSeq Then
                Return obj.strName
            End If
        Next

        Return ""
    End Function

End Class
