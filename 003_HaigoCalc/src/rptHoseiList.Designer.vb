Partial Public Class rptHoseiList
    Inherits DataDynamics.ActiveReports.ActiveReport

    '''''' <summary>
    '''''' デザイナ サポートに必要なメソッドです。このメソッドの内容を
    '''''' コード エディタで変更しないでください。
    '''''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(rptHoseiList))
        Me.PageHeader = New DataDynamics.ActiveReports.PageHeader()
        Me.txtCalcDate = New DataDynamics.ActiveReports.TextBox()
        Me.txtWorker = New DataDynamics.ActiveReports.TextBox()
        Me.txtRealWeight = New DataDynamics.ActiveReports.TextBox()
        Me.Label14 = New DataDynamics.ActiveReports.Label()
        Me.lblSeibun = New DataDynamics.ActiveReports.Label()
        Me.Label10 = New DataDynamics.ActiveReports.Label()
        Me.Shape1 = New DataDynamics.ActiveReports.Shape()
        Me.Label5 = New DataDynamics.ActiveReports.Label()
        Me.Label4 = New DataDynamics.ActiveReports.Label()
        Me.txtProductWeight = New DataDynamics.ActiveReports.TextBox()
        Me.txtProductName = New DataDynamics.ActiveReports.TextBox()
        Me.Label8 = New DataDynamics.ActiveReports.Label()
        Me.Label7 = New DataDynamics.ActiveReports.Label()
        Me.Label6 = New DataDynamics.ActiveReports.Label()
        Me.txtPrint = New DataDynamics.ActiveReports.TextBox()
        Me.txtLotno = New DataDynamics.ActiveReports.TextBox()
        Me.Label1 = New DataDynamics.ActiveReports.Label()
        Me.Label2 = New DataDynamics.ActiveReports.Label()
        Me.Label3 = New DataDynamics.ActiveReports.Label()
        Me.lblItem1 = New DataDynamics.ActiveReports.Label()
        Me.lblItem2 = New DataDynamics.ActiveReports.Label()
        Me.lblItem3 = New DataDynamics.ActiveReports.Label()
        Me.lblItem4 = New DataDynamics.ActiveReports.Label()
        Me.lblItem5 = New DataDynamics.ActiveReports.Label()
        Me.lblItem6 = New DataDynamics.ActiveReports.Label()
        Me.lblItem7 = New DataDynamics.ActiveReports.Label()
        Me.lblItem8 = New DataDynamics.ActiveReports.Label()
        Me.lblItem9 = New DataDynamics.ActiveReports.Label()
        Me.lblItem10 = New DataDynamics.ActiveReports.Label()
        Me.lblItem11 = New DataDynamics.ActiveReports.Label()
        Me.lblItem12 = New DataDynamics.ActiveReports.Label()
        Me.lblItem13 = New DataDynamics.ActiveReports.Label()
        Me.lblItem14 = New DataDynamics.ActiveReports.Label()
        Me.lblItem15 = New DataDynamics.ActiveReports.Label()
        Me.lblItem16 = New DataDynamics.ActiveReports.Label()
        Me.txtItem1 = New DataDynamics.ActiveReports.TextBox()
        Me.txtItem2 = New DataDynamics.ActiveReports.TextBox()
        Me.txtItem3 = New DataDynamics.ActiveReports.TextBox()
        Me.txtItem4 = New DataDynamics.ActiveReports.TextBox()
        Me.txtItem5 = New DataDynamics.ActiveReports.TextBox()
        Me.txtItem6 = New DataDynamics.ActiveReports.TextBox()
        Me.txtItem7 = New DataDynamics.ActiveReports.TextBox()
        Me.txtItem8 = New DataDynamics.ActiveReports.TextBox()
        Me.txtItem9 = New DataDynamics.ActiveReports.TextBox()
        Me.txtItem10 = New DataDynamics.ActiveReports.TextBox()
        Me.txtItem11 = New DataDynamics.ActiveReports.TextBox()
        Me.txtItem12 = New DataDynamics.ActiveReports.TextBox()
        Me.txtItem13 = New DataDynamics.ActiveReports.TextBox()
        Me.txtItem14 = New DataDynamics.ActiveReports.TextBox()
        Me.txtItem15 = New DataDynamics.ActiveReports.TextBox()
        Me.txtItem16 = New DataDynamics.ActiveReports.TextBox()
        Me.txtTerget1 = New DataDynamics.ActiveReports.TextBox()
        Me.txtTerget2 = New DataDynamics.ActiveReports.TextBox()
        Me.txtTerget3 = New DataDynamics.ActiveReports.TextBox()
        Me.txtTerget4 = New DataDynamics.ActiveReports.TextBox()
        Me.txtTerget5 = New DataDynamics.ActiveReports.TextBox()
        Me.txtTerget6 = New DataDynamics.ActiveReports.TextBox()
        Me.txtTerget7 = New DataDynamics.ActiveReports.TextBox()
        Me.txtTerget8 = New DataDynamics.ActiveReports.TextBox()
        Me.txtTerget9 = New DataDynamics.ActiveReports.TextBox()
        Me.txtTerget10 = New DataDynamics.ActiveReports.TextBox()
        Me.txtTerget11 = New DataDynamics.ActiveReports.TextBox()
        Me.txtTerget12 = New DataDynamics.ActiveReports.TextBox()
        Me.txtTerget13 = New DataDynamics.ActiveReports.TextBox()
        Me.txtTerget14 = New DataDynamics.ActiveReports.TextBox()
        Me.txtTerget15 = New DataDynamics.ActiveReports.TextBox()
        Me.txtTerget16 = New DataDynamics.ActiveReports.TextBox()
        Me.txtLower1 = New DataDynamics.ActiveReports.TextBox()
        Me.txtLower2 = New DataDynamics.ActiveReports.TextBox()
        Me.txtLower3 = New DataDynamics.ActiveReports.TextBox()
        Me.txtLower4 = New DataDynamics.ActiveReports.TextBox()
        Me.txtLower5 = New DataDynamics.ActiveReports.TextBox()
        Me.txtLower6 = New DataDynamics.ActiveReports.TextBox()
        Me.txtLower7 = New DataDynamics.ActiveReports.TextBox()
        Me.txtLower8 = New DataDynamics.ActiveReports.TextBox()
        Me.txtLower9 = New DataDynamics.ActiveReports.TextBox()
        Me.txtLower10 = New DataDynamics.ActiveReports.TextBox()
        Me.txtLower11 = New DataDynamics.ActiveReports.TextBox()
        Me.txtLower12 = New DataDynamics.ActiveReports.TextBox()
        Me.txtLower13 = New DataDynamics.ActiveReports.TextBox()
        Me.txtLower14 = New DataDynamics.ActiveReports.TextBox()
        Me.txtLower15 = New DataDynamics.ActiveReports.TextBox()
        Me.txtLower16 = New DataDynamics.ActiveReports.TextBox()
        Me.txtUpper1 = New DataDynamics.ActiveReports.TextBox()
        Me.txtUpper2 = New DataDynamics.ActiveReports.TextBox()
        Me.txtUpper3 = New DataDynamics.ActiveReports.TextBox()
        Me.txtUpper4 = New DataDynamics.ActiveReports.TextBox()
        Me.txtUpper5 = New DataDynamics.ActiveReports.TextBox()
        Me.txtUpper6 = New DataDynamics.ActiveReports.TextBox()
        Me.txtUpper7 = New DataDynamics.ActiveReports.TextBox()
        Me.txtUpper8 = New DataDynamics.ActiveReports.TextBox()
        Me.txtUpper9 = New DataDynamics.ActiveReports.TextBox()
        Me.txtUpper10 = New DataDynamics.ActiveReports.TextBox()
        Me.txtUpper11 = New DataDynamics.ActiveReports.TextBox()
        Me.txtUpper12 = New DataDynamics.ActiveReports.TextBox()
        Me.txtUpper13 = New DataDynamics.ActiveReports.TextBox()
        Me.txtUpper14 = New DataDynamics.ActiveReports.TextBox()
        Me.txtUpper15 = New DataDynamics.ActiveReports.TextBox()
        Me.txtUpper16 = New DataDynamics.ActiveReports.TextBox()
        Me.Label9 = New DataDynamics.ActiveReports.Label()
        Me.Label11 = New DataDynamics.ActiveReports.Label()
        Me.Label12 = New DataDynamics.ActiveReports.Label()
        Me.Line1 = New DataDynamics.ActiveReports.Line()
        Me.Line2 = New DataDynamics.ActiveReports.Line()
        Me.Line3 = New DataDynamics.ActiveReports.Line()
        Me.Line4 = New DataDynamics.ActiveReports.Line()
        Me.Line5 = New DataDynamics.ActiveReports.Line()
        Me.Line6 = New DataDynamics.ActiveReports.Line()
        Me.Line7 = New DataDynamics.ActiveReports.Line()
        Me.Line8 = New DataDynamics.ActiveReports.Line()
        Me.Line9 = New DataDynamics.ActiveReports.Line()
        Me.Line10 = New DataDynamics.ActiveReports.Line()
        Me.Line11 = New DataDynamics.ActiveReports.Line()
        Me.Line12 = New DataDynamics.ActiveReports.Line()
        Me.Line13 = New DataDynamics.ActiveReports.Line()
        Me.Line14 = New DataDynamics.ActiveReports.Line()
        Me.Line15 = New DataDynamics.ActiveReports.Line()
        Me.Line16 = New DataDynamics.ActiveReports.Line()
        Me.Line17 = New DataDynamics.ActiveReports.Line()
        Me.Line18 = New DataDynamics.ActiveReports.Line()
        Me.Line19 = New DataDynamics.ActiveReports.Line()
        Me.Line20 = New DataDynamics.ActiveReports.Line()
        Me.Line21 = New DataDynamics.ActiveReports.Line()
        Me.Label13 = New DataDynamics.ActiveReports.Label()
        Me.Line22 = New DataDynamics.ActiveReports.Line()
        Me.txtBunseki1 = New DataDynamics.ActiveReports.TextBox()
        Me.txtBunseki2 = New DataDynamics.ActiveReports.TextBox()
        Me.txtBunseki3 = New DataDynamics.ActiveReports.TextBox()
        Me.txtBunseki4 = New DataDynamics.ActiveReports.TextBox()
        Me.txtBunseki5 = New DataDynamics.ActiveReports.TextBox()
        Me.txtBunseki6 = New DataDynamics.ActiveReports.TextBox()
        Me.txtBunseki7 = New DataDynamics.ActiveReports.TextBox()
        Me.txtBunseki8 = New DataDynamics.ActiveReports.TextBox()
        Me.txtBunseki9 = New DataDynamics.ActiveReports.TextBox()
        Me.txtBunseki10 = New DataDynamics.ActiveReports.TextBox()
        Me.txtBunseki11 = New DataDynamics.ActiveReports.TextBox()
        Me.txtBunseki12 = New DataDynamics.ActiveReports.TextBox()
        Me.txtBunseki13 = New DataDynamics.ActiveReports.TextBox()
        Me.txtBunseki14 = New DataDynamics.ActiveReports.TextBox()
        Me.txtBunseki15 = New DataDynamics.ActiveReports.TextBox()
        Me.txtBunseki16 = New DataDynamics.ActiveReports.TextBox()
        Me.Detail = New DataDynamics.ActiveReports.Detail()
        Me.subGenryoList = New DataDynamics.ActiveReports.SubReport()
        Me.PageFooter = New DataDynamics.ActiveReports.PageFooter()
        Me.txtPageNumber = New DataDynamics.ActiveReports.TextBox()
        Me.txtPages = New DataDynamics.ActiveReports.TextBox()
        Me.txtPage = New DataDynamics.ActiveReports.TextBox()
        Me.Label15 = New DataDynamics.ActiveReports.Label()
        Me.TextBox1 = New DataDynamics.ActiveReports.TextBox()
        CType(Me.txtCalcDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWorker, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRealWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSeibun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProductWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProductName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLotno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.txtTerget1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerget2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerget3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerget4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerget5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerget6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerget7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerget8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerget9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerget10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerget11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerget12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerget13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerget14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerget15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTerget16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLower1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLower2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLower3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLower4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLower5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLower6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLower7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLower8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLower9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLower10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLower11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLower12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLower13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLower14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLower15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLower16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpper1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpper2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpper3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpper4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpper5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpper6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpper7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpper8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpper9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpper10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpper11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpper12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpper13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpper14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpper15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUpper16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBunseki1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBunseki2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBunseki3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBunseki4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBunseki5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBunseki6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBunseki7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBunseki8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBunseki9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBunseki10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBunseki11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBunseki12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBunseki13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBunseki14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBunseki15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBunseki16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPageNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtCalcDate, Me.txtWorker, Me.txtRealWeight, Me.Label14, Me.lblSeibun, Me.Label10, Me.Shape1, Me.Label5, Me.Label4, Me.txtProductWeight, Me.txtProductName, Me.Label8, Me.Label7, Me.Label6, Me.txtPrint, Me.txtLotno, Me.Label1, Me.Label2, Me.Label3, Me.lblItem1, Me.lblItem2, Me.lblItem3, Me.lblItem4, Me.lblItem5, Me.lblItem6, Me.lblItem7, Me.lblItem8, Me.lblItem9, Me.lblItem10, Me.lblItem11, Me.lblItem12, Me.lblItem13, Me.lblItem14, Me.lblItem15, Me.lblItem16, Me.txtItem1, Me.txtItem2, Me.txtItem3, Me.txtItem4, Me.txtItem5, Me.txtItem6, Me.txtItem7, Me.txtItem8, Me.txtItem9, Me.txtItem10, Me.txtItem11, Me.txtItem12, Me.txtItem13, Me.txtItem14, Me.txtItem15, Me.txtItem16, Me.txtTerget1, Me.txtTerget2, Me.txtTerget3, Me.txtTerget4, Me.txtTerget5, Me.txtTerget6, Me.txtTerget7, Me.txtTerget8, Me.txtTerget9, Me.txtTerget10, Me.txtTerget11, Me.txtTerget12, Me.txtTerget13, Me.txtTerget14, Me.txtTerget15, Me.txtTerget16, Me.txtLower1, Me.txtLower2, Me.txtLower3, Me.txtLower4, Me.txtLower5, Me.txtLower6, Me.txtLower7, Me.txtLower8, Me.txtLower9, Me.txtLower10, Me.txtLower11, Me.txtLower12, Me.txtLower13, Me.txtLower14, Me.txtLower15, Me.txtLower16, Me.txtUpper1, Me.txtUpper2, Me.txtUpper3, Me.txtUpper4, Me.txtUpper5, Me.txtUpper6, Me.txtUpper7, Me.txtUpper8, Me.txtUpper9, Me.txtUpper10, Me.txtUpper11, Me.txtUpper12, Me.txtUpper13, Me.txtUpper14, Me.txtUpper15, Me.txtUpper16, Me.Label9, Me.Label11, Me.Label12, Me.Line1, Me.Line2, Me.Line3, Me.Line4, Me.Line5, Me.Line6, Me.Line7, Me.Line8, Me.Line9, Me.Line10, Me.Line11, Me.Line12, Me.Line13, Me.Line14, Me.Line15, Me.Line16, Me.Line17, Me.Line18, Me.Line19, Me.Line20, Me.Line21, Me.Label13, Me.Line22, Me.txtBunseki1, Me.txtBunseki2, Me.txtBunseki3, Me.txtBunseki4, Me.txtBunseki5, Me.txtBunseki6, Me.txtBunseki7, Me.txtBunseki8, Me.txtBunseki9, Me.txtBunseki10, Me.txtBunseki11, Me.txtBunseki12, Me.txtBunseki13, Me.txtBunseki14, Me.txtBunseki15, Me.txtBunseki16, Me.Label15, Me.TextBox1})
        Me.PageHeader.Height = 1.967574!
        Me.PageHeader.Name = "PageHeader"
        '
        'txtCalcDate
        '
        Me.txtCalcDate.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.txtCalcDate.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.txtCalcDate.Height = 0.472441!
        Me.txtCalcDate.Left = 7.020473!
        Me.txtCalcDate.Name = "txtCalcDate"
        Me.txtCalcDate.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.txtCalcDate.Text = Nothing
        Me.txtCalcDate.Top = 0.1968504!
        Me.txtCalcDate.Width = 1.102362!
        '
        'txtWorker
        '
        Me.txtWorker.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.txtWorker.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.txtWorker.Height = 0.472441!
        Me.txtWorker.Left = 10.11102!
        Me.txtWorker.Name = "txtWorker"
        Me.txtWorker.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.txtWorker.Text = Nothing
        Me.txtWorker.Top = 0.1968504!
        Me.txtWorker.Width = 0.8858268!
        '
        'txtRealWeight
        '
        Me.txtRealWeight.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.txtRealWeight.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.txtRealWeight.Height = 0.472441!
        Me.txtRealWeight.Left = 6.233071!
        Me.txtRealWeight.Name = "txtRealWeight"
        Me.txtRealWeight.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.txtRealWeight.Text = Nothing
        Me.txtRealWeight.Top = 0.1968504!
        Me.txtRealWeight.Width = 0.7874016!
        '
        'Label14
        '
        Me.Label14.Height = 0.1968504!
        Me.Label14.HyperLink = Nothing
        Me.Label14.Left = 0.3893701!
        Me.Label14.MultiLine = False
        Me.Label14.Name = "Label14"
        Me.Label14.Style = "font-size: 9pt; font-weight: normal; text-align: center; vertical-align: middle"
        Me.Label14.Text = "分析値 (%)"
        Me.Label14.Top = 1.120079!
        Me.Label14.Width = 1.195669!
        '
        'lblSeibun
        '
        Me.lblSeibun.Height = 1.181102!
        Me.lblSeibun.HyperLink = Nothing
        Me.lblSeibun.Left = 0.0!
        Me.lblSeibun.Name = "lblSeibun"
        Me.lblSeibun.Style = "font-size: 9pt; text-align: center; vertical-align: middle; ddo-font-vertical: no" &
    "ne"
        Me.lblSeibun.Text = "規格"
        Me.lblSeibun.Top = 0.7366142!
        Me.lblSeibun.Width = 0.3937008!
        '
        'Label10
        '
        Me.Label10.Height = 0.1968504!
        Me.Label10.HyperLink = Nothing
        Me.Label10.Left = 0.3917323!
        Me.Label10.MultiLine = False
        Me.Label10.Name = "Label10"
        Me.Label10.Style = "font-size: 9pt; font-weight: normal; text-align: center; vertical-align: middle"
        Me.Label10.Text = "上限値 (%)"
        Me.Label10.Top = 1.710629!
        Me.Label10.Width = 1.195669!
        '
        'Shape1
        '
        Me.Shape1.Height = 1.181103!
        Me.Shape1.Left = 0.0!
        Me.Shape1.LineWeight = 2.0!
        Me.Shape1.Name = "Shape1"
        Me.Shape1.RoundingRadius = 9.999999!
        Me.Shape1.Top = 0.7389764!
        Me.Shape1.Width = 11.0315!
        '
        'Label5
        '
        Me.Label5.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label5.Height = 0.1968504!
        Me.Label5.HyperLink = Nothing
        Me.Label5.Left = 7.020473!
        Me.Label5.MultiLine = False
        Me.Label5.Name = "Label5"
        Me.Label5.Style = "font-size: 9pt; font-weight: normal; text-align: center; vertical-align: middle"
        Me.Label5.Text = "補正計算日時"
        Me.Label5.Top = 0.0!
        Me.Label5.Width = 1.102362!
        '
        'Label4
        '
        Me.Label4.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label4.Height = 0.1968504!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 9.225198!
        Me.Label4.MultiLine = False
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-size: 9pt; font-weight: normal; text-align: center; vertical-align: middle"
        Me.Label4.Text = "承 認"
        Me.Label4.Top = 0.0!
        Me.Label4.Width = 0.8858268!
        '
        'txtProductWeight
        '
        Me.txtProductWeight.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.txtProductWeight.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.txtProductWeight.Height = 0.472441!
        Me.txtProductWeight.Left = 5.445669!
        Me.txtProductWeight.Name = "txtProductWeight"
        Me.txtProductWeight.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.txtProductWeight.Text = Nothing
        Me.txtProductWeight.Top = 0.1968504!
        Me.txtProductWeight.Width = 0.7874016!
        '
        'txtProductName
        '
        Me.txtProductName.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.txtProductName.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.txtProductName.Height = 0.472441!
        Me.txtProductName.Left = 3.280315!
        Me.txtProductName.Name = "txtProductName"
        Me.txtProductName.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.txtProductName.Text = Nothing
        Me.txtProductName.Top = 0.1968504!
        Me.txtProductName.Width = 2.165354!
        '
        'Label8
        '
        Me.Label8.Height = 0.1968504!
        Me.Label8.HyperLink = Nothing
        Me.Label8.Left = 0.3917323!
        Me.Label8.MultiLine = False
        Me.Label8.Name = "Label8"
        Me.Label8.Style = "font-size: 9pt; font-weight: normal; text-align: center; vertical-align: middle"
        Me.Label8.Text = "目標値 (%)"
        Me.Label8.Top = 1.31693!
        Me.Label8.Width = 1.195669!
        '
        'Label7
        '
        Me.Label7.Height = 0.1968504!
        Me.Label7.HyperLink = Nothing
        Me.Label7.Left = 0.3917323!
        Me.Label7.MultiLine = False
        Me.Label7.Name = "Label7"
        Me.Label7.Style = "font-size: 9pt; font-weight: normal; text-align: center; vertical-align: middle"
        Me.Label7.Text = "配合値 (%)"
        Me.Label7.Top = 0.9334646!
        Me.Label7.Width = 1.195669!
        '
        'Label6
        '
        Me.Label6.Height = 0.1968504!
        Me.Label6.HyperLink = Nothing
        Me.Label6.Left = 0.3917323!
        Me.Label6.MultiLine = False
        Me.Label6.Name = "Label6"
        Me.Label6.Style = "font-size: 9pt; font-weight: normal; text-align: center; vertical-align: middle"
        Me.Label6.Text = "項　　目"
        Me.Label6.Top = 0.7366142!
        Me.Label6.Width = 1.195669!
        '
        'txtPrint
        '
        Me.txtPrint.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.txtPrint.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.txtPrint.Height = 0.472441!
        Me.txtPrint.Left = 8.122835!
        Me.txtPrint.Name = "txtPrint"
        Me.txtPrint.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.txtPrint.Text = Nothing
        Me.txtPrint.Top = 0.1968504!
        Me.txtPrint.Width = 1.102362!
        '
        'txtLotno
        '
        Me.txtLotno.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.txtLotno.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.txtLotno.Height = 0.472441!
        Me.txtLotno.Left = 2.180315!
        Me.txtLotno.Name = "txtLotno"
        Me.txtLotno.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.txtLotno.Text = Nothing
        Me.txtLotno.Top = 0.1968504!
        Me.txtLotno.Width = 1.102362!
        '
        'Label1
        '
        Me.Label1.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label1.Height = 0.6692914!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 0.0!
        Me.Label1.MultiLine = False
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-size: 12pt; font-weight: bold; text-align: center; vertical-align: middle"
        Me.Label1.Text = "補 正 計 算 書"
        Me.Label1.Top = 0.0!
        Me.Label1.Width = 2.177953!
        '
        'Label2
        '
        Me.Label2.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label2.Height = 0.1968504!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 2.177953!
        Me.Label2.MultiLine = False
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-size: 9pt; font-weight: normal; text-align: center; vertical-align: middle"
        Me.Label2.Text = "ロットNo"
        Me.Label2.Top = 0.0!
        Me.Label2.Width = 1.102362!
        '
        'Label3
        '
        Me.Label3.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label3.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label3.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label3.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label3.Height = 0.1968504!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 3.280315!
        Me.Label3.MultiLine = False
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-size: 9pt; font-weight: normal; text-align: center; vertical-align: middle"
        Me.Label3.Text = "製品名"
        Me.Label3.Top = 0.0!
        Me.Label3.Width = 2.165354!
        '
        'lblItem1
        '
        Me.lblItem1.Height = 0.1968504!
        Me.lblItem1.HyperLink = Nothing
        Me.lblItem1.Left = 1.587402!
        Me.lblItem1.Name = "lblItem1"
        Me.lblItem1.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem1.Text = ""
        Me.lblItem1.Top = 0.7366142!
        Me.lblItem1.Width = 0.5905512!
        '
        'lblItem2
        '
        Me.lblItem2.Height = 0.1968504!
        Me.lblItem2.HyperLink = Nothing
        Me.lblItem2.Left = 2.177953!
        Me.lblItem2.Name = "lblItem2"
        Me.lblItem2.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem2.Text = ""
        Me.lblItem2.Top = 0.7366142!
        Me.lblItem2.Width = 0.5905512!
        '
        'lblItem3
        '
        Me.lblItem3.Height = 0.1968504!
        Me.lblItem3.HyperLink = Nothing
        Me.lblItem3.Left = 2.768504!
        Me.lblItem3.Name = "lblItem3"
        Me.lblItem3.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem3.Text = ""
        Me.lblItem3.Top = 0.7366142!
        Me.lblItem3.Width = 0.5905512!
        '
        'lblItem4
        '
        Me.lblItem4.Height = 0.1968504!
        Me.lblItem4.HyperLink = Nothing
        Me.lblItem4.Left = 3.359055!
        Me.lblItem4.Name = "lblItem4"
        Me.lblItem4.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem4.Text = ""
        Me.lblItem4.Top = 0.7366142!
        Me.lblItem4.Width = 0.5905512!
        '
        'lblItem5
        '
        Me.lblItem5.Height = 0.1968504!
        Me.lblItem5.HyperLink = Nothing
        Me.lblItem5.Left = 3.949606!
        Me.lblItem5.Name = "lblItem5"
        Me.lblItem5.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem5.Text = ""
        Me.lblItem5.Top = 0.7366142!
        Me.lblItem5.Width = 0.5905512!
        '
        'lblItem6
        '
        Me.lblItem6.Height = 0.1968504!
        Me.lblItem6.HyperLink = Nothing
        Me.lblItem6.Left = 4.540158!
        Me.lblItem6.Name = "lblItem6"
        Me.lblItem6.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem6.Text = ""
        Me.lblItem6.Top = 0.7366142!
        Me.lblItem6.Width = 0.5905512!
        '
        'lblItem7
        '
        Me.lblItem7.Height = 0.1968504!
        Me.lblItem7.HyperLink = Nothing
        Me.lblItem7.Left = 5.130709!
        Me.lblItem7.Name = "lblItem7"
        Me.lblItem7.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem7.Text = ""
        Me.lblItem7.Top = 0.7366142!
        Me.lblItem7.Width = 0.5905512!
        '
        'lblItem8
        '
        Me.lblItem8.Height = 0.1968504!
        Me.lblItem8.HyperLink = Nothing
        Me.lblItem8.Left = 5.721261!
        Me.lblItem8.Name = "lblItem8"
        Me.lblItem8.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem8.Text = ""
        Me.lblItem8.Top = 0.7366142!
        Me.lblItem8.Width = 0.5905512!
        '
        'lblItem9
        '
        Me.lblItem9.Height = 0.1968504!
        Me.lblItem9.HyperLink = Nothing
        Me.lblItem9.Left = 6.311811!
        Me.lblItem9.Name = "lblItem9"
        Me.lblItem9.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem9.Text = ""
        Me.lblItem9.Top = 0.7366142!
        Me.lblItem9.Width = 0.5905512!
        '
        'lblItem10
        '
        Me.lblItem10.Height = 0.1968504!
        Me.lblItem10.HyperLink = Nothing
        Me.lblItem10.Left = 6.902363!
        Me.lblItem10.Name = "lblItem10"
        Me.lblItem10.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem10.Text = ""
        Me.lblItem10.Top = 0.7366142!
        Me.lblItem10.Width = 0.5905512!
        '
        'lblItem11
        '
        Me.lblItem11.Height = 0.1968504!
        Me.lblItem11.HyperLink = Nothing
        Me.lblItem11.Left = 7.492915!
        Me.lblItem11.Name = "lblItem11"
        Me.lblItem11.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem11.Text = ""
        Me.lblItem11.Top = 0.7366142!
        Me.lblItem11.Width = 0.5905512!
        '
        'lblItem12
        '
        Me.lblItem12.Height = 0.1968504!
        Me.lblItem12.HyperLink = Nothing
        Me.lblItem12.Left = 8.083465!
        Me.lblItem12.Name = "lblItem12"
        Me.lblItem12.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem12.Text = ""
        Me.lblItem12.Top = 0.7366142!
        Me.lblItem12.Width = 0.5905512!
        '
        'lblItem13
        '
        Me.lblItem13.Height = 0.1968504!
        Me.lblItem13.HyperLink = Nothing
        Me.lblItem13.Left = 8.674016!
        Me.lblItem13.Name = "lblItem13"
        Me.lblItem13.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem13.Text = ""
        Me.lblItem13.Top = 0.7366142!
        Me.lblItem13.Width = 0.5905512!
        '
        'lblItem14
        '
        Me.lblItem14.Height = 0.1968504!
        Me.lblItem14.HyperLink = Nothing
        Me.lblItem14.Left = 9.264567!
        Me.lblItem14.Name = "lblItem14"
        Me.lblItem14.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem14.Text = ""
        Me.lblItem14.Top = 0.7366142!
        Me.lblItem14.Width = 0.5905512!
        '
        'lblItem15
        '
        Me.lblItem15.Height = 0.1968504!
        Me.lblItem15.HyperLink = Nothing
        Me.lblItem15.Left = 9.855119!
        Me.lblItem15.Name = "lblItem15"
        Me.lblItem15.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem15.Text = ""
        Me.lblItem15.Top = 0.7366142!
        Me.lblItem15.Width = 0.5905512!
        '
        'lblItem16
        '
        Me.lblItem16.Height = 0.1968504!
        Me.lblItem16.HyperLink = Nothing
        Me.lblItem16.Left = 10.44567!
        Me.lblItem16.Name = "lblItem16"
        Me.lblItem16.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.lblItem16.Text = ""
        Me.lblItem16.Top = 0.7366142!
        Me.lblItem16.Width = 0.5905512!
        '
        'txtItem1
        '
        Me.txtItem1.Height = 0.1968504!
        Me.txtItem1.Left = 1.587402!
        Me.txtItem1.MultiLine = False
        Me.txtItem1.Name = "txtItem1"
        Me.txtItem1.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem1.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem1.Text = Nothing
        Me.txtItem1.Top = 0.9334646!
        Me.txtItem1.Width = 0.5905512!
        '
        'txtItem2
        '
        Me.txtItem2.Height = 0.1968504!
        Me.txtItem2.Left = 2.177953!
        Me.txtItem2.MultiLine = False
        Me.txtItem2.Name = "txtItem2"
        Me.txtItem2.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem2.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem2.Text = Nothing
        Me.txtItem2.Top = 0.9334646!
        Me.txtItem2.Width = 0.5905512!
        '
        'txtItem3
        '
        Me.txtItem3.Height = 0.1968504!
        Me.txtItem3.Left = 2.768504!
        Me.txtItem3.MultiLine = False
        Me.txtItem3.Name = "txtItem3"
        Me.txtItem3.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem3.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem3.Text = Nothing
        Me.txtItem3.Top = 0.9334646!
        Me.txtItem3.Width = 0.5905512!
        '
        'txtItem4
        '
        Me.txtItem4.Height = 0.1968504!
        Me.txtItem4.Left = 3.359055!
        Me.txtItem4.MultiLine = False
        Me.txtItem4.Name = "txtItem4"
        Me.txtItem4.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem4.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem4.Text = Nothing
        Me.txtItem4.Top = 0.9334646!
        Me.txtItem4.Width = 0.5905512!
        '
        'txtItem5
        '
        Me.txtItem5.Height = 0.1968504!
        Me.txtItem5.Left = 3.949606!
        Me.txtItem5.MultiLine = False
        Me.txtItem5.Name = "txtItem5"
        Me.txtItem5.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem5.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem5.Text = Nothing
        Me.txtItem5.Top = 0.9334646!
        Me.txtItem5.Width = 0.5905512!
        '
        'txtItem6
        '
        Me.txtItem6.Height = 0.1968504!
        Me.txtItem6.Left = 4.540158!
        Me.txtItem6.MultiLine = False
        Me.txtItem6.Name = "txtItem6"
        Me.txtItem6.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem6.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem6.Text = Nothing
        Me.txtItem6.Top = 0.9334646!
        Me.txtItem6.Width = 0.5905512!
        '
        'txtItem7
        '
        Me.txtItem7.Height = 0.1968504!
        Me.txtItem7.Left = 5.130709!
        Me.txtItem7.MultiLine = False
        Me.txtItem7.Name = "txtItem7"
        Me.txtItem7.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem7.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem7.Text = Nothing
        Me.txtItem7.Top = 0.9334646!
        Me.txtItem7.Width = 0.5905512!
        '
        'txtItem8
        '
        Me.txtItem8.Height = 0.1968504!
        Me.txtItem8.Left = 5.721261!
        Me.txtItem8.MultiLine = False
        Me.txtItem8.Name = "txtItem8"
        Me.txtItem8.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem8.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem8.Text = Nothing
        Me.txtItem8.Top = 0.9334646!
        Me.txtItem8.Width = 0.5905512!
        '
        'txtItem9
        '
        Me.txtItem9.Height = 0.1968504!
        Me.txtItem9.Left = 6.311812!
        Me.txtItem9.MultiLine = False
        Me.txtItem9.Name = "txtItem9"
        Me.txtItem9.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem9.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem9.Text = Nothing
        Me.txtItem9.Top = 0.9334646!
        Me.txtItem9.Width = 0.5905512!
        '
        'txtItem10
        '
        Me.txtItem10.Height = 0.1968504!
        Me.txtItem10.Left = 6.902363!
        Me.txtItem10.MultiLine = False
        Me.txtItem10.Name = "txtItem10"
        Me.txtItem10.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem10.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem10.Text = Nothing
        Me.txtItem10.Top = 0.9334646!
        Me.txtItem10.Width = 0.5905512!
        '
        'txtItem11
        '
        Me.txtItem11.Height = 0.1968504!
        Me.txtItem11.Left = 7.492915!
        Me.txtItem11.MultiLine = False
        Me.txtItem11.Name = "txtItem11"
        Me.txtItem11.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem11.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem11.Text = Nothing
        Me.txtItem11.Top = 0.9334646!
        Me.txtItem11.Width = 0.5905512!
        '
        'txtItem12
        '
        Me.txtItem12.Height = 0.1968504!
        Me.txtItem12.Left = 8.083465!
        Me.txtItem12.MultiLine = False
        Me.txtItem12.Name = "txtItem12"
        Me.txtItem12.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem12.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem12.Text = Nothing
        Me.txtItem12.Top = 0.9334646!
        Me.txtItem12.Width = 0.5905512!
        '
        'txtItem13
        '
        Me.txtItem13.Height = 0.1968504!
        Me.txtItem13.Left = 8.674016!
        Me.txtItem13.MultiLine = False
        Me.txtItem13.Name = "txtItem13"
        Me.txtItem13.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem13.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem13.Text = Nothing
        Me.txtItem13.Top = 0.9334646!
        Me.txtItem13.Width = 0.5905512!
        '
        'txtItem14
        '
        Me.txtItem14.Height = 0.1968504!
        Me.txtItem14.Left = 9.264567!
        Me.txtItem14.MultiLine = False
        Me.txtItem14.Name = "txtItem14"
        Me.txtItem14.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem14.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem14.Text = Nothing
        Me.txtItem14.Top = 0.9334646!
        Me.txtItem14.Width = 0.5905512!
        '
        'txtItem15
        '
        Me.txtItem15.Height = 0.1968504!
        Me.txtItem15.Left = 9.855119!
        Me.txtItem15.MultiLine = False
        Me.txtItem15.Name = "txtItem15"
        Me.txtItem15.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem15.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem15.Text = Nothing
        Me.txtItem15.Top = 0.9334646!
        Me.txtItem15.Width = 0.5905512!
        '
        'txtItem16
        '
        Me.txtItem16.Height = 0.1968504!
        Me.txtItem16.Left = 10.44567!
        Me.txtItem16.MultiLine = False
        Me.txtItem16.Name = "txtItem16"
        Me.txtItem16.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtItem16.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtItem16.Text = Nothing
        Me.txtItem16.Top = 0.9334646!
        Me.txtItem16.Width = 0.5905512!
        '
        'txtTerget1
        '
        Me.txtTerget1.Height = 0.1968504!
        Me.txtTerget1.Left = 1.587403!
        Me.txtTerget1.MultiLine = False
        Me.txtTerget1.Name = "txtTerget1"
        Me.txtTerget1.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtTerget1.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtTerget1.Text = Nothing
        Me.txtTerget1.Top = 1.31693!
        Me.txtTerget1.Width = 0.5905511!
        '
        'txtTerget2
        '
        Me.txtTerget2.Height = 0.1968504!
        Me.txtTerget2.Left = 2.177955!
        Me.txtTerget2.MultiLine = False
        Me.txtTerget2.Name = "txtTerget2"
        Me.txtTerget2.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtTerget2.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtTerget2.Text = Nothing
        Me.txtTerget2.Top = 1.31693!
        Me.txtTerget2.Width = 0.5905511!
        '
        'txtTerget3
        '
        Me.txtTerget3.Height = 0.1968504!
        Me.txtTerget3.Left = 2.768505!
        Me.txtTerget3.MultiLine = False
        Me.txtTerget3.Name = "txtTerget3"
        Me.txtTerget3.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtTerget3.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtTerget3.Text = Nothing
        Me.txtTerget3.Top = 1.31693!
        Me.txtTerget3.Width = 0.5905511!
        '
        'txtTerget4
        '
        Me.txtTerget4.Height = 0.1968504!
        Me.txtTerget4.Left = 3.359056!
        Me.txtTerget4.MultiLine = False
        Me.txtTerget4.Name = "txtTerget4"
        Me.txtTerget4.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtTerget4.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtTerget4.Text = Nothing
        Me.txtTerget4.Top = 1.31693!
        Me.txtTerget4.Width = 0.5905511!
        '
        'txtTerget5
        '
        Me.txtTerget5.Height = 0.1968504!
        Me.txtTerget5.Left = 3.949608!
        Me.txtTerget5.MultiLine = False
        Me.txtTerget5.Name = "txtTerget5"
        Me.txtTerget5.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtTerget5.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtTerget5.Text = Nothing
        Me.txtTerget5.Top = 1.31693!
        Me.txtTerget5.Width = 0.5905511!
        '
        'txtTerget6
        '
        Me.txtTerget6.Height = 0.1968504!
        Me.txtTerget6.Left = 4.540159!
        Me.txtTerget6.MultiLine = False
        Me.txtTerget6.Name = "txtTerget6"
        Me.txtTerget6.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtTerget6.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtTerget6.Text = Nothing
        Me.txtTerget6.Top = 1.31693!
        Me.txtTerget6.Width = 0.5905511!
        '
        'txtTerget7
        '
        Me.txtTerget7.Height = 0.1968504!
        Me.txtTerget7.Left = 5.13071!
        Me.txtTerget7.MultiLine = False
        Me.txtTerget7.Name = "txtTerget7"
        Me.txtTerget7.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtTerget7.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtTerget7.Text = Nothing
        Me.txtTerget7.Top = 1.31693!
        Me.txtTerget7.Width = 0.5905511!
        '
        'txtTerget8
        '
        Me.txtTerget8.Height = 0.1968504!
        Me.txtTerget8.Left = 5.721262!
        Me.txtTerget8.MultiLine = False
        Me.txtTerget8.Name = "txtTerget8"
        Me.txtTerget8.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtTerget8.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtTerget8.Text = Nothing
        Me.txtTerget8.Top = 1.31693!
        Me.txtTerget8.Width = 0.5905511!
        '
        'txtTerget9
        '
        Me.txtTerget9.Height = 0.1968504!
        Me.txtTerget9.Left = 6.311813!
        Me.txtTerget9.MultiLine = False
        Me.txtTerget9.Name = "txtTerget9"
        Me.txtTerget9.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtTerget9.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtTerget9.Text = Nothing
        Me.txtTerget9.Top = 1.31693!
        Me.txtTerget9.Width = 0.5905511!
        '
        'txtTerget10
        '
        Me.txtTerget10.Height = 0.1968504!
        Me.txtTerget10.Left = 6.902364!
        Me.txtTerget10.MultiLine = False
        Me.txtTerget10.Name = "txtTerget10"
        Me.txtTerget10.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtTerget10.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtTerget10.Text = Nothing
        Me.txtTerget10.Top = 1.31693!
        Me.txtTerget10.Width = 0.5905511!
        '
        'txtTerget11
        '
        Me.txtTerget11.Height = 0.1968504!
        Me.txtTerget11.Left = 7.492913!
        Me.txtTerget11.MultiLine = False
        Me.txtTerget11.Name = "txtTerget11"
        Me.txtTerget11.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtTerget11.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtTerget11.Text = Nothing
        Me.txtTerget11.Top = 1.31693!
        Me.txtTerget11.Width = 0.5905511!
        '
        'txtTerget12
        '
        Me.txtTerget12.Height = 0.1968504!
        Me.txtTerget12.Left = 8.083468!
        Me.txtTerget12.MultiLine = False
        Me.txtTerget12.Name = "txtTerget12"
        Me.txtTerget12.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtTerget12.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtTerget12.Text = Nothing
        Me.txtTerget12.Top = 1.31693!
        Me.txtTerget12.Width = 0.5905511!
        '
        'txtTerget13
        '
        Me.txtTerget13.Height = 0.1968504!
        Me.txtTerget13.Left = 8.674016!
        Me.txtTerget13.MultiLine = False
        Me.txtTerget13.Name = "txtTerget13"
        Me.txtTerget13.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtTerget13.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtTerget13.Text = Nothing
        Me.txtTerget13.Top = 1.31693!
        Me.txtTerget13.Width = 0.5905511!
        '
        'txtTerget14
        '
        Me.txtTerget14.Height = 0.1968504!
        Me.txtTerget14.Left = 9.264571!
        Me.txtTerget14.MultiLine = False
        Me.txtTerget14.Name = "txtTerget14"
        Me.txtTerget14.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtTerget14.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtTerget14.Text = Nothing
        Me.txtTerget14.Top = 1.31693!
        Me.txtTerget14.Width = 0.5905511!
        '
        'txtTerget15
        '
        Me.txtTerget15.Height = 0.1968504!
        Me.txtTerget15.Left = 9.855121!
        Me.txtTerget15.MultiLine = False
        Me.txtTerget15.Name = "txtTerget15"
        Me.txtTerget15.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtTerget15.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtTerget15.Text = Nothing
        Me.txtTerget15.Top = 1.31693!
        Me.txtTerget15.Width = 0.5905511!
        '
        'txtTerget16
        '
        Me.txtTerget16.Height = 0.1968504!
        Me.txtTerget16.Left = 10.44567!
        Me.txtTerget16.MultiLine = False
        Me.txtTerget16.Name = "txtTerget16"
        Me.txtTerget16.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtTerget16.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtTerget16.Text = Nothing
        Me.txtTerget16.Top = 1.31693!
        Me.txtTerget16.Width = 0.5905511!
        '
        'txtLower1
        '
        Me.txtLower1.Height = 0.1968504!
        Me.txtLower1.Left = 1.587403!
        Me.txtLower1.MultiLine = False
        Me.txtLower1.Name = "txtLower1"
        Me.txtLower1.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtLower1.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtLower1.Text = Nothing
        Me.txtLower1.Top = 1.513779!
        Me.txtLower1.Width = 0.5905511!
        '
        'txtLower2
        '
        Me.txtLower2.Height = 0.1968504!
        Me.txtLower2.Left = 2.177954!
        Me.txtLower2.MultiLine = False
        Me.txtLower2.Name = "txtLower2"
        Me.txtLower2.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtLower2.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtLower2.Text = Nothing
        Me.txtLower2.Top = 1.513779!
        Me.txtLower2.Width = 0.5905511!
        '
        'txtLower3
        '
        Me.txtLower3.Height = 0.1968504!
        Me.txtLower3.Left = 2.768505!
        Me.txtLower3.MultiLine = False
        Me.txtLower3.Name = "txtLower3"
        Me.txtLower3.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtLower3.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtLower3.Text = Nothing
        Me.txtLower3.Top = 1.513779!
        Me.txtLower3.Width = 0.5905511!
        '
        'txtLower4
        '
        Me.txtLower4.Height = 0.1968504!
        Me.txtLower4.Left = 3.359056!
        Me.txtLower4.MultiLine = False
        Me.txtLower4.Name = "txtLower4"
        Me.txtLower4.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtLower4.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtLower4.Text = Nothing
        Me.txtLower4.Top = 1.513779!
        Me.txtLower4.Width = 0.5905511!
        '
        'txtLower5
        '
        Me.txtLower5.Height = 0.1968504!
        Me.txtLower5.Left = 3.949608!
        Me.txtLower5.MultiLine = False
        Me.txtLower5.Name = "txtLower5"
        Me.txtLower5.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtLower5.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtLower5.Text = Nothing
        Me.txtLower5.Top = 1.513779!
        Me.txtLower5.Width = 0.5905511!
        '
        'txtLower6
        '
        Me.txtLower6.Height = 0.1968504!
        Me.txtLower6.Left = 4.540159!
        Me.txtLower6.MultiLine = False
        Me.txtLower6.Name = "txtLower6"
        Me.txtLower6.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtLower6.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtLower6.Text = Nothing
        Me.txtLower6.Top = 1.513779!
        Me.txtLower6.Width = 0.5905511!
        '
        'txtLower7
        '
        Me.txtLower7.Height = 0.1968504!
        Me.txtLower7.Left = 5.13071!
        Me.txtLower7.MultiLine = False
        Me.txtLower7.Name = "txtLower7"
        Me.txtLower7.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtLower7.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtLower7.Text = Nothing
        Me.txtLower7.Top = 1.513779!
        Me.txtLower7.Width = 0.5905511!
        '
        'txtLower8
        '
        Me.txtLower8.Height = 0.1968504!
        Me.txtLower8.Left = 5.721262!
        Me.txtLower8.MultiLine = False
        Me.txtLower8.Name = "txtLower8"
        Me.txtLower8.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtLower8.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtLower8.Text = Nothing
        Me.txtLower8.Top = 1.513779!
        Me.txtLower8.Width = 0.5905511!
        '
        'txtLower9
        '
        Me.txtLower9.Height = 0.1968504!
        Me.txtLower9.Left = 6.311813!
        Me.txtLower9.MultiLine = False
        Me.txtLower9.Name = "txtLower9"
        Me.txtLower9.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtLower9.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtLower9.Text = Nothing
        Me.txtLower9.Top = 1.513779!
        Me.txtLower9.Width = 0.5905511!
        '
        'txtLower10
        '
        Me.txtLower10.Height = 0.1968504!
        Me.txtLower10.Left = 6.902364!
        Me.txtLower10.MultiLine = False
        Me.txtLower10.Name = "txtLower10"
        Me.txtLower10.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtLower10.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtLower10.Text = Nothing
        Me.txtLower10.Top = 1.513779!
        Me.txtLower10.Width = 0.5905511!
        '
        'txtLower11
        '
        Me.txtLower11.Height = 0.1968504!
        Me.txtLower11.Left = 7.492912!
        Me.txtLower11.MultiLine = False
        Me.txtLower11.Name = "txtLower11"
        Me.txtLower11.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtLower11.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtLower11.Text = Nothing
        Me.txtLower11.Top = 1.513779!
        Me.txtLower11.Width = 0.5905511!
        '
        'txtLower12
        '
        Me.txtLower12.Height = 0.1968504!
        Me.txtLower12.Left = 8.083467!
        Me.txtLower12.MultiLine = False
        Me.txtLower12.Name = "txtLower12"
        Me.txtLower12.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtLower12.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtLower12.Text = Nothing
        Me.txtLower12.Top = 1.513779!
        Me.txtLower12.Width = 0.5905511!
        '
        'txtLower13
        '
        Me.txtLower13.Height = 0.1968504!
        Me.txtLower13.Left = 8.674016!
        Me.txtLower13.MultiLine = False
        Me.txtLower13.Name = "txtLower13"
        Me.txtLower13.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtLower13.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtLower13.Text = Nothing
        Me.txtLower13.Top = 1.513779!
        Me.txtLower13.Width = 0.5905511!
        '
        'txtLower14
        '
        Me.txtLower14.Height = 0.1968504!
        Me.txtLower14.Left = 9.264569!
        Me.txtLower14.MultiLine = False
        Me.txtLower14.Name = "txtLower14"
        Me.txtLower14.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtLower14.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtLower14.Text = Nothing
        Me.txtLower14.Top = 1.513779!
        Me.txtLower14.Width = 0.5905511!
        '
        'txtLower15
        '
        Me.txtLower15.Height = 0.1968504!
        Me.txtLower15.Left = 9.855119!
        Me.txtLower15.MultiLine = False
        Me.txtLower15.Name = "txtLower15"
        Me.txtLower15.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtLower15.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtLower15.Text = Nothing
        Me.txtLower15.Top = 1.513779!
        Me.txtLower15.Width = 0.5905511!
        '
        'txtLower16
        '
        Me.txtLower16.Height = 0.1968504!
        Me.txtLower16.Left = 10.44567!
        Me.txtLower16.MultiLine = False
        Me.txtLower16.Name = "txtLower16"
        Me.txtLower16.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtLower16.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtLower16.Text = Nothing
        Me.txtLower16.Top = 1.513779!
        Me.txtLower16.Width = 0.5905511!
        '
        'txtUpper1
        '
        Me.txtUpper1.Height = 0.1968504!
        Me.txtUpper1.Left = 1.587403!
        Me.txtUpper1.MultiLine = False
        Me.txtUpper1.Name = "txtUpper1"
        Me.txtUpper1.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtUpper1.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtUpper1.Text = Nothing
        Me.txtUpper1.Top = 1.710629!
        Me.txtUpper1.Width = 0.5905511!
        '
        'txtUpper2
        '
        Me.txtUpper2.Height = 0.1968504!
        Me.txtUpper2.Left = 2.177954!
        Me.txtUpper2.MultiLine = False
        Me.txtUpper2.Name = "txtUpper2"
        Me.txtUpper2.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtUpper2.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtUpper2.Text = Nothing
        Me.txtUpper2.Top = 1.710629!
        Me.txtUpper2.Width = 0.5905511!
        '
        'txtUpper3
        '
        Me.txtUpper3.Height = 0.1968504!
        Me.txtUpper3.Left = 2.768505!
        Me.txtUpper3.MultiLine = False
        Me.txtUpper3.Name = "txtUpper3"
        Me.txtUpper3.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtUpper3.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtUpper3.Text = Nothing
        Me.txtUpper3.Top = 1.710629!
        Me.txtUpper3.Width = 0.5905511!
        '
        'txtUpper4
        '
        Me.txtUpper4.Height = 0.1968504!
        Me.txtUpper4.Left = 3.359056!
        Me.txtUpper4.MultiLine = False
        Me.txtUpper4.Name = "txtUpper4"
        Me.txtUpper4.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtUpper4.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtUpper4.Text = Nothing
        Me.txtUpper4.Top = 1.710629!
        Me.txtUpper4.Width = 0.5905511!
        '
        'txtUpper5
        '
        Me.txtUpper5.Height = 0.1968504!
        Me.txtUpper5.Left = 3.949608!
        Me.txtUpper5.MultiLine = False
        Me.txtUpper5.Name = "txtUpper5"
        Me.txtUpper5.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtUpper5.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtUpper5.Text = Nothing
        Me.txtUpper5.Top = 1.710629!
        Me.txtUpper5.Width = 0.5905511!
        '
        'txtUpper6
        '
        Me.txtUpper6.Height = 0.1968504!
        Me.txtUpper6.Left = 4.540159!
        Me.txtUpper6.MultiLine = False
        Me.txtUpper6.Name = "txtUpper6"
        Me.txtUpper6.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtUpper6.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtUpper6.Text = Nothing
        Me.txtUpper6.Top = 1.710629!
        Me.txtUpper6.Width = 0.5905511!
        '
        'txtUpper7
        '
        Me.txtUpper7.Height = 0.1968504!
        Me.txtUpper7.Left = 5.13071!
        Me.txtUpper7.MultiLine = False
        Me.txtUpper7.Name = "txtUpper7"
        Me.txtUpper7.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtUpper7.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtUpper7.Text = Nothing
        Me.txtUpper7.Top = 1.710629!
        Me.txtUpper7.Width = 0.5905511!
        '
        'txtUpper8
        '
        Me.txtUpper8.Height = 0.1968504!
        Me.txtUpper8.Left = 5.721262!
        Me.txtUpper8.MultiLine = False
        Me.txtUpper8.Name = "txtUpper8"
        Me.txtUpper8.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtUpper8.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtUpper8.Text = Nothing
        Me.txtUpper8.Top = 1.710629!
        Me.txtUpper8.Width = 0.5905511!
        '
        'txtUpper9
        '
        Me.txtUpper9.Height = 0.1968504!
        Me.txtUpper9.Left = 6.311813!
        Me.txtUpper9.MultiLine = False
        Me.txtUpper9.Name = "txtUpper9"
        Me.txtUpper9.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtUpper9.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtUpper9.Text = Nothing
        Me.txtUpper9.Top = 1.710629!
        Me.txtUpper9.Width = 0.5905511!
        '
        'txtUpper10
        '
        Me.txtUpper10.Height = 0.1968504!
        Me.txtUpper10.Left = 6.902364!
        Me.txtUpper10.MultiLine = False
        Me.txtUpper10.Name = "txtUpper10"
        Me.txtUpper10.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtUpper10.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtUpper10.Text = Nothing
        Me.txtUpper10.Top = 1.710629!
        Me.txtUpper10.Width = 0.5905511!
        '
        'txtUpper11
        '
        Me.txtUpper11.Height = 0.1968504!
        Me.txtUpper11.Left = 7.492912!
        Me.txtUpper11.MultiLine = False
        Me.txtUpper11.Name = "txtUpper11"
        Me.txtUpper11.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtUpper11.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtUpper11.Text = Nothing
        Me.txtUpper11.Top = 1.710629!
        Me.txtUpper11.Width = 0.5905511!
        '
        'txtUpper12
        '
        Me.txtUpper12.Height = 0.1968504!
        Me.txtUpper12.Left = 8.083467!
        Me.txtUpper12.MultiLine = False
        Me.txtUpper12.Name = "txtUpper12"
        Me.txtUpper12.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtUpper12.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtUpper12.Text = Nothing
        Me.txtUpper12.Top = 1.710629!
        Me.txtUpper12.Width = 0.5905511!
        '
        'txtUpper13
        '
        Me.txtUpper13.Height = 0.1968504!
        Me.txtUpper13.Left = 8.674016!
        Me.txtUpper13.MultiLine = False
        Me.txtUpper13.Name = "txtUpper13"
        Me.txtUpper13.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtUpper13.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtUpper13.Text = Nothing
        Me.txtUpper13.Top = 1.710629!
        Me.txtUpper13.Width = 0.5905511!
        '
        'txtUpper14
        '
        Me.txtUpper14.Height = 0.1968504!
        Me.txtUpper14.Left = 9.264569!
        Me.txtUpper14.MultiLine = False
        Me.txtUpper14.Name = "txtUpper14"
        Me.txtUpper14.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtUpper14.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtUpper14.Text = Nothing
        Me.txtUpper14.Top = 1.710629!
        Me.txtUpper14.Width = 0.5905511!
        '
        'txtUpper15
        '
        Me.txtUpper15.Height = 0.1968504!
        Me.txtUpper15.Left = 9.855119!
        Me.txtUpper15.MultiLine = False
        Me.txtUpper15.Name = "txtUpper15"
        Me.txtUpper15.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtUpper15.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtUpper15.Text = Nothing
        Me.txtUpper15.Top = 1.710629!
        Me.txtUpper15.Width = 0.5905511!
        '
        'txtUpper16
        '
        Me.txtUpper16.Height = 0.1968504!
        Me.txtUpper16.Left = 10.44567!
        Me.txtUpper16.MultiLine = False
        Me.txtUpper16.Name = "txtUpper16"
        Me.txtUpper16.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtUpper16.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtUpper16.Text = Nothing
        Me.txtUpper16.Top = 1.710629!
        Me.txtUpper16.Width = 0.5905511!
        '
        'Label9
        '
        Me.Label9.Height = 0.1968504!
        Me.Label9.HyperLink = Nothing
        Me.Label9.Left = 0.3917323!
        Me.Label9.MultiLine = False
        Me.Label9.Name = "Label9"
        Me.Label9.Style = "font-size: 9pt; font-weight: normal; text-align: center; vertical-align: middle"
        Me.Label9.Text = "下限値 (%)"
        Me.Label9.Top = 1.513779!
        Me.Label9.Width = 1.195669!
        '
        'Label11
        '
        Me.Label11.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label11.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label11.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label11.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label11.Height = 0.1968504!
        Me.Label11.HyperLink = Nothing
        Me.Label11.Left = 8.122835!
        Me.Label11.MultiLine = False
        Me.Label11.Name = "Label11"
        Me.Label11.Style = "font-size: 9pt; font-weight: normal; text-align: center; vertical-align: middle"
        Me.Label11.Text = "印刷日時"
        Me.Label11.Top = 0.0!
        Me.Label11.Width = 1.102362!
        '
        'Label12
        '
        Me.Label12.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label12.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label12.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label12.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label12.Height = 0.1968504!
        Me.Label12.HyperLink = Nothing
        Me.Label12.Left = 5.445669!
        Me.Label12.MultiLine = False
        Me.Label12.Name = "Label12"
        Me.Label12.Style = "font-size: 9pt; font-weight: normal; text-align: center; vertical-align: middle"
        Me.Label12.Text = "製品重量"
        Me.Label12.Top = 0.0!
        Me.Label12.Width = 0.7874016!
        '
        'Line1
        '
        Me.Line1.Height = 1.170866!
        Me.Line1.Left = 0.3917323!
        Me.Line1.LineWeight = 2.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.7366142!
        Me.Line1.Width = 0.001968503!
        Me.Line1.X1 = 0.3937008!
        Me.Line1.X2 = 0.3917323!
        Me.Line1.Y1 = 0.7366142!
        Me.Line1.Y2 = 1.90748!
        '
        'Line2
        '
        Me.Line2.Height = 1.181103!
        Me.Line2.Left = 1.585039!
        Me.Line2.LineWeight = 2.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.7389765!
        Me.Line2.Width = 0.0!
        Me.Line2.X1 = 1.585039!
        Me.Line2.X2 = 1.585039!
        Me.Line2.Y1 = 0.7389765!
        Me.Line2.Y2 = 1.920079!
        '
        'Line3
        '
        Me.Line3.Height = 1.181103!
        Me.Line3.Left = 2.165354!
        Me.Line3.LineWeight = 2.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0.7389765!
        Me.Line3.Width = 0.0!
        Me.Line3.X1 = 2.165354!
        Me.Line3.X2 = 2.165354!
        Me.Line3.Y1 = 0.7389765!
        Me.Line3.Y2 = 1.920079!
        '
        'Line4
        '
        Me.Line4.Height = 1.181103!
        Me.Line4.Left = 2.768504!
        Me.Line4.LineWeight = 2.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 0.7389765!
        Me.Line4.Width = 0.0!
        Me.Line4.X1 = 2.768504!
        Me.Line4.X2 = 2.768504!
        Me.Line4.Y1 = 0.7389765!
        Me.Line4.Y2 = 1.920079!
        '
        'Line5
        '
        Me.Line5.Height = 1.181103!
        Me.Line5.Left = 3.359056!
        Me.Line5.LineWeight = 2.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 0.7389763!
        Me.Line5.Width = 0.0!
        Me.Line5.X1 = 3.359056!
        Me.Line5.X2 = 3.359056!
        Me.Line5.Y1 = 0.7389763!
        Me.Line5.Y2 = 1.920079!
        '
        'Line6
        '
        Me.Line6.Height = 1.181103!
        Me.Line6.Left = 3.949607!
        Me.Line6.LineWeight = 2.0!
        Me.Line6.Name = "Line6"
        Me.Line6.Top = 0.7389763!
        Me.Line6.Width = 0.0!
        Me.Line6.X1 = 3.949607!
        Me.Line6.X2 = 3.949607!
        Me.Line6.Y1 = 0.7389763!
        Me.Line6.Y2 = 1.920079!
        '
        'Line7
        '
        Me.Line7.Height = 1.181103!
        Me.Line7.Left = 4.540158!
        Me.Line7.LineWeight = 2.0!
        Me.Line7.Name = "Line7"
        Me.Line7.Top = 0.7389763!
        Me.Line7.Width = 0.0!
        Me.Line7.X1 = 4.540158!
        Me.Line7.X2 = 4.540158!
        Me.Line7.Y1 = 0.7389763!
        Me.Line7.Y2 = 1.920079!
        '
        'Line8
        '
        Me.Line8.Height = 1.181103!
        Me.Line8.Left = 5.13071!
        Me.Line8.LineWeight = 2.0!
        Me.Line8.Name = "Line8"
        Me.Line8.Top = 0.7389763!
        Me.Line8.Width = 0.0!
        Me.Line8.X1 = 5.13071!
        Me.Line8.X2 = 5.13071!
        Me.Line8.Y1 = 0.7389763!
        Me.Line8.Y2 = 1.920079!
        '
        'Line9
        '
        Me.Line9.Height = 1.181103!
        Me.Line9.Left = 5.721261!
        Me.Line9.LineWeight = 2.0!
        Me.Line9.Name = "Line9"
        Me.Line9.Top = 0.7389763!
        Me.Line9.Width = 0.0!
        Me.Line9.X1 = 5.721261!
        Me.Line9.X2 = 5.721261!
        Me.Line9.Y1 = 0.7389763!
        Me.Line9.Y2 = 1.920079!
        '
        'Line10
        '
        Me.Line10.Height = 1.181103!
        Me.Line10.Left = 6.311811!
        Me.Line10.LineWeight = 2.0!
        Me.Line10.Name = "Line10"
        Me.Line10.Top = 0.7389763!
        Me.Line10.Width = 0.0!
        Me.Line10.X1 = 6.311811!
        Me.Line10.X2 = 6.311811!
        Me.Line10.Y1 = 0.7389763!
        Me.Line10.Y2 = 1.920079!
        '
        'Line11
        '
        Me.Line11.Height = 1.181103!
        Me.Line11.Left = 6.902363!
        Me.Line11.LineWeight = 2.0!
        Me.Line11.Name = "Line11"
        Me.Line11.Top = 0.7389763!
        Me.Line11.Width = 0.0!
        Me.Line11.X1 = 6.902363!
        Me.Line11.X2 = 6.902363!
        Me.Line11.Y1 = 0.7389763!
        Me.Line11.Y2 = 1.920079!
        '
        'Line12
        '
        Me.Line12.Height = 1.181103!
        Me.Line12.Left = 7.492915!
        Me.Line12.LineWeight = 2.0!
        Me.Line12.Name = "Line12"
        Me.Line12.Top = 0.7389763!
        Me.Line12.Width = 0.0!
        Me.Line12.X1 = 7.492915!
        Me.Line12.X2 = 7.492915!
        Me.Line12.Y1 = 0.7389763!
        Me.Line12.Y2 = 1.920079!
        '
        'Line13
        '
        Me.Line13.Height = 1.181103!
        Me.Line13.Left = 8.083466!
        Me.Line13.LineWeight = 2.0!
        Me.Line13.Name = "Line13"
        Me.Line13.Top = 0.7389763!
        Me.Line13.Width = 0.0!
        Me.Line13.X1 = 8.083466!
        Me.Line13.X2 = 8.083466!
        Me.Line13.Y1 = 0.7389763!
        Me.Line13.Y2 = 1.920079!
        '
        'Line14
        '
        Me.Line14.Height = 1.181103!
        Me.Line14.Left = 8.674017!
        Me.Line14.LineWeight = 2.0!
        Me.Line14.Name = "Line14"
        Me.Line14.Top = 0.7389763!
        Me.Line14.Width = 0.0!
        Me.Line14.X1 = 8.674017!
        Me.Line14.X2 = 8.674017!
        Me.Line14.Y1 = 0.7389763!
        Me.Line14.Y2 = 1.920079!
        '
        'Line15
        '
        Me.Line15.Height = 1.181103!
        Me.Line15.Left = 9.264568!
        Me.Line15.LineWeight = 2.0!
        Me.Line15.Name = "Line15"
        Me.Line15.Top = 0.7389763!
        Me.Line15.Width = 0.0!
        Me.Line15.X1 = 9.264568!
        Me.Line15.X2 = 9.264568!
        Me.Line15.Y1 = 0.7389763!
        Me.Line15.Y2 = 1.920079!
        '
        'Line16
        '
        Me.Line16.Height = 1.181103!
        Me.Line16.Left = 9.85512!
        Me.Line16.LineWeight = 2.0!
        Me.Line16.Name = "Line16"
        Me.Line16.Top = 0.7389763!
        Me.Line16.Width = 0.0!
        Me.Line16.X1 = 9.85512!
        Me.Line16.X2 = 9.85512!
        Me.Line16.Y1 = 0.7389763!
        Me.Line16.Y2 = 1.920079!
        '
        'Line17
        '
        Me.Line17.Height = 1.181103!
        Me.Line17.Left = 10.44567!
        Me.Line17.LineWeight = 2.0!
        Me.Line17.Name = "Line17"
        Me.Line17.Top = 0.7389763!
        Me.Line17.Width = 0.0!
        Me.Line17.X1 = 10.44567!
        Me.Line17.X2 = 10.44567!
        Me.Line17.Y1 = 0.7389763!
        Me.Line17.Y2 = 1.920079!
        '
        'Line18
        '
        Me.Line18.Height = 0.0!
        Me.Line18.Left = 0.3937008!
        Me.Line18.LineWeight = 2.0!
        Me.Line18.Name = "Line18"
        Me.Line18.Top = 0.9334646!
        Me.Line18.Width = 10.6378!
        Me.Line18.X1 = 0.3937008!
        Me.Line18.X2 = 11.0315!
        Me.Line18.Y1 = 0.9334646!
        Me.Line18.Y2 = 0.9334646!
        '
        'Line19
        '
        Me.Line19.Height = 0.0!
        Me.Line19.Left = 0.3937008!
        Me.Line19.LineWeight = 2.0!
        Me.Line19.Name = "Line19"
        Me.Line19.Top = 1.133465!
        Me.Line19.Width = 10.6378!
        Me.Line19.X1 = 0.3937008!
        Me.Line19.X2 = 11.0315!
        Me.Line19.Y1 = 1.133465!
        Me.Line19.Y2 = 1.133465!
        '
        'Line20
        '
        Me.Line20.Height = 0.0!
        Me.Line20.Left = 0.3937008!
        Me.Line20.LineWeight = 2.0!
        Me.Line20.Name = "Line20"
        Me.Line20.Top = 1.520078!
        Me.Line20.Width = 10.6378!
        Me.Line20.X1 = 0.3937008!
        Me.Line20.X2 = 11.0315!
        Me.Line20.Y1 = 1.520078!
        Me.Line20.Y2 = 1.520078!
        '
        'Line21
        '
        Me.Line21.Height = 0.0!
        Me.Line21.Left = 0.3937008!
        Me.Line21.LineWeight = 2.0!
        Me.Line21.Name = "Line21"
        Me.Line21.Top = 1.720079!
        Me.Line21.Width = 10.6378!
        Me.Line21.X1 = 0.3937008!
        Me.Line21.X2 = 11.0315!
        Me.Line21.Y1 = 1.720079!
        Me.Line21.Y2 = 1.720079!
        '
        'Label13
        '
        Me.Label13.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label13.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label13.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label13.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label13.Height = 0.1968504!
        Me.Label13.HyperLink = Nothing
        Me.Label13.Left = 6.233071!
        Me.Label13.MultiLine = False
        Me.Label13.Name = "Label13"
        Me.Label13.Style = "font-size: 9pt; font-weight: normal; text-align: center; vertical-align: middle"
        Me.Label13.Text = "実重量"
        Me.Label13.Top = 0.0!
        Me.Label13.Width = 0.7874016!
        '
        'Line22
        '
        Me.Line22.Height = 0.0!
        Me.Line22.Left = 0.3937008!
        Me.Line22.LineWeight = 2.0!
        Me.Line22.Name = "Line22"
        Me.Line22.Top = 1.333464!
        Me.Line22.Width = 10.6378!
        Me.Line22.X1 = 0.3937008!
        Me.Line22.X2 = 11.0315!
        Me.Line22.Y1 = 1.333464!
        Me.Line22.Y2 = 1.333464!
        '
        'txtBunseki1
        '
        Me.txtBunseki1.Height = 0.1968504!
        Me.txtBunseki1.Left = 1.587402!
        Me.txtBunseki1.MultiLine = False
        Me.txtBunseki1.Name = "txtBunseki1"
        Me.txtBunseki1.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtBunseki1.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtBunseki1.Text = Nothing
        Me.txtBunseki1.Top = 1.120079!
        Me.txtBunseki1.Width = 0.5905511!
        '
        'txtBunseki2
        '
        Me.txtBunseki2.Height = 0.1968504!
        Me.txtBunseki2.Left = 2.165354!
        Me.txtBunseki2.MultiLine = False
        Me.txtBunseki2.Name = "txtBunseki2"
        Me.txtBunseki2.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtBunseki2.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtBunseki2.Text = Nothing
        Me.txtBunseki2.Top = 1.120079!
        Me.txtBunseki2.Width = 0.5905511!
        '
        'txtBunseki3
        '
        Me.txtBunseki3.Height = 0.1968504!
        Me.txtBunseki3.Left = 2.76378!
        Me.txtBunseki3.MultiLine = False
        Me.txtBunseki3.Name = "txtBunseki3"
        Me.txtBunseki3.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtBunseki3.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtBunseki3.Text = Nothing
        Me.txtBunseki3.Top = 1.120079!
        Me.txtBunseki3.Width = 0.5905511!
        '
        'txtBunseki4
        '
        Me.txtBunseki4.Height = 0.1968504!
        Me.txtBunseki4.Left = 3.354331!
        Me.txtBunseki4.MultiLine = False
        Me.txtBunseki4.Name = "txtBunseki4"
        Me.txtBunseki4.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtBunseki4.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtBunseki4.Text = Nothing
        Me.txtBunseki4.Top = 1.120079!
        Me.txtBunseki4.Width = 0.5905511!
        '
        'txtBunseki5
        '
        Me.txtBunseki5.Height = 0.1968504!
        Me.txtBunseki5.Left = 3.944882!
        Me.txtBunseki5.MultiLine = False
        Me.txtBunseki5.Name = "txtBunseki5"
        Me.txtBunseki5.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtBunseki5.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtBunseki5.Text = Nothing
        Me.txtBunseki5.Top = 1.120079!
        Me.txtBunseki5.Width = 0.5905511!
        '
        'txtBunseki6
        '
        Me.txtBunseki6.Height = 0.1968504!
        Me.txtBunseki6.Left = 4.535433!
        Me.txtBunseki6.MultiLine = False
        Me.txtBunseki6.Name = "txtBunseki6"
        Me.txtBunseki6.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtBunseki6.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtBunseki6.Text = Nothing
        Me.txtBunseki6.Top = 1.120079!
        Me.txtBunseki6.Width = 0.5905511!
        '
        'txtBunseki7
        '
        Me.txtBunseki7.Height = 0.1968504!
        Me.txtBunseki7.Left = 5.125984!
        Me.txtBunseki7.MultiLine = False
        Me.txtBunseki7.Name = "txtBunseki7"
        Me.txtBunseki7.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtBunseki7.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtBunseki7.Text = Nothing
        Me.txtBunseki7.Top = 1.120079!
        Me.txtBunseki7.Width = 0.5905511!
        '
        'txtBunseki8
        '
        Me.txtBunseki8.Height = 0.1968504!
        Me.txtBunseki8.Left = 5.716536!
        Me.txtBunseki8.MultiLine = False
        Me.txtBunseki8.Name = "txtBunseki8"
        Me.txtBunseki8.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtBunseki8.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtBunseki8.Text = Nothing
        Me.txtBunseki8.Top = 1.120079!
        Me.txtBunseki8.Width = 0.5905511!
        '
        'txtBunseki9
        '
        Me.txtBunseki9.Height = 0.1968504!
        Me.txtBunseki9.Left = 6.307087!
        Me.txtBunseki9.MultiLine = False
        Me.txtBunseki9.Name = "txtBunseki9"
        Me.txtBunseki9.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtBunseki9.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtBunseki9.Text = Nothing
        Me.txtBunseki9.Top = 1.120079!
        Me.txtBunseki9.Width = 0.5905511!
        '
        'txtBunseki10
        '
        Me.txtBunseki10.Height = 0.1968504!
        Me.txtBunseki10.Left = 6.897638!
        Me.txtBunseki10.MultiLine = False
        Me.txtBunseki10.Name = "txtBunseki10"
        Me.txtBunseki10.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtBunseki10.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtBunseki10.Text = Nothing
        Me.txtBunseki10.Top = 1.120079!
        Me.txtBunseki10.Width = 0.5905511!
        '
        'txtBunseki11
        '
        Me.txtBunseki11.Height = 0.1968504!
        Me.txtBunseki11.Left = 7.48819!
        Me.txtBunseki11.MultiLine = False
        Me.txtBunseki11.Name = "txtBunseki11"
        Me.txtBunseki11.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtBunseki11.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtBunseki11.Text = Nothing
        Me.txtBunseki11.Top = 1.120079!
        Me.txtBunseki11.Width = 0.5905511!
        '
        'txtBunseki12
        '
        Me.txtBunseki12.Height = 0.1968504!
        Me.txtBunseki12.Left = 8.078741!
        Me.txtBunseki12.MultiLine = False
        Me.txtBunseki12.Name = "txtBunseki12"
        Me.txtBunseki12.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtBunseki12.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtBunseki12.Text = Nothing
        Me.txtBunseki12.Top = 1.120079!
        Me.txtBunseki12.Width = 0.5905511!
        '
        'txtBunseki13
        '
        Me.txtBunseki13.Height = 0.1968504!
        Me.txtBunseki13.Left = 8.669292!
        Me.txtBunseki13.MultiLine = False
        Me.txtBunseki13.Name = "txtBunseki13"
        Me.txtBunseki13.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtBunseki13.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtBunseki13.Text = Nothing
        Me.txtBunseki13.Top = 1.120079!
        Me.txtBunseki13.Width = 0.5905511!
        '
        'txtBunseki14
        '
        Me.txtBunseki14.Height = 0.1968504!
        Me.txtBunseki14.Left = 9.259844!
        Me.txtBunseki14.MultiLine = False
        Me.txtBunseki14.Name = "txtBunseki14"
        Me.txtBunseki14.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtBunseki14.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtBunseki14.Text = Nothing
        Me.txtBunseki14.Top = 1.120079!
        Me.txtBunseki14.Width = 0.5905511!
        '
        'txtBunseki15
        '
        Me.txtBunseki15.Height = 0.1968504!
        Me.txtBunseki15.Left = 9.850395!
        Me.txtBunseki15.MultiLine = False
        Me.txtBunseki15.Name = "txtBunseki15"
        Me.txtBunseki15.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtBunseki15.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtBunseki15.Text = Nothing
        Me.txtBunseki15.Top = 1.120079!
        Me.txtBunseki15.Width = 0.5905511!
        '
        'txtBunseki16
        '
        Me.txtBunseki16.Height = 0.1968504!
        Me.txtBunseki16.Left = 10.44095!
        Me.txtBunseki16.MultiLine = False
        Me.txtBunseki16.Name = "txtBunseki16"
        Me.txtBunseki16.Padding = New DataDynamics.ActiveReports.PaddingEx(0, 0, 2, 0)
        Me.txtBunseki16.Style = "font-size: 9pt; text-align: right; vertical-align: middle; white-space: nowrap"
        Me.txtBunseki16.Text = Nothing
        Me.txtBunseki16.Top = 1.120079!
        Me.txtBunseki16.Width = 0.5905511!
        '
        'Detail
        '
        Me.Detail.ColumnSpacing = 0!
        Me.Detail.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.subGenryoList})
        Me.Detail.Height = 0.4270833!
        Me.Detail.Name = "Detail"
        '
        'subGenryoList
        '
        Me.subGenryoList.CloseBorder = False
        Me.subGenryoList.Height = 0.3937008!
        Me.subGenryoList.Left = 0!
        Me.subGenryoList.Name = "subGenryoList"
        Me.subGenryoList.Report = Nothing
        Me.subGenryoList.ReportName = ""
        Me.subGenryoList.Top = 0.0!
        Me.subGenryoList.Width = 11.0315!
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New DataDynamics.ActiveReports.ARControl() {Me.txtPageNumber, Me.txtPages, Me.txtPage})
        Me.PageFooter.Height = 0.1979167!
        Me.PageFooter.Name = "PageFooter"
        '
        'txtPageNumber
        '
        Me.txtPageNumber.Height = 0.1968504!
        Me.txtPageNumber.Left = 0.0!
        Me.txtPageNumber.Name = "txtPageNumber"
        Me.txtPageNumber.Style = "font-family: ＭＳ Ｐゴシック; text-align: center; vertical-align: middle; ddo-char-set: 1"
        Me.txtPageNumber.SummaryRunning = DataDynamics.ActiveReports.SummaryRunning.All
        Me.txtPageNumber.SummaryType = DataDynamics.ActiveReports.SummaryType.PageCount
        Me.txtPageNumber.Text = Nothing
        Me.txtPageNumber.Top = 0.0!
        Me.txtPageNumber.Visible = False
        Me.txtPageNumber.Width = 0.4122047!
        '
        'txtPages
        '
        Me.txtPages.Height = 0.1968504!
        Me.txtPages.Left = 0.5102363!
        Me.txtPages.Name = "txtPages"
        Me.txtPages.Style = "font-family: ＭＳ Ｐゴシック; text-align: center; vertical-align: middle; ddo-char-set: 1"
        Me.txtPages.SummaryType = DataDynamics.ActiveReports.SummaryType.PageCount
        Me.txtPages.Text = Nothing
        Me.txtPages.Top = 0.0!
        Me.txtPages.Visible = False
        Me.txtPages.Width = 0.4122047!
        '
        'txtPage
        '
        Me.txtPage.Height = 0.1968504!
        Me.txtPage.Left = 5.130709!
        Me.txtPage.Name = "txtPage"
        Me.txtPage.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.txtPage.Text = Nothing
        Me.txtPage.Top = 0.0!
        Me.txtPage.Width = 0.7874016!
        '
        'Label15
        '
        Me.Label15.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Border.LeftStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Border.TopStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.Label15.Height = 0.1968504!
        Me.Label15.HyperLink = Nothing
        Me.Label15.Left = 10.11102!
        Me.Label15.MultiLine = False
        Me.Label15.Name = "Label15"
        Me.Label15.Style = "font-size: 9pt; font-weight: normal; text-align: center; vertical-align: middle"
        Me.Label15.Text = "作 成"
        Me.Label15.Top = 0.0!
        Me.Label15.Width = 0.8858271!
        '
        'TextBox1
        '
        Me.TextBox1.Border.BottomStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.TextBox1.Border.RightStyle = DataDynamics.ActiveReports.BorderLineStyle.Solid
        Me.TextBox1.Height = 0.472441!
        Me.TextBox1.Left = 9.225198!
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Style = "font-size: 9pt; text-align: center; vertical-align: middle"
        Me.TextBox1.Text = Nothing
        Me.TextBox1.Top = 0.1968504!
        Me.TextBox1.Width = 0.8858271!
        '
        'rptHoseiList
        '
        Me.MasterReport = False
        Me.PageSettings.DefaultPaperSize = False
        Me.PageSettings.Margins.Bottom = 0.1574803!
        Me.PageSettings.Margins.Left = 0.3937007!
        Me.PageSettings.Margins.Right = 0.1181102!
        Me.PageSettings.Margins.Top = 0.3543307!
        Me.PageSettings.Orientation = DataDynamics.ActiveReports.Document.PageOrientation.Landscape
        Me.PageSettings.PaperHeight = 11.69291!
        Me.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A4
        Me.PageSettings.PaperWidth = 8.267716!
        Me.PrintWidth = 11.06299!
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-style: normal; text-decoration: none; font-weight: normal; font-size:" &
            " 10pt; color: Black; font-family: MS UI Gothic; ddo-char-set: 128", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 14pt; font-weight: bold", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        Me.Watermark = CType(resources.GetObject("$this.Watermark"), System.Drawing.Image)
        Me.WatermarkSizeMode = DataDynamics.ActiveReports.SizeModes.Stretch
        CType(Me.txtCalcDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWorker, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRealWeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSeibun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProductWeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProductName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLotno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.txtTerget1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerget2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerget3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerget4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerget5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerget6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerget7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerget8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerget9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerget10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerget11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerget12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerget13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerget14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerget15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTerget16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLower1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLower2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLower3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLower4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLower5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLower6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLower7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLower8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLower9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLower10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLower11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLower12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLower13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLower14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLower15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLower16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpper1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpper2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpper3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpper4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpper5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpper6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpper7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpper8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpper9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpper10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpper11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpper12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpper13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpper14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpper15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUpper16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBunseki1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBunseki2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBunseki3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBunseki4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBunseki5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBunseki6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBunseki7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBunseki8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBunseki9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBunseki10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBunseki11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBunseki12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBunseki13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBunseki14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBunseki15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBunseki16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPageNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
