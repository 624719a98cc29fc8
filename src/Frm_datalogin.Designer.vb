<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_datalogin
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
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripTest = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBoxType = New System.Windows.Forms.GroupBox()
        Me.RadioAccess = New System.Windows.Forms.RadioButton()
        Me.RadioSQLServer = New System.Windows.Forms.RadioButton()
        Me.RadioMySQL = New System.Windows.Forms.RadioButton()
        Me.LabelDatabaseFile = New System.Windows.Forms.Label()
        Me.TxtDatabaseFile = New System.Windows.Forms.TextBox()
        Me.LabelServer = New System.Windows.Forms.Label()
        Me.TxtServer = New System.Windows.Forms.TextBox()
        Me.LabelDatabase = New System.Windows.Forms.Label()
        Me.TxtDatabase = New System.Windows.Forms.TextBox()
        Me.LabelUser = New System.Windows.Forms.Label()
        Me.TxtUser = New System.Windows.Forms.TextBox()
        Me.LabelPassword = New System.Windows.Forms.Label()
        Me.TxtPassword = New System.Windows.Forms.TextBox()
        Me.ChkIntegrated = New System.Windows.Forms.CheckBox()
        Me.ChkConnect = New System.Windows.Forms.CheckBox()
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBoxType.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripTest, Me.ToolStripSeparator1, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(584, 31)
        Me.ToolStrip.TabIndex = 0
        '
        'ToolStripSave
        '
        Me.ToolStripSave.Name = "ToolStripSave"
        Me.ToolStripSave.Size = New System.Drawing.Size(86, 28)
        Me.ToolStripSave.Text = "บันทึก (F2)"
        Me.ToolStripSave.ToolTipText = "บันทึกการตั้งค่า"
        '
        'ToolStripTest
        '
        Me.ToolStripTest.Name = "ToolStripTest"
        Me.ToolStripTest.Size = New System.Drawing.Size(86, 28)
        Me.ToolStripTest.Text = "ทดสอบ (F5)"
        Me.ToolStripTest.ToolTipText = "ทดสอบการเชื่อมต่อ"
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
        Me.TabControl.Size = New System.Drawing.Size(584, 330)
        Me.TabControl.TabIndex = 1
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.GroupBoxType)
        Me.TabPage1.Controls.Add(Me.LabelDatabaseFile)
        Me.TabPage1.Controls.Add(Me.TxtDatabaseFile)
        Me.TabPage1.Controls.Add(Me.LabelServer)
        Me.TabPage1.Controls.Add(Me.TxtServer)
        Me.TabPage1.Controls.Add(Me.LabelDatabase)
        Me.TabPage1.Controls.Add(Me.TxtDatabase)
        Me.TabPage1.Controls.Add(Me.LabelUser)
        Me.TabPage1.Controls.Add(Me.TxtUser)
        Me.TabPage1.Controls.Add(Me.LabelPassword)
        Me.TabPage1.Controls.Add(Me.TxtPassword)
        Me.TabPage1.Controls.Add(Me.ChkIntegrated)
        Me.TabPage1.Controls.Add(Me.ChkConnect)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(576, 304)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "การเชื่อมต่อฐานข้อมูล"
        '
        'GroupBoxType
        '
        Me.GroupBoxType.Controls.Add(Me.RadioAccess)
        Me.GroupBoxType.Controls.Add(Me.RadioSQLServer)
        Me.GroupBoxType.Controls.Add(Me.RadioMySQL)
        Me.GroupBoxType.Location = New System.Drawing.Point(16, 12)
        Me.GroupBoxType.Name = "GroupBoxType"
        Me.GroupBoxType.Size = New System.Drawing.Size(540, 52)
        Me.GroupBoxType.TabIndex = 0
        Me.GroupBoxType.TabStop = False
        Me.GroupBoxType.Text = "ประเภทฐานข้อมูล"
        '
        'RadioAccess
        '
        Me.RadioAccess.AutoSize = True
        Me.RadioAccess.Location = New System.Drawing.Point(16, 22)
        Me.RadioAccess.Name = "RadioAccess"
        Me.RadioAccess.Size = New System.Drawing.Size(110, 17)
        Me.RadioAccess.TabIndex = 0
        Me.RadioAccess.Text = "Access"
        Me.RadioAccess.UseVisualStyleBackColor = True
        '
        'RadioSQLServer
        '
        Me.RadioSQLServer.AutoSize = True
        Me.RadioSQLServer.Location = New System.Drawing.Point(190, 22)
        Me.RadioSQLServer.Name = "RadioSQLServer"
        Me.RadioSQLServer.Size = New System.Drawing.Size(110, 17)
        Me.RadioSQLServer.TabIndex = 1
        Me.RadioSQLServer.Text = "SQL Server"
        Me.RadioSQLServer.UseVisualStyleBackColor = True
        '
        'RadioMySQL
        '
        Me.RadioMySQL.AutoSize = True
        Me.RadioMySQL.Location = New System.Drawing.Point(364, 22)
        Me.RadioMySQL.Name = "RadioMySQL"
        Me.RadioMySQL.Size = New System.Drawing.Size(110, 17)
        Me.RadioMySQL.TabIndex = 2
        Me.RadioMySQL.Text = "MySQL"
        Me.RadioMySQL.UseVisualStyleBackColor = True
        '
        'LabelDatabaseFile
        '
        Me.LabelDatabaseFile.Location = New System.Drawing.Point(16, 80)
        Me.LabelDatabaseFile.Name = "LabelDatabaseFile"
        Me.LabelDatabaseFile.Size = New System.Drawing.Size(130, 20)
        Me.LabelDatabaseFile.Text = "ไฟล์ฐานข้อมูล"
        Me.LabelDatabaseFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDatabaseFile
        '
        Me.TxtDatabaseFile.Location = New System.Drawing.Point(152, 80)
        Me.TxtDatabaseFile.Name = "TxtDatabaseFile"
        Me.TxtDatabaseFile.Size = New System.Drawing.Size(404, 20)
        Me.TxtDatabaseFile.TabIndex = 1
        '
        'LabelServer
        '
        Me.LabelServer.Location = New System.Drawing.Point(16, 108)
        Me.LabelServer.Name = "LabelServer"
        Me.LabelServer.Size = New System.Drawing.Size(130, 20)
        Me.LabelServer.Text = "ชื่อเซิร์ฟเวอร์"
        Me.LabelServer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtServer
        '
        Me.TxtServer.Location = New System.Drawing.Point(152, 108)
        Me.TxtServer.Name = "TxtServer"
        Me.TxtServer.Size = New System.Drawing.Size(250, 20)
        Me.TxtServer.TabIndex = 2
        '
        'LabelDatabase
        '
        Me.LabelDatabase.Location = New System.Drawing.Point(16, 136)
        Me.LabelDatabase.Name = "LabelDatabase"
        Me.LabelDatabase.Size = New System.Drawing.Size(130, 20)
        Me.LabelDatabase.Text = "ชื่อฐานข้อมูล"
        Me.LabelDatabase.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDatabase
        '
        Me.TxtDatabase.Location = New System.Drawing.Point(152, 136)
        Me.TxtDatabase.Name = "TxtDatabase"
        Me.TxtDatabase.Size = New System.Drawing.Size(250, 20)
        Me.TxtDatabase.TabIndex = 3
        '
        'LabelUser
        '
        Me.LabelUser.Location = New System.Drawing.Point(16, 164)
        Me.LabelUser.Name = "LabelUser"
        Me.LabelUser.Size = New System.Drawing.Size(130, 20)
        Me.LabelUser.Text = "ชื่อผู้ใช้"
        Me.LabelUser.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtUser
        '
        Me.TxtUser.Location = New System.Drawing.Point(152, 164)
        Me.TxtUser.Name = "TxtUser"
        Me.TxtUser.Size = New System.Drawing.Size(250, 20)
        Me.TxtUser.TabIndex = 4
        '
        'LabelPassword
        '
        Me.LabelPassword.Location = New System.Drawing.Point(16, 192)
        Me.LabelPassword.Name = "LabelPassword"
        Me.LabelPassword.Size = New System.Drawing.Size(130, 20)
        Me.LabelPassword.Text = "รหัสผ่าน"
        Me.LabelPassword.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtPassword
        '
        Me.TxtPassword.Location = New System.Drawing.Point(152, 192)
        Me.TxtPassword.Name = "TxtPassword"
        Me.TxtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPassword.Size = New System.Drawing.Size(250, 20)
        Me.TxtPassword.TabIndex = 5
        '
        'ChkIntegrated
        '
        Me.ChkIntegrated.AutoSize = True
        Me.ChkIntegrated.Location = New System.Drawing.Point(152, 222)
        Me.ChkIntegrated.Name = "ChkIntegrated"
        Me.ChkIntegrated.Size = New System.Drawing.Size(250, 17)
        Me.ChkIntegrated.TabIndex = 6
        Me.ChkIntegrated.Text = "Integrated Security (Windows)"
        Me.ChkIntegrated.UseVisualStyleBackColor = True
        '
        'ChkConnect
        '
        Me.ChkConnect.AutoSize = True
        Me.ChkConnect.Location = New System.Drawing.Point(152, 248)
        Me.ChkConnect.Name = "ChkConnect"
        Me.ChkConnect.Size = New System.Drawing.Size(250, 17)
        Me.ChkConnect.TabIndex = 7
        Me.ChkConnect.Text = "เชื่อมต่อฐานข้อมูลเมื่อเปิดโปรแกรม"
        Me.ChkConnect.UseVisualStyleBackColor = True
        '
        'Frm_datalogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 361)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_datalogin"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ตั้งค่าการเชื่อมต่อฐานข้อมูล"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBoxType.ResumeLayout(False)
        Me.GroupBoxType.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripTest As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBoxType As System.Windows.Forms.GroupBox
    Friend WithEvents RadioAccess As System.Windows.Forms.RadioButton
    Friend WithEvents RadioSQLServer As System.Windows.Forms.RadioButton
    Friend WithEvents RadioMySQL As System.Windows.Forms.RadioButton
    Friend WithEvents LabelDatabaseFile As System.Windows.Forms.Label
    Friend WithEvents TxtDatabaseFile As System.Windows.Forms.TextBox
    Friend WithEvents LabelServer As System.Windows.Forms.Label
    Friend WithEvents TxtServer As System.Windows.Forms.TextBox
    Friend WithEvents LabelDatabase As System.Windows.Forms.Label
    Friend WithEvents TxtDatabase As System.Windows.Forms.TextBox
    Friend WithEvents LabelUser As System.Windows.Forms.Label
    Friend WithEvents TxtUser As System.Windows.Forms.TextBox
    Friend WithEvents LabelPassword As System.Windows.Forms.Label
    Friend WithEvents TxtPassword As System.Windows.Forms.TextBox
    Friend WithEvents ChkIntegrated As System.Windows.Forms.CheckBox
    Friend WithEvents ChkConnect As System.Windows.Forms.CheckBox
End Class
