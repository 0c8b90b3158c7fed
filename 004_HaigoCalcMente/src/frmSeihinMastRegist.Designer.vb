<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSeihinMastRegist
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.spSeihin = New FarPoint.Win.Spread.FpSpread
        Me.spSeihin_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.spList = New FarPoint.Win.Spread.FpSpread
        Me.spList_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.spSeihin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spSeihin_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.spList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.cmdSave)
        Me.Panel1.Controls.Add(Me.cmdClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(804, 57)
        Me.Panel1.TabIndex = 10
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdSave.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Bold)
        Me.cmdSave.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdSave.Location = New System.Drawing.Point(10, 6)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(100, 40)
        Me.cmdSave.TabIndex = 6
        Me.cmdSave.Text = "保　存"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdClose.Location = New System.Drawing.Point(697, 6)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 40)
        Me.cmdClose.TabIndex = 1
        Me.cmdClose.Text = "閉じる"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.spSeihin)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 57)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(804, 60)
        Me.Panel2.TabIndex = 11
        '
        'spSeihin
        '
        Me.spSeihin.AccessibleDescription = ""
        Me.spSeihin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spSeihin.Location = New System.Drawing.Point(0, 0)
        Me.spSeihin.Name = "spSeihin"
        Me.spSeihin.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spSeihin_Sheet1})
        Me.spSeihin.Size = New System.Drawing.Size(804, 60)
        Me.spSeihin.TabIndex = 0
        '
        'spSeihin_Sheet1
        '
        Me.spSeihin_Sheet1.Reset()
        Me.spSeihin_Sheet1.SheetName = "Sheet1"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.spList)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 117)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(804, 395)
        Me.Panel3.TabIndex = 13
        '
        'spList
        '
        Me.spList.AccessibleDescription = ""
        Me.spList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spList.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spList.Location = New System.Drawing.Point(0, 0)
        Me.spList.Name = "spList"
        Me.spList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spList_Sheet1})
        Me.spList.Size = New System.Drawing.Size(804, 395)
        Me.spList.TabIndex = 5
        '
        'spList_Sheet1
        '
        Me.spList_Sheet1.Reset()
        Me.spList_Sheet1.SheetName = "Sheet1"
        '
        'frmSeihinMastRegist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(804, 512)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmSeihinMastRegist"
        Me.Text = "製品マスタ登録"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.spSeihin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spSeihin_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.spList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents spSeihin As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spSeihin_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents spList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spList_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
