<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_calcreduce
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
        Me.components = New System.ComponentModel.Container()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox = New System.Windows.Forms.GroupBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.LbAmount = New System.Windows.Forms.Label()
        Me.TxtAmount = New DevExpress.XtraEditors.CalcEdit()
        Me.LbCalc = New System.Windows.Forms.Label()
        Me.Calc = New DevExpress.XtraEditors.CalcEdit()
        Me.LbReduce = New System.Windows.Forms.Label()
        Me.TxtReduce = New DevExpress.XtraEditors.CalcEdit()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox.SuspendLayout()
        CType(Me.TxtAmount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Calc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtReduce.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(433, 193)
        Me.TabControl.TabIndex = 5
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.GroupBox)
        Me.TabPage1.Controls.Add(Me.LbAmount)
        Me.TabPage1.Controls.Add(Me.TxtAmount)
        Me.TabPage1.Controls.Add(Me.LbCalc)
        Me.TabPage1.Controls.Add(Me.Calc)
        Me.TabPage1.Controls.Add(Me.LbReduce)
        Me.TabPage1.Controls.Add(Me.TxtReduce)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(425, 167)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "คำนวณส่วนลด"
        '
        'GroupBox
        '
        Me.GroupBox.Controls.Add(Me.RadioButton2)
        Me.GroupBox.Controls.Add(Me.RadioButton1)
        Me.GroupBox.Location = New System.Drawing.Point(9, 6)
        Me.GroupBox.Name = "GroupBox"
        Me.GroupBox.Size = New System.Drawing.Size(408, 50)
        Me.GroupBox.TabIndex = 3
        Me.GroupBox.TabStop = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(180, 20)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(120, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "ส่วนลดเป็นจำนวนเงิน"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(15, 20)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(100, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "ส่วนลดเป็น %"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'LbAmount
        '
        Me.LbAmount.AutoSize = True
        Me.LbAmount.Location = New System.Drawing.Point(24, 70)
        Me.LbAmount.Name = "LbAmount"
        Me.LbAmount.Size = New System.Drawing.Size(48, 13)
        Me.LbAmount.TabIndex = 10
        Me.LbAmount.Text = "จำนวนเงิน"
        '
        'TxtAmount
        '
        Me.TxtAmount.Enabled = False
        Me.TxtAmount.Location = New System.Drawing.Point(160, 67)
        Me.TxtAmount.Name = "TxtAmount"
        Me.TxtAmount.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtAmount.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtAmount.Properties.EditFormat.FormatString = "n2"
        Me.TxtAmount.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtAmount.Size = New System.Drawing.Size(196, 20)
        Me.TxtAmount.TabIndex = 2
        '
        'LbCalc
        '
        Me.LbCalc.AutoSize = True
        Me.LbCalc.Location = New System.Drawing.Point(24, 99)
        Me.LbCalc.Name = "LbCalc"
        Me.LbCalc.Size = New System.Drawing.Size(36, 13)
        Me.LbCalc.TabIndex = 11
        Me.LbCalc.Text = "ส่วนลด"
        '
        'Calc
        '
        Me.Calc.Location = New System.Drawing.Point(160, 96)
        Me.Calc.Name = "Calc"
        Me.Calc.Properties.DisplayFormat.FormatString = "n2"
        Me.Calc.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Calc.Properties.EditFormat.FormatString = "n2"
        Me.Calc.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Calc.Size = New System.Drawing.Size(196, 20)
        Me.Calc.TabIndex = 0
        '
        'LbReduce
        '
        Me.LbReduce.AutoSize = True
        Me.LbReduce.Location = New System.Drawing.Point(24, 128)
        Me.LbReduce.Name = "LbReduce"
        Me.LbReduce.Size = New System.Drawing.Size(90, 13)
        Me.LbReduce.TabIndex = 12
        Me.LbReduce.Text = "ส่วนลด (จำนวนเงิน)"
        '
        'TxtReduce
        '
        Me.TxtReduce.Enabled = False
        Me.TxtReduce.Location = New System.Drawing.Point(160, 125)
        Me.TxtReduce.Name = "TxtReduce"
        Me.TxtReduce.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtReduce.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtReduce.Properties.EditFormat.FormatString = "n2"
        Me.TxtReduce.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtReduce.Size = New System.Drawing.Size(196, 20)
        Me.TxtReduce.TabIndex = 4
        '
        'ToolStrip
        '
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripClear, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(433, 31)
        Me.ToolStrip.TabIndex = 4
        '
        'ToolStripSave
        '
        Me.ToolStripSave.Name = "ToolStripSave"
        Me.ToolStripSave.Size = New System.Drawing.Size(74, 28)
        Me.ToolStripSave.Text = "ตกลง (F2)"
        Me.ToolStripSave.ToolTipText = "ใช้ส่วนลดนี้"
        '
        'ToolStripClear
        '
        Me.ToolStripClear.Name = "ToolStripClear"
        Me.ToolStripClear.Size = New System.Drawing.Size(74, 28)
        Me.ToolStripClear.Text = "ล้าง (F4)"
        Me.ToolStripClear.ToolTipText = "ล้างข้อความ"
        '
        'ToolStripExit
        '
        Me.ToolStripExit.Name = "ToolStripExit"
        Me.ToolStripExit.Size = New System.Drawing.Size(77, 28)
        Me.ToolStripExit.Text = "ออก (F9)"
        Me.ToolStripExit.ToolTipText = "กลับสู่โปรแกรมหลัก"
        '
        'Frm_calcreduce
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(433, 224)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_calcreduce"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "คำนวณส่วนลด"
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox.ResumeLayout(False)
        Me.GroupBox.PerformLayout()
        CType(Me.TxtAmount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Calc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtReduce.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents LbAmount As System.Windows.Forms.Label
    Friend WithEvents TxtAmount As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbCalc As System.Windows.Forms.Label
    Friend WithEvents Calc As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbReduce As System.Windows.Forms.Label
    Friend WithEvents TxtReduce As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
End Class
