<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSeihinMast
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
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdNew = New System.Windows.Forms.Button
        Me.cmdUpdate = New System.Windows.Forms.Button
        Me.cmdExcel = New System.Windows.Forms.Button
        Me.cmdClose = New System.Windows.Forms.Button
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.spList = New FarPoint.Win.Spread.FpSpread
        Me.spList_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.cmdKousei = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.spList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.cmdKousei)
        Me.Panel1.Controls.Add(Me.cmdDelete)
        Me.Panel1.Controls.Add(Me.cmdNew)
        Me.Panel1.Controls.Add(Me.cmdUpdate)
        Me.Panel1.Controls.Add(Me.cmdExcel)
        Me.Panel1.Controls.Add(Me.cmdClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(834, 57)
        Me.Panel1.TabIndex = 9
        '
        'cmdDelete
        '
        Me.cmdDelete.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdDelete.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Bold)
        Me.cmdDelete.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdDelete.Location = New System.Drawing.Point(225, 6)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(100, 40)
        Me.cmdDelete.TabIndex = 8
        Me.cmdDelete.Text = "削　除"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdNew
        '
        Me.cmdNew.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdNew.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Bold)
        Me.cmdNew.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdNew.Location = New System.Drawing.Point(118, 6)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(100, 40)
        Me.cmdNew.TabIndex = 7
        Me.cmdNew.Text = "新規追加"
        Me.cmdNew.UseVisualStyleBackColor = False
        '
        'cmdUpdate
        '
        Me.cmdUpdate.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdUpdate.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Bold)
        Me.cmdUpdate.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdUpdate.Location = New System.Drawing.Point(10, 6)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(100, 40)
        Me.cmdUpdate.TabIndex = 6
        Me.cmdUpdate.Text = "修　正"
        Me.cmdUpdate.UseVisualStyleBackColor = False
        '
        'cmdExcel
        '
        Me.cmdExcel.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdExcel.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Bold)
        Me.cmdExcel.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdExcel.Location = New System.Drawing.Point(614, 6)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(100, 40)
        Me.cmdExcel.TabIndex = 4
        Me.cmdExcel.Text = "EXCEL"
        Me.cmdExcel.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdClose.Location = New System.Drawing.Point(722, 6)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 40)
        Me.cmdClose.TabIndex = 1
        Me.cmdClose.Text = "閉じる"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.spList)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 57)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(834, 535)
        Me.FlowLayoutPanel1.TabIndex = 13
        '
        'spList
        '
        Me.spList.AccessibleDescription = ""
        Me.spList.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spList.Location = New System.Drawing.Point(10, 2)
        Me.spList.Margin = New System.Windows.Forms.Padding(10, 2, 2, 2)
        Me.spList.Name = "spList"
        Me.spList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spList_Sheet1})
        Me.spList.Size = New System.Drawing.Size(809, 342)
        Me.spList.TabIndex = 15
        '
        'spList_Sheet1
        '
        Me.spList_Sheet1.Reset()
        Me.spList_Sheet1.SheetName = "Sheet1"
        '
        'cmdKousei
        '
        Me.cmdKousei.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdKousei.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Bold)
        Me.cmdKousei.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdKousei.Location = New System.Drawing.Point(422, 6)
        Me.cmdKousei.Name = "cmdKousei"
        Me.cmdKousei.Size = New System.Drawing.Size(100, 40)
        Me.cmdKousei.TabIndex = 9
        Me.cmdKousei.Text = "原料構成"
        Me.cmdKousei.UseVisualStyleBackColor = False
        '
        'frmSeihinMast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 592)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmSeihinMast"
        Me.Text = "製品マスタメンテナンス"
        Me.Panel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.spList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdNew As System.Windows.Forms.Button
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents cmdExcel As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents spList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cmdKousei As System.Windows.Forms.Button
End Class
