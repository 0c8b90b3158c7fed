<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu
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
        Dim gradientEffect1 As GrapeCity.Win.Editors.GradientEffect = New GrapeCity.Win.Editors.GradientEffect()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdWorker = New System.Windows.Forms.Button()
        Me.cmdSeihin = New System.Windows.Forms.Button()
        Me.cmdZairyo = New System.Windows.Forms.Button()
        Me.cmdKagakuSeibun = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.txtWorker = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.ListColumn1 = New GrapeCity.Win.Editors.ListColumn()
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ToolTipMenu = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.txtWorker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.cmdWorker)
        Me.Panel1.Controls.Add(Me.cmdSeihin)
        Me.Panel1.Controls.Add(Me.cmdZairyo)
        Me.Panel1.Controls.Add(Me.cmdKagakuSeibun)
        Me.Panel1.Location = New System.Drawing.Point(12, 63)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(510, 311)
        Me.Panel1.TabIndex = 0
        '
        'cmdWorker
        '
        Me.cmdWorker.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdWorker.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdWorker.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdWorker.Location = New System.Drawing.Point(188, 237)
        Me.cmdWorker.Name = "cmdWorker"
        Me.cmdWorker.Size = New System.Drawing.Size(150, 40)
        Me.cmdWorker.TabIndex = 6
        Me.cmdWorker.Text = "作業者"
        Me.ToolTipMenu.SetToolTip(Me.cmdWorker, "作業者のメンテナンスを行います")
        Me.cmdWorker.UseVisualStyleBackColor = False
        '
        'cmdSeihin
        '
        Me.cmdSeihin.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdSeihin.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSeihin.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdSeihin.Location = New System.Drawing.Point(189, 101)
        Me.cmdSeihin.Name = "cmdSeihin"
        Me.cmdSeihin.Size = New System.Drawing.Size(150, 40)
        Me.cmdSeihin.TabIndex = 4
        Me.cmdSeihin.Text = "製　品"
        Me.ToolTipMenu.SetToolTip(Me.cmdSeihin, "製品マスタのメンテナンスを行います")
        Me.cmdSeihin.UseVisualStyleBackColor = False
        '
        'cmdZairyo
        '
        Me.cmdZairyo.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdZairyo.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdZairyo.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdZairyo.Location = New System.Drawing.Point(188, 169)
        Me.cmdZairyo.Name = "cmdZairyo"
        Me.cmdZairyo.Size = New System.Drawing.Size(150, 40)
        Me.cmdZairyo.TabIndex = 3
        Me.cmdZairyo.Text = "原　料"
        Me.ToolTipMenu.SetToolTip(Me.cmdZairyo, "原料マスタのメンテナンスを行います")
        Me.cmdZairyo.UseVisualStyleBackColor = False
        '
        'cmdKagakuSeibun
        '
        Me.cmdKagakuSeibun.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdKagakuSeibun.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdKagakuSeibun.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdKagakuSeibun.Location = New System.Drawing.Point(188, 33)
        Me.cmdKagakuSeibun.Name = "cmdKagakuSeibun"
        Me.cmdKagakuSeibun.Size = New System.Drawing.Size(150, 40)
        Me.cmdKagakuSeibun.TabIndex = 2
        Me.cmdKagakuSeibun.Text = "化学成分"
        Me.ToolTipMenu.SetToolTip(Me.cmdKagakuSeibun, "化学成分のメンテナンスを行います")
        Me.cmdKagakuSeibun.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.cmdClose)
        Me.Panel2.Controls.Add(Me.txtWorker)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Location = New System.Drawing.Point(12, 7)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(510, 50)
        Me.Panel2.TabIndex = 1
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdClose.Location = New System.Drawing.Point(397, 4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 40)
        Me.cmdClose.TabIndex = 25
        Me.cmdClose.Text = "閉じる"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'txtWorker
        '
        Me.txtWorker.BackColor = System.Drawing.Color.White
        Me.txtWorker.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWorker.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtWorker.Font = CType(New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte)), System.Drawing.Font)
        Me.txtWorker.ListColumns.AddRange(New GrapeCity.Win.Editors.ListColumn() {Me.ListColumn1})
        Me.txtWorker.ListItemTemplates.Add(ItemTemplate1)
        Me.txtWorker.Location = New System.Drawing.Point(99, 11)
        Me.txtWorker.Name = "txtWorker"
        Me.txtWorker.Padding = New System.Windows.Forms.Padding(3, 1, 1, 1)
        Me.txtWorker.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.txtWorker.Size = New System.Drawing.Size(148, 25)
        Me.txtWorker.TabIndex = 24
        '
        'ListColumn1
        '
        Me.ListColumn1.AutoWidth = False
        Me.ListColumn1.DefaultSubItem.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.ListColumn1.Header.BackColor = System.Drawing.Color.LightCyan
        Me.ListColumn1.Header.ContentAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.ListColumn1.Header.Ellipsis = True
        gradientEffect1.Direction = GrapeCity.Win.Editors.GradientDirection.Horizontal
        gradientEffect1.EndColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        gradientEffect1.StartColor = System.Drawing.Color.LightCyan
        Me.ListColumn1.Header.GradientEffect = gradientEffect1
        Me.ListColumn1.Header.Text = "作業者"
        Me.ListColumn1.Width = 135
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.LightCyan
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Location = New System.Drawing.Point(10, 11)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 25)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "作業者"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(534, 382)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmMenu"
        Me.Text = "メンテナンス　メニュー"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.txtWorker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtWorker As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents ListColumn1 As GrapeCity.Win.Editors.ListColumn
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdZairyo As System.Windows.Forms.Button
    Friend WithEvents cmdKagakuSeibun As System.Windows.Forms.Button
    Friend WithEvents cmdWorker As System.Windows.Forms.Button
    Friend WithEvents ToolTipMenu As System.Windows.Forms.ToolTip
    Friend WithEvents cmdSeihin As System.Windows.Forms.Button
End Class
