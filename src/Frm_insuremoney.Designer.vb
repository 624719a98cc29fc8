Partial Class Frm_insuremoney
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_insuremoney))
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.LbPaytype = New System.Windows.Forms.Label
        Me.LbAcctype = New System.Windows.Forms.Label
        Me.LbAcccode = New System.Windows.Forms.Label
        Me.LbAccdes = New System.Windows.Forms.Label
        Me.LbAcccodeh = New System.Windows.Forms.Label
        Me.LbDoccode = New System.Windows.Forms.Label
        Me.TxtDoccode = New System.Windows.Forms.TextBox
        Me.TxtPart = New System.Windows.Forms.TextBox
        Me.LbPart = New System.Windows.Forms.Label
        Me.LbDocbranchcode = New System.Windows.Forms.Label
        Me.TxtDocbranchcode = New System.Windows.Forms.TextBox
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.LbcBookacc = New System.Windows.Forms.Label
        Me.LbcBookname = New System.Windows.Forms.Label
        Me.LbcBookdes = New System.Windows.Forms.Label
        Me.LbcBookcode = New System.Windows.Forms.Label
        Me.LbBookacc = New System.Windows.Forms.Label
        Me.LbBookname = New System.Windows.Forms.Label
        Me.LbBookcode = New System.Windows.Forms.Label
        Me.LbBookdes = New System.Windows.Forms.Label
        Me.BtnAddbook = New System.Windows.Forms.Button
        Me.LbRefdoc = New System.Windows.Forms.Label
        Me.TxtRefdoc = New System.Windows.Forms.TextBox
        Me.TxtDocidcard = New System.Windows.Forms.TextBox
        Me.LbDocidcard = New System.Windows.Forms.Label
        Me.LbRecvinsure = New System.Windows.Forms.Label
        Me.TxtRecvinsure = New DevExpress.XtraEditors.CalcEdit
        Me.LbPayinsure = New System.Windows.Forms.Label
        Me.TxtPayinsure = New DevExpress.XtraEditors.CalcEdit
        Me.LbArcarddoc = New System.Windows.Forms.Label
        Me.TxtArcarddoc = New System.Windows.Forms.TextBox
        Me.LbRoomcode = New System.Windows.Forms.Label
        Me.TxtRoomcode = New System.Windows.Forms.TextBox
        Me.BtnRoomcode = New System.Windows.Forms.Button
        Me.TxtTimes = New DevExpress.XtraEditors.TimeEdit
        Me.TxtDocemail = New System.Windows.Forms.TextBox
        Me.LbDocemail = New System.Windows.Forms.Label
        Me.TxtDoctel = New System.Windows.Forms.TextBox
        Me.LbDoctel = New System.Windows.Forms.Label
        Me.LbDocaddr = New System.Windows.Forms.Label
        Me.TxtDocaddr2 = New System.Windows.Forms.TextBox
        Me.TxtDocaddr1 = New System.Windows.Forms.TextBox
        Me.LbDoctitle = New System.Windows.Forms.Label
        Me.TxtDoctitle = New System.Windows.Forms.TextBox
        Me.BtnRundoc = New System.Windows.Forms.Button
        Me.TxtDocno = New System.Windows.Forms.TextBox
        Me.BtnSeek = New System.Windows.Forms.Button
        Me.TxtDocname = New System.Windows.Forms.TextBox
        Me.LbDocname = New System.Windows.Forms.Label
        Me.LbDocno = New System.Windows.Forms.Label
        Me.LbDays = New System.Windows.Forms.Label
        Me.TxtDays = New DevExpress.XtraEditors.DateEdit
        Me.TxtComments = New System.Windows.Forms.TextBox
        Me.LbComments = New System.Windows.Forms.Label
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripDel = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtRecvinsure.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPayinsure.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTimes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'LbPaytype
        '
        Me.LbPaytype.AutoSize = True
        Me.LbPaytype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPaytype.ForeColor = System.Drawing.Color.DarkRed
        Me.LbPaytype.Location = New System.Drawing.Point(573, 401)
        Me.LbPaytype.Name = "LbPaytype"
        Me.LbPaytype.Size = New System.Drawing.Size(21, 13)
        Me.LbPaytype.TabIndex = 315
        Me.LbPaytype.Text = "XX"
        Me.LbPaytype.Visible = False
        '
        'LbAcctype
        '
        Me.LbAcctype.AutoSize = True
        Me.LbAcctype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAcctype.ForeColor = System.Drawing.Color.DarkRed
        Me.LbAcctype.Location = New System.Drawing.Point(529, 401)
        Me.LbAcctype.Name = "LbAcctype"
        Me.LbAcctype.Size = New System.Drawing.Size(21, 13)
        Me.LbAcctype.TabIndex = 314
        Me.LbAcctype.Text = "XX"
        Me.LbAcctype.Visible = False
        '
        'LbAcccode
        '
        Me.LbAcccode.AutoSize = True
        Me.LbAcccode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAcccode.ForeColor = System.Drawing.Color.DarkRed
        Me.LbAcccode.Location = New System.Drawing.Point(529, 349)
        Me.LbAcccode.Name = "LbAcccode"
        Me.LbAcccode.Size = New System.Drawing.Size(77, 13)
        Me.LbAcccode.TabIndex = 313
        Me.LbAcccode.Text = "XXXXXXXXXX"
        Me.LbAcccode.Visible = False
        '
        'LbAccdes
        '
        Me.LbAccdes.AutoSize = True
        Me.LbAccdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAccdes.ForeColor = System.Drawing.Color.DarkRed
        Me.LbAccdes.Location = New System.Drawing.Point(529, 374)
        Me.LbAccdes.Name = "LbAccdes"
        Me.LbAccdes.Size = New System.Drawing.Size(77, 13)
        Me.LbAccdes.TabIndex = 312
        Me.LbAccdes.Text = "XXXXXXXXXX"
        Me.LbAccdes.Visible = False
        '
        'LbAcccodeh
        '
        Me.LbAcccodeh.AutoSize = True
        Me.LbAcccodeh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAcccodeh.Location = New System.Drawing.Point(457, 349)
        Me.LbAcccodeh.Name = "LbAcccodeh"
        Me.LbAcccodeh.Size = New System.Drawing.Size(49, 13)
        Me.LbAcccodeh.TabIndex = 311
        Me.LbAcccodeh.Text = "รหัสบัญชี"
        Me.LbAcccodeh.Visible = False
        '
        'LbDoccode
        '
        Me.LbDoccode.AutoSize = True
        Me.LbDoccode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDoccode.Location = New System.Drawing.Point(398, 68)
        Me.LbDoccode.Name = "LbDoccode"
        Me.LbDoccode.Size = New System.Drawing.Size(51, 13)
        Me.LbDoccode.TabIndex = 305
        Me.LbDoccode.Text = "รหัสลูกค้า"
        '
        'TxtDoccode
        '
        Me.TxtDoccode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDoccode.Location = New System.Drawing.Point(494, 65)
        Me.TxtDoccode.MaxLength = 30
        Me.TxtDoccode.Name = "TxtDoccode"
        Me.TxtDoccode.Size = New System.Drawing.Size(200, 20)
        Me.TxtDoccode.TabIndex = 5
        '
        'TxtPart
        '
        Me.TxtPart.Location = New System.Drawing.Point(125, 220)
        Me.TxtPart.MaxLength = 200
        Me.TxtPart.Name = "TxtPart"
        Me.TxtPart.Size = New System.Drawing.Size(861, 20)
        Me.TxtPart.TabIndex = 16
        '
        'LbPart
        '
        Me.LbPart.AutoSize = True
        Me.LbPart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPart.Location = New System.Drawing.Point(32, 224)
        Me.LbPart.Name = "LbPart"
        Me.LbPart.Size = New System.Drawing.Size(43, 13)
        Me.LbPart.TabIndex = 303
        Me.LbPart.Text = "รายการ"
        '
        'LbDocbranchcode
        '
        Me.LbDocbranchcode.AutoSize = True
        Me.LbDocbranchcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocbranchcode.Location = New System.Drawing.Point(398, 172)
        Me.LbDocbranchcode.Name = "LbDocbranchcode"
        Me.LbDocbranchcode.Size = New System.Drawing.Size(29, 13)
        Me.LbDocbranchcode.TabIndex = 301
        Me.LbDocbranchcode.Text = "สาขา"
        '
        'TxtDocbranchcode
        '
        Me.TxtDocbranchcode.Location = New System.Drawing.Point(494, 169)
        Me.TxtDocbranchcode.MaxLength = 50
        Me.TxtDocbranchcode.Name = "TxtDocbranchcode"
        Me.TxtDocbranchcode.Size = New System.Drawing.Size(199, 20)
        Me.TxtDocbranchcode.TabIndex = 13
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.ImageList = Me.ImageList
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
        Me.TabPage1.Controls.Add(Me.LbcBookacc)
        Me.TabPage1.Controls.Add(Me.LbcBookname)
        Me.TabPage1.Controls.Add(Me.LbcBookdes)
        Me.TabPage1.Controls.Add(Me.LbcBookcode)
        Me.TabPage1.Controls.Add(Me.LbBookacc)
        Me.TabPage1.Controls.Add(Me.LbBookname)
        Me.TabPage1.Controls.Add(Me.LbBookcode)
        Me.TabPage1.Controls.Add(Me.LbBookdes)
        Me.TabPage1.Controls.Add(Me.BtnAddbook)
        Me.TabPage1.Controls.Add(Me.LbRefdoc)
        Me.TabPage1.Controls.Add(Me.TxtRefdoc)
        Me.TabPage1.Controls.Add(Me.LbPaytype)
        Me.TabPage1.Controls.Add(Me.LbAcctype)
        Me.TabPage1.Controls.Add(Me.LbAcccode)
        Me.TabPage1.Controls.Add(Me.LbAccdes)
        Me.TabPage1.Controls.Add(Me.LbAcccodeh)
        Me.TabPage1.Controls.Add(Me.LbDoccode)
        Me.TabPage1.Controls.Add(Me.TxtDoccode)
        Me.TabPage1.Controls.Add(Me.TxtPart)
        Me.TabPage1.Controls.Add(Me.LbPart)
        Me.TabPage1.Controls.Add(Me.LbDocbranchcode)
        Me.TabPage1.Controls.Add(Me.TxtDocbranchcode)
        Me.TabPage1.Controls.Add(Me.TxtDocidcard)
        Me.TabPage1.Controls.Add(Me.LbDocidcard)
        Me.TabPage1.Controls.Add(Me.LbRecvinsure)
        Me.TabPage1.Controls.Add(Me.TxtRecvinsure)
        Me.TabPage1.Controls.Add(Me.LbPayinsure)
        Me.TabPage1.Controls.Add(Me.TxtPayinsure)
        Me.TabPage1.Controls.Add(Me.LbArcarddoc)
        Me.TabPage1.Controls.Add(Me.TxtArcarddoc)
        Me.TabPage1.Controls.Add(Me.LbRoomcode)
        Me.TabPage1.Controls.Add(Me.TxtRoomcode)
        Me.TabPage1.Controls.Add(Me.BtnRoomcode)
        Me.TabPage1.Controls.Add(Me.TxtTimes)
        Me.TabPage1.Controls.Add(Me.TxtDocemail)
        Me.TabPage1.Controls.Add(Me.LbDocemail)
        Me.TabPage1.Controls.Add(Me.TxtDoctel)
        Me.TabPage1.Controls.Add(Me.LbDoctel)
        Me.TabPage1.Controls.Add(Me.LbDocaddr)
        Me.TabPage1.Controls.Add(Me.TxtDocaddr2)
        Me.TabPage1.Controls.Add(Me.TxtDocaddr1)
        Me.TabPage1.Controls.Add(Me.LbDoctitle)
        Me.TabPage1.Controls.Add(Me.TxtDoctitle)
        Me.TabPage1.Controls.Add(Me.BtnRundoc)
        Me.TabPage1.Controls.Add(Me.TxtDocno)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.TxtDocname)
        Me.TabPage1.Controls.Add(Me.LbDocname)
        Me.TabPage1.Controls.Add(Me.LbDocno)
        Me.TabPage1.Controls.Add(Me.LbDays)
        Me.TabPage1.Controls.Add(Me.TxtDays)
        Me.TabPage1.Controls.Add(Me.TxtComments)
        Me.TabPage1.Controls.Add(Me.LbComments)
        Me.TabPage1.Controls.Add(Me.ShapeContainer1)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 518)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "บันทึกรับ/จ่าย เงินจองห้องพัก"
        '
        'LbcBookacc
        '
        Me.LbcBookacc.AutoSize = True
        Me.LbcBookacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbcBookacc.Location = New System.Drawing.Point(32, 426)
        Me.LbcBookacc.Name = "LbcBookacc"
        Me.LbcBookacc.Size = New System.Drawing.Size(47, 13)
        Me.LbcBookacc.TabIndex = 326
        Me.LbcBookacc.Text = "เลขบัญชี"
        '
        'LbcBookname
        '
        Me.LbcBookname.AutoSize = True
        Me.LbcBookname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbcBookname.Location = New System.Drawing.Point(33, 401)
        Me.LbcBookname.Name = "LbcBookname"
        Me.LbcBookname.Size = New System.Drawing.Size(43, 13)
        Me.LbcBookname.TabIndex = 325
        Me.LbcBookname.Text = "ชื่อบัญชี"
        '
        'LbcBookdes
        '
        Me.LbcBookdes.AutoSize = True
        Me.LbcBookdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbcBookdes.Location = New System.Drawing.Point(32, 374)
        Me.LbcBookdes.Name = "LbcBookdes"
        Me.LbcBookdes.Size = New System.Drawing.Size(61, 13)
        Me.LbcBookdes.TabIndex = 324
        Me.LbcBookdes.Text = "รายละเอียด"
        '
        'LbcBookcode
        '
        Me.LbcBookcode.AutoSize = True
        Me.LbcBookcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbcBookcode.Location = New System.Drawing.Point(32, 349)
        Me.LbcBookcode.Name = "LbcBookcode"
        Me.LbcBookcode.Size = New System.Drawing.Size(46, 13)
        Me.LbcBookcode.TabIndex = 323
        Me.LbcBookcode.Text = "รหัสสมุด"
        '
        'LbBookacc
        '
        Me.LbBookacc.AutoSize = True
        Me.LbBookacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBookacc.ForeColor = System.Drawing.Color.DarkRed
        Me.LbBookacc.Location = New System.Drawing.Point(122, 426)
        Me.LbBookacc.Name = "LbBookacc"
        Me.LbBookacc.Size = New System.Drawing.Size(77, 13)
        Me.LbBookacc.TabIndex = 322
        Me.LbBookacc.Text = "XXXXXXXXXX"
        '
        'LbBookname
        '
        Me.LbBookname.AutoSize = True
        Me.LbBookname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBookname.ForeColor = System.Drawing.Color.DarkRed
        Me.LbBookname.Location = New System.Drawing.Point(122, 401)
        Me.LbBookname.Name = "LbBookname"
        Me.LbBookname.Size = New System.Drawing.Size(77, 13)
        Me.LbBookname.TabIndex = 321
        Me.LbBookname.Text = "XXXXXXXXXX"
        '
        'LbBookcode
        '
        Me.LbBookcode.AutoSize = True
        Me.LbBookcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBookcode.ForeColor = System.Drawing.Color.DarkRed
        Me.LbBookcode.Location = New System.Drawing.Point(122, 349)
        Me.LbBookcode.Name = "LbBookcode"
        Me.LbBookcode.Size = New System.Drawing.Size(77, 13)
        Me.LbBookcode.TabIndex = 320
        Me.LbBookcode.Text = "XXXXXXXXXX"
        '
        'LbBookdes
        '
        Me.LbBookdes.AutoSize = True
        Me.LbBookdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBookdes.ForeColor = System.Drawing.Color.DarkRed
        Me.LbBookdes.Location = New System.Drawing.Point(122, 374)
        Me.LbBookdes.Name = "LbBookdes"
        Me.LbBookdes.Size = New System.Drawing.Size(77, 13)
        Me.LbBookdes.TabIndex = 319
        Me.LbBookdes.Text = "XXXXXXXXXX"
        '
        'BtnAddbook
        '
        Me.BtnAddbook.Image = CType(resources.GetObject("BtnAddbook.Image"), System.Drawing.Image)
        Me.BtnAddbook.Location = New System.Drawing.Point(884, 324)
        Me.BtnAddbook.Name = "BtnAddbook"
        Me.BtnAddbook.Size = New System.Drawing.Size(82, 63)
        Me.BtnAddbook.TabIndex = 318
        Me.BtnAddbook.TabStop = False
        Me.ToolTip.SetToolTip(Me.BtnAddbook, "รหัสบัญชีธนาคาร/เงินสด")
        Me.BtnAddbook.UseVisualStyleBackColor = True
        '
        'LbRefdoc
        '
        Me.LbRefdoc.AutoSize = True
        Me.LbRefdoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRefdoc.Location = New System.Drawing.Point(398, 41)
        Me.LbRefdoc.Name = "LbRefdoc"
        Me.LbRefdoc.Size = New System.Drawing.Size(59, 13)
        Me.LbRefdoc.TabIndex = 317
        Me.LbRefdoc.Text = "อ้างถึงเลขที่"
        '
        'TxtRefdoc
        '
        Me.TxtRefdoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRefdoc.Location = New System.Drawing.Point(493, 38)
        Me.TxtRefdoc.MaxLength = 30
        Me.TxtRefdoc.Name = "TxtRefdoc"
        Me.TxtRefdoc.Size = New System.Drawing.Size(200, 20)
        Me.TxtRefdoc.TabIndex = 316
        '
        'TxtDocidcard
        '
        Me.TxtDocidcard.Location = New System.Drawing.Point(125, 168)
        Me.TxtDocidcard.MaxLength = 50
        Me.TxtDocidcard.Name = "TxtDocidcard"
        Me.TxtDocidcard.Size = New System.Drawing.Size(200, 20)
        Me.TxtDocidcard.TabIndex = 12
        '
        'LbDocidcard
        '
        Me.LbDocidcard.AutoSize = True
        Me.LbDocidcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocidcard.Location = New System.Drawing.Point(32, 172)
        Me.LbDocidcard.Name = "LbDocidcard"
        Me.LbDocidcard.Size = New System.Drawing.Size(69, 13)
        Me.LbDocidcard.TabIndex = 300
        Me.LbDocidcard.Text = "เลขผู้เสียภาษี"
        '
        'LbRecvinsure
        '
        Me.LbRecvinsure.AutoSize = True
        Me.LbRecvinsure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRecvinsure.Location = New System.Drawing.Point(32, 197)
        Me.LbRecvinsure.Name = "LbRecvinsure"
        Me.LbRecvinsure.Size = New System.Drawing.Size(71, 13)
        Me.LbRecvinsure.TabIndex = 276
        Me.LbRecvinsure.Text = "รับเงินประกัน"
        Me.LbRecvinsure.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtRecvinsure
        '
        Me.TxtRecvinsure.Location = New System.Drawing.Point(125, 194)
        Me.TxtRecvinsure.Name = "TxtRecvinsure"
        Me.TxtRecvinsure.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtRecvinsure.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtRecvinsure.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtRecvinsure.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRecvinsure.Properties.EditFormat.FormatString = "n2"
        Me.TxtRecvinsure.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRecvinsure.Size = New System.Drawing.Size(200, 20)
        Me.TxtRecvinsure.TabIndex = 14
        '
        'LbPayinsure
        '
        Me.LbPayinsure.AutoSize = True
        Me.LbPayinsure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPayinsure.Location = New System.Drawing.Point(398, 197)
        Me.LbPayinsure.Name = "LbPayinsure"
        Me.LbPayinsure.Size = New System.Drawing.Size(73, 13)
        Me.LbPayinsure.TabIndex = 264
        Me.LbPayinsure.Text = "คืนเงินประกัน"
        Me.LbPayinsure.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtPayinsure
        '
        Me.TxtPayinsure.Location = New System.Drawing.Point(494, 195)
        Me.TxtPayinsure.Name = "TxtPayinsure"
        Me.TxtPayinsure.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtPayinsure.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtPayinsure.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtPayinsure.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPayinsure.Properties.EditFormat.FormatString = "n2"
        Me.TxtPayinsure.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPayinsure.Size = New System.Drawing.Size(199, 20)
        Me.TxtPayinsure.TabIndex = 15
        '
        'LbArcarddoc
        '
        Me.LbArcarddoc.AutoSize = True
        Me.LbArcarddoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcarddoc.Location = New System.Drawing.Point(32, 68)
        Me.LbArcarddoc.Name = "LbArcarddoc"
        Me.LbArcarddoc.Size = New System.Drawing.Size(60, 13)
        Me.LbArcarddoc.TabIndex = 245
        Me.LbArcarddoc.Text = "เลขที่สัญญา"
        '
        'TxtArcarddoc
        '
        Me.TxtArcarddoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtArcarddoc.Location = New System.Drawing.Point(125, 64)
        Me.TxtArcarddoc.MaxLength = 30
        Me.TxtArcarddoc.Name = "TxtArcarddoc"
        Me.TxtArcarddoc.Size = New System.Drawing.Size(200, 20)
        Me.TxtArcarddoc.TabIndex = 4
        '
        'LbRoomcode
        '
        Me.LbRoomcode.AutoSize = True
        Me.LbRoomcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoomcode.Location = New System.Drawing.Point(32, 41)
        Me.LbRoomcode.Name = "LbRoomcode"
        Me.LbRoomcode.Size = New System.Drawing.Size(59, 13)
        Me.LbRoomcode.TabIndex = 240
        Me.LbRoomcode.Text = "รหัสห้องพัก"
        '
        'TxtRoomcode
        '
        Me.TxtRoomcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRoomcode.Location = New System.Drawing.Point(125, 38)
        Me.TxtRoomcode.MaxLength = 30
        Me.TxtRoomcode.Name = "TxtRoomcode"
        Me.TxtRoomcode.Size = New System.Drawing.Size(167, 20)
        Me.TxtRoomcode.TabIndex = 3
        '
        'BtnRoomcode
        '
        Me.BtnRoomcode.Image = CType(resources.GetObject("BtnRoomcode.Image"), System.Drawing.Image)
        Me.BtnRoomcode.Location = New System.Drawing.Point(298, 36)
        Me.BtnRoomcode.Name = "BtnRoomcode"
        Me.BtnRoomcode.Size = New System.Drawing.Size(27, 23)
        Me.BtnRoomcode.TabIndex = 239
        Me.BtnRoomcode.TabStop = False
        Me.BtnRoomcode.UseVisualStyleBackColor = True
        '
        'TxtTimes
        '
        Me.TxtTimes.EditValue = New Date(2012, 11, 27, 0, 0, 0, 0)
        Me.TxtTimes.Location = New System.Drawing.Point(624, 12)
        Me.TxtTimes.Name = "TxtTimes"
        Me.TxtTimes.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtTimes.Size = New System.Drawing.Size(67, 20)
        Me.TxtTimes.TabIndex = 2
        '
        'TxtDocemail
        '
        Me.TxtDocemail.Location = New System.Drawing.Point(494, 143)
        Me.TxtDocemail.MaxLength = 200
        Me.TxtDocemail.Name = "TxtDocemail"
        Me.TxtDocemail.Size = New System.Drawing.Size(199, 20)
        Me.TxtDocemail.TabIndex = 11
        '
        'LbDocemail
        '
        Me.LbDocemail.AutoSize = True
        Me.LbDocemail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocemail.Location = New System.Drawing.Point(398, 146)
        Me.LbDocemail.Name = "LbDocemail"
        Me.LbDocemail.Size = New System.Drawing.Size(35, 13)
        Me.LbDocemail.TabIndex = 234
        Me.LbDocemail.Text = "E-mail"
        '
        'TxtDoctel
        '
        Me.TxtDoctel.Location = New System.Drawing.Point(125, 142)
        Me.TxtDoctel.MaxLength = 200
        Me.TxtDoctel.Name = "TxtDoctel"
        Me.TxtDoctel.Size = New System.Drawing.Size(200, 20)
        Me.TxtDoctel.TabIndex = 10
        '
        'LbDoctel
        '
        Me.LbDoctel.AutoSize = True
        Me.LbDoctel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDoctel.Location = New System.Drawing.Point(32, 146)
        Me.LbDoctel.Name = "LbDoctel"
        Me.LbDoctel.Size = New System.Drawing.Size(49, 13)
        Me.LbDoctel.TabIndex = 233
        Me.LbDoctel.Text = "เบอร์โทร"
        '
        'LbDocaddr
        '
        Me.LbDocaddr.AutoSize = True
        Me.LbDocaddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocaddr.Location = New System.Drawing.Point(32, 120)
        Me.LbDocaddr.Name = "LbDocaddr"
        Me.LbDocaddr.Size = New System.Drawing.Size(27, 13)
        Me.LbDocaddr.TabIndex = 232
        Me.LbDocaddr.Text = "ที่อยู่"
        '
        'TxtDocaddr2
        '
        Me.TxtDocaddr2.Location = New System.Drawing.Point(494, 117)
        Me.TxtDocaddr2.MaxLength = 100
        Me.TxtDocaddr2.Name = "TxtDocaddr2"
        Me.TxtDocaddr2.Size = New System.Drawing.Size(492, 20)
        Me.TxtDocaddr2.TabIndex = 9
        '
        'TxtDocaddr1
        '
        Me.TxtDocaddr1.Location = New System.Drawing.Point(125, 116)
        Me.TxtDocaddr1.MaxLength = 100
        Me.TxtDocaddr1.Name = "TxtDocaddr1"
        Me.TxtDocaddr1.Size = New System.Drawing.Size(363, 20)
        Me.TxtDocaddr1.TabIndex = 8
        '
        'LbDoctitle
        '
        Me.LbDoctitle.AutoSize = True
        Me.LbDoctitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDoctitle.Location = New System.Drawing.Point(32, 94)
        Me.LbDoctitle.Name = "LbDoctitle"
        Me.LbDoctitle.Size = New System.Drawing.Size(65, 13)
        Me.LbDoctitle.TabIndex = 231
        Me.LbDoctitle.Text = "คำนำหน้าชื่อ"
        '
        'TxtDoctitle
        '
        Me.TxtDoctitle.Location = New System.Drawing.Point(125, 90)
        Me.TxtDoctitle.MaxLength = 50
        Me.TxtDoctitle.Name = "TxtDoctitle"
        Me.TxtDoctitle.Size = New System.Drawing.Size(200, 20)
        Me.TxtDoctitle.TabIndex = 6
        '
        'BtnRundoc
        '
        Me.BtnRundoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRundoc.ForeColor = System.Drawing.Color.Blue
        Me.BtnRundoc.Location = New System.Drawing.Point(298, 9)
        Me.BtnRundoc.Name = "BtnRundoc"
        Me.BtnRundoc.Size = New System.Drawing.Size(27, 23)
        Me.BtnRundoc.TabIndex = 230
        Me.BtnRundoc.TabStop = False
        Me.BtnRundoc.Text = "R"
        Me.BtnRundoc.UseVisualStyleBackColor = True
        '
        'TxtDocno
        '
        Me.TxtDocno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocno.Location = New System.Drawing.Point(125, 12)
        Me.TxtDocno.MaxLength = 30
        Me.TxtDocno.Name = "TxtDocno"
        Me.TxtDocno.Size = New System.Drawing.Size(167, 20)
        Me.TxtDocno.TabIndex = 0
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(331, 9)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 219
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'TxtDocname
        '
        Me.TxtDocname.Location = New System.Drawing.Point(494, 91)
        Me.TxtDocname.MaxLength = 200
        Me.TxtDocname.Name = "TxtDocname"
        Me.TxtDocname.Size = New System.Drawing.Size(492, 20)
        Me.TxtDocname.TabIndex = 7
        '
        'LbDocname
        '
        Me.LbDocname.AutoSize = True
        Me.LbDocname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocname.Location = New System.Drawing.Point(398, 94)
        Me.LbDocname.Name = "LbDocname"
        Me.LbDocname.Size = New System.Drawing.Size(20, 13)
        Me.LbDocname.TabIndex = 221
        Me.LbDocname.Text = "ชื่อ"
        '
        'LbDocno
        '
        Me.LbDocno.AutoSize = True
        Me.LbDocno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocno.Location = New System.Drawing.Point(32, 15)
        Me.LbDocno.Name = "LbDocno"
        Me.LbDocno.Size = New System.Drawing.Size(66, 13)
        Me.LbDocno.TabIndex = 220
        Me.LbDocno.Text = "เลขที่เอกสาร"
        '
        'LbDays
        '
        Me.LbDays.AutoSize = True
        Me.LbDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDays.Location = New System.Drawing.Point(398, 15)
        Me.LbDays.Name = "LbDays"
        Me.LbDays.Size = New System.Drawing.Size(28, 13)
        Me.LbDays.TabIndex = 71
        Me.LbDays.Text = "วันที่"
        Me.LbDays.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtDays
        '
        Me.TxtDays.EditValue = Nothing
        Me.TxtDays.Location = New System.Drawing.Point(494, 12)
        Me.TxtDays.Name = "TxtDays"
        Me.TxtDays.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDays.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtDays.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDays.Size = New System.Drawing.Size(126, 20)
        Me.TxtDays.TabIndex = 1
        '
        'TxtComments
        '
        Me.TxtComments.Location = New System.Drawing.Point(125, 246)
        Me.TxtComments.MaxLength = 250
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(861, 20)
        Me.TxtComments.TabIndex = 17
        '
        'LbComments
        '
        Me.LbComments.AutoSize = True
        Me.LbComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbComments.Location = New System.Drawing.Point(32, 250)
        Me.LbComments.Name = "LbComments"
        Me.LbComments.Size = New System.Drawing.Size(52, 13)
        Me.LbComments.TabIndex = 80
        Me.LbComments.Text = "หมายเหตุ"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(990, 512)
        Me.ShapeContainer1.TabIndex = 327
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape1
        '
        Me.RectangleShape1.BorderColor = System.Drawing.Color.Silver
        Me.RectangleShape1.FillGradientColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RectangleShape1.Location = New System.Drawing.Point(8, 297)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(974, 203)
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripDel, Me.ToolStripSeparator1, Me.ToolStripClear, Me.ToolStripPrint, Me.ToolStripDesign, Me.ToolStripSeparator2, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1004, 31)
        Me.ToolStrip.TabIndex = 2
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
        'Frm_insuremoney
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_insuremoney"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกรับ/จ่าย เงินประกันห้องพัก"
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtRecvinsure.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPayinsure.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTimes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
