' Declares the designer-managed sections of an ActiveReports report, namely its page header,
' detail and footer, plus a fixed component limit and a calculation object field.
#Region "Imports"
Imports System.Data.SqlClient
Imports LPCalc.clsLP
Imports HaigoCalcMente
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class rptHaigoList
    Inherits DataDynamics.ActiveReports.ActiveReport

    'ActiveReport はコンポーネント クラスをオーバーライドします。
    'コンポーネントの一覧をクリーンアップしてください。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Nothing is released here, so all cleanup is left to the base report's Dispose.
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'デザイナで必要です。
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this section's events.
    ''' </summary>
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter

    Private Const MAX_GENSO As Integer = 16 '対象とする成分数
    Private objHaigoCalc As clsHaigoCalc

End Class
