' Designer part of an ActiveReports report that has page header, detail and page footer sections,
' a 16-item limit and a clsHoseiCalc field.
Imports DataDynamics.ActiveReports
Imports DataDynamics.ActiveReports.Document

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class rptHoseiList
    Inherits DataDynamics.ActiveReports.ActiveReport

    '原料項目の制限
    Private Const MAX_GENSO As Integer = 16

    Private objHoseiCalc As clsHoseiCalc

    'ActiveReport はリソース一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' This branch is empty, so only the base ActiveReport cleanup runs.
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

#Region "Windows フォーム デザイナで必要です。"
    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these sections' events.
    ''' </summary>
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter
#End Region
End Class
