' Declares an ActiveReports report whose layout has a page header, a detail section and a page
' footer, holding text boxes, labels, one shape and twenty-one lines. Every control field is
' declared WithEvents, so handlers in this class can bind to its events through Handles clauses.
' The class also keeps a clsHaigoCalc reference and a fixed constant, and its Dispose override
' hands cleanup to the ActiveReport base class.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class rptHaigoList_Save
    Inherits DataDynamics.ActiveReports.ActiveReport

    ''' <summary>
    ''' In ActiveReports the page header section renders once at the top of every printed page.
    ''' </summary>
    Private WithEvents PageHeader As DataDynamics.ActiveReports.PageHeader
    ''' <summary>
    ''' The detail section renders once for each record the report processes, so controls placed
    ''' here repeat per row.
    ''' </summary>
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    ''' <summary>
    ''' The page footer section renders once at the bottom of every printed page.
    ''' </summary>
    Private WithEvents PageFooter As DataDynamics.ActiveReports.PageFooter
    Private WithEvents txtUpper10 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtUpper11 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtUpper12 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtUpper13 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtUpper14 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtUpper15 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtUpper16 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label6 As DataDynamics.ActiveReports.Label
    Private WithEvents Label7 As DataDynamics.ActiveReports.Label
    Private WithEvents Label8 As DataDynamics.ActiveReports.Label
    Private WithEvents Label9 As DataDynamics.ActiveReports.Label
    Private WithEvents Label10 As DataDynamics.ActiveReports.Label
    Private WithEvents Label11 As DataDynamics.ActiveReports.Label
    Private WithEvents txtPrint As DataDynamics.ActiveReports.TextBox
    Private WithEvents lblSeibun As DataDynamics.ActiveReports.Label
    Private WithEvents Label12 As DataDynamics.ActiveReports.Label
    Private WithEvents txtProductWeight As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtPageNumber As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtPages As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtPage As DataDynamics.ActiveReports.TextBox
    Private WithEvents Shape1 As DataDynamics.ActiveReports.Shape
    Private WithEvents Line1 As DataDynamics.ActiveReports.Line
    Private WithEvents Line2 As DataDynamics.ActiveReports.Line
    Private WithEvents Line3 As DataDynamics.ActiveReports.Line
    Private WithEvents Line4 As DataDynamics.ActiveReports.Line
    Private WithEvents Line5 As DataDynamics.ActiveReports.Line
    Private WithEvents Line6 As DataDynamics.ActiveReports.Line
    Private WithEvents Line7 As DataDynamics.ActiveReports.Line
    Private WithEvents Line8 As DataDynamics.ActiveReports.Line
    Private WithEvents Line9 As DataDynamics.ActiveReports.Line
    Private WithEvents Line10 As DataDynamics.ActiveReports.Line
    Private WithEvents Line11 As DataDynamics.ActiveReports.Line
    Private WithEvents Line12 As DataDynamics.ActiveReports.Line
    Private WithEvents Line13 As DataDynamics.ActiveReports.Line
    Private WithEvents Line14 As DataDynamics.ActiveReports.Line
    Private WithEvents Line15 As DataDynamics.ActiveReports.Line
    Private WithEvents Line16 As DataDynamics.ActiveReports.Line
    Private WithEvents Line17 As DataDynamics.ActiveReports.Line
    Private WithEvents Line18 As DataDynamics.ActiveReports.Line
    Private WithEvents Line19 As DataDynamics.ActiveReports.Line
    Private WithEvents Line20 As DataDynamics.ActiveReports.Line
    Private WithEvents Line21 As DataDynamics.ActiveReports.Line

    ''' <summary>
    ''' Being a Private Const, the value 16 is fixed at compile time and visible only inside this
    ''' class.
    ''' </summary>
    Private Const MAX_GENSO As Integer = 16


#Region "メンバ変数"
    ''' <summary>
    ''' This field holds Nothing until code assigns it, so any use must follow that assignment.
    ''' </summary>
    Private objHaigoCalc As clsHaigoCalc
#End Region

    ''' <summary>
    ''' Overriding Dispose lets the report take part in the standard IDisposable pattern of its base
    ''' class.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        ' The base call runs whether disposing is True or False, so the ActiveReport base always
        ' releases its own resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
