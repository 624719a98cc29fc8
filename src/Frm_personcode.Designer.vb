Partial Class Frm_personcode
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_personcode))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LbPersonname = New System.Windows.Forms.Label
        Me.TxtPersonname = New System.Windows.Forms.TextBox
        Me.BtnSeek = New System.Windows.Forms.Button
        Me.LbPersoncode = New System.Windows.Forms.Label
        Me.TxtPersoncode = New System.Windows.Forms.TextBox
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripDel = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.ComboPrguser = New System.Windows.Forms.ComboBox
        Me.TxtPassword = New System.Windows.Forms.TextBox
        Me.LbPassword = New System.Windows.Forms.Label
        Me.LbPrguser = New System.Windows.Forms.Label
        Me.LbPositions = New System.Windows.Forms.Label
        Me.TxtPositions = New System.Windows.Forms.TextBox
        Me.LbDepart = New System.Windows.Forms.Label
        Me.TxtDepart = New System.Windows.Forms.TextBox
        Me.LbPersonidcard = New System.Windows.Forms.Label
        Me.TxtPersonidcard = New System.Windows.Forms.TextBox
        Me.LbPersonwebsite = New System.Windows.Forms.Label
        Me.TxtPersonwebsite = New System.Windows.Forms.TextBox
        Me.TxtPersonmail = New System.Windows.Forms.TextBox
        Me.LbPersonmail = New System.Windows.Forms.Label
        Me.LbPersonfax = New System.Windows.Forms.Label
        Me.TxtPersonfax = New System.Windows.Forms.TextBox
        Me.TxtPersontel = New System.Windows.Forms.TextBox
        Me.LbPersontel = New System.Windows.Forms.Label
        Me.LbPersonaddr = New System.Windows.Forms.Label
        Me.TxtPersonaddr2 = New System.Windows.Forms.TextBox
        Me.TxtPersonaddr1 = New System.Windows.Forms.TextBox
        Me.TxtPersonnickname = New System.Windows.Forms.TextBox
        Me.LbPersontitle = New System.Windows.Forms.Label
        Me.TxtPersontitle = New System.Windows.Forms.TextBox
        Me.LbPersonnickname = New System.Windows.Forms.Label
        Me.LbComments = New System.Windows.Forms.Label
        Me.BtnClearImg = New System.Windows.Forms.Button
        Me.BtnOpenFile = New System.Windows.Forms.Button
        Me.Personpicture = New System.Windows.Forms.PictureBox
        Me.TxtComments = New System.Windows.Forms.TextBox
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.Personpicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LbPersonname
        '
        Me.LbPersonname.AutoSize = True
        Me.LbPersonname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersonname.Location = New System.Drawing.Point(383, 44)
        Me.LbPersonname.Name = "LbPersonname"
        Me.LbPersonname.Size = New System.Drawing.Size(20, 13)
        Me.LbPersonname.TabIndex = 4
        Me.LbPersonname.Text = "ชื่อ"
        '
        'TxtPersonname
        '
        Me.TxtPersonname.Location = New System.Drawing.Point(464, 41)
        Me.TxtPersonname.MaxLength = 200
        Me.TxtPersonname.Name = "TxtPersonname"
        Me.TxtPersonname.Size = New System.Drawing.Size(286, 20)
        Me.TxtPersonname.TabIndex = 2
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(338, 13)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 1
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'LbPersoncode
        '
        Me.LbPersoncode.AutoSize = True
        Me.LbPersoncode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersoncode.Location = New System.Drawing.Point(8, 18)
        Me.LbPersoncode.Name = "LbPersoncode"
        Me.LbPersoncode.Size = New System.Drawing.Size(67, 13)
        Me.LbPersoncode.TabIndex = 3
        Me.LbPersoncode.Text = "รหัสพนักงาน"
        '
        'TxtPersoncode
        '
        Me.TxtPersoncode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPersoncode.Location = New System.Drawing.Point(112, 15)
        Me.TxtPersoncode.MaxLength = 30
        Me.TxtPersoncode.Name = "TxtPersoncode"
        Me.TxtPersoncode.Size = New System.Drawing.Size(220, 20)
        Me.TxtPersoncode.TabIndex = 0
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
        'ToolStripSave
        '
        Me.ToolStripSave.Image = CType(resources.GetObject("ToolStripSave.Image"), System.Drawing.Image)
        Me.ToolStripSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSave.Name = "ToolStripSave"
        Me.ToolStripSave.Size = New System.Drawing.Size(86, 28)
        Me.ToolStripSave.Text = "บันทึก (F2)"
        Me.ToolStripSave.ToolTipText = "บันทึกข้อมูล"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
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
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1004, 545)
        Me.TabControl.TabIndex = 0
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.ComboPrguser)
        Me.TabPage1.Controls.Add(Me.TxtPassword)
        Me.TabPage1.Controls.Add(Me.LbPassword)
        Me.TabPage1.Controls.Add(Me.LbPrguser)
        Me.TabPage1.Controls.Add(Me.LbPositions)
        Me.TabPage1.Controls.Add(Me.TxtPositions)
        Me.TabPage1.Controls.Add(Me.LbDepart)
        Me.TabPage1.Controls.Add(Me.TxtDepart)
        Me.TabPage1.Controls.Add(Me.LbPersonidcard)
        Me.TabPage1.Controls.Add(Me.TxtPersonidcard)
        Me.TabPage1.Controls.Add(Me.LbPersonwebsite)
        Me.TabPage1.Controls.Add(Me.TxtPersonwebsite)
        Me.TabPage1.Controls.Add(Me.TxtPersonmail)
        Me.TabPage1.Controls.Add(Me.LbPersonmail)
        Me.TabPage1.Controls.Add(Me.LbPersonfax)
        Me.TabPage1.Controls.Add(Me.TxtPersonfax)
        Me.TabPage1.Controls.Add(Me.TxtPersontel)
        Me.TabPage1.Controls.Add(Me.LbPersontel)
        Me.TabPage1.Controls.Add(Me.LbPersonaddr)
        Me.TabPage1.Controls.Add(Me.TxtPersonaddr2)
        Me.TabPage1.Controls.Add(Me.TxtPersonaddr1)
        Me.TabPage1.Controls.Add(Me.TxtPersonnickname)
        Me.TabPage1.Controls.Add(Me.LbPersontitle)
        Me.TabPage1.Controls.Add(Me.TxtPersontitle)
        Me.TabPage1.Controls.Add(Me.LbPersonnickname)
        Me.TabPage1.Controls.Add(Me.LbComments)
        Me.TabPage1.Controls.Add(Me.BtnClearImg)
        Me.TabPage1.Controls.Add(Me.BtnOpenFile)
        Me.TabPage1.Controls.Add(Me.Personpicture)
        Me.TabPage1.Controls.Add(Me.TxtComments)
        Me.TabPage1.Controls.Add(Me.TxtPersoncode)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.TxtPersonname)
        Me.TabPage1.Controls.Add(Me.LbPersonname)
        Me.TabPage1.Controls.Add(Me.LbPersoncode)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 518)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลพนักงาน"
        '
        'ComboPrguser
        '
        Me.ComboPrguser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPrguser.FormattingEnabled = True
        Me.ComboPrguser.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboPrguser.Location = New System.Drawing.Point(112, 197)
        Me.ComboPrguser.Name = "ComboPrguser"
        Me.ComboPrguser.Size = New System.Drawing.Size(205, 21)
        Me.ComboPrguser.TabIndex = 13
        '
        'TxtPassword
        '
        Me.TxtPassword.Location = New System.Drawing.Point(464, 197)
        Me.TxtPassword.MaxLength = 30
        Me.TxtPassword.Name = "TxtPassword"
        Me.TxtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TxtPassword.Size = New System.Drawing.Size(286, 20)
        Me.TxtPassword.TabIndex = 14
        '
        'LbPassword
        '
        Me.LbPassword.AutoSize = True
        Me.LbPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPassword.Location = New System.Drawing.Point(383, 200)
        Me.LbPassword.Name = "LbPassword"
        Me.LbPassword.Size = New System.Drawing.Size(53, 13)
        Me.LbPassword.TabIndex = 212
        Me.LbPassword.Text = "Password"
        '
        'LbPrguser
        '
        Me.LbPrguser.AutoSize = True
        Me.LbPrguser.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPrguser.Location = New System.Drawing.Point(8, 200)
        Me.LbPrguser.Name = "LbPrguser"
        Me.LbPrguser.Size = New System.Drawing.Size(75, 13)
        Me.LbPrguser.TabIndex = 210
        Me.LbPrguser.Text = "สิทธิ์การใช้งาน"
        '
        'LbPositions
        '
        Me.LbPositions.AutoSize = True
        Me.LbPositions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPositions.Location = New System.Drawing.Point(383, 96)
        Me.LbPositions.Name = "LbPositions"
        Me.LbPositions.Size = New System.Drawing.Size(47, 13)
        Me.LbPositions.TabIndex = 208
        Me.LbPositions.Text = "ตำแหน่ง"
        '
        'TxtPositions
        '
        Me.TxtPositions.Location = New System.Drawing.Point(464, 93)
        Me.TxtPositions.MaxLength = 200
        Me.TxtPositions.Name = "TxtPositions"
        Me.TxtPositions.Size = New System.Drawing.Size(286, 20)
        Me.TxtPositions.TabIndex = 6
        '
        'LbDepart
        '
        Me.LbDepart.AutoSize = True
        Me.LbDepart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDepart.Location = New System.Drawing.Point(8, 96)
        Me.LbDepart.Name = "LbDepart"
        Me.LbDepart.Size = New System.Drawing.Size(37, 13)
        Me.LbDepart.TabIndex = 206
        Me.LbDepart.Text = "แผนก"
        '
        'TxtDepart
        '
        Me.TxtDepart.Location = New System.Drawing.Point(112, 93)
        Me.TxtDepart.MaxLength = 200
        Me.TxtDepart.Name = "TxtDepart"
        Me.TxtDepart.Size = New System.Drawing.Size(253, 20)
        Me.TxtDepart.TabIndex = 5
        '
        'LbPersonidcard
        '
        Me.LbPersonidcard.AutoSize = True
        Me.LbPersonidcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersonidcard.Location = New System.Drawing.Point(8, 70)
        Me.LbPersonidcard.Name = "LbPersonidcard"
        Me.LbPersonidcard.Size = New System.Drawing.Size(96, 13)
        Me.LbPersonidcard.TabIndex = 204
        Me.LbPersonidcard.Text = "เลขที่บัตรประชาชน"
        '
        'TxtPersonidcard
        '
        Me.TxtPersonidcard.Location = New System.Drawing.Point(112, 67)
        Me.TxtPersonidcard.MaxLength = 50
        Me.TxtPersonidcard.Name = "TxtPersonidcard"
        Me.TxtPersonidcard.Size = New System.Drawing.Size(253, 20)
        Me.TxtPersonidcard.TabIndex = 3
        '
        'LbPersonwebsite
        '
        Me.LbPersonwebsite.AutoSize = True
        Me.LbPersonwebsite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersonwebsite.Location = New System.Drawing.Point(383, 174)
        Me.LbPersonwebsite.Name = "LbPersonwebsite"
        Me.LbPersonwebsite.Size = New System.Drawing.Size(46, 13)
        Me.LbPersonwebsite.TabIndex = 202
        Me.LbPersonwebsite.Text = "Website"
        '
        'TxtPersonwebsite
        '
        Me.TxtPersonwebsite.Location = New System.Drawing.Point(464, 171)
        Me.TxtPersonwebsite.MaxLength = 200
        Me.TxtPersonwebsite.Name = "TxtPersonwebsite"
        Me.TxtPersonwebsite.Size = New System.Drawing.Size(286, 20)
        Me.TxtPersonwebsite.TabIndex = 12
        '
        'TxtPersonmail
        '
        Me.TxtPersonmail.Location = New System.Drawing.Point(112, 171)
        Me.TxtPersonmail.MaxLength = 200
        Me.TxtPersonmail.Name = "TxtPersonmail"
        Me.TxtPersonmail.Size = New System.Drawing.Size(253, 20)
        Me.TxtPersonmail.TabIndex = 11
        '
        'LbPersonmail
        '
        Me.LbPersonmail.AutoSize = True
        Me.LbPersonmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersonmail.Location = New System.Drawing.Point(8, 174)
        Me.LbPersonmail.Name = "LbPersonmail"
        Me.LbPersonmail.Size = New System.Drawing.Size(35, 13)
        Me.LbPersonmail.TabIndex = 199
        Me.LbPersonmail.Text = "E-mail"
        '
        'LbPersonfax
        '
        Me.LbPersonfax.AutoSize = True
        Me.LbPersonfax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersonfax.Location = New System.Drawing.Point(383, 148)
        Me.LbPersonfax.Name = "LbPersonfax"
        Me.LbPersonfax.Size = New System.Drawing.Size(61, 13)
        Me.LbPersonfax.TabIndex = 197
        Me.LbPersonfax.Text = "เบอร์แฟกซ์"
        '
        'TxtPersonfax
        '
        Me.TxtPersonfax.Location = New System.Drawing.Point(464, 145)
        Me.TxtPersonfax.MaxLength = 200
        Me.TxtPersonfax.Name = "TxtPersonfax"
        Me.TxtPersonfax.Size = New System.Drawing.Size(286, 20)
        Me.TxtPersonfax.TabIndex = 10
        '
        'TxtPersontel
        '
        Me.TxtPersontel.Location = New System.Drawing.Point(112, 145)
        Me.TxtPersontel.MaxLength = 200
        Me.TxtPersontel.Name = "TxtPersontel"
        Me.TxtPersontel.Size = New System.Drawing.Size(253, 20)
        Me.TxtPersontel.TabIndex = 9
        '
        'LbPersontel
        '
        Me.LbPersontel.AutoSize = True
        Me.LbPersontel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersontel.Location = New System.Drawing.Point(8, 148)
        Me.LbPersontel.Name = "LbPersontel"
        Me.LbPersontel.Size = New System.Drawing.Size(49, 13)
        Me.LbPersontel.TabIndex = 194
        Me.LbPersontel.Text = "เบอร์โทร"
        '
        'LbPersonaddr
        '
        Me.LbPersonaddr.AutoSize = True
        Me.LbPersonaddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersonaddr.Location = New System.Drawing.Point(8, 122)
        Me.LbPersonaddr.Name = "LbPersonaddr"
        Me.LbPersonaddr.Size = New System.Drawing.Size(27, 13)
        Me.LbPersonaddr.TabIndex = 193
        Me.LbPersonaddr.Text = "ที่อยู่"
        '
        'TxtPersonaddr2
        '
        Me.TxtPersonaddr2.Location = New System.Drawing.Point(464, 119)
        Me.TxtPersonaddr2.MaxLength = 100
        Me.TxtPersonaddr2.Name = "TxtPersonaddr2"
        Me.TxtPersonaddr2.Size = New System.Drawing.Size(286, 20)
        Me.TxtPersonaddr2.TabIndex = 8
        '
        'TxtPersonaddr1
        '
        Me.TxtPersonaddr1.Location = New System.Drawing.Point(112, 119)
        Me.TxtPersonaddr1.MaxLength = 100
        Me.TxtPersonaddr1.Name = "TxtPersonaddr1"
        Me.TxtPersonaddr1.Size = New System.Drawing.Size(346, 20)
        Me.TxtPersonaddr1.TabIndex = 7
        '
        'TxtPersonnickname
        '
        Me.TxtPersonnickname.Location = New System.Drawing.Point(464, 67)
        Me.TxtPersonnickname.MaxLength = 100
        Me.TxtPersonnickname.Name = "TxtPersonnickname"
        Me.TxtPersonnickname.Size = New System.Drawing.Size(286, 20)
        Me.TxtPersonnickname.TabIndex = 4
        '
        'LbPersontitle
        '
        Me.LbPersontitle.AutoSize = True
        Me.LbPersontitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersontitle.Location = New System.Drawing.Point(8, 44)
        Me.LbPersontitle.Name = "LbPersontitle"
        Me.LbPersontitle.Size = New System.Drawing.Size(65, 13)
        Me.LbPersontitle.TabIndex = 188
        Me.LbPersontitle.Text = "คำนำหน้าชื่อ"
        '
        'TxtPersontitle
        '
        Me.TxtPersontitle.Location = New System.Drawing.Point(112, 41)
        Me.TxtPersontitle.MaxLength = 50
        Me.TxtPersontitle.Name = "TxtPersontitle"
        Me.TxtPersontitle.Size = New System.Drawing.Size(253, 20)
        Me.TxtPersontitle.TabIndex = 1
        '
        'LbPersonnickname
        '
        Me.LbPersonnickname.AutoSize = True
        Me.LbPersonnickname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersonnickname.Location = New System.Drawing.Point(383, 70)
        Me.LbPersonnickname.Name = "LbPersonnickname"
        Me.LbPersonnickname.Size = New System.Drawing.Size(39, 13)
        Me.LbPersonnickname.TabIndex = 170
        Me.LbPersonnickname.Text = "ชื่อเล่น"
        '
        'LbComments
        '
        Me.LbComments.AutoSize = True
        Me.LbComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbComments.Location = New System.Drawing.Point(8, 226)
        Me.LbComments.Name = "LbComments"
        Me.LbComments.Size = New System.Drawing.Size(52, 13)
        Me.LbComments.TabIndex = 162
        Me.LbComments.Text = "หมายเหตุ"
        '
        'BtnClearImg
        '
        Me.BtnClearImg.Image = CType(resources.GetObject("BtnClearImg.Image"), System.Drawing.Image)
        Me.BtnClearImg.Location = New System.Drawing.Point(961, 249)
        Me.BtnClearImg.Name = "BtnClearImg"
        Me.BtnClearImg.Size = New System.Drawing.Size(27, 23)
        Me.BtnClearImg.TabIndex = 138
        Me.BtnClearImg.TabStop = False
        Me.BtnClearImg.UseVisualStyleBackColor = True
        '
        'BtnOpenFile
        '
        Me.BtnOpenFile.Image = CType(resources.GetObject("BtnOpenFile.Image"), System.Drawing.Image)
        Me.BtnOpenFile.Location = New System.Drawing.Point(928, 249)
        Me.BtnOpenFile.Name = "BtnOpenFile"
        Me.BtnOpenFile.Size = New System.Drawing.Size(27, 23)
        Me.BtnOpenFile.TabIndex = 137
        Me.BtnOpenFile.TabStop = False
        Me.BtnOpenFile.UseVisualStyleBackColor = True
        '
        'Personpicture
        '
        Me.Personpicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Personpicture.Location = New System.Drawing.Point(756, 12)
        Me.Personpicture.Name = "Personpicture"
        Me.Personpicture.Size = New System.Drawing.Size(232, 231)
        Me.Personpicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Personpicture.TabIndex = 136
        Me.Personpicture.TabStop = False
        '
        'TxtComments
        '
        Me.TxtComments.Location = New System.Drawing.Point(112, 223)
        Me.TxtComments.MaxLength = 250
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(638, 20)
        Me.TxtComments.TabIndex = 15
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'Frm_personcode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_personcode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกรหัสพนักงาน"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.Personpicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
