<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_language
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
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.GridLang = New System.Windows.Forms.DataGridView()
        Me.ColGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColKey = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColTH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColEN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColOT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColLine = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolStrip.SuspendLayout()
        CType(Me.GridLang, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripSeparator1, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1004, 31)
        Me.ToolStrip.TabIndex = 0
        '
        'ToolStripSave
        '
        Me.ToolStripSave.Name = "ToolStripSave"
        Me.ToolStripSave.Size = New System.Drawing.Size(86, 28)
        Me.ToolStripSave.Text = "บันทึก (F2)"
        Me.ToolStripSave.ToolTipText = "บันทึกข้อมูล"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripExit
        '
        Me.ToolStripExit.Name = "ToolStripExit"
        Me.ToolStripExit.Size = New System.Drawing.Size(80, 28)
        Me.ToolStripExit.Text = "ออก (F9) "
        Me.ToolStripExit.ToolTipText = "กลับสู่หน้าจอเดิม"
        '
        'GridLang
        '
        Me.GridLang.AllowUserToAddRows = False
        Me.GridLang.AllowUserToDeleteRows = False
        Me.GridLang.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridLang.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColGroup, Me.ColKey, Me.ColName, Me.ColTH, Me.ColEN, Me.ColOT, Me.ColLine})
        Me.GridLang.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridLang.Location = New System.Drawing.Point(0, 31)
        Me.GridLang.Name = "GridLang"
        Me.GridLang.RowHeadersVisible = False
        Me.GridLang.Size = New System.Drawing.Size(1004, 545)
        Me.GridLang.TabIndex = 1
        '
        'ColGroup
        '
        Me.ColGroup.HeaderText = "กลุ่ม"
        Me.ColGroup.Name = "ColGroup"
        Me.ColGroup.ReadOnly = True
        Me.ColGroup.Width = 50
        '
        'ColKey
        '
        Me.ColKey.HeaderText = "รหัส"
        Me.ColKey.Name = "ColKey"
        Me.ColKey.ReadOnly = True
        Me.ColKey.Width = 150
        '
        'ColName
        '
        Me.ColName.HeaderText = "ตำแหน่ง"
        Me.ColName.Name = "ColName"
        Me.ColName.ReadOnly = True
        Me.ColName.Width = 100
        '
        'ColTH
        '
        Me.ColTH.HeaderText = "ภาษาไทย (TH)"
        Me.ColTH.Name = "ColTH"
        Me.ColTH.Width = 230
        '
        'ColEN
        '
        Me.ColEN.HeaderText = "English (EN)"
        Me.ColEN.Name = "ColEN"
        Me.ColEN.Width = 230
        '
        'ColOT
        '
        Me.ColOT.HeaderText = "Other (OT)"
        Me.ColOT.Name = "ColOT"
        Me.ColOT.Width = 230
        '
        'ColLine
        '
        Me.ColLine.HeaderText = "Line"
        Me.ColLine.Name = "ColLine"
        Me.ColLine.Visible = False
        '
        'Frm_language
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.GridLang)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_language"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "แก้ไขข้อความภาษา"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.GridLang, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents GridLang As System.Windows.Forms.DataGridView
    Friend WithEvents ColGroup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColKey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColTH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColEN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColOT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColLine As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
