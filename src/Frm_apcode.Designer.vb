Partial Class Frm_apcode
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_apcode))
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
        Me.TxtApcode = New System.Windows.Forms.TextBox
        Me.BtnSeek = New System.Windows.Forms.Button
        Me.LbApcode = New System.Windows.Forms.Label
        Me.BtnRundoc = New System.Windows.Forms.Button
        Me.LbApname = New System.Windows.Forms.Label
        Me.TxtApname = New System.Windows.Forms.TextBox
        Me.LbApaddr = New System.Windows.Forms.Label
        Me.TxtApaddr1 = New System.Windows.Forms.TextBox
        Me.TxtApaddr2 = New System.Windows.Forms.TextBox
        Me.LbComments = New System.Windows.Forms.Label
        Me.TxtComments = New System.Windows.Forms.TextBox
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabApcode = New System.Windows.Forms.TabPage
        Me.LbApcontactdes2 = New System.Windows.Forms.Label
        Me.TxtApcontactdes2 = New System.Windows.Forms.TextBox
        Me.LbApcontacttel2 = New System.Windows.Forms.Label
        Me.TxtApcontacttel2 = New System.Windows.Forms.TextBox
        Me.LbApcontactname2 = New System.Windows.Forms.Label
        Me.TxtApcontactname2 = New System.Windows.Forms.TextBox
        Me.LbApcontactdes1 = New System.Windows.Forms.Label
        Me.TxtApcontactdes1 = New System.Windows.Forms.TextBox
        Me.LbApcontacttel1 = New System.Windows.Forms.Label
        Me.TxtApcontacttel1 = New System.Windows.Forms.TextBox
        Me.LbApcontactname1 = New System.Windows.Forms.Label
        Me.TxtApcontactname1 = New System.Windows.Forms.TextBox
        Me.BtnRefresh = New System.Windows.Forms.Button
        Me.ComboApgroupcode = New System.Windows.Forms.ComboBox
        Me.LbApgroupcode = New System.Windows.Forms.Label
        Me.TxtApbranchcode = New System.Windows.Forms.TextBox
        Me.LbApbranchcode = New System.Windows.Forms.Label
        Me.TxtApidcard = New System.Windows.Forms.TextBox
        Me.LbApfax = New System.Windows.Forms.Label
        Me.BtnClearImg = New System.Windows.Forms.Button
        Me.BtnOpenFile = New System.Windows.Forms.Button
        Me.LbApidcard = New System.Windows.Forms.Label
        Me.TxtApbirthday = New System.Windows.Forms.MaskedTextBox
        Me.LbApbirthday = New System.Windows.Forms.Label
        Me.TxtApwebsite = New System.Windows.Forms.TextBox
        Me.TxtApemail = New System.Windows.Forms.TextBox
        Me.LbApwebsite = New System.Windows.Forms.Label
        Me.LbApemail = New System.Windows.Forms.Label
        Me.Picture = New System.Windows.Forms.PictureBox
        Me.LbAptel = New System.Windows.Forms.Label
        Me.TxtAptel = New System.Windows.Forms.TextBox
        Me.TxtApfax = New System.Windows.Forms.TextBox
        Me.TxtAptitle = New System.Windows.Forms.TextBox
        Me.LbAptitle = New System.Windows.Forms.Label
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.BtnSmartCard = New System.Windows.Forms.Button
        Me.TimerSmartcard = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabApcode.SuspendLayout()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ToolStrip.TabIndex = 0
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
        'TxtApcode
        '
        Me.TxtApcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtApcode.Location = New System.Drawing.Point(93, 16)
        Me.TxtApcode.MaxLength = 30
        Me.TxtApcode.Name = "TxtApcode"
        Me.TxtApcode.Size = New System.Drawing.Size(174, 20)
        Me.TxtApcode.TabIndex = 0
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(309, 14)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 3
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'LbApcode
        '
        Me.LbApcode.AutoSize = True
        Me.LbApcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApcode.Location = New System.Drawing.Point(11, 19)
        Me.LbApcode.Name = "LbApcode"
        Me.LbApcode.Size = New System.Drawing.Size(71, 13)
        Me.LbApcode.TabIndex = 69
        Me.LbApcode.Text = "รหัสผู้จำหน่าย"
        '
        'BtnRundoc
        '
        Me.BtnRundoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRundoc.ForeColor = System.Drawing.Color.Blue
        Me.BtnRundoc.Location = New System.Drawing.Point(276, 14)
        Me.BtnRundoc.Name = "BtnRundoc"
        Me.BtnRundoc.Size = New System.Drawing.Size(27, 23)
        Me.BtnRundoc.TabIndex = 2
        Me.BtnRundoc.TabStop = False
        Me.BtnRundoc.Text = "R"
        Me.BtnRundoc.UseVisualStyleBackColor = True
        '
        'LbApname
        '
        Me.LbApname.AutoSize = True
        Me.LbApname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApname.Location = New System.Drawing.Point(273, 45)
        Me.LbApname.Name = "LbApname"
        Me.LbApname.Size = New System.Drawing.Size(20, 13)
        Me.LbApname.TabIndex = 73
        Me.LbApname.Text = "ชื่อ"
        '
        'TxtApname
        '
        Me.TxtApname.Location = New System.Drawing.Point(309, 42)
        Me.TxtApname.MaxLength = 200
        Me.TxtApname.Name = "TxtApname"
        Me.TxtApname.Size = New System.Drawing.Size(451, 20)
        Me.TxtApname.TabIndex = 2
        '
        'LbApaddr
        '
        Me.LbApaddr.AutoSize = True
        Me.LbApaddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApaddr.Location = New System.Drawing.Point(11, 71)
        Me.LbApaddr.Name = "LbApaddr"
        Me.LbApaddr.Size = New System.Drawing.Size(74, 13)
        Me.LbApaddr.TabIndex = 75
        Me.LbApaddr.Text = "ที่อยู่ที่ติดต่อได้"
        '
        'TxtApaddr1
        '
        Me.TxtApaddr1.Location = New System.Drawing.Point(93, 68)
        Me.TxtApaddr1.MaxLength = 100
        Me.TxtApaddr1.Name = "TxtApaddr1"
        Me.TxtApaddr1.Size = New System.Drawing.Size(380, 20)
        Me.TxtApaddr1.TabIndex = 3
        '
        'TxtApaddr2
        '
        Me.TxtApaddr2.Location = New System.Drawing.Point(479, 68)
        Me.TxtApaddr2.MaxLength = 100
        Me.TxtApaddr2.Name = "TxtApaddr2"
        Me.TxtApaddr2.Size = New System.Drawing.Size(281, 20)
        Me.TxtApaddr2.TabIndex = 4
        '
        'LbComments
        '
        Me.LbComments.AutoSize = True
        Me.LbComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbComments.Location = New System.Drawing.Point(11, 306)
        Me.LbComments.Name = "LbComments"
        Me.LbComments.Size = New System.Drawing.Size(52, 13)
        Me.LbComments.TabIndex = 80
        Me.LbComments.Text = "หมายเหตุ"
        '
        'TxtComments
        '
        Me.TxtComments.Location = New System.Drawing.Point(92, 303)
        Me.TxtComments.MaxLength = 255
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(668, 20)
        Me.TxtComments.TabIndex = 19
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
        Me.TabControl.TabIndex = 1
        Me.TabControl.TabStop = False
        '
        'TabApcode
        '
        Me.TabApcode.BackColor = System.Drawing.SystemColors.Control
        Me.TabApcode.Controls.Add(Me.BtnSmartCard)
        Me.TabApcode.Controls.Add(Me.LbApcontactdes2)
        Me.TabApcode.Controls.Add(Me.TxtApcontactdes2)
        Me.TabApcode.Controls.Add(Me.LbApcontacttel2)
        Me.TabApcode.Controls.Add(Me.TxtApcontacttel2)
        Me.TabApcode.Controls.Add(Me.LbApcontactname2)
        Me.TabApcode.Controls.Add(Me.TxtApcontactname2)
        Me.TabApcode.Controls.Add(Me.LbApcontactdes1)
        Me.TabApcode.Controls.Add(Me.TxtApcontactdes1)
        Me.TabApcode.Controls.Add(Me.LbApcontacttel1)
        Me.TabApcode.Controls.Add(Me.TxtApcontacttel1)
        Me.TabApcode.Controls.Add(Me.LbApcontactname1)
        Me.TabApcode.Controls.Add(Me.TxtApcontactname1)
        Me.TabApcode.Controls.Add(Me.BtnRefresh)
        Me.TabApcode.Controls.Add(Me.ComboApgroupcode)
        Me.TabApcode.Controls.Add(Me.LbApgroupcode)
        Me.TabApcode.Controls.Add(Me.TxtApbranchcode)
        Me.TabApcode.Controls.Add(Me.LbApbranchcode)
        Me.TabApcode.Controls.Add(Me.TxtApidcard)
        Me.TabApcode.Controls.Add(Me.LbApfax)
        Me.TabApcode.Controls.Add(Me.BtnClearImg)
        Me.TabApcode.Controls.Add(Me.BtnOpenFile)
        Me.TabApcode.Controls.Add(Me.LbApidcard)
        Me.TabApcode.Controls.Add(Me.TxtApbirthday)
        Me.TabApcode.Controls.Add(Me.LbApbirthday)
        Me.TabApcode.Controls.Add(Me.TxtApwebsite)
        Me.TabApcode.Controls.Add(Me.TxtApemail)
        Me.TabApcode.Controls.Add(Me.LbApwebsite)
        Me.TabApcode.Controls.Add(Me.LbApemail)
        Me.TabApcode.Controls.Add(Me.Picture)
        Me.TabApcode.Controls.Add(Me.LbAptel)
        Me.TabApcode.Controls.Add(Me.TxtAptel)
        Me.TabApcode.Controls.Add(Me.TxtApfax)
        Me.TabApcode.Controls.Add(Me.TxtAptitle)
        Me.TabApcode.Controls.Add(Me.LbAptitle)
        Me.TabApcode.Controls.Add(Me.TxtApcode)
        Me.TabApcode.Controls.Add(Me.LbApcode)
        Me.TabApcode.Controls.Add(Me.BtnSeek)
        Me.TabApcode.Controls.Add(Me.BtnRundoc)
        Me.TabApcode.Controls.Add(Me.LbApname)
        Me.TabApcode.Controls.Add(Me.TxtApname)
        Me.TabApcode.Controls.Add(Me.LbApaddr)
        Me.TabApcode.Controls.Add(Me.TxtApaddr1)
        Me.TabApcode.Controls.Add(Me.TxtComments)
        Me.TabApcode.Controls.Add(Me.TxtApaddr2)
        Me.TabApcode.Controls.Add(Me.LbComments)
        Me.TabApcode.ImageIndex = 0
        Me.TabApcode.Location = New System.Drawing.Point(4, 23)
        Me.TabApcode.Name = "TabApcode"
        Me.TabApcode.Padding = New System.Windows.Forms.Padding(3)
        Me.TabApcode.Size = New System.Drawing.Size(996, 518)
        Me.TabApcode.TabIndex = 0
        Me.TabApcode.Text = "ข้อมูลผู้จำหน่าย"
        '
        'LbApcontactdes2
        '
        Me.LbApcontactdes2.AutoSize = True
        Me.LbApcontactdes2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApcontactdes2.Location = New System.Drawing.Point(11, 279)
        Me.LbApcontactdes2.Name = "LbApcontactdes2"
        Me.LbApcontactdes2.Size = New System.Drawing.Size(61, 13)
        Me.LbApcontactdes2.TabIndex = 137
        Me.LbApcontactdes2.Text = "รายละเอียด"
        '
        'TxtApcontactdes2
        '
        Me.TxtApcontactdes2.Location = New System.Drawing.Point(92, 276)
        Me.TxtApcontactdes2.MaxLength = 150
        Me.TxtApcontactdes2.Name = "TxtApcontactdes2"
        Me.TxtApcontactdes2.Size = New System.Drawing.Size(668, 20)
        Me.TxtApcontactdes2.TabIndex = 18
        '
        'LbApcontacttel2
        '
        Me.LbApcontacttel2.AutoSize = True
        Me.LbApcontacttel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApcontacttel2.Location = New System.Drawing.Point(363, 250)
        Me.LbApcontacttel2.Name = "LbApcontacttel2"
        Me.LbApcontacttel2.Size = New System.Drawing.Size(49, 13)
        Me.LbApcontacttel2.TabIndex = 135
        Me.LbApcontacttel2.Text = "เบอร์โทร"
        '
        'TxtApcontacttel2
        '
        Me.TxtApcontacttel2.Location = New System.Drawing.Point(479, 250)
        Me.TxtApcontacttel2.MaxLength = 100
        Me.TxtApcontacttel2.Name = "TxtApcontacttel2"
        Me.TxtApcontacttel2.Size = New System.Drawing.Size(281, 20)
        Me.TxtApcontacttel2.TabIndex = 17
        '
        'LbApcontactname2
        '
        Me.LbApcontactname2.AutoSize = True
        Me.LbApcontactname2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApcontactname2.Location = New System.Drawing.Point(11, 253)
        Me.LbApcontactname2.Name = "LbApcontactname2"
        Me.LbApcontactname2.Size = New System.Drawing.Size(60, 13)
        Me.LbApcontactname2.TabIndex = 134
        Me.LbApcontactname2.Text = "ชื่อผู้ติดต่อ2"
        '
        'TxtApcontactname2
        '
        Me.TxtApcontactname2.Location = New System.Drawing.Point(92, 250)
        Me.TxtApcontactname2.MaxLength = 150
        Me.TxtApcontactname2.Name = "TxtApcontactname2"
        Me.TxtApcontactname2.Size = New System.Drawing.Size(244, 20)
        Me.TxtApcontactname2.TabIndex = 16
        '
        'LbApcontactdes1
        '
        Me.LbApcontactdes1.AutoSize = True
        Me.LbApcontactdes1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApcontactdes1.Location = New System.Drawing.Point(11, 227)
        Me.LbApcontactdes1.Name = "LbApcontactdes1"
        Me.LbApcontactdes1.Size = New System.Drawing.Size(61, 13)
        Me.LbApcontactdes1.TabIndex = 131
        Me.LbApcontactdes1.Text = "รายละเอียด"
        '
        'TxtApcontactdes1
        '
        Me.TxtApcontactdes1.Location = New System.Drawing.Point(93, 224)
        Me.TxtApcontactdes1.MaxLength = 150
        Me.TxtApcontactdes1.Name = "TxtApcontactdes1"
        Me.TxtApcontactdes1.Size = New System.Drawing.Size(667, 20)
        Me.TxtApcontactdes1.TabIndex = 15
        '
        'LbApcontacttel1
        '
        Me.LbApcontacttel1.AutoSize = True
        Me.LbApcontacttel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApcontacttel1.Location = New System.Drawing.Point(363, 198)
        Me.LbApcontacttel1.Name = "LbApcontacttel1"
        Me.LbApcontacttel1.Size = New System.Drawing.Size(49, 13)
        Me.LbApcontacttel1.TabIndex = 129
        Me.LbApcontacttel1.Text = "เบอร์โทร"
        '
        'TxtApcontacttel1
        '
        Me.TxtApcontacttel1.Location = New System.Drawing.Point(479, 198)
        Me.TxtApcontacttel1.MaxLength = 100
        Me.TxtApcontacttel1.Name = "TxtApcontacttel1"
        Me.TxtApcontacttel1.Size = New System.Drawing.Size(281, 20)
        Me.TxtApcontacttel1.TabIndex = 14
        '
        'LbApcontactname1
        '
        Me.LbApcontactname1.AutoSize = True
        Me.LbApcontactname1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApcontactname1.Location = New System.Drawing.Point(11, 201)
        Me.LbApcontactname1.Name = "LbApcontactname1"
        Me.LbApcontactname1.Size = New System.Drawing.Size(60, 13)
        Me.LbApcontactname1.TabIndex = 128
        Me.LbApcontactname1.Text = "ชื่อผู้ติดต่อ1"
        '
        'TxtApcontactname1
        '
        Me.TxtApcontactname1.Location = New System.Drawing.Point(93, 198)
        Me.TxtApcontactname1.MaxLength = 200
        Me.TxtApcontactname1.Name = "TxtApcontactname1"
        Me.TxtApcontactname1.Size = New System.Drawing.Size(243, 20)
        Me.TxtApcontactname1.TabIndex = 13
        '
        'BtnRefresh
        '
        Me.BtnRefresh.Image = CType(resources.GetObject("BtnRefresh.Image"), System.Drawing.Image)
        Me.BtnRefresh.Location = New System.Drawing.Point(733, 170)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefresh.TabIndex = 125
        Me.BtnRefresh.TabStop = False
        Me.BtnRefresh.UseVisualStyleBackColor = True
        '
        'ComboApgroupcode
        '
        Me.ComboApgroupcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboApgroupcode.FormattingEnabled = True
        Me.ComboApgroupcode.Location = New System.Drawing.Point(479, 172)
        Me.ComboApgroupcode.Name = "ComboApgroupcode"
        Me.ComboApgroupcode.Size = New System.Drawing.Size(246, 21)
        Me.ComboApgroupcode.TabIndex = 12
        '
        'LbApgroupcode
        '
        Me.LbApgroupcode.AutoSize = True
        Me.LbApgroupcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApgroupcode.Location = New System.Drawing.Point(363, 175)
        Me.LbApgroupcode.Name = "LbApgroupcode"
        Me.LbApgroupcode.Size = New System.Drawing.Size(91, 13)
        Me.LbApgroupcode.TabIndex = 124
        Me.LbApgroupcode.Text = "รหัสกลุ่มผู้จำหน่าย"
        '
        'TxtApbranchcode
        '
        Me.TxtApbranchcode.Location = New System.Drawing.Point(93, 172)
        Me.TxtApbranchcode.MaxLength = 50
        Me.TxtApbranchcode.Name = "TxtApbranchcode"
        Me.TxtApbranchcode.Size = New System.Drawing.Size(243, 20)
        Me.TxtApbranchcode.TabIndex = 11
        '
        'LbApbranchcode
        '
        Me.LbApbranchcode.AutoSize = True
        Me.LbApbranchcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApbranchcode.Location = New System.Drawing.Point(11, 175)
        Me.LbApbranchcode.Name = "LbApbranchcode"
        Me.LbApbranchcode.Size = New System.Drawing.Size(29, 13)
        Me.LbApbranchcode.TabIndex = 122
        Me.LbApbranchcode.Text = "สาขา"
        '
        'TxtApidcard
        '
        Me.TxtApidcard.Location = New System.Drawing.Point(479, 146)
        Me.TxtApidcard.MaxLength = 50
        Me.TxtApidcard.Name = "TxtApidcard"
        Me.TxtApidcard.Size = New System.Drawing.Size(281, 20)
        Me.TxtApidcard.TabIndex = 10
        '
        'LbApfax
        '
        Me.LbApfax.AutoSize = True
        Me.LbApfax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApfax.Location = New System.Drawing.Point(362, 97)
        Me.LbApfax.Name = "LbApfax"
        Me.LbApfax.Size = New System.Drawing.Size(37, 13)
        Me.LbApfax.TabIndex = 119
        Me.LbApfax.Text = "แฟกซ์"
        '
        'BtnClearImg
        '
        Me.BtnClearImg.Image = CType(resources.GetObject("BtnClearImg.Image"), System.Drawing.Image)
        Me.BtnClearImg.Location = New System.Drawing.Point(961, 301)
        Me.BtnClearImg.Name = "BtnClearImg"
        Me.BtnClearImg.Size = New System.Drawing.Size(27, 23)
        Me.BtnClearImg.TabIndex = 116
        Me.BtnClearImg.TabStop = False
        Me.BtnClearImg.UseVisualStyleBackColor = True
        '
        'BtnOpenFile
        '
        Me.BtnOpenFile.Image = CType(resources.GetObject("BtnOpenFile.Image"), System.Drawing.Image)
        Me.BtnOpenFile.Location = New System.Drawing.Point(928, 301)
        Me.BtnOpenFile.Name = "BtnOpenFile"
        Me.BtnOpenFile.Size = New System.Drawing.Size(27, 23)
        Me.BtnOpenFile.TabIndex = 115
        Me.BtnOpenFile.TabStop = False
        Me.BtnOpenFile.UseVisualStyleBackColor = True
        '
        'LbApidcard
        '
        Me.LbApidcard.AutoSize = True
        Me.LbApidcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApidcard.Location = New System.Drawing.Point(362, 149)
        Me.LbApidcard.Name = "LbApidcard"
        Me.LbApidcard.Size = New System.Drawing.Size(111, 13)
        Me.LbApidcard.TabIndex = 107
        Me.LbApidcard.Text = "เลขประจำตัวผู้เสียภาษี"
        '
        'TxtApbirthday
        '
        Me.TxtApbirthday.Location = New System.Drawing.Point(93, 146)
        Me.TxtApbirthday.Mask = "00/00/0000"
        Me.TxtApbirthday.Name = "TxtApbirthday"
        Me.TxtApbirthday.Size = New System.Drawing.Size(243, 20)
        Me.TxtApbirthday.TabIndex = 9
        Me.TxtApbirthday.ValidatingType = GetType(Date)
        '
        'LbApbirthday
        '
        Me.LbApbirthday.AutoSize = True
        Me.LbApbirthday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApbirthday.Location = New System.Drawing.Point(11, 149)
        Me.LbApbirthday.Name = "LbApbirthday"
        Me.LbApbirthday.Size = New System.Drawing.Size(40, 13)
        Me.LbApbirthday.TabIndex = 105
        Me.LbApbirthday.Text = "วันเกิด"
        '
        'TxtApwebsite
        '
        Me.TxtApwebsite.Location = New System.Drawing.Point(479, 120)
        Me.TxtApwebsite.MaxLength = 200
        Me.TxtApwebsite.Name = "TxtApwebsite"
        Me.TxtApwebsite.Size = New System.Drawing.Size(281, 20)
        Me.TxtApwebsite.TabIndex = 8
        '
        'TxtApemail
        '
        Me.TxtApemail.Location = New System.Drawing.Point(93, 120)
        Me.TxtApemail.MaxLength = 200
        Me.TxtApemail.Name = "TxtApemail"
        Me.TxtApemail.Size = New System.Drawing.Size(243, 20)
        Me.TxtApemail.TabIndex = 7
        '
        'LbApwebsite
        '
        Me.LbApwebsite.AutoSize = True
        Me.LbApwebsite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApwebsite.Location = New System.Drawing.Point(362, 123)
        Me.LbApwebsite.Name = "LbApwebsite"
        Me.LbApwebsite.Size = New System.Drawing.Size(48, 13)
        Me.LbApwebsite.TabIndex = 102
        Me.LbApwebsite.Text = "WebSite"
        '
        'LbApemail
        '
        Me.LbApemail.AutoSize = True
        Me.LbApemail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApemail.Location = New System.Drawing.Point(11, 123)
        Me.LbApemail.Name = "LbApemail"
        Me.LbApemail.Size = New System.Drawing.Size(36, 13)
        Me.LbApemail.TabIndex = 101
        Me.LbApemail.Text = "E-Mail"
        '
        'Picture
        '
        Me.Picture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture.Location = New System.Drawing.Point(766, 42)
        Me.Picture.Name = "Picture"
        Me.Picture.Size = New System.Drawing.Size(224, 253)
        Me.Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture.TabIndex = 99
        Me.Picture.TabStop = False
        '
        'LbAptel
        '
        Me.LbAptel.AutoSize = True
        Me.LbAptel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAptel.Location = New System.Drawing.Point(11, 97)
        Me.LbAptel.Name = "LbAptel"
        Me.LbAptel.Size = New System.Drawing.Size(49, 13)
        Me.LbAptel.TabIndex = 95
        Me.LbAptel.Text = "เบอร์โทร"
        '
        'TxtAptel
        '
        Me.TxtAptel.Location = New System.Drawing.Point(93, 94)
        Me.TxtAptel.MaxLength = 200
        Me.TxtAptel.Name = "TxtAptel"
        Me.TxtAptel.Size = New System.Drawing.Size(243, 20)
        Me.TxtAptel.TabIndex = 5
        '
        'TxtApfax
        '
        Me.TxtApfax.Location = New System.Drawing.Point(479, 94)
        Me.TxtApfax.MaxLength = 200
        Me.TxtApfax.Name = "TxtApfax"
        Me.TxtApfax.Size = New System.Drawing.Size(281, 20)
        Me.TxtApfax.TabIndex = 6
        '
        'TxtAptitle
        '
        Me.TxtAptitle.Location = New System.Drawing.Point(93, 42)
        Me.TxtAptitle.MaxLength = 50
        Me.TxtAptitle.Name = "TxtAptitle"
        Me.TxtAptitle.Size = New System.Drawing.Size(174, 20)
        Me.TxtAptitle.TabIndex = 1
        '
        'LbAptitle
        '
        Me.LbAptitle.AutoSize = True
        Me.LbAptitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAptitle.Location = New System.Drawing.Point(11, 45)
        Me.LbAptitle.Name = "LbAptitle"
        Me.LbAptitle.Size = New System.Drawing.Size(65, 13)
        Me.LbAptitle.TabIndex = 90
        Me.LbAptitle.Text = "คำนำหน้าชื่อ"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        Me.ImageList.Images.SetKeyName(1, "user1.png")
        Me.ImageList.Images.SetKeyName(2, "earth_view.png")
        Me.ImageList.Images.SetKeyName(3, "book_green.png")
        '
        'BtnSmartCard
        '
        Me.BtnSmartCard.Image = CType(resources.GetObject("BtnSmartCard.Image"), System.Drawing.Image)
        Me.BtnSmartCard.Location = New System.Drawing.Point(895, 301)
        Me.BtnSmartCard.Name = "BtnSmartCard"
        Me.BtnSmartCard.Size = New System.Drawing.Size(27, 23)
        Me.BtnSmartCard.TabIndex = 258
        Me.BtnSmartCard.TabStop = False
        Me.BtnSmartCard.UseVisualStyleBackColor = True
        '
        'TimerSmartcard
        '
        Me.TimerSmartcard.Interval = 2000
        '
        'Frm_apcode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_apcode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกรหัสผู้จำหน่าย"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabApcode.ResumeLayout(False)
        Me.TabApcode.PerformLayout()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
