<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_programlog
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
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripShow = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LbDays = New System.Windows.Forms.Label()
        Me.TxtDays = New System.Windows.Forms.DateTimePicker()
        Me.LbEndday = New System.Windows.Forms.Label()
        Me.TxtEndday = New System.Windows.Forms.DateTimePicker()
        Me.GridLog = New System.Windows.Forms.DataGridView()
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.GridLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripShow, Me.ToolStripDel, Me.ToolStripSeparator1, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1004, 31)
        Me.ToolStrip.TabIndex = 0
        '
        'ToolStripShow
        '
        Me.ToolStripShow.Name = "ToolStripShow"
        Me.ToolStripShow.Size = New System.Drawing.Size(86, 28)
        Me.ToolStripShow.Text = "แสดง (F5)"
        Me.ToolStripShow.ToolTipText = "แสดงข้อมูลตามช่วงวันที่"
        '
        'ToolStripDel
        '
        Me.ToolStripDel.Name = "ToolStripDel"
        Me.ToolStripDel.Size = New System.Drawing.Size(77, 28)
        Me.ToolStripDel.Text = "ลบ (F3)  "
        Me.ToolStripDel.ToolTipText = "ลบข้อมูลตามช่วงวันที่"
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
        Me.ToolStripExit.ToolTipText = "กลับสู่โปรแกรมหลัก"
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1004, 545)
        Me.TabControl.TabIndex = 1
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.LbDays)
        Me.TabPage1.Controls.Add(Me.TxtDays)
        Me.TabPage1.Controls.Add(Me.LbEndday)
        Me.TabPage1.Controls.Add(Me.TxtEndday)
        Me.TabPage1.Controls.Add(Me.GridLog)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 519)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ประวัติการใช้งานโปรแกรม"
        '
        'LbDays
        '
        Me.LbDays.Location = New System.Drawing.Point(6, 10)
        Me.LbDays.Name = "LbDays"
        Me.LbDays.Size = New System.Drawing.Size(90, 20)
        Me.LbDays.Text = "ตั้งแต่วันที่"
        Me.LbDays.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDays
        '
        Me.TxtDays.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TxtDays.CustomFormat = "dd/MM/yyyy"
        Me.TxtDays.Location = New System.Drawing.Point(102, 10)
        Me.TxtDays.Name = "TxtDays"
        Me.TxtDays.Size = New System.Drawing.Size(120, 20)
        Me.TxtDays.TabIndex = 0
        '
        'LbEndday
        '
        Me.LbEndday.Location = New System.Drawing.Point(230, 10)
        Me.LbEndday.Name = "LbEndday"
        Me.LbEndday.Size = New System.Drawing.Size(90, 20)
        Me.LbEndday.Text = "ถึงวันที่"
        Me.LbEndday.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtEndday
        '
        Me.TxtEndday.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.TxtEndday.CustomFormat = "dd/MM/yyyy"
        Me.TxtEndday.Location = New System.Drawing.Point(326, 10)
        Me.TxtEndday.Name = "TxtEndday"
        Me.TxtEndday.Size = New System.Drawing.Size(120, 20)
        Me.TxtEndday.TabIndex = 1
        '
        'GridLog
        '
        Me.GridLog.AllowUserToAddRows = False
        Me.GridLog.AllowUserToDeleteRows = False
        Me.GridLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GridLog.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.GridLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridLog.Location = New System.Drawing.Point(6, 40)
        Me.GridLog.Name = "GridLog"
        Me.GridLog.ReadOnly = True
        Me.GridLog.RowHeadersVisible = False
        Me.GridLog.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridLog.Size = New System.Drawing.Size(984, 473)
        Me.GridLog.TabIndex = 2
        '
        'Frm_programlog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_programlog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ประวัติการใช้งานโปรแกรม"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.GridLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripShow As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents LbDays As System.Windows.Forms.Label
    Friend WithEvents TxtDays As System.Windows.Forms.DateTimePicker
    Friend WithEvents LbEndday As System.Windows.Forms.Label
    Friend WithEvents TxtEndday As System.Windows.Forms.DateTimePicker
    Friend WithEvents GridLog As System.Windows.Forms.DataGridView
End Class
