Partial Class Frm_arcode
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_arcode))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LbArname = New System.Windows.Forms.Label()
        Me.TxtArname = New System.Windows.Forms.TextBox()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.LbArcode = New System.Windows.Forms.Label()
        Me.TxtArcode = New System.Windows.Forms.TextBox()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LbContactdes = New System.Windows.Forms.Label()
        Me.TxtArbranchcode = New System.Windows.Forms.TextBox()
        Me.LbArbranchcode = New System.Windows.Forms.Label()
        Me.LbArbirthday = New System.Windows.Forms.Label()
        Me.TxtDocbirthday = New System.Windows.Forms.MaskedTextBox()
        Me.TxtArpassport = New System.Windows.Forms.TextBox()
        Me.LbArpassport = New System.Windows.Forms.Label()
        Me.LbArvisa = New System.Windows.Forms.Label()
        Me.TxtArvisa = New System.Windows.Forms.TextBox()
        Me.TxtAridcard = New System.Windows.Forms.TextBox()
        Me.LbAridcard = New System.Windows.Forms.Label()
        Me.LbWebsite = New System.Windows.Forms.Label()
        Me.TxtArwebsite = New System.Windows.Forms.TextBox()
        Me.TxtAremail = New System.Windows.Forms.TextBox()
        Me.LbAremail = New System.Windows.Forms.Label()
        Me.LbArfax = New System.Windows.Forms.Label()
        Me.TxtArfax = New System.Windows.Forms.TextBox()
        Me.TxtArtel = New System.Windows.Forms.TextBox()
        Me.LbArtel = New System.Windows.Forms.Label()
        Me.LbAraddr = New System.Windows.Forms.Label()
        Me.TxtAraddr2 = New System.Windows.Forms.TextBox()
        Me.TxtAraddr1 = New System.Windows.Forms.TextBox()
        Me.TxtArnickname = New System.Windows.Forms.TextBox()
        Me.LbArtitle = New System.Windows.Forms.Label()
        Me.TxtArtitle = New System.Windows.Forms.TextBox()
        Me.BtnRemoveItem = New System.Windows.Forms.Button()
        Me.BtnAddItem = New System.Windows.Forms.Button()
        Me.BtnRefOcccode = New System.Windows.Forms.Button()
        Me.ComboOcccode = New System.Windows.Forms.ComboBox()
        Me.LbOcccode = New System.Windows.Forms.Label()
        Me.BtnRefArgroupcode = New System.Windows.Forms.Button()
        Me.ComboArgroupcode = New System.Windows.Forms.ComboBox()
        Me.LbArgroupcode = New System.Windows.Forms.Label()
        Me.BtnRundoc = New System.Windows.Forms.Button()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Items = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Contracttitle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Contractname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Contractrelation = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Contractaddr1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Contractaddr2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Contracttel = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Contractemail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Contractcomment = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Contractidcard = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpRentprice = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpSNstatus = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RpSN = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.BtnRefNationcode = New System.Windows.Forms.Button()
        Me.LbArnickname = New System.Windows.Forms.Label()
        Me.ComboNationcode = New System.Windows.Forms.ComboBox()
        Me.LbNationcode = New System.Windows.Forms.Label()
        Me.LbComments = New System.Windows.Forms.Label()
        Me.ComboArlevel = New System.Windows.Forms.ComboBox()
        Me.LbArlevel = New System.Windows.Forms.Label()
        Me.BtnClearImg = New System.Windows.Forms.Button()
        Me.BtnOpenFile = New System.Windows.Forms.Button()
        Me.Picture = New System.Windows.Forms.PictureBox()
        Me.TxtComments = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.BtnOpen = New System.Windows.Forms.Button()
        Me.BtnDeleteitemcar = New System.Windows.Forms.Button()
        Me.BtnAdditemcar = New System.Windows.Forms.Button()
        Me.GridControlCar = New DevExpress.XtraGrid.GridControl()
        Me.GridViewCar = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Itemscar = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Cartype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpCartype = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.Carregno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Carbrand = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Carclass = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Carcolor = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Caroccupant = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Cardocref = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpCardocref = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Cardocpath = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpCardocpath = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.BtnSmartCard = New System.Windows.Forms.Button()
        Me.TimerSmartcard = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpRentprice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpSNstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpSN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.GridControlCar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewCar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpCartype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpCardocref, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpCardocpath, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'LbArname
        Me.LbArname.AutoSize = True
        Me.LbArname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArname.Location = New System.Drawing.Point(447, 44)
        Me.LbArname.Name = "LbArname"
        Me.LbArname.Size = New System.Drawing.Size(20, 13)
        Me.LbArname.TabIndex = 4
        Me.LbArname.Text = "ชื่อ"
        'TxtArname
        Me.TxtArname.Location = New System.Drawing.Point(514, 41)
        Me.TxtArname.MaxLength = 200
        Me.TxtArname.Name = "TxtArname"
        Me.TxtArname.Size = New System.Drawing.Size(261, 20)
        Me.TxtArname.TabIndex = 3
        'BtnSeek
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(318, 12)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 2
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        'LbArcode
        Me.LbArcode.AutoSize = True
        Me.LbArcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcode.Location = New System.Drawing.Point(8, 18)
        Me.LbArcode.Name = "LbArcode"
        Me.LbArcode.Size = New System.Drawing.Size(51, 13)
        Me.LbArcode.TabIndex = 3
        Me.LbArcode.Text = "รหัสลูกค้า"
        'TxtArcode
        Me.TxtArcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtArcode.Location = New System.Drawing.Point(125, 15)
        Me.TxtArcode.MaxLength = 30
        Me.TxtArcode.Name = "TxtArcode"
        Me.TxtArcode.Size = New System.Drawing.Size(154, 20)
        Me.TxtArcode.TabIndex = 0
        'ToolStripExit
        Me.ToolStripExit.Image = CType(resources.GetObject("ToolStripExit.Image"), System.Drawing.Image)
        Me.ToolStripExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExit.Name = "ToolStripExit"
        Me.ToolStripExit.Size = New System.Drawing.Size(80, 28)
        Me.ToolStripExit.Text = "ออก (F9) "
        Me.ToolStripExit.ToolTipText = "กลับสู่โปรแกรมหลัก"
        'ToolStripSave
        Me.ToolStripSave.Image = CType(resources.GetObject("ToolStripSave.Image"), System.Drawing.Image)
        Me.ToolStripSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSave.Name = "ToolStripSave"
        Me.ToolStripSave.Size = New System.Drawing.Size(86, 28)
        Me.ToolStripSave.Text = "บันทึก (F2)"
        Me.ToolStripSave.ToolTipText = "บันทึกข้อมูล"
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        'ToolStripDel
        Me.ToolStripDel.Image = CType(resources.GetObject("ToolStripDel.Image"), System.Drawing.Image)
        Me.ToolStripDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDel.Name = "ToolStripDel"
        Me.ToolStripDel.Size = New System.Drawing.Size(77, 28)
        Me.ToolStripDel.Text = "ลบ (F3)  "
        Me.ToolStripDel.ToolTipText = "ลบข้อมูล"
        'ToolStrip
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripDel, Me.ToolStripSeparator1, Me.ToolStripClear, Me.ToolStripPrint, Me.ToolStripDesign, Me.ToolStripSeparator2, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1004, 31)
        Me.ToolStrip.TabIndex = 0
        Me.ToolStrip.Text = "เพิ่ม"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        'ToolStripClear
        Me.ToolStripClear.Image = CType(resources.GetObject("ToolStripClear.Image"), System.Drawing.Image)
        Me.ToolStripClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripClear.Name = "ToolStripClear"
        Me.ToolStripClear.Size = New System.Drawing.Size(80, 28)
        Me.ToolStripClear.Text = "ล้าง (F4)  "
        Me.ToolStripClear.ToolTipText = "ล้างข้อความ"
        'ToolStripPrint
        Me.ToolStripPrint.Image = CType(resources.GetObject("ToolStripPrint.Image"), System.Drawing.Image)
        Me.ToolStripPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripPrint.Name = "ToolStripPrint"
        Me.ToolStripPrint.Size = New System.Drawing.Size(84, 28)
        Me.ToolStripPrint.Text = "พิมพ์ (F5) "
        Me.ToolStripPrint.ToolTipText = "พิมพ์ข้อมูล"
        'ToolStripDesign
        Me.ToolStripDesign.Image = CType(resources.GetObject("ToolStripDesign.Image"), System.Drawing.Image)
        Me.ToolStripDesign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDesign.Name = "ToolStripDesign"
        Me.ToolStripDesign.Size = New System.Drawing.Size(97, 28)
        Me.ToolStripDesign.Text = "ออกแบบ (F6)"
        Me.ToolStripDesign.ToolTipText = "ออกแบบรายงาน"
        'TabControl
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1004, 545)
        Me.TabControl.TabIndex = 0
        Me.TabControl.TabStop = False
        'TabPage1
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.BtnSmartCard)
        Me.TabPage1.Controls.Add(Me.LbContactdes)
        Me.TabPage1.Controls.Add(Me.TxtArbranchcode)
        Me.TabPage1.Controls.Add(Me.LbArbranchcode)
        Me.TabPage1.Controls.Add(Me.LbArbirthday)
        Me.TabPage1.Controls.Add(Me.TxtDocbirthday)
        Me.TabPage1.Controls.Add(Me.TxtArpassport)
        Me.TabPage1.Controls.Add(Me.LbArpassport)
        Me.TabPage1.Controls.Add(Me.LbArvisa)
        Me.TabPage1.Controls.Add(Me.TxtArvisa)
        Me.TabPage1.Controls.Add(Me.TxtAridcard)
        Me.TabPage1.Controls.Add(Me.LbAridcard)
        Me.TabPage1.Controls.Add(Me.LbWebsite)
        Me.TabPage1.Controls.Add(Me.TxtArwebsite)
        Me.TabPage1.Controls.Add(Me.TxtAremail)
        Me.TabPage1.Controls.Add(Me.LbAremail)
        Me.TabPage1.Controls.Add(Me.LbArfax)
        Me.TabPage1.Controls.Add(Me.TxtArfax)
        Me.TabPage1.Controls.Add(Me.TxtArtel)
        Me.TabPage1.Controls.Add(Me.LbArtel)
        Me.TabPage1.Controls.Add(Me.LbAraddr)
        Me.TabPage1.Controls.Add(Me.TxtAraddr2)
        Me.TabPage1.Controls.Add(Me.TxtAraddr1)
        Me.TabPage1.Controls.Add(Me.TxtArnickname)
        Me.TabPage1.Controls.Add(Me.LbArtitle)
        Me.TabPage1.Controls.Add(Me.TxtArtitle)
        Me.TabPage1.Controls.Add(Me.BtnRemoveItem)
        Me.TabPage1.Controls.Add(Me.BtnAddItem)
        Me.TabPage1.Controls.Add(Me.BtnRefOcccode)
        Me.TabPage1.Controls.Add(Me.ComboOcccode)
        Me.TabPage1.Controls.Add(Me.LbOcccode)
        Me.TabPage1.Controls.Add(Me.BtnRefArgroupcode)
        Me.TabPage1.Controls.Add(Me.ComboArgroupcode)
        Me.TabPage1.Controls.Add(Me.LbArgroupcode)
        Me.TabPage1.Controls.Add(Me.BtnRundoc)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Controls.Add(Me.BtnRefNationcode)
        Me.TabPage1.Controls.Add(Me.LbArnickname)
        Me.TabPage1.Controls.Add(Me.ComboNationcode)
        Me.TabPage1.Controls.Add(Me.LbNationcode)
        Me.TabPage1.Controls.Add(Me.LbComments)
        Me.TabPage1.Controls.Add(Me.ComboArlevel)
        Me.TabPage1.Controls.Add(Me.LbArlevel)
        Me.TabPage1.Controls.Add(Me.BtnClearImg)
        Me.TabPage1.Controls.Add(Me.BtnOpenFile)
        Me.TabPage1.Controls.Add(Me.Picture)
        Me.TabPage1.Controls.Add(Me.TxtComments)
        Me.TabPage1.Controls.Add(Me.TxtArcode)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.TxtArname)
        Me.TabPage1.Controls.Add(Me.LbArname)
        Me.TabPage1.Controls.Add(Me.LbArcode)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 518)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลรหัสลูกค้า"
        'LbContactdes
        Me.LbContactdes.AutoSize = True
        Me.LbContactdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbContactdes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LbContactdes.Location = New System.Drawing.Point(6, 279)
        Me.LbContactdes.Name = "LbContactdes"
        Me.LbContactdes.Size = New System.Drawing.Size(99, 13)
        Me.LbContactdes.TabIndex = 256
        Me.LbContactdes.Text = "ผู้ติดต่อกรณีฉุกเฉิน"
        'TxtArbranchcode
        Me.TxtArbranchcode.Location = New System.Drawing.Point(514, 146)
        Me.TxtArbranchcode.MaxLength = 50
        Me.TxtArbranchcode.Name = "TxtArbranchcode"
        Me.TxtArbranchcode.Size = New System.Drawing.Size(261, 20)
        Me.TxtArbranchcode.TabIndex = 11
        'LbArbranchcode
        Me.LbArbranchcode.AutoSize = True
        Me.LbArbranchcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArbranchcode.Location = New System.Drawing.Point(447, 149)
        Me.LbArbranchcode.Name = "LbArbranchcode"
        Me.LbArbranchcode.Size = New System.Drawing.Size(29, 13)
        Me.LbArbranchcode.TabIndex = 255
        Me.LbArbranchcode.Text = "สาขา"
        'LbArbirthday
        Me.LbArbirthday.AutoSize = True
        Me.LbArbirthday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArbirthday.Location = New System.Drawing.Point(8, 255)
        Me.LbArbirthday.Name = "LbArbirthday"
        Me.LbArbirthday.Size = New System.Drawing.Size(40, 13)
        Me.LbArbirthday.TabIndex = 254
        Me.LbArbirthday.Text = "วันเกิด"
        'TxtDocbirthday
        Me.TxtDocbirthday.Location = New System.Drawing.Point(125, 252)
        Me.TxtDocbirthday.Mask = "00/00/0000"
        Me.TxtDocbirthday.Name = "TxtDocbirthday"
        Me.TxtDocbirthday.Size = New System.Drawing.Size(189, 20)
        Me.TxtDocbirthday.TabIndex = 18
        Me.TxtDocbirthday.ValidatingType = GetType(Date)
        'TxtArpassport
        Me.TxtArpassport.Location = New System.Drawing.Point(125, 172)
        Me.TxtArpassport.MaxLength = 50
        Me.TxtArpassport.Name = "TxtArpassport"
        Me.TxtArpassport.Size = New System.Drawing.Size(316, 20)
        Me.TxtArpassport.TabIndex = 12
        'LbArpassport
        Me.LbArpassport.AutoSize = True
        Me.LbArpassport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArpassport.Location = New System.Drawing.Point(8, 175)
        Me.LbArpassport.Name = "LbArpassport"
        Me.LbArpassport.Size = New System.Drawing.Size(75, 13)
        Me.LbArpassport.TabIndex = 253
        Me.LbArpassport.Text = "เลขที่ Passport"
        'LbArvisa
        Me.LbArvisa.AutoSize = True
        Me.LbArvisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArvisa.Location = New System.Drawing.Point(447, 175)
        Me.LbArvisa.Name = "LbArvisa"
        Me.LbArvisa.Size = New System.Drawing.Size(54, 13)
        Me.LbArvisa.TabIndex = 252
        Me.LbArvisa.Text = "เลขที่ Visa"
        'TxtArvisa
        Me.TxtArvisa.Location = New System.Drawing.Point(514, 172)
        Me.TxtArvisa.MaxLength = 50
        Me.TxtArvisa.Name = "TxtArvisa"
        Me.TxtArvisa.Size = New System.Drawing.Size(261, 20)
        Me.TxtArvisa.TabIndex = 13
        'TxtAridcard
        Me.TxtAridcard.Location = New System.Drawing.Point(125, 146)
        Me.TxtAridcard.MaxLength = 50
        Me.TxtAridcard.Name = "TxtAridcard"
        Me.TxtAridcard.Size = New System.Drawing.Size(316, 20)
        Me.TxtAridcard.TabIndex = 10
        'LbAridcard
        Me.LbAridcard.AutoSize = True
        Me.LbAridcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAridcard.Location = New System.Drawing.Point(8, 149)
        Me.LbAridcard.Name = "LbAridcard"
        Me.LbAridcard.Size = New System.Drawing.Size(111, 13)
        Me.LbAridcard.TabIndex = 251
        Me.LbAridcard.Text = "เลขประจำตัวผู้เสียภาษี"
        'LbWebsite
        Me.LbWebsite.AutoSize = True
        Me.LbWebsite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbWebsite.Location = New System.Drawing.Point(447, 123)
        Me.LbWebsite.Name = "LbWebsite"
        Me.LbWebsite.Size = New System.Drawing.Size(46, 13)
        Me.LbWebsite.TabIndex = 202
        Me.LbWebsite.Text = "Website"
        'TxtArwebsite
        Me.TxtArwebsite.Location = New System.Drawing.Point(514, 120)
        Me.TxtArwebsite.MaxLength = 200
        Me.TxtArwebsite.Name = "TxtArwebsite"
        Me.TxtArwebsite.Size = New System.Drawing.Size(261, 20)
        Me.TxtArwebsite.TabIndex = 9
        'TxtAremail
        Me.TxtAremail.Location = New System.Drawing.Point(125, 120)
        Me.TxtAremail.MaxLength = 200
        Me.TxtAremail.Name = "TxtAremail"
        Me.TxtAremail.Size = New System.Drawing.Size(316, 20)
        Me.TxtAremail.TabIndex = 8
        'LbAremail
        Me.LbAremail.AutoSize = True
        Me.LbAremail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAremail.Location = New System.Drawing.Point(8, 123)
        Me.LbAremail.Name = "LbAremail"
        Me.LbAremail.Size = New System.Drawing.Size(35, 13)
        Me.LbAremail.TabIndex = 199
        Me.LbAremail.Text = "E-mail"
        'LbArfax
        Me.LbArfax.AutoSize = True
        Me.LbArfax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArfax.Location = New System.Drawing.Point(447, 97)
        Me.LbArfax.Name = "LbArfax"
        Me.LbArfax.Size = New System.Drawing.Size(61, 13)
        Me.LbArfax.TabIndex = 197
        Me.LbArfax.Text = "เบอร์แฟกซ์"
        'TxtArfax
        Me.TxtArfax.Location = New System.Drawing.Point(514, 94)
        Me.TxtArfax.MaxLength = 200
        Me.TxtArfax.Name = "TxtArfax"
        Me.TxtArfax.Size = New System.Drawing.Size(261, 20)
        Me.TxtArfax.TabIndex = 7
        'TxtArtel
        Me.TxtArtel.Location = New System.Drawing.Point(125, 94)
        Me.TxtArtel.MaxLength = 200
        Me.TxtArtel.Name = "TxtArtel"
        Me.TxtArtel.Size = New System.Drawing.Size(316, 20)
        Me.TxtArtel.TabIndex = 6
        'LbArtel
        Me.LbArtel.AutoSize = True
        Me.LbArtel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArtel.Location = New System.Drawing.Point(8, 97)
        Me.LbArtel.Name = "LbArtel"
        Me.LbArtel.Size = New System.Drawing.Size(49, 13)
        Me.LbArtel.TabIndex = 194
        Me.LbArtel.Text = "เบอร์โทร"
        'LbAraddr
        Me.LbAraddr.AutoSize = True
        Me.LbAraddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAraddr.Location = New System.Drawing.Point(8, 71)
        Me.LbAraddr.Name = "LbAraddr"
        Me.LbAraddr.Size = New System.Drawing.Size(27, 13)
        Me.LbAraddr.TabIndex = 193
        Me.LbAraddr.Text = "ที่อยู่"
        'TxtAraddr2
        Me.TxtAraddr2.Location = New System.Drawing.Point(514, 68)
        Me.TxtAraddr2.MaxLength = 100
        Me.TxtAraddr2.Name = "TxtAraddr2"
        Me.TxtAraddr2.Size = New System.Drawing.Size(261, 20)
        Me.TxtAraddr2.TabIndex = 5
        'TxtAraddr1
        Me.TxtAraddr1.Location = New System.Drawing.Point(125, 68)
        Me.TxtAraddr1.MaxLength = 100
        Me.TxtAraddr1.Name = "TxtAraddr1"
        Me.TxtAraddr1.Size = New System.Drawing.Size(383, 20)
        Me.TxtAraddr1.TabIndex = 4
        'TxtArnickname
        Me.TxtArnickname.Location = New System.Drawing.Point(514, 15)
        Me.TxtArnickname.MaxLength = 100
        Me.TxtArnickname.Name = "TxtArnickname"
        Me.TxtArnickname.Size = New System.Drawing.Size(146, 20)
        Me.TxtArnickname.TabIndex = 1
        'LbArtitle
        Me.LbArtitle.AutoSize = True
        Me.LbArtitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArtitle.Location = New System.Drawing.Point(8, 44)
        Me.LbArtitle.Name = "LbArtitle"
        Me.LbArtitle.Size = New System.Drawing.Size(65, 13)
        Me.LbArtitle.TabIndex = 188
        Me.LbArtitle.Text = "คำนำหน้าชื่อ"
        'TxtArtitle
        Me.TxtArtitle.Location = New System.Drawing.Point(125, 41)
        Me.TxtArtitle.MaxLength = 50
        Me.TxtArtitle.Name = "TxtArtitle"
        Me.TxtArtitle.Size = New System.Drawing.Size(187, 20)
        Me.TxtArtitle.TabIndex = 2
        'BtnRemoveItem
        Me.BtnRemoveItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRemoveItem.ForeColor = System.Drawing.Color.Red
        Me.BtnRemoveItem.Location = New System.Drawing.Point(42, 487)
        Me.BtnRemoveItem.Name = "BtnRemoveItem"
        Me.BtnRemoveItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnRemoveItem.TabIndex = 31
        Me.BtnRemoveItem.TabStop = False
        Me.BtnRemoveItem.Text = "-"
        Me.BtnRemoveItem.UseVisualStyleBackColor = True
        'BtnAddItem
        Me.BtnAddItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAddItem.ForeColor = System.Drawing.Color.Blue
        Me.BtnAddItem.Location = New System.Drawing.Point(9, 487)
        Me.BtnAddItem.Name = "BtnAddItem"
        Me.BtnAddItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnAddItem.TabIndex = 30
        Me.BtnAddItem.TabStop = False
        Me.BtnAddItem.Text = "+"
        Me.BtnAddItem.UseVisualStyleBackColor = True
        'BtnRefOcccode
        Me.BtnRefOcccode.Image = CType(resources.GetObject("BtnRefOcccode.Image"), System.Drawing.Image)
        Me.BtnRefOcccode.Location = New System.Drawing.Point(750, 223)
        Me.BtnRefOcccode.Name = "BtnRefOcccode"
        Me.BtnRefOcccode.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefOcccode.TabIndex = 27
        Me.BtnRefOcccode.TabStop = False
        Me.BtnRefOcccode.UseVisualStyleBackColor = True
        'ComboOcccode
        Me.ComboOcccode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboOcccode.FormattingEnabled = True
        Me.ComboOcccode.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboOcccode.Location = New System.Drawing.Point(514, 225)
        Me.ComboOcccode.Name = "ComboOcccode"
        Me.ComboOcccode.Size = New System.Drawing.Size(230, 21)
        Me.ComboOcccode.TabIndex = 17
        'LbOcccode
        Me.LbOcccode.AutoSize = True
        Me.LbOcccode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbOcccode.Location = New System.Drawing.Point(449, 228)
        Me.LbOcccode.Name = "LbOcccode"
        Me.LbOcccode.Size = New System.Drawing.Size(33, 13)
        Me.LbOcccode.TabIndex = 181
        Me.LbOcccode.Text = "อาชีพ"
        'BtnRefArgroupcode
        Me.BtnRefArgroupcode.Image = CType(resources.GetObject("BtnRefArgroupcode.Image"), System.Drawing.Image)
        Me.BtnRefArgroupcode.Location = New System.Drawing.Point(320, 196)
        Me.BtnRefArgroupcode.Name = "BtnRefArgroupcode"
        Me.BtnRefArgroupcode.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefArgroupcode.TabIndex = 22
        Me.BtnRefArgroupcode.TabStop = False
        Me.BtnRefArgroupcode.UseVisualStyleBackColor = True
        'ComboArgroupcode
        Me.ComboArgroupcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboArgroupcode.FormattingEnabled = True
        Me.ComboArgroupcode.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboArgroupcode.Location = New System.Drawing.Point(125, 198)
        Me.ComboArgroupcode.Name = "ComboArgroupcode"
        Me.ComboArgroupcode.Size = New System.Drawing.Size(189, 21)
        Me.ComboArgroupcode.TabIndex = 14
        'LbArgroupcode
        Me.LbArgroupcode.AutoSize = True
        Me.LbArgroupcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArgroupcode.Location = New System.Drawing.Point(10, 201)
        Me.LbArgroupcode.Name = "LbArgroupcode"
        Me.LbArgroupcode.Size = New System.Drawing.Size(52, 13)
        Me.LbArgroupcode.TabIndex = 178
        Me.LbArgroupcode.Text = "กลุ่มลูกค้า"
        'BtnRundoc
        Me.BtnRundoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRundoc.ForeColor = System.Drawing.Color.Blue
        Me.BtnRundoc.Location = New System.Drawing.Point(285, 12)
        Me.BtnRundoc.Name = "BtnRundoc"
        Me.BtnRundoc.Size = New System.Drawing.Size(27, 23)
        Me.BtnRundoc.TabIndex = 1
        Me.BtnRundoc.TabStop = False
        Me.BtnRundoc.Text = "R"
        Me.BtnRundoc.UseVisualStyleBackColor = True
        'GridControl
        Me.GridControl.Location = New System.Drawing.Point(9, 295)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpRentprice, Me.RpSNstatus, Me.RpSN})
        Me.GridControl.Size = New System.Drawing.Size(979, 186)
        Me.GridControl.TabIndex = 20
        Me.GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView})
        'GridView
        Me.GridView.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridView.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridView.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridView.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridView.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridView.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridView.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridView.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridView.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridView.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridView.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridView.Appearance.Empty.Options.UseBackColor = True
        Me.GridView.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridView.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridView.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridView.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridView.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridView.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridView.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridView.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridView.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridView.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridView.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridView.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridView.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridView.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridView.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridView.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridView.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridView.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridView.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridView.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridView.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridView.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridView.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridView.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridView.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridView.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridView.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridView.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridView.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridView.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridView.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridView.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridView.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridView.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridView.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridView.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridView.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridView.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridView.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridView.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridView.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridView.Appearance.GroupRow.Options.UseFont = True
        Me.GridView.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridView.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridView.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridView.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridView.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridView.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridView.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridView.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridView.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridView.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridView.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridView.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridView.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.OddRow.Options.UseBackColor = True
        Me.GridView.Appearance.OddRow.Options.UseForeColor = True
        Me.GridView.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridView.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridView.Appearance.Preview.Options.UseBackColor = True
        Me.GridView.Appearance.Preview.Options.UseForeColor = True
        Me.GridView.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridView.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.Row.Options.UseBackColor = True
        Me.GridView.Appearance.Row.Options.UseForeColor = True
        Me.GridView.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridView.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridView.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridView.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridView.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridView.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridView.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridView.Appearance.VertLine.Options.UseBackColor = True
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Items, Me.Contracttitle, Me.Contractname, Me.Contractrelation, Me.Contractaddr1, Me.Contractaddr2, Me.Contracttel, Me.Contractemail, Me.Contractcomment, Me.Contractidcard})
        Me.GridView.GridControl = Me.GridControl
        Me.GridView.Name = "GridView"
        Me.GridView.OptionsBehavior.AutoPopulateColumns = False
        Me.GridView.OptionsCustomization.AllowColumnMoving = False
        Me.GridView.OptionsCustomization.AllowGroup = False
        Me.GridView.OptionsView.ColumnAutoWidth = False
        Me.GridView.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView.OptionsView.EnableAppearanceOddRow = True
        Me.GridView.OptionsView.ShowGroupPanel = False
        Me.GridView.OptionsView.ShowIndicator = False
        Me.GridView.PaintStyleName = "Office2003"
        'Items
        Me.Items.Caption = "No."
        Me.Items.FieldName = "Items"
        Me.Items.Name = "Items"
        Me.Items.Width = 41
        'Contracttitle
        Me.Contracttitle.Caption = "คำนำหน้าชื่อ"
        Me.Contracttitle.FieldName = "Contracttitle"
        Me.Contracttitle.Name = "Contracttitle"
        Me.Contracttitle.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Contracttitle.OptionsFilter.AllowAutoFilter = False
        Me.Contracttitle.OptionsFilter.AllowFilter = False
        Me.Contracttitle.Visible = True
        Me.Contracttitle.VisibleIndex = 0
        'Contractname
        Me.Contractname.Caption = "ชื่อ"
        Me.Contractname.FieldName = "Contractname"
        Me.Contractname.Name = "Contractname"
        Me.Contractname.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Contractname.OptionsFilter.AllowAutoFilter = False
        Me.Contractname.OptionsFilter.AllowFilter = False
        Me.Contractname.Visible = True
        Me.Contractname.VisibleIndex = 1
        Me.Contractname.Width = 159
        'Contractrelation
        Me.Contractrelation.Caption = "ความสัมพันธ์"
        Me.Contractrelation.FieldName = "Contractrelation"
        Me.Contractrelation.Name = "Contractrelation"
        Me.Contractrelation.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Contractrelation.OptionsFilter.AllowAutoFilter = False
        Me.Contractrelation.OptionsFilter.AllowFilter = False
        Me.Contractrelation.Visible = True
        Me.Contractrelation.VisibleIndex = 3
        Me.Contractrelation.Width = 126
        'Contractaddr1
        Me.Contractaddr1.Caption = "ที่อยู่"
        Me.Contractaddr1.FieldName = "Contractaddr1"
        Me.Contractaddr1.Name = "Contractaddr1"
        Me.Contractaddr1.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Contractaddr1.OptionsFilter.AllowAutoFilter = False
        Me.Contractaddr1.OptionsFilter.AllowFilter = False
        Me.Contractaddr1.Visible = True
        Me.Contractaddr1.VisibleIndex = 4
        Me.Contractaddr1.Width = 172
        'Contractaddr2
        Me.Contractaddr2.Caption = "  "
        Me.Contractaddr2.FieldName = "Contractaddr2"
        Me.Contractaddr2.Name = "Contractaddr2"
        Me.Contractaddr2.Visible = True
        Me.Contractaddr2.VisibleIndex = 5
        Me.Contractaddr2.Width = 108
        'Contracttel
        Me.Contracttel.Caption = "เบอร์โทร"
        Me.Contracttel.FieldName = "Contracttel"
        Me.Contracttel.Name = "Contracttel"
        Me.Contracttel.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Contracttel.OptionsFilter.AllowAutoFilter = False
        Me.Contracttel.OptionsFilter.AllowFilter = False
        Me.Contracttel.Visible = True
        Me.Contracttel.VisibleIndex = 6
        Me.Contracttel.Width = 113
        'Contractemail
        Me.Contractemail.Caption = "E-mail"
        Me.Contractemail.FieldName = "Contractemail"
        Me.Contractemail.Name = "Contractemail"
        Me.Contractemail.Visible = True
        Me.Contractemail.VisibleIndex = 7
        Me.Contractemail.Width = 129
        'Contractcomment
        Me.Contractcomment.Caption = "หมายเหตุ"
        Me.Contractcomment.FieldName = "Contractcomment"
        Me.Contractcomment.Name = "Contractcomment"
        Me.Contractcomment.Visible = True
        Me.Contractcomment.VisibleIndex = 8
        Me.Contractcomment.Width = 162
        'Contractidcard
        Me.Contractidcard.Caption = "เลขที่บัตรประจำตัวประชาชน"
        Me.Contractidcard.FieldName = "Contractidcard"
        Me.Contractidcard.Name = "Contractidcard"
        Me.Contractidcard.Visible = True
        Me.Contractidcard.VisibleIndex = 2
        Me.Contractidcard.Width = 151
        'RpRentprice
        Me.RpRentprice.AutoHeight = False
        Me.RpRentprice.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpRentprice.DisplayFormat.FormatString = "n2"
        Me.RpRentprice.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpRentprice.EditFormat.FormatString = "n2"
        Me.RpRentprice.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpRentprice.Mask.EditMask = "n2"
        Me.RpRentprice.Name = "RpRentprice"
        'RpSNstatus
        Me.RpSNstatus.AutoHeight = False
        Me.RpSNstatus.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpSNstatus.Items.AddRange(New Object() {"Y", "N"})
        Me.RpSNstatus.Name = "RpSNstatus"
        Me.RpSNstatus.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        'RpSN
        Me.RpSN.AutoHeight = False
        Me.RpSN.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RpSN.MaxLength = 30
        Me.RpSN.Name = "RpSN"
        'BtnRefNationcode
        Me.BtnRefNationcode.Image = CType(resources.GetObject("BtnRefNationcode.Image"), System.Drawing.Image)
        Me.BtnRefNationcode.Location = New System.Drawing.Point(320, 223)
        Me.BtnRefNationcode.Name = "BtnRefNationcode"
        Me.BtnRefNationcode.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefNationcode.TabIndex = 25
        Me.BtnRefNationcode.TabStop = False
        Me.BtnRefNationcode.UseVisualStyleBackColor = True
        'LbArnickname
        Me.LbArnickname.AutoSize = True
        Me.LbArnickname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArnickname.Location = New System.Drawing.Point(448, 18)
        Me.LbArnickname.Name = "LbArnickname"
        Me.LbArnickname.Size = New System.Drawing.Size(39, 13)
        Me.LbArnickname.TabIndex = 170
        Me.LbArnickname.Text = "ชื่อเล่น"
        'ComboNationcode
        Me.ComboNationcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboNationcode.FormattingEnabled = True
        Me.ComboNationcode.Location = New System.Drawing.Point(125, 225)
        Me.ComboNationcode.Name = "ComboNationcode"
        Me.ComboNationcode.Size = New System.Drawing.Size(189, 21)
        Me.ComboNationcode.TabIndex = 16
        'LbNationcode
        Me.LbNationcode.AutoSize = True
        Me.LbNationcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbNationcode.Location = New System.Drawing.Point(10, 228)
        Me.LbNationcode.Name = "LbNationcode"
        Me.LbNationcode.Size = New System.Drawing.Size(41, 13)
        Me.LbNationcode.TabIndex = 165
        Me.LbNationcode.Text = "สัญชาติ"
        'LbComments
        Me.LbComments.AutoSize = True
        Me.LbComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbComments.Location = New System.Drawing.Point(447, 258)
        Me.LbComments.Name = "LbComments"
        Me.LbComments.Size = New System.Drawing.Size(52, 13)
        Me.LbComments.TabIndex = 162
        Me.LbComments.Text = "หมายเหตุ"
        'ComboArlevel
        Me.ComboArlevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboArlevel.FormattingEnabled = True
        Me.ComboArlevel.Items.AddRange(New Object() {"A = ดีมาก", "B = ดี", "C = ปานกลาง", "D = แย่", "E = แย่มาก", "F = Black list"})
        Me.ComboArlevel.Location = New System.Drawing.Point(514, 198)
        Me.ComboArlevel.Name = "ComboArlevel"
        Me.ComboArlevel.Size = New System.Drawing.Size(230, 21)
        Me.ComboArlevel.TabIndex = 15
        'LbArlevel
        Me.LbArlevel.AutoSize = True
        Me.LbArlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArlevel.Location = New System.Drawing.Point(449, 201)
        Me.LbArlevel.Name = "LbArlevel"
        Me.LbArlevel.Size = New System.Drawing.Size(32, 13)
        Me.LbArlevel.TabIndex = 141
        Me.LbArlevel.Text = "ระดับ"
        'BtnClearImg
        Me.BtnClearImg.Image = CType(resources.GetObject("BtnClearImg.Image"), System.Drawing.Image)
        Me.BtnClearImg.Location = New System.Drawing.Point(958, 223)
        Me.BtnClearImg.Name = "BtnClearImg"
        Me.BtnClearImg.Size = New System.Drawing.Size(27, 23)
        Me.BtnClearImg.TabIndex = 138
        Me.BtnClearImg.TabStop = False
        Me.BtnClearImg.UseVisualStyleBackColor = True
        'BtnOpenFile
        Me.BtnOpenFile.Image = CType(resources.GetObject("BtnOpenFile.Image"), System.Drawing.Image)
        Me.BtnOpenFile.Location = New System.Drawing.Point(925, 223)
        Me.BtnOpenFile.Name = "BtnOpenFile"
        Me.BtnOpenFile.Size = New System.Drawing.Size(27, 23)
        Me.BtnOpenFile.TabIndex = 137
        Me.BtnOpenFile.TabStop = False
        Me.BtnOpenFile.UseVisualStyleBackColor = True
        'Picture
        Me.Picture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture.Location = New System.Drawing.Point(781, 15)
        Me.Picture.Name = "Picture"
        Me.Picture.Size = New System.Drawing.Size(205, 205)
        Me.Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture.TabIndex = 136
        Me.Picture.TabStop = False
        'TxtComments
        Me.TxtComments.Location = New System.Drawing.Point(514, 252)
        Me.TxtComments.MaxLength = 250
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(471, 20)
        Me.TxtComments.TabIndex = 19
        'TabPage2
        Me.TabPage2.Controls.Add(Me.BtnOpen)
        Me.TabPage2.Controls.Add(Me.BtnDeleteitemcar)
        Me.TabPage2.Controls.Add(Me.BtnAdditemcar)
        Me.TabPage2.Controls.Add(Me.GridControlCar)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(996, 518)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "   รายละเอียดยานพาหนะ   "
        Me.TabPage2.UseVisualStyleBackColor = True
        'BtnOpen
        Me.BtnOpen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnOpen.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BtnOpen.Location = New System.Drawing.Point(74, 487)
        Me.BtnOpen.Name = "BtnOpen"
        Me.BtnOpen.Size = New System.Drawing.Size(27, 23)
        Me.BtnOpen.TabIndex = 189
        Me.BtnOpen.TabStop = False
        Me.BtnOpen.Text = "O"
        Me.BtnOpen.UseVisualStyleBackColor = True
        'BtnDeleteitemcar
        Me.BtnDeleteitemcar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnDeleteitemcar.ForeColor = System.Drawing.Color.Red
        Me.BtnDeleteitemcar.Location = New System.Drawing.Point(41, 487)
        Me.BtnDeleteitemcar.Name = "BtnDeleteitemcar"
        Me.BtnDeleteitemcar.Size = New System.Drawing.Size(27, 23)
        Me.BtnDeleteitemcar.TabIndex = 188
        Me.BtnDeleteitemcar.TabStop = False
        Me.BtnDeleteitemcar.Text = "-"
        Me.BtnDeleteitemcar.UseVisualStyleBackColor = True
        'BtnAdditemcar
        Me.BtnAdditemcar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAdditemcar.ForeColor = System.Drawing.Color.Blue
        Me.BtnAdditemcar.Location = New System.Drawing.Point(8, 487)
        Me.BtnAdditemcar.Name = "BtnAdditemcar"
        Me.BtnAdditemcar.Size = New System.Drawing.Size(27, 23)
        Me.BtnAdditemcar.TabIndex = 187
        Me.BtnAdditemcar.TabStop = False
        Me.BtnAdditemcar.Text = "+"
        Me.BtnAdditemcar.UseVisualStyleBackColor = True
        'GridControlCar
        Me.GridControlCar.Location = New System.Drawing.Point(8, 6)
        Me.GridControlCar.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlCar.MainView = Me.GridViewCar
        Me.GridControlCar.Name = "GridControlCar"
        Me.GridControlCar.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpCardocref, Me.RpCardocpath, Me.RpCartype})
        Me.GridControlCar.Size = New System.Drawing.Size(980, 475)
        Me.GridControlCar.TabIndex = 13
        Me.GridControlCar.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewCar})
        'GridViewCar
        Me.GridViewCar.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCar.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewCar.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCar.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewCar.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewCar.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewCar.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewCar.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewCar.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewCar.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewCar.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewCar.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewCar.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewCar.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewCar.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewCar.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewCar.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewCar.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewCar.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewCar.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewCar.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewCar.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewCar.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCar.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewCar.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCar.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewCar.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewCar.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewCar.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewCar.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewCar.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewCar.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewCar.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewCar.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewCar.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewCar.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewCar.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewCar.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewCar.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewCar.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewCar.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewCar.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewCar.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewCar.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewCar.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCar.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewCar.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCar.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewCar.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewCar.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewCar.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewCar.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewCar.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewCar.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewCar.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewCar.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewCar.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewCar.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewCar.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewCar.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewCar.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewCar.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewCar.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewCar.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewCar.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewCar.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCar.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewCar.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewCar.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewCar.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewCar.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewCar.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewCar.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewCar.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewCar.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewCar.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewCar.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCar.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewCar.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCar.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewCar.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewCar.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewCar.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewCar.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewCar.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewCar.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewCar.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewCar.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewCar.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewCar.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewCar.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewCar.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewCar.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewCar.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewCar.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewCar.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewCar.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewCar.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewCar.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewCar.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewCar.Appearance.Row.Options.UseBackColor = True
        Me.GridViewCar.Appearance.Row.Options.UseForeColor = True
        Me.GridViewCar.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewCar.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewCar.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewCar.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewCar.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewCar.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewCar.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewCar.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewCar.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Itemscar, Me.Cartype, Me.Carregno, Me.Carbrand, Me.Carclass, Me.Carcolor, Me.Caroccupant, Me.Cardocref, Me.Cardocpath})
        Me.GridViewCar.GridControl = Me.GridControlCar
        Me.GridViewCar.Name = "GridViewCar"
        Me.GridViewCar.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewCar.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewCar.OptionsCustomization.AllowGroup = False
        Me.GridViewCar.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewCar.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewCar.OptionsView.ShowGroupPanel = False
        Me.GridViewCar.OptionsView.ShowIndicator = False
        Me.GridViewCar.PaintStyleName = "Office2003"
        'Itemscar
        Me.Itemscar.Caption = "No."
        Me.Itemscar.FieldName = "Items"
        Me.Itemscar.Name = "Itemscar"
        Me.Itemscar.Width = 41
        'Cartype
        Me.Cartype.Caption = "ประเภทรถ"
        Me.Cartype.ColumnEdit = Me.RpCartype
        Me.Cartype.FieldName = "Cartype"
        Me.Cartype.Name = "Cartype"
        Me.Cartype.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Cartype.OptionsFilter.AllowAutoFilter = False
        Me.Cartype.OptionsFilter.AllowFilter = False
        Me.Cartype.Visible = True
        Me.Cartype.VisibleIndex = 0
        Me.Cartype.Width = 81
        'RpCartype
        Me.RpCartype.AutoHeight = False
        Me.RpCartype.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpCartype.Items.AddRange(New Object() {"1 = รถยนต์", "2 = รถจักรยานยนต์", "3 = อื่นๆ"})
        Me.RpCartype.Name = "RpCartype"
        Me.RpCartype.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        'Carregno
        Me.Carregno.Caption = "เลขทะเบียน"
        Me.Carregno.FieldName = "Carregno"
        Me.Carregno.Name = "Carregno"
        Me.Carregno.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Carregno.OptionsFilter.AllowAutoFilter = False
        Me.Carregno.OptionsFilter.AllowFilter = False
        Me.Carregno.Visible = True
        Me.Carregno.VisibleIndex = 1
        Me.Carregno.Width = 112
        'Carbrand
        Me.Carbrand.Caption = "ยี่ห้อ"
        Me.Carbrand.FieldName = "Carbrand"
        Me.Carbrand.Name = "Carbrand"
        Me.Carbrand.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Carbrand.OptionsFilter.AllowAutoFilter = False
        Me.Carbrand.OptionsFilter.AllowFilter = False
        Me.Carbrand.Visible = True
        Me.Carbrand.VisibleIndex = 2
        Me.Carbrand.Width = 102
        'Carclass
        Me.Carclass.Caption = "รุ่นรถ"
        Me.Carclass.FieldName = "Carclass"
        Me.Carclass.Name = "Carclass"
        Me.Carclass.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Carclass.OptionsFilter.AllowAutoFilter = False
        Me.Carclass.OptionsFilter.AllowFilter = False
        Me.Carclass.Visible = True
        Me.Carclass.VisibleIndex = 3
        Me.Carclass.Width = 108
        'Carcolor
        Me.Carcolor.Caption = "สีรถ"
        Me.Carcolor.FieldName = "Carcolor"
        Me.Carcolor.Name = "Carcolor"
        Me.Carcolor.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Carcolor.OptionsFilter.AllowAutoFilter = False
        Me.Carcolor.OptionsFilter.AllowFilter = False
        Me.Carcolor.Visible = True
        Me.Carcolor.VisibleIndex = 4
        Me.Carcolor.Width = 88
        'Caroccupant
        Me.Caroccupant.Caption = "ผู้ครอบครอง"
        Me.Caroccupant.FieldName = "Caroccupant"
        Me.Caroccupant.Name = "Caroccupant"
        Me.Caroccupant.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Caroccupant.OptionsFilter.AllowAutoFilter = False
        Me.Caroccupant.OptionsFilter.AllowFilter = False
        Me.Caroccupant.Visible = True
        Me.Caroccupant.VisibleIndex = 5
        Me.Caroccupant.Width = 135
        'Cardocref
        Me.Cardocref.Caption = "เอกสารอ้างอิง"
        Me.Cardocref.ColumnEdit = Me.RpCardocref
        Me.Cardocref.FieldName = "Cardocref"
        Me.Cardocref.Name = "Cardocref"
        Me.Cardocref.Width = 109
        'RpCardocref
        Me.RpCardocref.AutoHeight = False
        Me.RpCardocref.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpCardocref.Name = "RpCardocref"
        'Cardocpath
        Me.Cardocpath.Caption = "ที่เก็บแฟ้มเอกสาร"
        Me.Cardocpath.ColumnEdit = Me.RpCardocpath
        Me.Cardocpath.FieldName = "Cardocpath"
        Me.Cardocpath.Name = "Cardocpath"
        Me.Cardocpath.Visible = True
        Me.Cardocpath.VisibleIndex = 6
        Me.Cardocpath.Width = 112
        'RpCardocpath
        Me.RpCardocpath.AutoHeight = False
        Me.RpCardocpath.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpCardocpath.Name = "RpCardocpath"
        'ImageList
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        'BtnSmartCard
        Me.BtnSmartCard.Image = CType(resources.GetObject("BtnSmartCard.Image"), System.Drawing.Image)
        Me.BtnSmartCard.Location = New System.Drawing.Point(892, 223)
        Me.BtnSmartCard.Name = "BtnSmartCard"
        Me.BtnSmartCard.Size = New System.Drawing.Size(27, 23)
        Me.BtnSmartCard.TabIndex = 257
        Me.BtnSmartCard.TabStop = False
        Me.BtnSmartCard.UseVisualStyleBackColor = True
        'TimerSmartcard
        Me.TimerSmartcard.Interval = 2000
        'Frm_arcode
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_arcode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกรหัสลูกค้า"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpRentprice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpSNstatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpSN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.GridControlCar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewCar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpCartype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpCardocref, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpCardocpath, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
