<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHaigoList
    Inherits System.Windows.Forms.Form

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdMente = New System.Windows.Forms.Button()
        Me.cmdZaiko = New System.Windows.Forms.Button()
        Me.cmdHosei = New System.Windows.Forms.Button()
        Me.cmdBunseki = New System.Windows.Forms.Button()
        Me.cmdDel = New System.Windows.Forms.Button()
        Me.cmdNew = New System.Windows.Forms.Button()
        Me.cmdDetail = New System.Windows.Forms.Button()
        Me.cmdTest = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.spList = New FarPoint.Win.Spread.FpSpread()
        Me.spList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.spCondition = New FarPoint.Win.Spread.FpSpread()
        Me.spCondition_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.spList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.spCondition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spCondition_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdClose.Location = New System.Drawing.Point(813, 3)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 40)
        Me.cmdClose.TabIndex = 1
        Me.cmdClose.Text = "閉じる"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmdMente)
        Me.Panel1.Controls.Add(Me.cmdZaiko)
        Me.Panel1.Controls.Add(Me.cmdHosei)
        Me.Panel1.Controls.Add(Me.cmdBunseki)
        Me.Panel1.Controls.Add(Me.cmdDel)
        Me.Panel1.Controls.Add(Me.cmdNew)
        Me.Panel1.Controls.Add(Me.cmdDetail)
        Me.Panel1.Controls.Add(Me.cmdClose)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(924, 50)
        Me.Panel1.TabIndex = 2
        '
        'cmdMente
        '
        Me.cmdMente.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdMente.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdMente.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdMente.Location = New System.Drawing.Point(681, 4)
        Me.cmdMente.Name = "cmdMente"
        Me.cmdMente.Size = New System.Drawing.Size(100, 40)
        Me.cmdMente.TabIndex = 8
        Me.cmdMente.Text = "ﾒﾝﾃﾅﾝｽ"
        Me.cmdMente.UseVisualStyleBackColor = False
        '
        'cmdZaiko
        '
        Me.cmdZaiko.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdZaiko.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdZaiko.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdZaiko.Location = New System.Drawing.Point(551, 3)
        Me.cmdZaiko.Name = "cmdZaiko"
        Me.cmdZaiko.Size = New System.Drawing.Size(100, 40)
        Me.cmdZaiko.TabIndex = 7
        Me.cmdZaiko.Text = "原料在庫"
        Me.cmdZaiko.UseVisualStyleBackColor = False
        '
        'cmdHosei
        '
        Me.cmdHosei.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdHosei.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdHosei.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdHosei.Location = New System.Drawing.Point(208, 3)
        Me.cmdHosei.Name = "cmdHosei"
        Me.cmdHosei.Size = New System.Drawing.Size(100, 40)
        Me.cmdHosei.TabIndex = 7
        Me.cmdHosei.Text = "補正計算"
        Me.cmdHosei.UseVisualStyleBackColor = False
        '
        'cmdBunseki
        '
        Me.cmdBunseki.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdBunseki.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdBunseki.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdBunseki.Location = New System.Drawing.Point(449, 3)
        Me.cmdBunseki.Name = "cmdBunseki"
        Me.cmdBunseki.Size = New System.Drawing.Size(100, 40)
        Me.cmdBunseki.TabIndex = 6
        Me.cmdBunseki.Text = "分析値登録"
        Me.cmdBunseki.UseVisualStyleBackColor = False
        '
        'cmdDel
        '
        Me.cmdDel.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdDel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDel.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdDel.Location = New System.Drawing.Point(314, 3)
        Me.cmdDel.Name = "cmdDel"
        Me.cmdDel.Size = New System.Drawing.Size(100, 40)
        Me.cmdDel.TabIndex = 5
        Me.cmdDel.Text = "削　除"
        Me.cmdDel.UseVisualStyleBackColor = False
        '
        'cmdNew
        '
        Me.cmdNew.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdNew.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdNew.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdNew.Location = New System.Drawing.Point(5, 3)
        Me.cmdNew.Name = "cmdNew"
        Me.cmdNew.Size = New System.Drawing.Size(100, 40)
        Me.cmdNew.TabIndex = 4
        Me.cmdNew.Text = "新規配合"
        Me.cmdNew.UseVisualStyleBackColor = False
        '
        'cmdDetail
        '
        Me.cmdDetail.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdDetail.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDetail.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdDetail.Location = New System.Drawing.Point(107, 3)
        Me.cmdDetail.Name = "cmdDetail"
        Me.cmdDetail.Size = New System.Drawing.Size(100, 40)
        Me.cmdDetail.TabIndex = 3
        Me.cmdDetail.Text = "配合計算"
        Me.cmdDetail.UseVisualStyleBackColor = False
        '
        'cmdTest
        '
        Me.cmdTest.BackColor = System.Drawing.Color.LightSkyBlue
        Me.cmdTest.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdTest.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdTest.Location = New System.Drawing.Point(544, 3)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(100, 40)
        Me.cmdTest.TabIndex = 2
        Me.cmdTest.Text = "テスト"
        Me.cmdTest.UseVisualStyleBackColor = False
        Me.cmdTest.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.spList)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 98)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(924, 544)
        Me.Panel2.TabIndex = 3
        '
        'spList
        '
        Me.spList.AccessibleDescription = ""
        Me.spList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spList.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spList.Location = New System.Drawing.Point(0, 0)
        Me.spList.Margin = New System.Windows.Forms.Padding(1)
        Me.spList.Name = "spList"
        Me.spList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spList_Sheet1})
        Me.spList.Size = New System.Drawing.Size(922, 542)
        Me.spList.TabIndex = 0
        '
        'spList_Sheet1
        '
        Me.spList_Sheet1.Reset()
        Me.spList_Sheet1.SheetName = "Sheet1"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.spCondition)
        Me.Panel3.Controls.Add(Me.cmdClear)
        Me.Panel3.Controls.Add(Me.cmdSearch)
        Me.Panel3.Controls.Add(Me.cmdTest)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 50)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(1)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(924, 50)
        Me.Panel3.TabIndex = 4
        '
        'spCondition
        '
        Me.spCondition.AccessibleDescription = ""
        Me.spCondition.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.spCondition.Location = New System.Drawing.Point(5, 3)
        Me.spCondition.Name = "spCondition"
        Me.spCondition.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spCondition_Sheet1})
        Me.spCondition.Size = New System.Drawing.Size(346, 40)
        Me.spCondition.TabIndex = 3
        '
        'spCondition_Sheet1
        '
        Me.spCondition_Sheet1.Reset()
        Me.spCondition_Sheet1.SheetName = "Sheet1"
        '
        'cmdClear
        '
        Me.cmdClear.BackColor = System.Drawing.Color.LightGreen
        Me.cmdClear.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClear.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdClear.Location = New System.Drawing.Point(707, 3)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(100, 40)
        Me.cmdClear.TabIndex = 2
        Me.cmdClear.Text = "クリア"
        Me.cmdClear.UseVisualStyleBackColor = False
        '
        'cmdSearch
        '
        Me.cmdSearch.BackColor = System.Drawing.Color.LightGreen
        Me.cmdSearch.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSearch.ForeColor = System.Drawing.Color.DarkBlue
        Me.cmdSearch.Location = New System.Drawing.Point(813, 3)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(100, 40)
        Me.cmdSearch.TabIndex = 1
        Me.cmdSearch.Text = "検　索"
        Me.cmdSearch.UseVisualStyleBackColor = False
        '
        'frmHaigoList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(924, 642)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmHaigoList"
        Me.Text = "配合計算一覧"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.spList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.spCondition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spCondition_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdTest As System.Windows.Forms.Button
    Friend WithEvents spList As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spList_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cmdNew As System.Windows.Forms.Button
    Friend WithEvents cmdDetail As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents spCondition As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spCondition_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents cmdDel As System.Windows.Forms.Button
    Friend WithEvents cmdBunseki As System.Windows.Forms.Button
    Friend WithEvents cmdHosei As System.Windows.Forms.Button
    Friend WithEvents cmdZaiko As System.Windows.Forms.Button
    Friend WithEvents cmdMente As System.Windows.Forms.Button
End Class
