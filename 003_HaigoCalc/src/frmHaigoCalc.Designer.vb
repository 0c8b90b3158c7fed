<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHaigoCalc
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために使用します。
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
        Me.cmdZaiko = New System.Windows.Forms.Button()
        Me.cmdDel = New System.Windows.Forms.Button()
        Me.cmdGenryo = New System.Windows.Forms.Button()
        Me.cmdCalc = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdSeihin = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.spZairyoList = New FarPoint.Win.Spread.FpSpread()
        Me.spZairyoList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.spSpec2 = New FarPoint.Win.Spread.FpSpread()
        Me.spSpec2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.spSpec1 = New FarPoint.Win.Spread.FpSpread()
        Me.spSpec1_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtWorker = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.ListColumn1 = New GrapeCity.Win.Editors.ListColumn()
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.txtMemo = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.txtHaigoDate = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.Label8 = New System.Windows.Forms.Label()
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
        CType(Me.txtWorker, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMemo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHaigoDate, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Panel1.Controls.Add(Me.cmdZaiko)
        Me.Panel1.Controls.Add(Me.cmdDel)
        Me.Panel1.Controls.Add(Me.cmdGenryo)
        Me.Panel1.Controls.Add(Me.cmdCalc)
        Me.Panel1.Controls.Add(Me.cmdSave)
        Me.Panel1.Controls.Add(Me.cmdSeihin)
        Me.Panel1.Controls.Add(Me.cmdClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(964, 50)
        Me.Panel1.TabIndex = 3
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdPrint.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.Color.Purple
        Me.cmdPrint.Location = New System.Drawing.Point(718, 3)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(100, 40)
        Me.cmdPrint.TabIndex = 9
        Me.cmdPrint.Text = "印　刷"
        Me.ToolTip1.SetToolTip(Me.cmdPrint, "配合計算書を印刷します")
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'cmdZaiko
        '
        Me.cmdZaiko.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdZaiko.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdZaiko.ForeColor = System.Drawing.Color.Purple
        Me.cmdZaiko.Location = New System.Drawing.Point(568, 3)
        Me.cmdZaiko.Name = "cmdZaiko"
        Me.cmdZaiko.Size = New System.Drawing.Size(100, 40)
        Me.cmdZaiko.TabIndex = 8
        Me.cmdZaiko.Text = "在庫更新"
        Me.ToolTip1.SetToolTip(Me.cmdZaiko, "在庫を更新します")
        Me.cmdZaiko.UseVisualStyleBackColor = False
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
        'cmdCalc
        '
        Me.cmdCalc.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdCalc.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdCalc.ForeColor = System.Drawing.Color.DarkGreen
        Me.cmdCalc.Location = New System.Drawing.Point(219, 3)
        Me.cmdCalc.Name = "cmdCalc"
        Me.cmdCalc.Size = New System.Drawing.Size(100, 40)
        Me.cmdCalc.TabIndex = 5
        Me.cmdCalc.Text = "配合計算実行"
        Me.ToolTip1.SetToolTip(Me.cmdCalc, "配合計算を実行します")
        Me.cmdCalc.UseVisualStyleBackColor = False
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
        'cmdSeihin
        '
        Me.cmdSeihin.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdSeihin.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSeihin.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdSeihin.Location = New System.Drawing.Point(110, 3)
        Me.cmdSeihin.Name = "cmdSeihin"
        Me.cmdSeihin.Size = New System.Drawing.Size(100, 40)
        Me.cmdSeihin.TabIndex = 3
        Me.cmdSeihin.Text = "製品選択"
        Me.ToolTip1.SetToolTip(Me.cmdSeihin, "配合する製品を選択します")
        Me.cmdSeihin.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdClose.Location = New System.Drawing.Point(857, 3)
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
        Me.spZairyoList.Location = New System.Drawing.Point(7, 251)
        Me.spZairyoList.Name = "spZairyoList"
        Me.spZairyoList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spZairyoList_Sheet1})
        Me.spZairyoList.Size = New System.Drawing.Size(930, 374)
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
        Me.Panel2.Location = New System.Drawing.Point(460, 53)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(473, 195)
        Me.Panel2.TabIndex = 6
        '
        'spSpec2
        '
        Me.spSpec2.AccessibleDescription = ""
        Me.spSpec2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spSpec2.Location = New System.Drawing.Point(0, 98)
        Me.spSpec2.Name = "spSpec2"
        Me.spSpec2.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spSpec2_Sheet1})
        Me.spSpec2.Size = New System.Drawing.Size(436, 65)
        Me.spSpec2.TabIndex = 7
        Me.spSpec2.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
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
        Me.spSpec1.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        '
        'spSpec1_Sheet1
        '
        Me.spSpec1_Sheet1.Reset()
        Me.spSpec1_Sheet1.SheetName = "Sheet1"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.txtWorker)
        Me.Panel3.Controls.Add(Me.txtMemo)
        Me.Panel3.Controls.Add(Me.txtHaigoDate)
        Me.Panel3.Controls.Add(Me.Label8)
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
        Me.Panel3.Size = New System.Drawing.Size(444, 195)
        Me.Panel3.TabIndex = 7
        '
        'txtWorker
        '
        Me.txtWorker.BackColor = System.Drawing.Color.LightYellow
        Me.txtWorker.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWorker.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtWorker.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtWorker.ListColumns.AddRange(New GrapeCity.Win.Editors.ListColumn() {Me.ListColumn1})
        Me.txtWorker.ListItemTemplates.Add(ItemTemplate1)
        Me.txtWorker.Location = New System.Drawing.Point(93, 120)
        Me.txtWorker.Name = "txtWorker"
        Me.txtWorker.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.GcShortcut1.SetShortcuts(Me.txtWorker, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Enter}, New Object() {Me.txtWorker, Me.txtWorker}, New String() {"ShortcutClear", "ApplyRecommendedValue"}))
        Me.txtWorker.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.txtWorker.Size = New System.Drawing.Size(119, 25)
        Me.txtWorker.TabIndex = 20
        '
        'ListColumn1
        '
        Me.ListColumn1.AutoWidth = False
        Me.ListColumn1.DefaultSubItem.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ListColumn1.Header.BackColor = System.Drawing.Color.LightCyan
        Me.ListColumn1.Header.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ListColumn1.Header.Ellipsis = True
        GradientEffect1.Direction = GrapeCity.Win.Editors.GradientDirection.Vertical
        GradientEffect1.EndColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        GradientEffect1.StartColor = System.Drawing.Color.LightCyan
        Me.ListColumn1.Header.GradientEffect = GradientEffect1
        Me.ListColumn1.Header.Text = "作業者"
        Me.ListColumn1.Width = 135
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
        Me.txtMemo.Location = New System.Drawing.Point(4, 144)
        Me.txtMemo.MaxLength = 250
        Me.txtMemo.Multiline = True
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Padding = New System.Windows.Forms.Padding(3, 3, 1, 1)
        Me.txtMemo.ReadOnly = True
        Me.GcShortcut1.SetShortcuts(Me.txtMemo, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.txtMemo}, New String() {"ShortcutClear"}))
        Me.txtMemo.Size = New System.Drawing.Size(431, 44)
        Me.txtMemo.TabIndex = 19
        '
        'txtHaigoDate
        '
        Me.txtHaigoDate.BackColor = System.Drawing.Color.LightYellow
        Me.txtHaigoDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHaigoDate.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtHaigoDate.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHaigoDate.Location = New System.Drawing.Point(300, 72)
        Me.txtHaigoDate.MaxLength = 20
        Me.txtHaigoDate.Name = "txtHaigoDate"
        Me.txtHaigoDate.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.txtHaigoDate.ReadOnly = True
        Me.GcShortcut1.SetShortcuts(Me.txtHaigoDate, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.txtHaigoDate}, New String() {"ShortcutClear"}))
        Me.txtHaigoDate.Size = New System.Drawing.Size(135, 25)
        Me.txtHaigoDate.TabIndex = 18
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.LightCyan
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Location = New System.Drawing.Point(211, 72)
        Me.Label8.Margin = New System.Windows.Forms.Padding(0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 25)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "計算日時"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.LightCyan
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Location = New System.Drawing.Point(4, 120)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 25)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "作業者"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtGenryoHiyou
        '
        Me.txtGenryoHiyou.BackColor = System.Drawing.Color.LightYellow
        Me.txtGenryoHiyou.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGenryoHiyou.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtGenryoHiyou.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtGenryoHiyou.Location = New System.Drawing.Point(300, 120)
        Me.txtGenryoHiyou.Name = "txtGenryoHiyou"
        Me.txtGenryoHiyou.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.txtGenryoHiyou.ReadOnly = True
        Me.GcShortcut1.SetShortcuts(Me.txtGenryoHiyou, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.txtGenryoHiyou}, New String() {"ShortcutClear"}))
        Me.txtGenryoHiyou.Size = New System.Drawing.Size(135, 25)
        Me.txtGenryoHiyou.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.LightCyan
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Location = New System.Drawing.Point(211, 120)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(90, 25)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "配合原料費(Kg)"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtHaigoJituWeight
        '
        Me.txtHaigoJituWeight.BackColor = System.Drawing.Color.LightYellow
        Me.txtHaigoJituWeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtHaigoJituWeight.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtHaigoJituWeight.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHaigoJituWeight.Location = New System.Drawing.Point(300, 96)
        Me.txtHaigoJituWeight.Name = "txtHaigoJituWeight"
        Me.txtHaigoJituWeight.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.txtHaigoJituWeight.ReadOnly = True
        Me.GcShortcut1.SetShortcuts(Me.txtHaigoJituWeight, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.txtHaigoJituWeight}, New String() {"ShortcutClear"}))
        Me.txtHaigoJituWeight.Size = New System.Drawing.Size(135, 25)
        Me.txtHaigoJituWeight.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.LightCyan
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Location = New System.Drawing.Point(211, 96)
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
        Me.txtHaigoWeight.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtHaigoWeight.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHaigoWeight.Location = New System.Drawing.Point(93, 96)
        Me.txtHaigoWeight.Name = "txtHaigoWeight"
        Me.txtHaigoWeight.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.txtHaigoWeight.ReadOnly = True
        Me.GcShortcut1.SetShortcuts(Me.txtHaigoWeight, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.txtHaigoWeight}, New String() {"ShortcutClear"}))
        Me.txtHaigoWeight.Size = New System.Drawing.Size(119, 25)
        Me.txtHaigoWeight.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.LightCyan
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Location = New System.Drawing.Point(4, 96)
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
        Me.txtLotno.Location = New System.Drawing.Point(93, 72)
        Me.txtLotno.MaxLength = 15
        Me.txtLotno.Name = "txtLotno"
        Me.txtLotno.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.txtLotno.ReadOnly = True
        Me.GcShortcut1.SetShortcuts(Me.txtLotno, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.txtLotno}, New String() {"ShortcutClear"}))
        Me.txtLotno.Size = New System.Drawing.Size(119, 25)
        Me.txtLotno.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.LightCyan
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(4, 72)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 25)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "ロットNo"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtProductWeight
        '
        Me.txtProductWeight.BackColor = System.Drawing.Color.LightYellow
        Me.txtProductWeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProductWeight.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtProductWeight.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtProductWeight.Location = New System.Drawing.Point(93, 30)
        Me.txtProductWeight.Name = "txtProductWeight"
        Me.txtProductWeight.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.txtProductWeight.ReadOnly = True
        Me.GcShortcut1.SetShortcuts(Me.txtProductWeight, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.txtProductWeight}, New String() {"ShortcutClear"}))
        Me.txtProductWeight.Size = New System.Drawing.Size(214, 25)
        Me.txtProductWeight.TabIndex = 6
        '
        'txtProductName
        '
        Me.txtProductName.BackColor = System.Drawing.Color.LightYellow
        Me.txtProductName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProductName.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtProductName.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtProductName.Location = New System.Drawing.Point(93, 6)
        Me.txtProductName.Name = "txtProductName"
        Me.txtProductName.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.txtProductName.ReadOnly = True
        Me.GcShortcut1.SetShortcuts(Me.txtProductName, New GrapeCity.Win.Editors.ShortcutCollection(New System.Windows.Forms.Keys() {System.Windows.Forms.Keys.F2}, New Object() {Me.txtProductName}, New String() {"ShortcutClear"}))
        Me.txtProductName.Size = New System.Drawing.Size(342, 25)
        Me.txtProductName.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.LightCyan
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(4, 30)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 25)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "製品重量(Kg)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.LightCyan
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(4, 6)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "配合製品"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmHaigoCalc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(964, 637)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.spZairyoList)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmHaigoCalc"
        Me.Text = "配合計算"
        Me.Panel1.ResumeLayout(False)
        CType(Me.spZairyoList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spZairyoList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.spSpec2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spSpec2_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spSpec1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spSpec1_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.txtWorker, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMemo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHaigoDate, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents cmdSeihin As System.Windows.Forms.Button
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
    Friend WithEvents txtHaigoDate As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtMemo As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtWorker As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ListColumn1 As GrapeCity.Win.Editors.ListColumn
    Friend WithEvents cmdZaiko As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
End Class
