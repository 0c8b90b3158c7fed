' Loads the chemical component master in 化学成分コード order and numbers each component from 0 in that
' order. Callers use these numbers as the shared index into component arrays and columns. getSeq
' and getName search the list linearly by symbol or by number.
Option Strict Off
Option Explicit On

Imports RALNONO.Common.Sys
Imports RALNONO.Common.Seizou

Public Class clsKagakuSeibun
    Dim objSeibunArray As New ArrayList
  Dim objSystem As RALNONO.Common.Sys.clsSystem
  Public Sub New(ByVal _objSystem As RALNONO.Common.Sys.clsSystem)
    objSystem = _objSystem
    Call subGetSeibun()
  End Sub
    Private Sub subGetSeibun()
        Dim objDb As RALNONO.Common.Sys.clsDb = objSystem.db
        Dim intSeq As Integer = 0
        Dim strSql As String = "SELECT * FROM M化学成分 ORDER BY 化学成分コード"
        Dim objTable As System.Data.DataTable = objDb.getRecordset(strSql)
        For Each objRow As System.Data.DataRow In objTable.Rows
            ' Only the symbol and Japanese name are kept; intSeq counts rows, so it equals the
            ' component's position in the list.
            Call Me.add(intSeq, objDb.Nz(objRow("化学成分記号"), ""), objDb.Nz(objRow("化学成分名"), ""))
            intSeq += 1
        Next

    End Sub
  Public Class clsSeubin
    Public intSeq As Integer
    Public strName As String
    Public strJName As String
  End Class
  ReadOnly Property len As Integer
    Get
            Return objSeibunArray.Count
    End Get
  End Property
    ''' <summary>
    ''' Duplicate symbols are kept, and getSeq then returns the first match's number.
    ''' </summary>
    Public Sub add(ByVal intSeq As Integer, ByVal strName As String, ByVal strJName As String)
        Dim obj As New clsSeubin
        obj.intSeq = intSeq
        obj.strName = strName
        obj.strJName = strJName
        Me.objSeibunArray.Add(obj)
    End Sub
    ''' <summary>
    ''' Returns -1 when no component has the symbol; getName likewise returns an empty string for an
    ''' unknown number.
    ''' </summary>
    Public Function getSeq(ByVal strName As String) As Integer
        For Each obj As clsSeubin In Me.objSeibunArray
            If obj.strName = strName Then Return obj.intSeq
        Next

        Return -1
    End Function
    Public Function getName(ByVal intSeq As Integer) As String
        For Each obj As clsSeubin In Me.objSeibunArray
            If obj.intSeq = intSeq Then Return obj.strName
        Next

        Return ""
    End Function

End Class
