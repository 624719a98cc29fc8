<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_bookcode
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_bookcode))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabApcode = New System.Windows.Forms.TabPage()
        Me.TxtBookacc = New System.Windows.Forms.TextBox()
        Me.LbBookacc = New System.Windows.Forms.Label()
        Me.TxtBookname = New System.Windows.Forms.TextBox()
        Me.LbBookname = New System.Windows.Forms.Label()
        Me.TxtBookdes = New System.Windows.Forms.TextBox()
        Me.LbBookdes = New System.Windows.Forms.Label()
        Me.TxtBookcode = New System.Windows.Forms.TextBox()
        Me.LbBookcode = New System.Windows.Forms.Label()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabApcode.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripDel, Me.ToolStripSeparator1, Me.ToolStripClear, Me.ToolStripPrint, Me.ToolStripDesign, Me.ToolStripSeparator2, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1004, 31)
        Me.ToolStrip.TabIndex = 1
        Me.ToolStrip.Text = "เพิ่ม"
        '
        'ToolStripSave
        '
        Me.ToolStripSave.Image = CType(resources.GetObject("ToolStripSave.Image"), System.Drawing.Image)
        Me.ToolStripSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSave.Name = "ToolStripSave"
        Me.ToolStripSave.Size = New System.Drawing.Size(86, 28)
        Me.ToolStripSave.Text = "บันทึก (F2)"
        Me.ToolStripSave.ToolTipText = "บันทึกข้อมูล"
        '
        'ToolStripDel
        '
        Me.ToolStripDel.Image = CType(resources.GetObject("ToolStripDel.Image"), System.Drawing.Image)
        Me.ToolStripDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDel.Name = "ToolStripDel"
        Me.ToolStripDel.Size = New System.Drawing.Size(77, 28)
        Me.ToolStripDel.Text = "ลบ (F3)  "
        Me.ToolStripDel.ToolTipText = "ลบข้อมูล"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripClear
        '
        Me.ToolStripClear.Image = CType(resources.GetObject("ToolStripClear.Image"), System.Drawing.Image)
        Me.ToolStripClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripClear.Name = "ToolStripClear"
        Me.ToolStripClear.Size = New System.Drawing.Size(80, 28)
        Me.ToolStripClear.Text = "ล้าง (F4)  "
        Me.ToolStripClear.ToolTipText = "ล้างข้อความ"
        '
        'ToolStripPrint
        '
        Me.ToolStripPrint.Image = CType(resources.GetObject("ToolStripPrint.Image"), System.Drawing.Image)
        Me.ToolStripPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripPrint.Name = "ToolStripPrint"
        Me.ToolStripPrint.Size = New System.Drawing.Size(84, 28)
        Me.ToolStripPrint.Text = "พิมพ์ (F5) "
        Me.ToolStripPrint.ToolTipText = "พิมพ์ข้อมูล"
        '
        'ToolStripDesign
        '
        Me.ToolStripDesign.Image = CType(resources.GetObject("ToolStripDesign.Image"), System.Drawing.Image)
        Me.ToolStripDesign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDesign.Name = "ToolStripDesign"
        Me.ToolStripDesign.Size = New System.Drawing.Size(97, 28)
        Me.ToolStripDesign.Text = "ออกแบบ (F6)"
        Me.ToolStripDesign.ToolTipText = "ออกแบบรายงาน"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripExit
        '
        Me.ToolStripExit.Image = CType(resources.GetObject("ToolStripExit.Image"), System.Drawing.Image)
        Me.ToolStripExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExit.Name = "ToolStripExit"
        Me.ToolStripExit.Size = New System.Drawing.Size(80, 28)
        Me.ToolStripExit.Text = "ออก (F9) "
        Me.ToolStripExit.ToolTipText = "กลับสู่โปรแกรมหลัก"
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabApcode)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1004, 545)
        Me.TabControl.TabIndex = 0
        Me.TabControl.TabStop = False
        '
        'TabApcode
        '
        Me.TabApcode.BackColor = System.Drawing.SystemColors.Control
        Me.TabApcode.Controls.Add(Me.TxtBookacc)
        Me.TabApcode.Controls.Add(Me.LbBookacc)
        Me.TabApcode.Controls.Add(Me.TxtBookname)
        Me.TabApcode.Controls.Add(Me.LbBookname)
        Me.TabApcode.Controls.Add(Me.TxtBookdes)
        Me.TabApcode.Controls.Add(Me.LbBookdes)
        Me.TabApcode.Controls.Add(Me.TxtBookcode)
        Me.TabApcode.Controls.Add(Me.LbBookcode)
        Me.TabApcode.Controls.Add(Me.BtnSeek)
        Me.TabApcode.ImageIndex = 0
        Me.TabApcode.Location = New System.Drawing.Point(4, 23)
        Me.TabApcode.Name = "TabApcode"
        Me.TabApcode.Padding = New System.Windows.Forms.Padding(3)
        Me.TabApcode.Size = New System.Drawing.Size(996, 518)
        Me.TabApcode.TabIndex = 0
        Me.TabApcode.Text = "ข้อมูลสมุดบัญชีธนาคาร/เงินสด"
        '
        'TxtBookacc
        '
        Me.TxtBookacc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBookacc.Location = New System.Drawing.Point(113, 93)
        Me.TxtBookacc.MaxLength = 30
        Me.TxtBookacc.Name = "TxtBookacc"
        Me.TxtBookacc.Size = New System.Drawing.Size(216, 20)
        Me.TxtBookacc.TabIndex = 3
        '
        'LbBookacc
        '
        Me.LbBookacc.AutoSize = True
        Me.LbBookacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBookacc.Location = New System.Drawing.Point(15, 96)
        Me.LbBookacc.Name = "LbBookacc"
        Me.LbBookacc.Size = New System.Drawing.Size(47, 13)
        Me.LbBookacc.TabIndex = 75
        Me.LbBookacc.Text = "เลขบัญชี"
        '
        'TxtBookname
        '
        Me.TxtBookname.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBookname.Location = New System.Drawing.Point(113, 67)
        Me.TxtBookname.MaxLength = 200
        Me.TxtBookname.Name = "TxtBookname"
        Me.TxtBookname.Size = New System.Drawing.Size(216, 20)
        Me.TxtBookname.TabIndex = 2
        '
        'LbBookname
        '
        Me.LbBookname.AutoSize = True
        Me.LbBookname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBookname.Location = New System.Drawing.Point(15, 70)
        Me.LbBookname.Name = "LbBookname"
        Me.LbBookname.Size = New System.Drawing.Size(43, 13)
        Me.LbBookname.TabIndex = 73
        Me.LbBookname.Text = "ชื่อบัญชี"
        '
        'TxtBookdes
        '
        Me.TxtBookdes.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBookdes.Location = New System.Drawing.Point(113, 42)
        Me.TxtBookdes.MaxLength = 200
        Me.TxtBookdes.Name = "TxtBookdes"
        Me.TxtBookdes.Size = New System.Drawing.Size(479, 20)
        Me.TxtBookdes.TabIndex = 1
        '
        'LbBookdes
        '
        Me.LbBookdes.AutoSize = True
        Me.LbBookdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBookdes.Location = New System.Drawing.Point(15, 42)
        Me.LbBookdes.Name = "LbBookdes"
        Me.LbBookdes.Size = New System.Drawing.Size(61, 13)
        Me.LbBookdes.TabIndex = 71
        Me.LbBookdes.Text = "รายละเอียด"
        '
        'TxtBookcode
        '
        Me.TxtBookcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBookcode.Location = New System.Drawing.Point(113, 16)
        Me.TxtBookcode.MaxLength = 30
        Me.TxtBookcode.Name = "TxtBookcode"
        Me.TxtBookcode.Size = New System.Drawing.Size(183, 20)
        Me.TxtBookcode.TabIndex = 0
        '
        'LbBookcode
        '
        Me.LbBookcode.AutoSize = True
        Me.LbBookcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBookcode.Location = New System.Drawing.Point(16, 19)
        Me.LbBookcode.Name = "LbBookcode"
        Me.LbBookcode.Size = New System.Drawing.Size(46, 13)
        Me.LbBookcode.TabIndex = 69
        Me.LbBookcode.Text = "รหัสสมุด"
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(302, 15)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 3
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'Frm_bookcode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_bookcode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกรหัสสมุดธนาคาร/เงินสด"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabApcode.ResumeLayout(False)
        Me.TabApcode.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabApcode As System.Windows.Forms.TabPage
    Friend WithEvents TxtBookcode As System.Windows.Forms.TextBox
    Friend WithEvents LbBookcode As System.Windows.Forms.Label
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents TxtBookacc As System.Windows.Forms.TextBox
    Friend WithEvents LbBookacc As System.Windows.Forms.Label
    Friend WithEvents TxtBookname As System.Windows.Forms.TextBox
    Friend WithEvents LbBookname As System.Windows.Forms.Label
    Friend WithEvents TxtBookdes As System.Windows.Forms.TextBox
    Friend WithEvents LbBookdes As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
End Class
