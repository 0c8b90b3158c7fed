<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBunseki
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ItemTemplate1 As GrapeCity.Win.Editors.ItemTemplate = New GrapeCity.Win.Editors.ItemTemplate
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmdSave = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtWorker = New GrapeCity.Win.Editors.GcComboBox(Me.components)
        Me.ListColumn1 = New GrapeCity.Win.Editors.ListColumn
        Me.DropDownButton1 = New GrapeCity.Win.Editors.DropDownButton
        Me.cmdClose = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtLotno = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtProductName = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtCreate = New GrapeCity.Win.Editors.GcTextBox(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.spList = New FarPoint.Win.Spread.FpSpread
        Me.spList_Sheet1 = New FarPoint.Win.Spread.SheetView
        Me.Panel1.SuspendLayout()
        CType(Me.txtWorker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.txtLotno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProductName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCreate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.spList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmdSave)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtWorker)
        Me.Panel1.Controls.Add(Me.cmdClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(544, 50)
        Me.Panel1.TabIndex = 0
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdSave.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdSave.Location = New System.Drawing.Point(8, 3)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(100, 40)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Text = "保　存"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.LightCyan
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Location = New System.Drawing.Point(126, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 25)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "登録作業者"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtWorker
        '
        Me.txtWorker.BackColor = System.Drawing.Color.LightYellow
        Me.txtWorker.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtWorker.ContentAlignment = System.Drawing.ContentAlignment.MiddleLeft
        Me.txtWorker.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtWorker.ListColumns.AddRange(New GrapeCity.Win.Editors.ListColumn() {Me.ListColumn1})
        Me.txtWorker.ListItemTemplates.Add(ItemTemplate1)
        Me.txtWorker.Location = New System.Drawing.Point(215, 11)
        Me.txtWorker.Name = "txtWorker"
        Me.txtWorker.SideButtons.AddRange(New GrapeCity.Win.Editors.SideButtonBase() {Me.DropDownButton1})
        Me.txtWorker.Size = New System.Drawing.Size(119, 25)
        Me.txtWorker.TabIndex = 2
        '
        'ListColumn1
        '
        Me.ListColumn1.Header.Text = "作業者"
        Me.ListColumn1.Width = 135
        '
        'DropDownButton1
        '
        Me.DropDownButton1.Name = "DropDownButton1"
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdClose.Location = New System.Drawing.Point(435, 3)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 40)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "閉じる"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.txtLotno)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.txtCreate)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.txtProductName)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 50)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(544, 66)
        Me.Panel3.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.LightCyan
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(8, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ロットNo"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtLotno
        '
        Me.txtLotno.BackColor = System.Drawing.Color.LightYellow
        Me.txtLotno.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLotno.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLotno.Location = New System.Drawing.Point(79, 6)
        Me.txtLotno.Name = "txtLotno"
        Me.txtLotno.ReadOnly = True
        Me.txtLotno.Size = New System.Drawing.Size(179, 25)
        Me.txtLotno.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.LightCyan
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(276, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 25)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "分析値登録"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtCreate
        '
        Me.txtCreate.BackColor = System.Drawing.Color.LightYellow
        Me.txtCreate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCreate.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCreate.Location = New System.Drawing.Point(365, 6)
        Me.txtCreate.Name = "txtCreate"
        Me.txtCreate.ReadOnly = True
        Me.txtCreate.Size = New System.Drawing.Size(140, 25)
        Me.txtCreate.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.LightCyan
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(8, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 25)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "製品"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtProductName
        '
        Me.txtProductName.BackColor = System.Drawing.Color.LightYellow
        Me.txtProductName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProductName.Font = New System.Drawing.Font("MS UI Gothic", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtProductName.Location = New System.Drawing.Point(79, 34)
        Me.txtProductName.Name = "txtProductName"
        Me.txtProductName.ReadOnly = True
        Me.txtProductName.Size = New System.Drawing.Size(426, 25)
        Me.txtProductName.TabIndex = 5
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.spList)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 116)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(544, 420)
        Me.Panel2.TabIndex = 2
        '
        'spList
        '
        Me.spList.AccessibleDescription = ""
        Me.spList.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spList.Location = New System.Drawing.Point(8, 6)
        Me.spList.Name = "spList"
        Me.spList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spList_Sheet1})
        Me.spList.Size = New System.Drawing.Size(500, 400)
        Me.spList.TabIndex = 0
        '
        'spList_Sheet1
        '
        Me.spList_Sheet1.Reset()
        Me.spList_Sheet1.SheetName = "Sheet1"
        '
        'frmBunseki
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 536)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmBunseki"
        Me.Text = "分析値登録"
        Me.Panel1.ResumeLayout(False)
        CType(Me.txtWorker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.txtLotno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProductName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCreate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.spList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtWorker As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents ListColumn1 As GrapeCity.Win.Editors.ListColumn
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLotno As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtProductName As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCreate As GrapeCity.Win.Editors.GcTextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents spList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spList_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
