<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class rptHoseiListSub
    Inherits DataDynamics.ActiveReports.ActiveReport

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private WithEvents Detail As DataDynamics.ActiveReports.Detail
    Private WithEvents GroupHeader1 As DataDynamics.ActiveReports.GroupHeader
    Private WithEvents GroupFooter1 As DataDynamics.ActiveReports.GroupFooter
    Private WithEvents txtNo As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtGenryoName As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtItem1 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtItem2 As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label3 As DataDynamics.ActiveReports.Label
    Private WithEvents Label5 As DataDynamics.ActiveReports.Label
    Private WithEvents lblItem1 As DataDynamics.ActiveReports.Label
    Private WithEvents lblItem2 As DataDynamics.ActiveReports.Label
    Private WithEvents lblItem3 As DataDynamics.ActiveReports.Label
    Private WithEvents lblItem4 As DataDynamics.ActiveReports.Label
    Private WithEvents lblItem5 As DataDynamics.ActiveReports.Label
    Private WithEvents lblItem6 As DataDynamics.ActiveReports.Label
    Private WithEvents lblItem7 As DataDynamics.ActiveReports.Label
    Private WithEvents lblItem8 As DataDynamics.ActiveReports.Label
    Private WithEvents lblItem9 As DataDynamics.ActiveReports.Label
    Private WithEvents lblItem10 As DataDynamics.ActiveReports.Label
    Private WithEvents lblItem11 As DataDynamics.ActiveReports.Label
    Private WithEvents lblItem12 As DataDynamics.ActiveReports.Label
    Private WithEvents lblItem13 As DataDynamics.ActiveReports.Label
    Private WithEvents lblItem14 As DataDynamics.ActiveReports.Label
    Private WithEvents lblItem15 As DataDynamics.ActiveReports.Label
    Private WithEvents lblItem16 As DataDynamics.ActiveReports.Label
    Private WithEvents txtItem3 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtItem4 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtItem5 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtItem6 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtItem7 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtItem8 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtItem9 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtItem10 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtItem11 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtItem12 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtItem13 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtItem14 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtItem15 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtItem16 As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtHaigoWeight As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtRealWeight As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtZaiko As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtBudomari As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtTanka As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtGenryoFee As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label1 As DataDynamics.ActiveReports.Label
    Private WithEvents Label2 As DataDynamics.ActiveReports.Label
    Private WithEvents Label4 As DataDynamics.ActiveReports.Label
    Private WithEvents Label6 As DataDynamics.ActiveReports.Label
    Private WithEvents Label7 As DataDynamics.ActiveReports.Label
    Private WithEvents Label8 As DataDynamics.ActiveReports.Label
    Private WithEvents Label10 As DataDynamics.ActiveReports.Label
    Private WithEvents Label9 As DataDynamics.ActiveReports.Label
    Private WithEvents txtSumHaigo As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtSumReal As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtSumFee As DataDynamics.ActiveReports.TextBox
    Private WithEvents txtMemo As DataDynamics.ActiveReports.TextBox
    Private WithEvents Label11 As DataDynamics.ActiveReports.Label
    Private WithEvents Line18 As DataDynamics.ActiveReports.Line
    Private WithEvents Line19 As DataDynamics.ActiveReports.Line
    Private WithEvents Line20 As DataDynamics.ActiveReports.Line
    Private WithEvents Line21 As DataDynamics.ActiveReports.Line
    Private WithEvents Line22 As DataDynamics.ActiveReports.Line
    Private WithEvents Line23 As DataDynamics.ActiveReports.Line
    Private WithEvents Line24 As DataDynamics.ActiveReports.Line
    Private WithEvents Line25 As DataDynamics.ActiveReports.Line
    Private WithEvents Line26 As DataDynamics.ActiveReports.Line
    Private WithEvents Line27 As DataDynamics.ActiveReports.Line
    Private WithEvents Line28 As DataDynamics.ActiveReports.Line
    Private WithEvents Line29 As DataDynamics.ActiveReports.Line
    Private WithEvents Line30 As DataDynamics.ActiveReports.Line
    Private WithEvents Line31 As DataDynamics.ActiveReports.Line
    Private WithEvents Line32 As DataDynamics.ActiveReports.Line
    Private WithEvents Line33 As DataDynamics.ActiveReports.Line
    Private WithEvents Line1 As DataDynamics.ActiveReports.Line
    Private WithEvents Line2 As DataDynamics.ActiveReports.Line
    Private WithEvents Line3 As DataDynamics.ActiveReports.Line
    Private WithEvents Line4 As DataDynamics.ActiveReports.Line
    Private WithEvents Line5 As DataDynamics.ActiveReports.Line
    Private WithEvents Line6 As DataDynamics.ActiveReports.Line
    Private WithEvents Line7 As DataDynamics.ActiveReports.Line
    Private WithEvents Line8 As DataDynamics.ActiveReports.Line
    Private WithEvents Line10 As DataDynamics.ActiveReports.Line
    Private WithEvents Line11 As DataDynamics.ActiveReports.Line
    Private WithEvents Line12 As DataDynamics.ActiveReports.Line
    Private WithEvents Line13 As DataDynamics.ActiveReports.Line
    Private WithEvents Line14 As DataDynamics.ActiveReports.Line
    Private WithEvents Line15 As DataDynamics.ActiveReports.Line
    Private WithEvents Line16 As DataDynamics.ActiveReports.Line
    Private WithEvents Line17 As DataDynamics.ActiveReports.Line
    Private WithEvents Line34 As DataDynamics.ActiveReports.Line
    Private WithEvents Line35 As DataDynamics.ActiveReports.Line
    Private WithEvents Line36 As DataDynamics.ActiveReports.Line
    Private WithEvents Line37 As DataDynamics.ActiveReports.Line
    Private WithEvents Line38 As DataDynamics.ActiveReports.Line
    Private WithEvents Line39 As DataDynamics.ActiveReports.Line
    Private WithEvents Line40 As DataDynamics.ActiveReports.Line
    Private WithEvents Line41 As DataDynamics.ActiveReports.Line
    Private WithEvents Line42 As DataDynamics.ActiveReports.Line
    Private WithEvents Line43 As DataDynamics.ActiveReports.Line
    Private WithEvents Line44 As DataDynamics.ActiveReports.Line
    Private WithEvents Line45 As DataDynamics.ActiveReports.Line
    Private WithEvents Shape1 As DataDynamics.ActiveReports.Shape
    '<summary>
    'Required method for Designer support - do not modify
    'the contents of this method with the code editor.
    '</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(rptHoseiListSub))
        Me.Detail = New DataDynamics.ActiveReports.Detail
        Me.txtNo = New DataDynamics.ActiveReports.TextBox
        Me.txtGenryoName = New DataDynamics.ActiveReports.TextBox
        Me.txtItem1 = New DataDynamics.ActiveReports.TextBox
        Me.txtItem2 = New DataDynamics.ActiveReports.TextBox
        Me.txtItem3 = New DataDynamics.ActiveReports.TextBox
        Me.txtItem4 = New DataDynamics.ActiveReports.TextBox
        Me.txtItem5 = New DataDynamics.ActiveReports.TextBox
        Me.txtItem6 = New DataDynamics.ActiveReports.TextBox
        Me.txtItem7 = New DataDynamics.ActiveReports.TextBox
        Me.txtItem8 = New DataDynamics.ActiveReports.TextBox
        Me.txtItem9 = New DataDynamics.ActiveReports.TextBox
        Me.txtItem10 = New DataDynamics.ActiveReports.TextBox
        Me.txtItem11 = New DataDynamics.ActiveReports.TextBox
        Me.txtItem12 = New DataDynamics.ActiveReports.TextBox
        Me.txtItem13 = New DataDynamics.ActiveReports.TextBox
        Me.txtItem14 = New DataDynamics.ActiveReports.TextBox
        Me.txtItem15 = New DataDynamics.ActiveReports.TextBox
        Me.txtItem16 = New DataDynamics.ActiveReports.TextBox
        Me.txtHaigoWeight = New DataDynamics.ActiveReports.TextBox
        Me.txtRealWeight = New DataDynamics.ActiveReports.TextBox
        Me.txtZaiko = New DataDynamics.ActiveReports.TextBox
        Me.txtBudomari = New DataDynamics.ActiveReports.TextBox
        Me.txtTanka = New DataDynamics.ActiveReports.TextBox
        Me.txtGenryoFee = New DataDynamics.ActiveReports.TextBox
        Me.Line18 = New DataDynamics.ActiveReports.Line
        Me.Line19 = New DataDynamics.ActiveReports.Line
        Me.Line20 = New DataDynamics.ActiveReports.Line
        Me.Line21 = New DataDynamics.ActiveReports.Line
        Me.Line22 = New DataDynamics.ActiveReports.Line
        Me.Line23 = New DataDynamics.ActiveReports.Line
        Me.Line24 = New DataDynamics.ActiveReports.Line
        Me.Line25 = New DataDynamics.ActiveReports.Line
        Me.Line26 = New DataDynamics.ActiveReports.Line
        Me.Line27 = New DataDynamics.ActiveReports.Line
        Me.Line28 = New DataDynamics.ActiveReports.Line
        Me.Line29 = New DataDynamics.ActiveReports.Line
        Me.Line30 = New DataDynamics.ActiveReports.Line
        Me.Line31 = New DataDynamics.ActiveReports.Line
        Me.Line32 = New DataDynamics.ActiveReports.Line
        Me.Line33 = New DataDynamics.ActiveReports.Line
        Me.Line40 = New DataDynamics.ActiveReports.Line
        Me.Line41 = New DataDynamics.ActiveReports.Line
        Me.Line42 = New DataDynamics.ActiveReports.Line
        Me.GroupHeader1 = New DataDynamics.ActiveReports.GroupHeader
        Me.Label5 = New DataDynamics.ActiveReports.Label
        Me.Label3 = New DataDynamics.ActiveReports.Label
        Me.lblItem1 = New DataDynamics.ActiveReports.Label
        Me.lblItem2 = New DataDynamics.ActiveReports.Label
        Me.lblItem3 = New DataDynamics.ActiveReports.Label
        Me.lblItem4 = New DataDynamics.ActiveReports.Label
        Me.lblItem5 = New DataDynamics.ActiveReports.Label
        Me.lblItem6 = New DataDynamics.ActiveReports.Label
        Me.lblItem7 = New DataDynamics.ActiveReports.Label
        Me.lblItem8 = New DataDynamics.ActiveReports.Label
        Me.lblItem9 = New DataDynamics.ActiveReports.Label
        Me.lblItem10 = New DataDynamics.ActiveReports.Label
        Me.lblItem11 = New DataDynamics.ActiveReports.Label
        Me.lblItem12 = New DataDynamics.ActiveReports.Label
        Me.lblItem13 = New DataDynamics.ActiveReports.Label
        Me.lblItem14 = New DataDynamics.ActiveReports.Label
        Me.lblItem15 = New DataDynamics.ActiveReports.Label
        Me.lblItem16 = New DataDynamics.ActiveReports.Label
        Me.Label1 = New DataDynamics.ActiveReports.Label
        Me.Label2 = New DataDynamics.ActiveReports.Label
        Me.Label4 = New DataDynamics.ActiveReports.Label
        Me.Label6 = New DataDynamics.ActiveReports.Label
        Me.Label7 = New DataDynamics.ActiveReports.Label
        Me.Label8 = New DataDynamics.ActiveReports.Label
        Me.Line1 = New DataDynamics.ActiveReports.Line
        Me.Line2 = New DataDynamics.ActiveReports.Line
        Me.Line3 = New DataDynamics.ActiveReports.Line
        Me.Line4 = New DataDynamics.ActiveReports.Line
        Me.Line5 = New DataDynamics.ActiveReports.Line
        Me.Line6 = New DataDynamics.ActiveReports.Line
        Me.Line7 = New DataDynamics.ActiveReports.Line
        Me.Line8 = New DataDynamics.ActiveReports.Line
        Me.Line10 = New DataDynamics.ActiveReports.Line
        Me.Line11 = New DataDynamics.ActiveReports.Line
        Me.Line12 = New DataDynamics.ActiveReports.Line
        Me.Line13 = New DataDynamics.ActiveReports.Line
        Me.Line14 = New DataDynamics.ActiveReports.Line
        Me.Line15 = New DataDynamics.ActiveReports.Line
        Me.Line16 = New DataDynamics.ActiveReports.Line
        Me.Line17 = New DataDynamics.ActiveReports.Line
        Me.Shape1 = New DataDynamics.ActiveReports.Shape
        Me.GroupFooter1 = New DataDynamics.ActiveReports.GroupFooter
        Me.Label10 = New DataDynamics.ActiveReports.Label
        Me.Label9 = New DataDynamics.ActiveReports.Label
        Me.txtSumHaigo = New DataDynamics.ActiveReports.TextBox
        Me.txtSumReal = New DataDynamics.ActiveReports.TextBox
        Me.txtSumFee = New DataDynamics.ActiveReports.TextBox
        Me.txtMemo = New DataDynamics.ActiveReports.TextBox
        Me.Label11 = New DataDynamics.ActiveReports.Label
        Me.Line34 = New DataDynamics.ActiveReports.Line
        Me.Line35 = New DataDynamics.ActiveReports.Line
        Me.Line36 = New DataDynamics.ActiveReports.Line
        Me.Line37 = New DataDynamics.ActiveReports.Line
        Me.Line38 = New DataDynamics.ActiveReports.Line
        Me.Line39 = New DataDynamics.ActiveReports.Line
        Me.Line43 = New DataDynamics.ActiveReports.Line
        Me.Line44 = New DataDynamics.ActiveReports.Line
        Me.Line45 = New DataDynamics.ActiveReports.Line
        CType(Me.txtNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGenryoName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHaigoWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRealWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtZaiko, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBudomari, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTanka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGenryoFee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSumHaigo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSumReal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSumFee, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.ColumnSpacing = 0.0!
        Me.Detail.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtNo, Me.txtGenryoName, Me.txtItem1, Me.txtItem2, Me.txtItem3, Me.txtItem4, Me.txtItem5, Me.txtItem6, Me.txtItem7, Me.txtItem8, Me.txtItem9, Me.txtItem10, Me.txtItem11, Me.txtItem12, Me.txtItem13, Me.txtItem14, Me.txtItem15, Me.txtItem16, Me.txtHaigoWeight, Me.txtRealWeight, Me.txtZaiko, Me.txtBudomari, Me.txtTanka, Me.txtGenryoFee, Me.Line18, Me.Line19, Me.Line20, Me.Line21, Me.Line22, Me.Line23, Me.Line24, Me.Line25, Me.Line26, Me.Line27, Me.Line28, Me.Line29, Me.Line30, Me.Line31, Me.Line32, Me.Line33, Me.Line40, Me.Line41, Me.Line42})
        Me.Detail.Height = 0.3937008!
        Me.Detail.Name = "Detail"
        '
        'txtNo
        '
        Me.txtNo.Height = 0.3937008!
        Me.txtNo.Left = 5.960464E-08!
        Me.txtNo.MultiLine = False
        Me.txtNo.Name = "txtNo"
        Me.txtNo.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtNo.Style = "font-size: 9pt; text-align: center; vertical-align: middle; white-space: nowrap"
        Me.txtNo.Text = Nothing
        Me.txtNo.Top = 0!
        Me.txtNo.Width = 0.3149606!
        '
        'txtGenryoName
        '
        Me.txtGenryoName.Height = 0.3937008!
        Me.txtGenryoName.Left = 0.3149607!
        Me.txtGenryoName.MultiLine = False
        Me.txtGenryoName.Name = "txtGenryoName"
        Me.txtGenryoName.Padding = New DataDynamics.ActiveReports.PaddingEx(2, 0, 0, 0)
        Me.txtGenryoName.Style = "font-size: 9pt; text-align: left; vertical-align: middle; white-space: nowrap"
        Me.txtGenryoName.Text = Nothing
        Me.txtGenryoName.Top = 0!
        Me.txtGenryoName.Width = 2.409055!
        '
        'txtItem1
        '
        Me.txtItem1.Height = 0.1968504!
        Me.txtItem1.Left = 6.621654!
        Me.txtItem1.MultiLine = False
        Me.txtItem1.Name = "txtItem1"
        Me.txtItem1.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem1.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem1.Text = Nothing
        Me.txtItem1.Top = 0!
        Me.txtItem1.Width = 0.5511811!
        '
        'txtItem2
        '
        Me.txtItem2.Height = 0.1968504!
        Me.txtItem2.Left = 7.17284!
        Me.txtItem2.MultiLine = False
        Me.txtItem2.Name = "txtItem2"
        Me.txtItem2.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem2.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem2.Text = Nothing
        Me.txtItem2.Top = 0!
        Me.txtItem2.Width = 0.5511811!
        '
        'txtItem3
        '
        Me.txtItem3.Height = 0.1968504!
        Me.txtItem3.Left = 7.72402!
        Me.txtItem3.MultiLine = False
        Me.txtItem3.Name = "txtItem3"
        Me.txtItem3.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem3.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem3.Text = Nothing
        Me.txtItem3.Top = 0!
        Me.txtItem3.Width = 0.5511811!
        '
        'txtItem4
        '
        Me.txtItem4.Height = 0.1968504!
        Me.txtItem4.Left = 8.275203!
        Me.txtItem4.MultiLine = False
        Me.txtItem4.Name = "txtItem4"
        Me.txtItem4.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem4.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem4.Text = Nothing
        Me.txtItem4.Top = 0!
        Me.txtItem4.Width = 0.5511811!
        '
        'txtItem5
        '
        Me.txtItem5.Height = 0.1968504!
        Me.txtItem5.Left = 8.826383!
        Me.txtItem5.MultiLine = False
        Me.txtItem5.Name = "txtItem5"
        Me.txtItem5.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem5.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem5.Text = Nothing
        Me.txtItem5.Top = 0!
        Me.txtItem5.Width = 0.5511811!
        '
        'txtItem6
        '
        Me.txtItem6.Height = 0.1968504!
        Me.txtItem6.Left = 9.377564!
        Me.txtItem6.MultiLine = False
        Me.txtItem6.Name = "txtItem6"
        Me.txtItem6.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem6.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem6.Text = Nothing
        Me.txtItem6.Top = 0!
        Me.txtItem6.Width = 0.5511811!
        '
        'txtItem7
        '
        Me.txtItem7.Height = 0.1968504!
        Me.txtItem7.Left = 9.928744!
        Me.txtItem7.MultiLine = False
        Me.txtItem7.Name = "txtItem7"
        Me.txtItem7.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem7.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem7.Text = Nothing
        Me.txtItem7.Top = 0!
        Me.txtItem7.Width = 0.5511811!
        '
        'txtItem8
        '
        Me.txtItem8.Height = 0.1968504!
        Me.txtItem8.Left = 10.47992!
        Me.txtItem8.MultiLine = False
        Me.txtItem8.Name = "txtItem8"
        Me.txtItem8.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem8.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem8.Text = Nothing
        Me.txtItem8.Top = 0!
        Me.txtItem8.Width = 0.5511811!
        '
        'txtItem9
        '
        Me.txtItem9.Height = 0.1968504!
        Me.txtItem9.Left = 6.621654!
        Me.txtItem9.MultiLine = False
        Me.txtItem9.Name = "txtItem9"
        Me.txtItem9.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem9.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem9.Text = Nothing
        Me.txtItem9.Top = 0.1968504!
        Me.txtItem9.Width = 0.5511811!
        '
        'txtItem10
        '
        Me.txtItem10.Height = 0.1968504!
        Me.txtItem10.Left = 7.17284!
        Me.txtItem10.MultiLine = False
        Me.txtItem10.Name = "txtItem10"
        Me.txtItem10.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem10.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem10.Text = Nothing
        Me.txtItem10.Top = 0.1968504!
        Me.txtItem10.Width = 0.5511811!
        '
        'txtItem11
        '
        Me.txtItem11.Height = 0.1968504!
        Me.txtItem11.Left = 7.72402!
        Me.txtItem11.MultiLine = False
        Me.txtItem11.Name = "txtItem11"
        Me.txtItem11.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem11.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem11.Text = Nothing
        Me.txtItem11.Top = 0.1968504!
        Me.txtItem11.Width = 0.5511811!
        '
        'txtItem12
        '
        Me.txtItem12.Height = 0.1968504!
        Me.txtItem12.Left = 8.275203!
        Me.txtItem12.MultiLine = False
        Me.txtItem12.Name = "txtItem12"
        Me.txtItem12.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem12.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem12.Text = Nothing
        Me.txtItem12.Top = 0.1968504!
        Me.txtItem12.Width = 0.5511811!
        '
        'txtItem13
        '
        Me.txtItem13.Height = 0.1968504!
        Me.txtItem13.Left = 8.826383!
        Me.txtItem13.MultiLine = False
        Me.txtItem13.Name = "txtItem13"
        Me.txtItem13.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem13.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem13.Text = Nothing
        Me.txtItem13.Top = 0.1968504!
        Me.txtItem13.Width = 0.5511811!
        '
        'txtItem14
        '
        Me.txtItem14.Height = 0.1968504!
        Me.txtItem14.Left = 9.377564!
        Me.txtItem14.MultiLine = False
        Me.txtItem14.Name = "txtItem14"
        Me.txtItem14.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem14.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem14.Text = Nothing
        Me.txtItem14.Top = 0.1968504!
        Me.txtItem14.Width = 0.5511811!
        '
        'txtItem15
        '
        Me.txtItem15.Height = 0.1968504!
        Me.txtItem15.Left = 9.928744!
        Me.txtItem15.MultiLine = False
        Me.txtItem15.Name = "txtItem15"
        Me.txtItem15.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem15.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem15.Text = Nothing
        Me.txtItem15.Top = 0.1968504!
        Me.txtItem15.Width = 0.5511811!
        '
        'txtItem16
        '
        Me.txtItem16.Height = 0.1968504!
        Me.txtItem16.Left = 10.47992!
        Me.txtItem16.MultiLine = False
        Me.txtItem16.Name = "txtItem16"
        Me.txtItem16.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem16.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem16.Text = Nothing
        Me.txtItem16.Top = 0.1968504!
        Me.txtItem16.Width = 0.5511811!
        '
        'txtHaigoWeight
        '
        Me.txtHaigoWeight.Height = 0.3937008!
        Me.txtHaigoWeight.Left = 2.724016!
        Me.txtHaigoWeight.MultiLine = False
        Me.txtHaigoWeight.Name = "txtHaigoWeight"
        Me.txtHaigoWeight.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtHaigoWeight.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtHaigoWeight.Text = Nothing
        Me.txtHaigoWeight.Top = 0!
        Me.txtHaigoWeight.Width = 0.7086614!
        '
        'txtRealWeight
        '
        Me.txtRealWeight.Height = 0.3937008!
        Me.txtRealWeight.Left = 3.432678!
        Me.txtRealWeight.MultiLine = False
        Me.txtRealWeight.Name = "txtRealWeight"
        Me.txtRealWeight.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtRealWeight.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtRealWeight.Text = Nothing
        Me.txtRealWeight.Top = 0!
        Me.txtRealWeight.Width = 0.7086614!
        '
        'txtZaiko
        '
        Me.txtZaiko.Height = 0.3937008!
        Me.txtZaiko.Left = 4.141339!
        Me.txtZaiko.MultiLine = False
        Me.txtZaiko.Name = "txtZaiko"
        Me.txtZaiko.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtZaiko.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtZaiko.Text = Nothing
        Me.txtZaiko.Top = 0!
        Me.txtZaiko.Width = 0.7874016!
        '
        'txtBudomari
        '
        Me.txtBudomari.Height = 0.3937008!
        Me.txtBudomari.Left = 4.928741!
        Me.txtBudomari.MultiLine = False
        Me.txtBudomari.Name = "txtBudomari"
        Me.txtBudomari.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtBudomari.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtBudomari.Text = Nothing
        Me.txtBudomari.Top = 0!
        Me.txtBudomari.Width = 0.3937008!
        '
        'txtTanka
        '
        Me.txtTanka.Height = 0.3937008!
        Me.txtTanka.Left = 5.322441!
        Me.txtTanka.MultiLine = False
        Me.txtTanka.Name = "txtTanka"
        Me.txtTanka.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtTanka.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtTanka.Text = Nothing
        Me.txtTanka.Top = 0!
        Me.txtTanka.Width = 0.5905512!
        '
        'txtGenryoFee
        '
        Me.txtGenryoFee.Height = 0.3937008!
        Me.txtGenryoFee.Left = 5.912992!
        Me.txtGenryoFee.MultiLine = False
        Me.txtGenryoFee.Name = "txtGenryoFee"
        Me.txtGenryoFee.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtGenryoFee.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtGenryoFee.Text = Nothing
        Me.txtGenryoFee.Top = 0!
        Me.txtGenryoFee.Width = 0.7086614!
        '
        'Line18
        '
        Me.Line18.Height = 0.3937008!
        Me.Line18.Left = 0.3149607!
        Me.Line18.LineWeight = 2.0!
        Me.Line18.Name = "Line18"
        Me.Line18.Top = 0!
        Me.Line18.Width = 0.0!
        Me.Line18.X1 = 0.3149607!
        Me.Line18.X2 = 0.3149607!
        Me.Line18.Y1 = 0!
        Me.Line18.Y2 = 0.3937008!
        '
        'Line19
        '
        Me.Line19.Height = 0.3937008!
        Me.Line19.Left = 2.724016!
        Me.Line19.LineWeight = 2.0!
        Me.Line19.Name = "Line19"
        Me.Line19.Top = 0!
        Me.Line19.Width = 0.0!
        Me.Line19.X1 = 2.724016!
        Me.Line19.X2 = 2.724016!
        Me.Line19.Y1 = 0!
        Me.Line19.Y2 = 0.3937008!
        '
        'Line20
        '
        Me.Line20.Height = 0.3937008!
        Me.Line20.Left = 3.432678!
        Me.Line20.LineWeight = 2.0!
        Me.Line20.Name = "Line20"
        Me.Line20.Top = 0!
        Me.Line20.Width = 0.0!
        Me.Line20.X1 = 3.432678!
        Me.Line20.X2 = 3.432678!
        Me.Line20.Y1 = 0!
        Me.Line20.Y2 = 0.3937008!
        '
        'Line21
        '
        Me.Line21.Height = 0.3937008!
        Me.Line21.Left = 4.141339!
        Me.Line21.LineWeight = 2.0!
        Me.Line21.Name = "Line21"
        Me.Line21.Top = 0!
        Me.Line21.Width = 0.0!
        Me.Line21.X1 = 4.141339!
        Me.Line21.X2 = 4.141339!
        Me.Line21.Y1 = 0!
        Me.Line21.Y2 = 0.3937008!
        '
        'Line22
        '
        Me.Line22.Height = 0.3937008!
        Me.Line22.Left = 4.938977!
        Me.Line22.LineWeight = 2.0!
        Me.Line22.Name = "Line22"
        Me.Line22.Top = 0!
        Me.Line22.Width = 0.0!
        Me.Line22.X1 = 4.938977!
        Me.Line22.X2 = 4.938977!
        Me.Line22.Y1 = 0!
        Me.Line22.Y2 = 0.3937008!
        '
        'Line23
        '
        Me.Line23.Height = 0.3937008!
        Me.Line23.Left = 5.322441!
        Me.Line23.LineWeight = 2.0!
        Me.Line23.Name = "Line23"
        Me.Line23.Top = 0!
        Me.Line23.Width = 0.0!
        Me.Line23.X1 = 5.322441!
        Me.Line23.X2 = 5.322441!
        Me.Line23.Y1 = 0!
        Me.Line23.Y2 = 0.3937008!
        '
        'Line24
        '
        Me.Line24.Height = 0.3937008!
        Me.Line24.Left = 5.912992!
        Me.Line24.LineWeight = 2.0!
        Me.Line24.Name = "Line24"
        Me.Line24.Top = 0!
        Me.Line24.Width = 0.0!
        Me.Line24.X1 = 5.912992!
        Me.Line24.X2 = 5.912992!
        Me.Line24.Y1 = 0!
        Me.Line24.Y2 = 0.3937008!
        '
        'Line25
        '
        Me.Line25.Height = 0.3937008!
        Me.Line25.Left = 6.621654!
        Me.Line25.LineWeight = 2.0!
        Me.Line25.Name = "Line25"
        Me.Line25.Top = 0!
        Me.Line25.Width = 0.0!
        Me.Line25.X1 = 6.621654!
        Me.Line25.X2 = 6.621654!
        Me.Line25.Y1 = 0!
        Me.Line25.Y2 = 0.3937008!
        '
        'Line26
        '
        Me.Line26.Height = 0.0!
        Me.Line26.Left = 6.621654!
        Me.Line26.LineWeight = 2.0!
        Me.Line26.Name = "Line26"
        Me.Line26.Top = 0.1968504!
        Me.Line26.Width = 4.409456!
        Me.Line26.X1 = 6.621654!
        Me.Line26.X2 = 11.03111!
        Me.Line26.Y1 = 0.1968504!
        Me.Line26.Y2 = 0.1968504!
        '
        'Line27
        '
        Me.Line27.Height = 0.3937008!
        Me.Line27.Left = 7.172835!
        Me.Line27.LineWeight = 2.0!
        Me.Line27.Name = "Line27"
        Me.Line27.Top = 0!
        Me.Line27.Width = 0.0!
        Me.Line27.X1 = 7.172835!
        Me.Line27.X2 = 7.172835!
        Me.Line27.Y1 = 0!
        Me.Line27.Y2 = 0.3937008!
        '
        'Line28
        '
        Me.Line28.Height = 0.3937008!
        Me.Line28.Left = 7.724016!
        Me.Line28.LineWeight = 2.0!
        Me.Line28.Name = "Line28"
        Me.Line28.Top = 0!
        Me.Line28.Width = 0.0!
        Me.Line28.X1 = 7.724016!
        Me.Line28.X2 = 7.724016!
        Me.Line28.Y1 = 0!
        Me.Line28.Y2 = 0.3937008!
        '
        'Line29
        '
        Me.Line29.Height = 0.3937008!
        Me.Line29.Left = 8.275197!
        Me.Line29.LineWeight = 2.0!
        Me.Line29.Name = "Line29"
        Me.Line29.Top = 0!
        Me.Line29.Width = 0.0!
        Me.Line29.X1 = 8.275197!
        Me.Line29.X2 = 8.275197!
        Me.Line29.Y1 = 0!
        Me.Line29.Y2 = 0.3937008!
        '
        'Line30
        '
        Me.Line30.Height = 0.3937008!
        Me.Line30.Left = 8.826379!
        Me.Line30.LineWeight = 2.0!
        Me.Line30.Name = "Line30"
        Me.Line30.Top = 0!
        Me.Line30.Width = 0.0!
        Me.Line30.X1 = 8.826379!
        Me.Line30.X2 = 8.826379!
        Me.Line30.Y1 = 0!
        Me.Line30.Y2 = 0.3937008!
        '
        'Line31
        '
        Me.Line31.Height = 0.3937008!
        Me.Line31.Left = 9.37756!
        Me.Line31.LineWeight = 2.0!
        Me.Line31.Name = "Line31"
        Me.Line31.Top = 0!
        Me.Line31.Width = 0.0!
        Me.Line31.X1 = 9.37756!
        Me.Line31.X2 = 9.37756!
        Me.Line31.Y1 = 0!
        Me.Line31.Y2 = 0.3937008!
        '
        'Line32
        '
        Me.Line32.Height = 0.3937008!
        Me.Line32.Left = 9.928741!
        Me.Line32.LineWeight = 2.0!
        Me.Line32.Name = "Line32"
        Me.Line32.Top = 0!
        Me.Line32.Width = 0.0!
        Me.Line32.X1 = 9.928741!
        Me.Line32.X2 = 9.928741!
        Me.Line32.Y1 = 0!
        Me.Line32.Y2 = 0.3937008!
        '
        'Line33
        '
        Me.Line33.Height = 0.3937008!
        Me.Line33.Left = 10.47992!
        Me.Line33.LineWeight = 2.0!
        Me.Line33.Name = "Line33"
        Me.Line33.Top = 0!
        Me.Line33.Width = 0.0!
        Me.Line33.X1 = 10.47992!
        Me.Line33.X2 = 10.47992!
        Me.Line33.Y1 = 0!
        Me.Line33.Y2 = 0.3937008!
        '
        'Line40
        '
        Me.Line40.Height = 0.0!
        Me.Line40.Left = 0!
        Me.Line40.LineWeight = 2.0!
        Me.Line40.Name = "Line40"
        Me.Line40.Top = 0.3937008!
        Me.Line40.Width = 11.0315!
        Me.Line40.X1 = 0!
        Me.Line40.X2 = 11.0315!
        Me.Line40.Y1 = 0.3937008!
        Me.Line40.Y2 = 0.3937008!
        '
        'Line41
        '
        Me.Line41.Height = 0.3937008!
        Me.Line41.Left = 0!
        Me.Line41.LineWeight = 3.0!
        Me.Line41.Name = "Line41"
        Me.Line41.Top = 0!
        Me.Line41.Width = 0!
        Me.Line41.X1 = 0!
        Me.Line41.X2 = 0!
        Me.Line41.Y1 = 0!
        Me.Line41.Y2 = 0.3937008!
        '
        'Line42
        '
        Me.Line42.Height = 0.3937008!
        Me.Line42.Left = 11.0311!
        Me.Line42.LineWeight = 3.0!
        Me.Line42.Name = "Line42"
        Me.Line42.Top = 0!
        Me.Line42.Width = 0!
        Me.Line42.X1 = 11.0311!
        Me.Line42.X2 = 11.0311!
        Me.Line42.Y1 = 0!
        Me.Line42.Y2 = 0.3937008!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label5, Me.Label3, Me.lblItem1, Me.lblItem2, Me.lblItem3, Me.lblItem4, Me.lblItem5, Me.lblItem6, Me.lblItem7, Me.lblItem8, Me.lblItem9, Me.lblItem10, Me.lblItem11, Me.lblItem12, Me.lblItem13, Me.lblItem14, Me.lblItem15, Me.lblItem16, Me.Label1, Me.Label2, Me.Label4, Me.Label6, Me.Label7, Me.Label8, Me.Line1, Me.Line2, Me.Line3, Me.Line4, Me.Line5, Me.Line6, Me.Line7, Me.Line8, Me.Line10, Me.Line11, Me.Line12, Me.Line13, Me.Line14, Me.Line15, Me.Line16, Me.Line17, Me.Shape1})
        Me.GroupHeader1.Height = 0.3937008!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'Label5
        '
        Me.Label5.Height = 0.3937008!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 5.960464E-08!
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.Label5.Text = "No"
        Me.Label5.Top = 0!
        Me.Label5.Width = 0.3149606!
        '
        'Label3
        '
        Me.Label3.Height = 0.3937008!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 0.3149607!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.Label3.Text = "原料名"
        Me.Label3.Top = 0!
        Me.Label3.Width = 2.409055!
        '
        'lblItem1
        '
        Me.lblItem1.Height = 0.1968504!
        Me.lblItem1.HyperLink = Nothing
        Me.lblItem1.Left = 6.621654!
        Me.lblItem1.Name = "lblItem1"
        Me.lblItem1.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem1.Text = ""
        Me.lblItem1.Top = 0!
        Me.lblItem1.Width = 0.5511811!
        '
        'lblItem2
        '
        Me.lblItem2.Height = 0.1968504!
        Me.lblItem2.HyperLink = Nothing
        Me.lblItem2.Left = 7.172835!
        Me.lblItem2.Name = "lblItem2"
        Me.lblItem2.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem2.Text = ""
        Me.lblItem2.Top = 0!
        Me.lblItem2.Width = 0.5511811!
        '
        'lblItem3
        '
        Me.lblItem3.Height = 0.1968504!
        Me.lblItem3.HyperLink = Nothing
        Me.lblItem3.Left = 7.724016!
        Me.lblItem3.Name = "lblItem3"
        Me.lblItem3.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem3.Text = ""
        Me.lblItem3.Top = 0!
        Me.lblItem3.Width = 0.5511811!
        '
        'lblItem4
        '
        Me.lblItem4.Height = 0.1968504!
        Me.lblItem4.HyperLink = Nothing
        Me.lblItem4.Left = 8.275197!
        Me.lblItem4.Name = "lblItem4"
        Me.lblItem4.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem4.Text = ""
        Me.lblItem4.Top = 0!
        Me.lblItem4.Width = 0.5511811!
        '
        'lblItem5
        '
        Me.lblItem5.Height = 0.1968504!
        Me.lblItem5.HyperLink = Nothing
        Me.lblItem5.Left = 8.826379!
        Me.lblItem5.Name = "lblItem5"
        Me.lblItem5.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem5.Text = ""
        Me.lblItem5.Top = 0!
        Me.lblItem5.Width = 0.5511811!
        '
        'lblItem6
        '
        Me.lblItem6.Height = 0.1968504!
        Me.lblItem6.HyperLink = Nothing
        Me.lblItem6.Left = 9.377559!
        Me.lblItem6.Name = "lblItem6"
        Me.lblItem6.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem6.Text = ""
        Me.lblItem6.Top = 0!
        Me.lblItem6.Width = 0.5511811!
        '
        'lblItem7
        '
        Me.lblItem7.Height = 0.1968504!
        Me.lblItem7.HyperLink = Nothing
        Me.lblItem7.Left = 9.928741!
        Me.lblItem7.Name = "lblItem7"
        Me.lblItem7.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem7.Text = ""
        Me.lblItem7.Top = 0!
        Me.lblItem7.Width = 0.5511811!
        '
        'lblItem8
        '
        Me.lblItem8.Height = 0.1968504!
        Me.lblItem8.HyperLink = Nothing
        Me.lblItem8.Left = 10.47992!
        Me.lblItem8.Name = "lblItem8"
        Me.lblItem8.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem8.Text = ""
        Me.lblItem8.Top = 0!
        Me.lblItem8.Width = 0.5511811!
        '
        'lblItem9
        '
        Me.lblItem9.Height = 0.1968504!
        Me.lblItem9.HyperLink = Nothing
        Me.lblItem9.Left = 6.621659!
        Me.lblItem9.Name = "lblItem9"
        Me.lblItem9.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem9.Text = ""
        Me.lblItem9.Top = 0.1968504!
        Me.lblItem9.Width = 0.5511811!
        '
        'lblItem10
        '
        Me.lblItem10.Height = 0.1968504!
        Me.lblItem10.HyperLink = Nothing
        Me.lblItem10.Left = 7.17284!
        Me.lblItem10.Name = "lblItem10"
        Me.lblItem10.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem10.Text = ""
        Me.lblItem10.Top = 0.1968504!
        Me.lblItem10.Width = 0.5511811!
        '
        'lblItem11
        '
        Me.lblItem11.Height = 0.1968504!
        Me.lblItem11.HyperLink = Nothing
        Me.lblItem11.Left = 7.72402!
        Me.lblItem11.Name = "lblItem11"
        Me.lblItem11.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem11.Text = ""
        Me.lblItem11.Top = 0.1968504!
        Me.lblItem11.Width = 0.5511811!
        '
        'lblItem12
        '
        Me.lblItem12.Height = 0.1968504!
        Me.lblItem12.HyperLink = Nothing
        Me.lblItem12.Left = 8.275203!
        Me.lblItem12.Name = "lblItem12"
        Me.lblItem12.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem12.Text = ""
        Me.lblItem12.Top = 0.1968504!
        Me.lblItem12.Width = 0.5511811!
        '
        'lblItem13
        '
        Me.lblItem13.Height = 0.1968504!
        Me.lblItem13.HyperLink = Nothing
        Me.lblItem13.Left = 8.826383!
        Me.lblItem13.Name = "lblItem13"
        Me.lblItem13.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem13.Text = ""
        Me.lblItem13.Top = 0.1968504!
        Me.lblItem13.Width = 0.5511811!
        '
        'lblItem14
        '
        Me.lblItem14.Height = 0.1968504!
        Me.lblItem14.HyperLink = Nothing
        Me.lblItem14.Left = 9.377564!
        Me.lblItem14.Name = "lblItem14"
        Me.lblItem14.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem14.Text = ""
        Me.lblItem14.Top = 0.1968504!
        Me.lblItem14.Width = 0.5511811!
        '
        'lblItem15
        '
        Me.lblItem15.Height = 0.1968504!
        Me.lblItem15.HyperLink = Nothing
        Me.lblItem15.Left = 9.928744!
        Me.lblItem15.Name = "lblItem15"
        Me.lblItem15.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem15.Text = ""
        Me.lblItem15.Top = 0.1968504!
        Me.lblItem15.Width = 0.5511811!
        '
        'lblItem16
        '
        Me.lblItem16.Height = 0.1968504!
        Me.lblItem16.HyperLink = Nothing
        Me.lblItem16.Left = 10.47992!
        Me.lblItem16.Name = "lblItem16"
        Me.lblItem16.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem16.Text = ""
        Me.lblItem16.Top = 0.1968504!
        Me.lblItem16.Width = 0.5511811!
        '
        'Label1
        '
        Me.Label1.Height = 0.3937008!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 2.724016!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.Label1.Text = "配合重量 (Kg)"
        Me.Label1.Top = 0!
        Me.Label1.Width = 0.7086614!
        '
        'Label2
        '
        Me.Label2.Height = 0.3937008!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 3.432678!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.Label2.Text = "実重量   (Kg)"
        Me.Label2.Top = 0!
        Me.Label2.Width = 0.7086614!
        '
        'Label4
        '
        Me.Label4.Height = 0.3937008!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 4.141339!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.Label4.Text = "在庫重量" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Kg)"
        Me.Label4.Top = 0!
        Me.Label4.Width = 0.7874016!
        '
        'Label6
        '
        Me.Label6.Height = 0.3937008!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 4.928741!
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.Label6.Text = "歩留 (%)"
        Me.Label6.Top = 0!
        Me.Label6.Width = 0.3937008!
        '
        'Label7
        '
        Me.Label7.Height = 0.3937008!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 5.322441!
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.Label7.Text = "単価"
        Me.Label7.Top = 0!
        Me.Label7.Width = 0.5905512!
        '
        'Label8
        '
        Me.Label8.Height = 0.3937008!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 5.912992!
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.Label8.Text = "原料費"
        Me.Label8.Top = 0!
        Me.Label8.Width = 0.7086614!
        '
        'Line1
        '
        Me.Line1.Height = 0.3937008!
        Me.Line1.Left = 0.3149607!
        Me.Line1.LineWeight = 2.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0!
        Me.Line1.Width = 0.0!
        Me.Line1.X1 = 0.3149607!
        Me.Line1.X2 = 0.3149607!
        Me.Line1.Y1 = 0!
        Me.Line1.Y2 = 0.3937008!
        '
        'Line2
        '
        Me.Line2.Height = 0.3937008!
        Me.Line2.Left = 2.724016!
        Me.Line2.LineWeight = 2.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0!
        Me.Line2.Width = 0.0!
        Me.Line2.X1 = 2.724016!
        Me.Line2.X2 = 2.724016!
        Me.Line2.Y1 = 0!
        Me.Line2.Y2 = 0.3937008!
        '
        'Line3
        '
        Me.Line3.Height = 0.3937008!
        Me.Line3.Left = 3.432678!
        Me.Line3.LineWeight = 2.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0!
        Me.Line3.Width = 0.0!
        Me.Line3.X1 = 3.432678!
        Me.Line3.X2 = 3.432678!
        Me.Line3.Y1 = 0!
        Me.Line3.Y2 = 0.3937008!
        '
        'Line4
        '
        Me.Line4.Height = 0.3937008!
        Me.Line4.Left = 4.141339!
        Me.Line4.LineWeight = 2.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 0!
        Me.Line4.Width = 0.0!
        Me.Line4.X1 = 4.141339!
        Me.Line4.X2 = 4.141339!
        Me.Line4.Y1 = 0!
        Me.Line4.Y2 = 0.3937008!
        '
        'Line5
        '
        Me.Line5.Height = 0.3937008!
        Me.Line5.Left = 4.938977!
        Me.Line5.LineWeight = 2.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 0!
        Me.Line5.Width = 0.0!
        Me.Line5.X1 = 4.938977!
        Me.Line5.X2 = 4.938977!
        Me.Line5.Y1 = 0!
        Me.Line5.Y2 = 0.3937008!
        '
        'Line6
        '
        Me.Line6.Height = 0.3937008!
        Me.Line6.Left = 5.324803!
        Me.Line6.LineWeight = 2.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0!
        Me.Line6.Width = 0.0!
        Me.Line6.X1 = 5.324803!
        Me.Line6.X2 = 5.324803!
        Me.Line6.Y1 = 0!
        Me.Line6.Y2 = 0.3937008!
        '
        'Line7
        '
        Me.Line7.Height = 0.3937008!
        Me.Line7.Left = 5.912992!
        Me.Line7.LineWeight = 2.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 0!
        Me.Line7.Width = 0.0!
        Me.Line7.X1 = 5.912992!
        Me.Line7.X2 = 5.912992!
        Me.Line7.Y1 = 0!
        Me.Line7.Y2 = 0.3937008!
        '
        'Line8
        '
        Me.Line8.Height = 0.3937008!
        Me.Line8.Left = 6.621654!
        Me.Line8.LineWeight = 2.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 0!
        Me.Line8.Width = 0.0!
        Me.Line8.X1 = 6.621654!
        Me.Line8.X2 = 6.621654!
        Me.Line8.Y1 = 0!
        Me.Line8.Y2 = 0.3937008!
        '
        'Line10
        '
        Me.Line10.Height = 0.3937008!
        Me.Line10.Left = 7.172835!
        Me.Line10.LineWeight = 2.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 0!
        Me.Line10.Width = 0.0!
        Me.Line10.X1 = 7.172835!
        Me.Line10.X2 = 7.172835!
        Me.Line10.Y1 = 0!
        Me.Line10.Y2 = 0.3937008!
        '
        'Line11
        '
        Me.Line11.Height = 0.3937008!
        Me.Line11.Left = 7.724016!
        Me.Line11.LineWeight = 2.0!
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 0!
        Me.Line11.Width = 0.0!
        Me.Line11.X1 = 7.724016!
        Me.Line11.X2 = 7.724016!
        Me.Line11.Y1 = 0!
        Me.Line11.Y2 = 0.3937008!
        '
        'Line12
        '
        Me.Line12.Height = 0.3937008!
        Me.Line12.Left = 8.275197!
        Me.Line12.LineWeight = 2.0!
        Me.Line12.Name = "Line12"
        Me.Line12.Top = 0!
        Me.Line12.Width = 0.0!
        Me.Line12.X1 = 8.275197!
        Me.Line12.X2 = 8.275197!
        Me.Line12.Y1 = 0!
        Me.Line12.Y2 = 0.3937008!
        '
        'Line13
        '
        Me.Line13.Height = 0.3937008!
        Me.Line13.Left = 8.826379!
        Me.Line13.LineWeight = 2.0!
        Me.Line13.Name = "Line13"
        Me.Line13.Top = 0!
        Me.Line13.Width = 0.0!
        Me.Line13.X1 = 8.826379!
        Me.Line13.X2 = 8.826379!
        Me.Line13.Y1 = 0!
        Me.Line13.Y2 = 0.3937008!
        '
        'Line14
        '
        Me.Line14.Height = 0.3937008!
        Me.Line14.Left = 9.37756!
        Me.Line14.LineWeight = 2.0!
        Me.Line14.Name = "Line14"
        Me.Line14.Top = 0!
        Me.Line14.Width = 0.0!
        Me.Line14.X1 = 9.37756!
        Me.Line14.X2 = 9.37756!
        Me.Line14.Y1 = 0!
        Me.Line14.Y2 = 0.3937008!
        '
        'Line15
        '
        Me.Line15.Height = 0.3937008!
        Me.Line15.Left = 9.928741!
        Me.Line15.LineWeight = 2.0!
        Me.Line15.Name = "Line15"
        Me.Line15.Top = 0!
        Me.Line15.Width = 0.0!
        Me.Line15.X1 = 9.928741!
        Me.Line15.X2 = 9.928741!
        Me.Line15.Y1 = 0!
        Me.Line15.Y2 = 0.3937008!
        '
        'Line16
        '
        Me.Line16.Height = 0.3937008!
        Me.Line16.Left = 10.47992!
        Me.Line16.LineWeight = 2.0!
        Me.Line16.Name = "Line16"
        Me.Line16.Top = 0!
        Me.Line16.Width = 0.0!
        Me.Line16.X1 = 10.47992!
        Me.Line16.X2 = 10.47992!
        Me.Line16.Y1 = 0!
        Me.Line16.Y2 = 0.3937008!
        '
        'Line17
        '
        Me.Line17.Height = 0.0!
        Me.Line17.Left = 6.621654!
        Me.Line17.LineWeight = 2.0!
        Me.Line17.Name = "Line17"
        Me.Line17.Top = 0.1968504!
        Me.Line17.Width = 4.409446!
        Me.Line17.X1 = 6.621654!
        Me.Line17.X2 = 11.0311!
        Me.Line17.Y1 = 0.1968504!
        Me.Line17.Y2 = 0.1968504!
        '
        'Shape1
        '
        Me.Shape1.Height = 0.3937008!
        Me.Shape1.Left = 0!
        Me.Shape1.LineWeight = 2.0!
        Me.Shape1.Name = "Shape1"
        Me.Shape1.RoundingRadius = 9.999999!
        Me.Shape1.Top = 0!
        Me.Shape1.Width = 11.0311!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.Label10, Me.Label9, Me.txtSumHaigo, Me.txtSumReal, Me.txtSumFee, Me.txtMemo, Me.Label11, Me.Line34, Me.Line35, Me.Line36, Me.Line37, Me.Line38, Me.Line39, Me.Line43, Me.Line44, Me.Line45})
        Me.GroupFooter1.Height = 0.3937008!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'Label10
        '
        Me.Label10.Height = 0.3937007!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 0.3149606!
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.Label10.Text = "合　計"
        Me.Label10.Top = 0!
        Me.Label10.Width = 2.409055!
        '
        'Label9
        '
        Me.Label9.Height = 0.3937007!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 0!
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.Label9.Text = ""
        Me.Label9.Top = 0!
        Me.Label9.Width = 0.3149606!
        '
        'txtSumHaigo
        '
        Me.txtSumHaigo.Height = 0.3937007!
        Me.txtSumHaigo.Left = 2.724016!
        Me.txtSumHaigo.MultiLine = False
        Me.txtSumHaigo.Name = "txtSumHaigo"
        Me.txtSumHaigo.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtSumHaigo.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtSumHaigo.Text = Nothing
        Me.txtSumHaigo.Top = 0!
        Me.txtSumHaigo.Width = 0.7086611!
        '
        'txtSumReal
        '
        Me.txtSumReal.Height = 0.3937007!
        Me.txtSumReal.Left = 3.432678!
        Me.txtSumReal.MultiLine = False
        Me.txtSumReal.Name = "txtSumReal"
        Me.txtSumReal.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtSumReal.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtSumReal.Text = Nothing
        Me.txtSumReal.Top = 0!
        Me.txtSumReal.Width = 0.7086611!
        '
        'txtSumFee
        '
        Me.txtSumFee.Height = 0.3937007!
        Me.txtSumFee.Left = 4.141339!
        Me.txtSumFee.MultiLine = False
        Me.txtSumFee.Name = "txtSumFee"
        Me.txtSumFee.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtSumFee.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtSumFee.Text = Nothing
        Me.txtSumFee.Top = 0!
        Me.txtSumFee.Width = 2.480315!
        '
        'txtMemo
        '
        Me.txtMemo.Height = 0.3937007!
        Me.txtMemo.Left = 7.172835!
        Me.txtMemo.MultiLine = False
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Padding = New DataDynamics.ActiveReports.PaddingEx(2, 2, 2, 2)
        Me.txtMemo.Style = "font-size: 9pt; text-align: left; vertical-align: top; white-space: nowrap"
        Me.txtMemo.Text = Nothing
        Me.txtMemo.Top = 0!
        Me.txtMemo.Width = 3.858268!
        '
        'Label11
        '
        Me.Label11.Height = 0.3937008!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 6.621654!
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.Label11.Text = "備考"
        Me.Label11.Top = 0!
        Me.Label11.Width = 0.5511811!
        '
        'Line34
        '
        Me.Line34.Height = 0.3937008!
        Me.Line34.Left = 0.3149607!
        Me.Line34.LineWeight = 2.0!
        Me.Line34.Name = "Line34"
        Me.Line34.Top = 0!
        Me.Line34.Width = 0.0!
        Me.Line34.X1 = 0.3149607!
        Me.Line34.X2 = 0.3149607!
        Me.Line34.Y1 = 0!
        Me.Line34.Y2 = 0.3937008!
        '
        'Line35
        '
        Me.Line35.Height = 0.3937008!
        Me.Line35.Left = 2.724016!
        Me.Line35.LineWeight = 2.0!
        Me.Line35.Name = "Line35"
        Me.Line35.Top = 0!
        Me.Line35.Width = 0.0!
        Me.Line35.X1 = 2.724016!
        Me.Line35.X2 = 2.724016!
        Me.Line35.Y1 = 0!
        Me.Line35.Y2 = 0.3937008!
        '
        'Line36
        '
        Me.Line36.Height = 0.3937008!
        Me.Line36.Left = 3.432678!
        Me.Line36.LineWeight = 2.0!
        Me.Line36.Name = "Line36"
        Me.Line36.Top = 0!
        Me.Line36.Width = 0.0!
        Me.Line36.X1 = 3.432678!
        Me.Line36.X2 = 3.432678!
        Me.Line36.Y1 = 0!
        Me.Line36.Y2 = 0.3937008!
        '
        'Line37
        '
        Me.Line37.Height = 0.3937008!
        Me.Line37.Left = 4.141339!
        Me.Line37.LineWeight = 2.0!
        Me.Line37.Name = "Line37"
        Me.Line37.Top = 0!
        Me.Line37.Width = 0.0!
        Me.Line37.X1 = 4.141339!
        Me.Line37.X2 = 4.141339!
        Me.Line37.Y1 = 0!
        Me.Line37.Y2 = 0.3937008!
        '
        'Line38
        '
        Me.Line38.Height = 0.3937008!
        Me.Line38.Left = 6.621654!
        Me.Line38.LineWeight = 2.0!
        Me.Line38.Name = "Line38"
        Me.Line38.Top = 0!
        Me.Line38.Width = 0.0!
        Me.Line38.X1 = 6.621654!
        Me.Line38.X2 = 6.621654!
        Me.Line38.Y1 = 0!
        Me.Line38.Y2 = 0.3937008!
        '
        'Line39
        '
        Me.Line39.Height = 0.3937008!
        Me.Line39.Left = 7.172835!
        Me.Line39.LineWeight = 2.0!
        Me.Line39.Name = "Line39"
        Me.Line39.Top = 0!
        Me.Line39.Width = 0.0!
        Me.Line39.X1 = 7.172835!
        Me.Line39.X2 = 7.172835!
        Me.Line39.Y1 = 0!
        Me.Line39.Y2 = 0.3937008!
        '
        'Line43
        '
        Me.Line43.Height = 0.0!
        Me.Line43.Left = 0!
        Me.Line43.LineWeight = 2.0!
        Me.Line43.Name = "Line43"
        Me.Line43.Top = 0.3937008!
        Me.Line43.Width = 11.0315!
        Me.Line43.X1 = 0!
        Me.Line43.X2 = 11.0315!
        Me.Line43.Y1 = 0.3937008!
        Me.Line43.Y2 = 0.3937008!
        '
        'Line44
        '
        Me.Line44.Height = 0.3937008!
        Me.Line44.Left = 0!
        Me.Line44.LineWeight = 3.0!
        Me.Line44.Name = "Line44"
        Me.Line44.Top = 0!
        Me.Line44.Width = 0!
        Me.Line44.X1 = 0!
        Me.Line44.X2 = 0!
        Me.Line44.Y1 = 0!
        Me.Line44.Y2 = 0.3937008!
        '
        'Line45
        '
        Me.Line45.Height = 0.3937008!
        Me.Line45.Left = 11.0311!
        Me.Line45.LineWeight = 3.0!
        Me.Line45.Name = "Line45"
        Me.Line45.Top = 0!
        Me.Line45.Width = 0!
        Me.Line45.X1 = 11.0311!
        Me.Line45.X2 = 11.0311!
        Me.Line45.Y1 = 0!
        Me.Line45.Y2 = 0.3937008!
        '
        'rptHoseiListSub
        '
        Me.MasterReport = False
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 11.0315!
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.GroupFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-style: normal; text-decoration: none; font-weight: normal; font-size: 10pt; color: " & _
                    "Black; font-family: MS UI Gothic; ddo-char-set: 128", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 14pt; font-weight: bold", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.txtNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGenryoName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHaigoWeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRealWeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtZaiko, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBudomari, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTanka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGenryoFee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSumHaigo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSumReal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSumFee, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
