<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHoseiCalc
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate()
        Dim GradientEffect1 As GrapeCity.Win.Editors.GradientEffect = New GrapeCity.Win.Editors.GradientEffect()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdDel = New System.Windows.Forms.Button()
        Me.cmdCalc = New System.Windows.Forms.Button()
        Me.cmdGenryo = New System.Windows.Forms.Button()
        Me.cmdZaiko = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.spZairyoList = New FarPoint.Win.Spread.FpSpread()
        Me.spZairyoList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.spSpec2 = New FarPoint.Win.Spread.FpSpread()
        Me.spSpec2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.spSpec1 = New FarPoint.Win.Spread.FpSpread()
        Me.spSpec1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtSumHiyou = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.txtSumJituWeight = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.txtSumWeight = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtHoseiDate = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.txtHoseiHiyou = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.txtHoseiJituWeight = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.txtHoseiWeight = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.txtHaigoDate = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtWorker = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.ListColumn1 = New GrapeCity.Win.Editors.ListColumn()
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.txtMemo = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtGenryoHiyou = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtHaigoJituWeight = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtHaigoWeight = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLotno = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtProductWeight = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.txtProductName = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GcShortcut1 = New GrapeCity.Win.Editors.GcShortcut(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.spZairyoList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spZairyoList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.spSpec2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spSpec2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spSpec1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spSpec1_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.txtSumHiyou, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSumJituWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSumWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHoseiDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHoseiHiyou, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHoseiJituWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHoseiWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHaigoDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtWorker, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtGenryoHiyou, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHaigoJituWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHaigoWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLotno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProductWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProductName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.cmdPrint)
        Me.Panel1.Controls.Add(Me.cmdDel)
        Me.Panel1.Controls.Add(Me.cmdCalc)
        Me.Panel1.Controls.Add(Me.cmdGenryo)
        Me.Panel1.Controls.Add(Me.cmdZaiko)
        Me.Panel1.Controls.Add(Me.cmdSave)
        Me.Panel1.Controls.Add(Me.cmdClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1004, 50)
        Me.Panel1.TabIndex = 3
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdPrint.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.Color.Purple
        Me.cmdPrint.Location = New System.Drawing.Point(742, 3)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(100, 40)
        Me.cmdPrint.TabIndex = 10
        Me.cmdPrint.Text = "印　刷"
        Me.ToolTip1.SetToolTip(Me.cmdPrint, "配合計算書を印刷します")
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'cmdDel
        '
        Me.cmdDel.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdDel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDel.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdDel.Location = New System.Drawing.Point(438, 3)
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.Size = New System.Drawing.Size(100, 40)
        Me.cmdDel.TabIndex = 7
        Me.cmdDel.Text = "原料削除"
        Me.ToolTip1.SetToolTip(Me.cmdDel, "原料を削除します")
        Me.cmdDel.UseVisualStyleBackColor = False
        '
        'cmdCalc
        '
        Me.cmdCalc.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdCalc.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdCalc.ForeColor = System.Drawing.Color.DarkGreen
        Me.cmdCalc.Location = New System.Drawing.Point(188, 3)
        Me.cmdCalc.Name = "cmdCalc"
        Me.cmdCalc.Size = New System.Drawing.Size(100, 40)
        Me.cmdCalc.TabIndex = 5
        Me.cmdCalc.Text = "補正計算実行"
        Me.ToolTip1.SetToolTip(Me.cmdCalc, "配合計算を実行します")
        Me.cmdCalc.UseVisualStyleBackColor = False
        '
        'cmdGenryo
        '
        Me.cmdGenryo.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdGenryo.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdGenryo.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdGenryo.Location = New System.Drawing.Point(336, 3)
        Me.cmdGenryo.Name = "cmdGenryo"
        Me.cmdGenryo.Size = New System.Drawing.Size(100, 40)
        Me.cmdGenryo.TabIndex = 6
        Me.cmdGenryo.Text = "原料追加"
        Me.ToolTip1.SetToolTip(Me.cmdGenryo, "原料を追加します")
        Me.cmdGenryo.UseVisualStyleBackColor = False
        '
        'cmdZaiko
        '
        Me.cmdZaiko.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdZaiko.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdZaiko.ForeColor = System.Drawing.Color.Purple
        Me.cmdZaiko.Location = New System.Drawing.Point(565, 3)
        Me.cmdZaiko.Name = "cmdZaiko"
        Me.cmdZaiko.Size = New System.Drawing.Size(100, 40)
        Me.cmdZaiko.TabIndex = 8
        Me.cmdZaiko.Text = "在庫更新"
        Me.ToolTip1.SetToolTip(Me.cmdZaiko, "在庫を更新します")
        Me.cmdZaiko.UseVisualStyleBackColor = False
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdSave.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdSave.Location = New System.Drawing.Point(4, 3)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(100, 40)
        Me.cmdSave.TabIndex = 4
        Me.cmdSave.Text = "保　存"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "表示内容を保存します")
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdClose.Location = New System.Drawing.Point(894, 3)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 40)
        Me.cmdClose.TabIndex = 1
        Me.cmdClose.Text = "閉じる"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'spZairyoList
        '
        Me.spZairyoList.AccessibleDescription = ""
        Me.spZairyoList.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spZairyoList.Location = New System.Drawing.Point(6, 289)
        Me.spZairyoList.Name = "spZairyoList"
        Me.spZairyoList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spZairyoList_Sheet1})
        Me.spZairyoList.Size = New System.Drawing.Size(930, 360)
        Me.spZairyoList.TabIndex = 4
        '
        'spZairyoList_Sheet1
        '
        Me.spZairyoList_Sheet1.Reset()
        Me.spZairyoList_Sheet1.SheetName = "Sheet1"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.spSpec2)
        Me.Panel2.Controls.Add(Me.spSpec1)
        Me.Panel2.Location = New System.Drawing.Point(515, 53)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(473, 230)
        Me.Panel2.TabIndex = 6
        '
        'spSpec2
        '
        Me.spSpec2.AccessibleDescription = ""
        Me.spSpec2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spSpec2.Location = New System.Drawing.Point(0, 115)
        Me.spSpec2.Name = "spSpec2"
        Me.spSpec2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spSpec2_Sheet1})
        Me.spSpec2.Size = New System.Drawing.Size(436, 65)
        Me.spSpec2.TabIndex = 7
        Me.spSpec2.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'spSpec2_Sheet1
        '
        Me.spSpec2_Sheet1.Reset()
        Me.spSpec2_Sheet1.SheetName = "Sheet1"
        '
        'spSpec1
        '
        Me.spSpec1.AccessibleDescription = ""
        Me.spSpec1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spSpec1.Location = New System.Drawing.Point(0, 0)
        Me.spSpec1.Name = "spSpec1"
        Me.spSpec1.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spSpec1_Sheet1})
        Me.spSpec1.Size = New System.Drawing.Size(436, 88)
        Me.spSpec1.TabIndex = 6
        Me.spSpec1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'spSpec1_Sheet1
        '
        Me.spSpec1_Sheet1.Reset()
        Me.spSpec1_Sheet1.SheetName = "Sheet1"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.txtSumHiyou)
        Me.Panel3.Controls.Add(Me.txtSumJituWeight)
        Me.Panel3.Controls.Add(Me.txtSumWeight)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.txtHoseiDate)
        Me.Panel3.Controls.Add(Me.txtHoseiHiyou)
        Me.Panel3.Controls.Add(Me.txtHoseiJituWeight)
        Me.Panel3.Controls.Add(Me.txtHoseiWeight)
        Me.Panel3.Controls.Add(Me.txtHaigoDate)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.txtWorker)
        Me.Panel3.Controls.Add(Me.txtMemo)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.txtGenryoHiyou)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.txtHaigoJituWeight)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.txtHaigoWeight)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.txtLotno)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.txtProductWeight)
        Me.Panel3.Controls.Add(Me.txtProductName)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Location = New System.Drawing.Point(10, 53)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(499, 230)
        Me.Panel3.TabIndex = 7
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.LightCyan
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Location = New System.Drawing.Point(0, 120)
        Me.Label12.Margin = New System.Windows.Forms.Padding(0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 25)
        Me.Label12.TabIndex = 38
        Me.Label12.Text = "合　　計"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.LightCyan
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Location = New System.Drawing.Point(0, 96)
        Me.Label11.Margin = New System.Windows.Forms.Padding(0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 25)
        Me.Label11.TabIndex = 37
        Me.Label11.Text = "補正計算"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.LightCyan
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Location = New System.Drawing.Point(0, 72)
        Me.Label10.Margin = New System.Windows.Forms.Padding(0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 25)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "配合計算"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtSumHiyou
        '
        Me.txtSumHiyou.BackColor = System.Drawing.Color.LightYellow
        Me.txtSumHiyou.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSumHiyou.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtSumHiyou.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSumHiyou.Location = New System.Drawing.Point(257, 120)
        Me.txtSumHiyou.Name = "txtSumHiyou"
        Me.txtSumHiyou.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.txtSumHiyou.ReadOnly = True
        Me.GcShortcut1.SetShortcuts(Me.txtSumHiyou, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.txtSumHiyou}, New String() {"ShortcutClear"}))
        Me.txtSumHiyou.Size = New System.Drawing.Size(100, 25)
        Me.txtSumHiyou.TabIndex = 35
        '
        'txtSumJituWeight
        '
        Me.txtSumJituWeight.BackColor = System.Drawing.Color.LightYellow
        Me.txtSumJituWeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSumJituWeight.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtSumJituWeight.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSumJituWeight.Location = New System.Drawing.Point(168, 120)
        Me.txtSumJituWeight.Name = "txtSumJituWeight"
        Me.txtSumJituWeight.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.txtSumJituWeight.ReadOnly = True
        Me.GcShortcut1.SetShortcuts(Me.txtSumJituWeight, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.txtSumJituWeight}, New String() {"ShortcutClear"}))
        Me.txtSumJituWeight.Size = New System.Drawing.Size(90, 25)
        Me.txtSumJituWeight.TabIndex = 34
        '
        'txtSumWeight
        '
        Me.txtSumWeight.BackColor = System.Drawing.Color.LightYellow
        Me.txtSumWeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSumWeight.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtSumWeight.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSumWeight.Location = New System.Drawing.Point(79, 120)
        Me.txtSumWeight.Name = "txtSumWeight"
        Me.txtSumWeight.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.txtSumWeight.ReadOnly = True
        Me.GcShortcut1.SetShortcuts(Me.txtSumWeight, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.txtSumWeight}, New String() {"ShortcutClear"}))
        Me.txtSumWeight.Size = New System.Drawing.Size(90, 25)
        Me.txtSumWeight.TabIndex = 33
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.LightCyan
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label9.Location = New System.Drawing.Point(0, 48)
        Me.Label9.Margin = New System.Windows.Forms.Padding(0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 25)
        Me.Label9.TabIndex = 32
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtHoseiDate
        '
        Me.txtHoseiDate.BackColor = System.Drawing.Color.LightYellow
        Me.txtHoseiDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHoseiDate.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtHoseiDate.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHoseiDate.Location = New System.Drawing.Point(356, 96)
        Me.txtHoseiDate.MaxLength = 20
        Me.txtHoseiDate.Name = "txtHoseiDate"
        Me.txtHoseiDate.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.txtHoseiDate.ReadOnly = True
        Me.GcShortcut1.SetShortcuts(Me.txtHoseiDate, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.txtHoseiDate}, New String() {"ShortcutClear"}))
        Me.txtHoseiDate.Size = New System.Drawing.Size(140, 25)
        Me.txtHoseiDate.TabIndex = 30
        '
        'txtHoseiHiyou
        '
        Me.txtHoseiHiyou.BackColor = System.Drawing.Color.LightYellow
        Me.txtHoseiHiyou.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHoseiHiyou.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtHoseiHiyou.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHoseiHiyou.Location = New System.Drawing.Point(257, 96)
        Me.txtHoseiHiyou.Name = "txtHoseiHiyou"
        Me.txtHoseiHiyou.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.txtHoseiHiyou.ReadOnly = True
        Me.GcShortcut1.SetShortcuts(Me.txtHoseiHiyou, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.txtHoseiHiyou}, New String() {"ShortcutClear"}))
        Me.txtHoseiHiyou.Size = New System.Drawing.Size(100, 25)
        Me.txtHoseiHiyou.TabIndex = 28
        '
        'txtHoseiJituWeight
        '
        Me.txtHoseiJituWeight.BackColor = System.Drawing.Color.LightYellow
        Me.txtHoseiJituWeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHoseiJituWeight.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtHoseiJituWeight.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHoseiJituWeight.Location = New System.Drawing.Point(168, 96)
        Me.txtHoseiJituWeight.Name = "txtHoseiJituWeight"
        Me.txtHoseiJituWeight.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.txtHoseiJituWeight.ReadOnly = True
        Me.GcShortcut1.SetShortcuts(Me.txtHoseiJituWeight, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.txtHoseiJituWeight}, New String() {"ShortcutClear"}))
        Me.txtHoseiJituWeight.Size = New System.Drawing.Size(90, 25)
        Me.txtHoseiJituWeight.TabIndex = 26
        '
        'txtHoseiWeight
        '
        Me.txtHoseiWeight.BackColor = System.Drawing.Color.LightYellow
        Me.txtHoseiWeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHoseiWeight.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtHoseiWeight.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHoseiWeight.Location = New System.Drawing.Point(79, 96)
        Me.txtHoseiWeight.Name = "txtHoseiWeight"
        Me.txtHoseiWeight.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.txtHoseiWeight.ReadOnly = True
        Me.GcShortcut1.SetShortcuts(Me.txtHoseiWeight, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.txtHoseiWeight}, New String() {"ShortcutClear"}))
        Me.txtHoseiWeight.Size = New System.Drawing.Size(90, 25)
        Me.txtHoseiWeight.TabIndex = 24
        '
        'txtHaigoDate
        '
        Me.txtHaigoDate.BackColor = System.Drawing.Color.LightYellow
        Me.txtHaigoDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHaigoDate.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtHaigoDate.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHaigoDate.Location = New System.Drawing.Point(356, 72)
        Me.txtHaigoDate.MaxLength = 20
        Me.txtHaigoDate.Name = "txtHaigoDate"
        Me.txtHaigoDate.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.txtHaigoDate.ReadOnly = True
        Me.GcShortcut1.SetShortcuts(Me.txtHaigoDate, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.txtHaigoDate}, New String() {"ShortcutClear"}))
        Me.txtHaigoDate.Size = New System.Drawing.Size(140, 25)
        Me.txtHaigoDate.TabIndex = 22
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.LightCyan
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(356, 48)
        Me.Label8.Margin = New System.Windows.Forms.Padding(0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(140, 25)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "計算日時"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtWorker
        '
        Me.txtWorker.BackColor = System.Drawing.Color.LightYellow
        Me.txtWorker.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWorker.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtWorker.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtWorker.ListColumns.AddRange(New GrapeCity.Win.Editors.ListColumn() {Me.ListColumn1})
        Me.txtWorker.ListHeaderPane.Height = 21
        Me.txtWorker.ListItemTemplates.Add(ItemTemplate1)
        Me.txtWorker.Location = New System.Drawing.Point(79, 144)
        Me.txtWorker.Name = "txtWorker"
        Me.txtWorker.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.GcShortcut1.SetShortcuts(Me.txtWorker, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2, CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Return), System.Windows.Forms.Keys)}, New Object() {Me.txtWorker, Me.txtWorker}, New String() {"ShortcutClear", "ApplyRecommendedValue"}))
        Me.txtWorker.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.txtWorker.Size = New System.Drawing.Size(179, 25)
        Me.txtWorker.TabIndex = 20
        '
        'ListColumn1
        '
        Me.ListColumn1.AutoWidth = False
        Me.ListColumn1.DefaultSubItem.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ListColumn1.Header.BackColor = System.Drawing.Color.LightCyan
        Me.ListColumn1.Header.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ListColumn1.Header.Ellipsis = True
        GradientEffect1.Direction = GrapeCity.Win.Editors.GradientDirection.Horizontal
        GradientEffect1.EndColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        GradientEffect1.StartColor = System.Drawing.Color.LightCyan
        Me.ListColumn1.Header.GradientEffect = GradientEffect1
        Me.ListColumn1.Header.Text = "作業者"
        Me.ListColumn1.Width = 179
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'txtMemo
        '
        Me.txtMemo.AcceptsReturn = True
        Me.txtMemo.BackColor = System.Drawing.Color.LightYellow
        Me.txtMemo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtMemo.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMemo.Location = New System.Drawing.Point(0, 168)
        Me.txtMemo.MaxLength = 250
        Me.txtMemo.Multiline = True
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Padding = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txtMemo.ReadOnly = True
        Me.GcShortcut1.SetShortcuts(Me.txtMemo, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.txtMemo}, New String() {"ShortcutClear"}))
        Me.txtMemo.Size = New System.Drawing.Size(496, 59)
        Me.txtMemo.TabIndex = 19
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.LightCyan
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Location = New System.Drawing.Point(0, 144)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 25)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "作業者"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtGenryoHiyou
        '
        Me.txtGenryoHiyou.BackColor = System.Drawing.Color.LightYellow
        Me.txtGenryoHiyou.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGenryoHiyou.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtGenryoHiyou.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtGenryoHiyou.Location = New System.Drawing.Point(257, 72)
        Me.txtGenryoHiyou.Name = "txtGenryoHiyou"
        Me.txtGenryoHiyou.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.txtGenryoHiyou.ReadOnly = True
        Me.GcShortcut1.SetShortcuts(Me.txtGenryoHiyou, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.txtGenryoHiyou}, New String() {"ShortcutClear"}))
        Me.txtGenryoHiyou.Size = New System.Drawing.Size(100, 25)
        Me.txtGenryoHiyou.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.LightCyan
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Location = New System.Drawing.Point(257, 48)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 25)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "配合原料費"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtHaigoJituWeight
        '
        Me.txtHaigoJituWeight.BackColor = System.Drawing.Color.White
        Me.txtHaigoJituWeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHaigoJituWeight.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtHaigoJituWeight.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHaigoJituWeight.Format = "9"
        Me.txtHaigoJituWeight.Location = New System.Drawing.Point(168, 72)
        Me.txtHaigoJituWeight.Name = "txtHaigoJituWeight"
        Me.txtHaigoJituWeight.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.GcShortcut1.SetShortcuts(Me.txtHaigoJituWeight, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.txtHaigoJituWeight}, New String() {"ShortcutClear"}))
        Me.txtHaigoJituWeight.Size = New System.Drawing.Size(90, 25)
        Me.txtHaigoJituWeight.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.LightCyan
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(168, 48)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 25)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "配合実重量(Kg)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtHaigoWeight
        '
        Me.txtHaigoWeight.BackColor = System.Drawing.Color.LightYellow
        Me.txtHaigoWeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHaigoWeight.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtHaigoWeight.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHaigoWeight.Location = New System.Drawing.Point(79, 72)
        Me.txtHaigoWeight.Name = "txtHaigoWeight"
        Me.txtHaigoWeight.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.txtHaigoWeight.ReadOnly = True
        Me.GcShortcut1.SetShortcuts(Me.txtHaigoWeight, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.txtHaigoWeight}, New String() {"ShortcutClear"}))
        Me.txtHaigoWeight.Size = New System.Drawing.Size(90, 25)
        Me.txtHaigoWeight.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.LightCyan
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(79, 48)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 25)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "配合重量(Kg)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtLotno
        '
        Me.txtLotno.BackColor = System.Drawing.Color.LightYellow
        Me.txtLotno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLotno.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtLotno.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLotno.Format = "A9-"
        Me.txtLotno.Location = New System.Drawing.Point(79, 24)
        Me.txtLotno.MaxLength = 15
        Me.txtLotno.Name = "txtLotno"
        Me.txtLotno.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.txtLotno.ReadOnly = True
        Me.GcShortcut1.SetShortcuts(Me.txtLotno, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.txtLotno}, New String() {"ShortcutClear"}))
        Me.txtLotno.Size = New System.Drawing.Size(179, 25)
        Me.txtLotno.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.LightCyan
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(0, 24)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 25)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "ロットNo"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtProductWeight
        '
        Me.txtProductWeight.BackColor = System.Drawing.Color.LightYellow
        Me.txtProductWeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProductWeight.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.txtProductWeight.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtProductWeight.Location = New System.Drawing.Point(356, 24)
        Me.txtProductWeight.Name = "txtProductWeight"
        Me.txtProductWeight.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.txtProductWeight.ReadOnly = True
        Me.GcShortcut1.SetShortcuts(Me.txtProductWeight, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.txtProductWeight}, New String() {"ShortcutClear"}))
        Me.txtProductWeight.Size = New System.Drawing.Size(140, 25)
        Me.txtProductWeight.TabIndex = 6
        '
        'txtProductName
        '
        Me.txtProductName.BackColor = System.Drawing.Color.LightYellow
        Me.txtProductName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProductName.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtProductName.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtProductName.Location = New System.Drawing.Point(79, 0)
        Me.txtProductName.Name = "txtProductName"
        Me.txtProductName.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.txtProductName.ReadOnly = True
        Me.GcShortcut1.SetShortcuts(Me.txtProductName, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.txtProductName}, New String() {"ShortcutClear"}))
        Me.txtProductName.Size = New System.Drawing.Size(417, 25)
        Me.txtProductName.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.LightCyan
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(257, 24)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 25)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "製品重量(Kg)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.LightCyan
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "配合製品"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmHoseiCalc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 637)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.spZairyoList)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmHoseiCalc"
        Me.Text = "補正計算"
        Me.Panel1.ResumeLayout(False)
        CType(Me.spZairyoList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spZairyoList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.spSpec2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spSpec2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spSpec1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spSpec1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.txtSumHiyou, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSumJituWeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSumWeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHoseiDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHoseiHiyou, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHoseiJituWeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHoseiWeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHaigoDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtWorker, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtGenryoHiyou, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHaigoJituWeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHaigoWeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLotno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProductWeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProductName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents spZairyoList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spZairyoList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents spSpec2 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spSpec2_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents spSpec1 As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spSpec1_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtProductWeight As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents txtProductName As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents txtGenryoHiyou As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtHaigoJituWeight As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtHaigoWeight As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtLotno As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdCalc As System.Windows.Forms.Button
    Friend WithEvents cmdGenryo As System.Windows.Forms.Button
    Friend WithEvents cmdDel As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMemo As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtWorker As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ListColumn1 As GrapeCity.Win.Editors.ListColumn
    Friend WithEvents cmdZaiko As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtHaigoDate As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents txtHoseiDate As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents txtHoseiHiyou As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents txtHoseiJituWeight As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents txtHoseiWeight As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtSumHiyou As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents txtSumJituWeight As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents txtSumWeight As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
End Class
