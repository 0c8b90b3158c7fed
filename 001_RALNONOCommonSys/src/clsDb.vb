' Keeps a single OLE DB connection to the Jet database file named at construction and runs SQL
' through it, logging each call through clsLog. The command and query methods open the connection
' on first use, and it stays open until disConnectDatabase. Each getRecordset call fills a new
' DataSet and replaces the adapter and command builder held in fields, so updateRecordset writes
' back through whichever query ran last. DLookup and funcGetCombData are built on getRecordset.
' Failures are logged and reported as False, Nothing or an empty string instead of being thrown.
Option Explicit On
Imports Microsoft.VisualBasic.FileIO
Imports JetOleDb

Public Class clsDb

    'ログ
    Private log As clsLog

    Private Const DEFAULT_USER As String = "AMS"
    Private Const DEFAULT_PASS As String = "<DEFAULT_PASSWORD>"
    Private Const DEFULAT_TIMEOUT As Integer = 60

    'MDB接続文字列
    Private Const MDB_CONN As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=@SNAME;Jet OLEDB:Database Password=<DB_PASSWORD>"

    'データソース
    Private sConn As OleDbConnection
    ''' <summary>
    ''' These come from the latest getRecordset call, and updateRecordset relies on them, so each
    ''' new query replaces what the previous one could update.
    ''' </summary>
    Private sAdpter As OleDbDataAdapter
    Private sDataset As DataSet
    Private sBuilder As OleDbCommandBuilder

    Dim dbName As String

    Public strHaitaMessage As String = ""

    Public Sub New(ByVal objLog As clsLog, ByVal _dbname As String)
        log = objLog
        dbName = _dbname
    End Sub

    '■機能:データベースと接続する
    '■引数:なし
    '■戻値:True/False= 成功/失敗

    Public Function connectDatabase() As Boolean
        connectDatabase = False

        log.LogOut("connectDatabase")

        Try
            ' Any non-Nothing sConn counts as connected and its State is not checked, so repeated
            ' calls open only one connection.
            If IsNothing(sConn) = False Then
                connectDatabase = True
                Exit Function
            End If

            'DB接続を行う
            Dim strConn As String
            strConn = MDB_CONN
            ' Example: a dbName of C:\data\a.mdb gives "Data Source=C:\data\a.mdb" in the
            ' connection string.
            strConn = strConn.Replace("@SNAME", dbName)

            sConn = New OleDbConnection()
            sConn.ConnectionString = strConn
            sConn.Open()

            connectDatabase = True
        Catch ex As Exception
            log.ErrorOut("connectDatabase", ex.Message)
            ' Clearing the field on failure makes the next command or query try to connect again.
            sConn = Nothing
        End Try

    End Function

    '■機能:データベースと接続を解除する
    '■引数:なし
    '■戻値:True/False= 成功/失敗

    Public Function disConnectDatabase() As Boolean
        disConnectDatabase = False

        log.LogOut("disConnect DB:" & dbName)

        Try
            If sConn.State = ConnectionState.Open Then
                sConn.Close()
            End If
            ' Once sConn is Nothing, the next command or query reconnects through connectDatabase.
            sConn = Nothing

            disConnectDatabase = True
        Catch ex As Exception
            log.ErrorOut("disConnectDatabase", Err.Description)
        End Try
    End Function

    '■機能:SQLデータベースにリクエストを送る(リターンセット無し)
    '■引数:command:SQL文
    '■戻値:True/False= 成功/失敗

    Public Function executeSqlCommand(ByVal command As String) As Boolean
        executeSqlCommand = False

        log.LogOut("executeSqlCommand:" & command)

        ' The connection is opened on first use, and if that fails the method returns False
        ' without running the SQL.
        If IsNothing(sConn) Then
            If Not connectDatabase() Then Exit Function
        End If

        Try
            Dim objCommand As OleDbCommand
            objCommand = sConn.CreateCommand
            objCommand.CommandText = command

            ' The affected-row count is discarded, so the result depends only on whether execution
            ' threw.
            objCommand.ExecuteNonQuery()

        Catch ex As Exception
            log.ErrorOut("executeSqlCommand", Err.Description)
            executeSqlCommand = False
            Exit Function
        End Try

        executeSqlCommand = True
    End Function

    '■機能:SQLデータベースにリクエストを送る(リターンセット無し、パラメータ付き)
    '■引数:command:SQL文(値は ? で示す), values:? に順に渡す値
    '■戻値:True/False= 成功/失敗

    Public Function executeSqlCommand(ByVal command As String, ByVal ParamArray values() As Object) As Boolean
        executeSqlCommand = False

        log.LogOut("executeSqlCommand:" & command)

        If IsNothing(sConn) Then
            If Not connectDatabase() Then Exit Function
        End If

        Try
            Dim objCommand As OleDbCommand = sConn.CreateCommand
            objCommand.CommandText = command
            ' OLE DB parameters are bound by position, so values must be given in the same order
            ' as the ? marks; the name "?" is only a label.
            For Each value As Object In values
                objCommand.Parameters.Add(New OleDbParameter("?", value))
            Next

            objCommand.ExecuteNonQuery()
        Catch ex As Exception
            log.ErrorOut("executeSqlCommand", ex.Message)
            Exit Function
        End Try

        executeSqlCommand = True
    End Function

    '■機能:SQLデータベースにリクエストを送る(DataTableを返す)

    '■引数:Sql: SQL文
    '■戻値:Nothing：失敗

    Public Function getRecordset(ByVal sql As String) As DataTable
        getRecordset = Nothing

        log.LogOut("getRecordset:" & sql)

        If IsNothing(sConn) Then
            If Not connectDatabase() Then Exit Function
        End If

        Try
            Dim Command As New OleDbCommand
            Command = sConn.CreateCommand
            Command.CommandText = sql

            ' The command builder attaches to this adapter and derives INSERT, UPDATE and DELETE
            ' commands from the select when updateRecordset calls Update, which needs a
            ' single-table select that returns a key column.
            sAdpter = New OleDbDataAdapter(Command)
            sBuilder = New OleDbCommandBuilder(sAdpter)
            sDataset = New DataSet
            sAdpter.Fill(sDataset)
            ' Only the first result table is returned; a statement that returns no result set
            ' makes Tables(0) throw, which is logged and leaves Nothing.
            getRecordset = sDataset.Tables(0)
        Catch ex As Exception
            log.ErrorOut("getRecordset", Err.Description)
        End Try
    End Function

    '■機能:SQLデータベースにリクエストを送る(DataTableを返す、パラメータ付き)
    '■引数:sql:SQL文(値は ? で示す), values:? に順に渡す値
    '■戻値:Nothing：失敗

    Public Function getRecordset(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        getRecordset = Nothing

        log.LogOut("getRecordset:" & sql)

        If IsNothing(sConn) Then
            If Not connectDatabase() Then Exit Function
        End If

        Try
            Dim Command As OleDbCommand = sConn.CreateCommand
            Command.CommandText = sql
            For Each value As Object In values
                Command.Parameters.Add(New OleDbParameter("?", value))
            Next

            ' Like getRecordset(sql): the adapter and builder serve the next updateRecordset call.
            sAdpter = New OleDbDataAdapter(Command)
            sBuilder = New OleDbCommandBuilder(sAdpter)
            sDataset = New DataSet
            sAdpter.Fill(sDataset)
            getRecordset = sDataset.Tables(0)
        Catch ex As Exception
            log.ErrorOut("getRecordset", ex.Message)
        End Try
    End Function

    '■機能:レコードセットの更新
    '■引数:dt:DataTable
    '■戻値:True/False= 成功/失敗

    Public Function updateRecordset(ByVal dt As DataTable) As Boolean
        updateRecordset = False

        log.LogOut("updateRecordset")

        Try
            ' With no earlier getRecordset there is no adapter, so the result is False; dt should
            ' be the table from the latest getRecordset, because the generated commands follow
            ' that query's columns.
            If IsNothing(sDataset) Then Exit Function

            sAdpter.Update(dt)

            updateRecordset = True
        Catch ex As Exception
            log.ErrorOut("updateRecordset", Err.Description)
        End Try
    End Function

    '■機能:参照文字列
    '■引数:strTable=参照するテーブル
    '■戻値:正常/エラー

    Public Function DLookup(ByVal strField As String, ByVal strTable As String, ByVal strWhere As String) As String
        Dim strMsg As String
        Dim dt As DataTable
        Dim dr As DataRow

        Dim strRet As String = ""

        '初期化
        strMsg = String.Format("SELECT {0} FROM {1} WHERE {2}", strField, strTable, strWhere)
        log.LogOut("DLookup:" & strMsg)

        Try
            '問い合わせ
            dt = getRecordset(strMsg)

            ' A failed query and an empty result both give an empty string, the same as a stored
            ' empty value.
            If dt Is Nothing = True Then
                Return strRet
            End If

            If dt.Rows.Count = 0 Then
                dt.Dispose()
                Return strRet
            End If

            dr = dt.Rows(0)
            ' Only the first column of the first row is read; CStr on a DBNull value throws, and
            ' the catch then returns the empty string.
            strRet = CStr(dr.Item(0))

            dt.Dispose()
        Catch ex As Exception
            log.ErrorOut("DLookup", Err.Description)
        End Try

        Return strRet
    End Function

    ''' <summary>
    ''' Returns tab-separated lines: element 0 holds the column names and each later element holds
    ''' one row. Example: columns ID and Name with one row (1, A) give "ID&lt;TAB&gt;Name" and
    ''' "1&lt;TAB&gt;A". A failed query gives an empty list, and a query with no rows gives only the
    ''' header line.
    ''' </summary>
    Public Function funcGetCombData(ByVal sql As String) As ArrayList
        funcGetCombData = New ArrayList

        Dim dt As DataTable = getRecordset(sql)
        If dt Is Nothing Then Exit Function

        Dim strRow As String
        strRow = ""
        For Each column As DataColumn In dt.Columns
            If strRow.Length > 0 Then strRow = strRow & Chr(9)
            strRow = strRow & column.ColumnName
        Next

        funcGetCombData.Add(strRow)

        If dt.Rows.Count = 0 Then
            dt.Dispose()
            Exit Function
        End If

        For Each dr As DataRow In dt.Rows
            strRow = ""
            For i As Integer = 0 To dr.ItemArray.Length - 1
                If strRow.Length > 0 Then strRow = strRow & Chr(9)
                ' Nz maps DBNull cells to an empty string, so a null value appears as an empty
                ' field between tabs.
                strRow = strRow & Nz(dr(i), "")
            Next

            funcGetCombData.Add(strRow)
        Next

        dt.Dispose()

    End Function

    ''' <summary>
    ''' Returns nulldata only for DBNull; Nothing and every other value pass through unchanged.
    ''' </summary>
    Public Function Nz(ByVal fdata As Object, ByVal nulldata As Object) As Object
        Nz = fdata

        If IsDBNull(fdata) Then
            Nz = nulldata
            Exit Function
        End If
    End Function

End Class
