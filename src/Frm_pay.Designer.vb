Partial Class Frm_pay
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_pay))
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnAddbook = New System.Windows.Forms.Button()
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
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LbApcode = New System.Windows.Forms.Label()
        Me.LbcBookacc = New System.Windows.Forms.Label()
        Me.LbcBookname = New System.Windows.Forms.Label()
        Me.LbcBookdes = New System.Windows.Forms.Label()
        Me.LbcBookcode = New System.Windows.Forms.Label()
        Me.LbBookacc = New System.Windows.Forms.Label()
        Me.LbBookname = New System.Windows.Forms.Label()
        Me.LbBookcode = New System.Windows.Forms.Label()
        Me.LbBookdes = New System.Windows.Forms.Label()
        Me.ComboSaletype = New System.Windows.Forms.ComboBox()
        Me.LbSaletype = New System.Windows.Forms.Label()
        Me.TxtTotalall = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotalall = New System.Windows.Forms.Label()
        Me.TxtTotalreducemoney = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotalreducemoney = New System.Windows.Forms.Label()
        Me.TxtTotalreducepercent = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotalreducepercent = New System.Windows.Forms.Label()
        Me.TxtTotalamount = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotalamount = New System.Windows.Forms.Label()
        Me.TxtTotaltax = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotaltax = New System.Windows.Forms.Label()
        Me.TxtTotaltrade = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotaltrade = New System.Windows.Forms.Label()
        Me.LbDateline = New System.Windows.Forms.Label()
        Me.TxtDateline = New DevExpress.XtraEditors.DateEdit()
        Me.BtnArcode = New System.Windows.Forms.Button()
        Me.ComboDoctype = New System.Windows.Forms.ComboBox()
        Me.LbDoctype = New System.Windows.Forms.Label()
        Me.TxtTimes = New DevExpress.XtraEditors.TimeEdit()
        Me.ComboTaxtype = New System.Windows.Forms.ComboBox()
        Me.TxtTaxrate = New DevExpress.XtraEditors.CalcEdit()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Item = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Docno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Acccode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpAcccode = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Accdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Acctype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Paytype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Taxcalc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Quan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Usecount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Price = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpPrice = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Sumprice = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Reduceitempercent = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Reduceitemmoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpReduce = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Priceamount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Moneytrade = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Moneytax = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Amount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpAmount = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.BtnRemoveItem = New System.Windows.Forms.Button()
        Me.BtnAddItem = New System.Windows.Forms.Button()
        Me.TxtComments = New System.Windows.Forms.TextBox()
        Me.LbComments = New System.Windows.Forms.Label()
        Me.LbTaxrate = New System.Windows.Forms.Label()
        Me.LbTaxtype = New System.Windows.Forms.Label()
        Me.TxtDocemail = New System.Windows.Forms.TextBox()
        Me.LbDocbranchcode = New System.Windows.Forms.Label()
        Me.TxtDocidcard = New System.Windows.Forms.TextBox()
        Me.LbDocidcard = New System.Windows.Forms.Label()
        Me.TxtDocwebsite = New System.Windows.Forms.TextBox()
        Me.LbDocwebsite = New System.Windows.Forms.Label()
        Me.TxtDocbranchcode = New System.Windows.Forms.TextBox()
        Me.LbDocemail = New System.Windows.Forms.Label()
        Me.TxtDocfax = New System.Windows.Forms.TextBox()
        Me.LbDocfax = New System.Windows.Forms.Label()
        Me.TxtDoctel = New System.Windows.Forms.TextBox()
        Me.LbDoctel = New System.Windows.Forms.Label()
        Me.TxtDocaddr2 = New System.Windows.Forms.TextBox()
        Me.TxtDocaddr1 = New System.Windows.Forms.TextBox()
        Me.LbDocaddr1 = New System.Windows.Forms.Label()
        Me.TxtDocname = New System.Windows.Forms.TextBox()
        Me.LbDocname = New System.Windows.Forms.Label()
        Me.TxtDoctitle = New System.Windows.Forms.TextBox()
        Me.LbDoctitle = New System.Windows.Forms.Label()
        Me.TxtDoccode = New System.Windows.Forms.TextBox()
        Me.LbArcode = New System.Windows.Forms.Label()
        Me.TxtRefdoc = New System.Windows.Forms.TextBox()
        Me.LbRefdoc = New System.Windows.Forms.Label()
        Me.TxtDocno = New System.Windows.Forms.TextBox()
        Me.LbDocno = New System.Windows.Forms.Label()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.BtnRundoc = New System.Windows.Forms.Button()
        Me.LbDays = New System.Windows.Forms.Label()
        Me.TxtDays = New DevExpress.XtraEditors.DateEdit()
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtTotalall.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalreducemoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalreducepercent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalamount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotaltax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotaltrade.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDateline.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDateline.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTimes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTaxrate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpAcccode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpReduce, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'BtnAddbook
        '
        Me.BtnAddbook.Image = CType(resources.GetObject("BtnAddbook.Image"), System.Drawing.Image)
        Me.BtnAddbook.Location = New System.Drawing.Point(905, 5)
        Me.BtnAddbook.Name = "BtnAddbook"
        Me.BtnAddbook.Size = New System.Drawing.Size(82, 52)
        Me.BtnAddbook.TabIndex = 342
        Me.BtnAddbook.TabStop = False
        Me.ToolTip.SetToolTip(Me.BtnAddbook, "รหัสบัญชีธนาคาร/เงินสด")
        Me.BtnAddbook.UseVisualStyleBackColor = True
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
        Me.ToolStripDel.Size = New System.Drawing.Size(93, 28)
        Me.ToolStripDel.Text = "ยกเลิก (F3)  "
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
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1004, 545)
        Me.TabControl.TabIndex = 3
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.LbApcode)
        Me.TabPage1.Controls.Add(Me.BtnAddbook)
        Me.TabPage1.Controls.Add(Me.LbcBookacc)
        Me.TabPage1.Controls.Add(Me.LbcBookname)
        Me.TabPage1.Controls.Add(Me.LbcBookdes)
        Me.TabPage1.Controls.Add(Me.LbcBookcode)
        Me.TabPage1.Controls.Add(Me.LbBookacc)
        Me.TabPage1.Controls.Add(Me.LbBookname)
        Me.TabPage1.Controls.Add(Me.LbBookcode)
        Me.TabPage1.Controls.Add(Me.LbBookdes)
        Me.TabPage1.Controls.Add(Me.ComboSaletype)
        Me.TabPage1.Controls.Add(Me.LbSaletype)
        Me.TabPage1.Controls.Add(Me.TxtTotalall)
        Me.TabPage1.Controls.Add(Me.LbTotalall)
        Me.TabPage1.Controls.Add(Me.TxtTotalreducemoney)
        Me.TabPage1.Controls.Add(Me.LbTotalreducemoney)
        Me.TabPage1.Controls.Add(Me.TxtTotalreducepercent)
        Me.TabPage1.Controls.Add(Me.LbTotalreducepercent)
        Me.TabPage1.Controls.Add(Me.TxtTotalamount)
        Me.TabPage1.Controls.Add(Me.LbTotalamount)
        Me.TabPage1.Controls.Add(Me.TxtTotaltax)
        Me.TabPage1.Controls.Add(Me.LbTotaltax)
        Me.TabPage1.Controls.Add(Me.TxtTotaltrade)
        Me.TabPage1.Controls.Add(Me.LbTotaltrade)
        Me.TabPage1.Controls.Add(Me.LbDateline)
        Me.TabPage1.Controls.Add(Me.TxtDateline)
        Me.TabPage1.Controls.Add(Me.BtnArcode)
        Me.TabPage1.Controls.Add(Me.ComboDoctype)
        Me.TabPage1.Controls.Add(Me.LbDoctype)
        Me.TabPage1.Controls.Add(Me.TxtTimes)
        Me.TabPage1.Controls.Add(Me.ComboTaxtype)
        Me.TabPage1.Controls.Add(Me.TxtTaxrate)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Controls.Add(Me.BtnRemoveItem)
        Me.TabPage1.Controls.Add(Me.BtnAddItem)
        Me.TabPage1.Controls.Add(Me.TxtComments)
        Me.TabPage1.Controls.Add(Me.LbComments)
        Me.TabPage1.Controls.Add(Me.LbTaxrate)
        Me.TabPage1.Controls.Add(Me.LbTaxtype)
        Me.TabPage1.Controls.Add(Me.TxtDocemail)
        Me.TabPage1.Controls.Add(Me.LbDocbranchcode)
        Me.TabPage1.Controls.Add(Me.TxtDocidcard)
        Me.TabPage1.Controls.Add(Me.LbDocidcard)
        Me.TabPage1.Controls.Add(Me.TxtDocwebsite)
        Me.TabPage1.Controls.Add(Me.LbDocwebsite)
        Me.TabPage1.Controls.Add(Me.TxtDocbranchcode)
        Me.TabPage1.Controls.Add(Me.LbDocemail)
        Me.TabPage1.Controls.Add(Me.TxtDocfax)
        Me.TabPage1.Controls.Add(Me.LbDocfax)
        Me.TabPage1.Controls.Add(Me.TxtDoctel)
        Me.TabPage1.Controls.Add(Me.LbDoctel)
        Me.TabPage1.Controls.Add(Me.TxtDocaddr2)
        Me.TabPage1.Controls.Add(Me.TxtDocaddr1)
        Me.TabPage1.Controls.Add(Me.LbDocaddr1)
        Me.TabPage1.Controls.Add(Me.TxtDocname)
        Me.TabPage1.Controls.Add(Me.LbDocname)
        Me.TabPage1.Controls.Add(Me.TxtDoctitle)
        Me.TabPage1.Controls.Add(Me.LbDoctitle)
        Me.TabPage1.Controls.Add(Me.TxtDoccode)
        Me.TabPage1.Controls.Add(Me.LbArcode)
        Me.TabPage1.Controls.Add(Me.TxtRefdoc)
        Me.TabPage1.Controls.Add(Me.LbRefdoc)
        Me.TabPage1.Controls.Add(Me.TxtDocno)
        Me.TabPage1.Controls.Add(Me.LbDocno)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.BtnRundoc)
        Me.TabPage1.Controls.Add(Me.LbDays)
        Me.TabPage1.Controls.Add(Me.TxtDays)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 518)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลการจ่ายเงินอื่นๆ"
        '
        'LbApcode
        '
        Me.LbApcode.AutoSize = True
        Me.LbApcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApcode.Location = New System.Drawing.Point(309, 37)
        Me.LbApcode.Name = "LbApcode"
        Me.LbApcode.Size = New System.Drawing.Size(71, 13)
        Me.LbApcode.TabIndex = 343
        Me.LbApcode.Text = "รหัสผู้จำหน่าย"
        '
        'LbcBookacc
        '
        Me.LbcBookacc.AutoSize = True
        Me.LbcBookacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbcBookacc.Location = New System.Drawing.Point(799, 141)
        Me.LbcBookacc.Name = "LbcBookacc"
        Me.LbcBookacc.Size = New System.Drawing.Size(47, 13)
        Me.LbcBookacc.TabIndex = 336
        Me.LbcBookacc.Text = "เลขบัญชี"
        '
        'LbcBookname
        '
        Me.LbcBookname.AutoSize = True
        Me.LbcBookname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbcBookname.Location = New System.Drawing.Point(799, 117)
        Me.LbcBookname.Name = "LbcBookname"
        Me.LbcBookname.Size = New System.Drawing.Size(43, 13)
        Me.LbcBookname.TabIndex = 335
        Me.LbcBookname.Text = "ชื่อบัญชี"
        '
        'LbcBookdes
        '
        Me.LbcBookdes.AutoSize = True
        Me.LbcBookdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbcBookdes.Location = New System.Drawing.Point(799, 92)
        Me.LbcBookdes.Name = "LbcBookdes"
        Me.LbcBookdes.Size = New System.Drawing.Size(61, 13)
        Me.LbcBookdes.TabIndex = 334
        Me.LbcBookdes.Text = "รายละเอียด"
        '
        'LbcBookcode
        '
        Me.LbcBookcode.AutoSize = True
        Me.LbcBookcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbcBookcode.Location = New System.Drawing.Point(799, 69)
        Me.LbcBookcode.Name = "LbcBookcode"
        Me.LbcBookcode.Size = New System.Drawing.Size(46, 13)
        Me.LbcBookcode.TabIndex = 333
        Me.LbcBookcode.Text = "รหัสสมุด"
        '
        'LbBookacc
        '
        Me.LbBookacc.AutoSize = True
        Me.LbBookacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBookacc.ForeColor = System.Drawing.Color.DarkRed
        Me.LbBookacc.Location = New System.Drawing.Point(875, 141)
        Me.LbBookacc.Name = "LbBookacc"
        Me.LbBookacc.Size = New System.Drawing.Size(77, 13)
        Me.LbBookacc.TabIndex = 332
        Me.LbBookacc.Text = "XXXXXXXXXX"
        '
        'LbBookname
        '
        Me.LbBookname.AutoSize = True
        Me.LbBookname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBookname.ForeColor = System.Drawing.Color.DarkRed
        Me.LbBookname.Location = New System.Drawing.Point(875, 117)
        Me.LbBookname.Name = "LbBookname"
        Me.LbBookname.Size = New System.Drawing.Size(77, 13)
        Me.LbBookname.TabIndex = 331
        Me.LbBookname.Text = "XXXXXXXXXX"
        '
        'LbBookcode
        '
        Me.LbBookcode.AutoSize = True
        Me.LbBookcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBookcode.ForeColor = System.Drawing.Color.DarkRed
        Me.LbBookcode.Location = New System.Drawing.Point(875, 68)
        Me.LbBookcode.Name = "LbBookcode"
        Me.LbBookcode.Size = New System.Drawing.Size(77, 13)
        Me.LbBookcode.TabIndex = 330
        Me.LbBookcode.Text = "XXXXXXXXXX"
        '
        'LbBookdes
        '
        Me.LbBookdes.AutoSize = True
        Me.LbBookdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBookdes.ForeColor = System.Drawing.Color.DarkRed
        Me.LbBookdes.Location = New System.Drawing.Point(875, 92)
        Me.LbBookdes.Name = "LbBookdes"
        Me.LbBookdes.Size = New System.Drawing.Size(77, 13)
        Me.LbBookdes.TabIndex = 329
        Me.LbBookdes.Text = "XXXXXXXXXX"
        '
        'ComboSaletype
        '
        Me.ComboSaletype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSaletype.FormattingEnabled = True
        Me.ComboSaletype.Items.AddRange(New Object() {"1 = สด", "2 = เชื่อ"})
        Me.ComboSaletype.Location = New System.Drawing.Point(95, 164)
        Me.ComboSaletype.Name = "ComboSaletype"
        Me.ComboSaletype.Size = New System.Drawing.Size(208, 21)
        Me.ComboSaletype.TabIndex = 279
        '
        'LbSaletype
        '
        Me.LbSaletype.AutoSize = True
        Me.LbSaletype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSaletype.Location = New System.Drawing.Point(11, 167)
        Me.LbSaletype.Name = "LbSaletype"
        Me.LbSaletype.Size = New System.Drawing.Size(70, 13)
        Me.LbSaletype.TabIndex = 280
        Me.LbSaletype.Text = "ชนิดการชำระ"
        '
        'TxtTotalall
        '
        Me.TxtTotalall.Location = New System.Drawing.Point(802, 492)
        Me.TxtTotalall.Name = "TxtTotalall"
        Me.TxtTotalall.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalall.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalall.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalall.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalall.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalall.Properties.Mask.EditMask = "n2"
        Me.TxtTotalall.Size = New System.Drawing.Size(188, 20)
        Me.TxtTotalall.TabIndex = 271
        '
        'LbTotalall
        '
        Me.LbTotalall.AutoSize = True
        Me.LbTotalall.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalall.Location = New System.Drawing.Point(727, 493)
        Me.LbTotalall.Name = "LbTotalall"
        Me.LbTotalall.Size = New System.Drawing.Size(52, 13)
        Me.LbTotalall.TabIndex = 278
        Me.LbTotalall.Text = "รวมทั้งสิ้น"
        '
        'TxtTotalreducemoney
        '
        Me.TxtTotalreducemoney.Location = New System.Drawing.Point(525, 492)
        Me.TxtTotalreducemoney.Name = "TxtTotalreducemoney"
        Me.TxtTotalreducemoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalreducemoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalreducemoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalreducemoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalreducemoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalreducemoney.Properties.Mask.EditMask = "n2"
        Me.TxtTotalreducemoney.Size = New System.Drawing.Size(177, 20)
        Me.TxtTotalreducemoney.TabIndex = 270
        '
        'LbTotalreducemoney
        '
        Me.LbTotalreducemoney.AutoSize = True
        Me.LbTotalreducemoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalreducemoney.Location = New System.Drawing.Point(426, 495)
        Me.LbTotalreducemoney.Name = "LbTotalreducemoney"
        Me.LbTotalreducemoney.Size = New System.Drawing.Size(78, 13)
        Me.LbTotalreducemoney.TabIndex = 277
        Me.LbTotalreducemoney.Text = "ส่วนลดเป็นเงิน"
        '
        'TxtTotalreducepercent
        '
        Me.TxtTotalreducepercent.Location = New System.Drawing.Point(208, 492)
        Me.TxtTotalreducepercent.Name = "TxtTotalreducepercent"
        Me.TxtTotalreducepercent.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalreducepercent.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalreducepercent.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalreducepercent.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalreducepercent.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalreducepercent.Properties.Mask.EditMask = "n2"
        Me.TxtTotalreducepercent.Size = New System.Drawing.Size(183, 20)
        Me.TxtTotalreducepercent.TabIndex = 269
        '
        'LbTotalreducepercent
        '
        Me.LbTotalreducepercent.AutoSize = True
        Me.LbTotalreducepercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalreducepercent.Location = New System.Drawing.Point(106, 495)
        Me.LbTotalreducepercent.Name = "LbTotalreducepercent"
        Me.LbTotalreducepercent.Size = New System.Drawing.Size(51, 13)
        Me.LbTotalreducepercent.TabIndex = 276
        Me.LbTotalreducepercent.Text = "ส่วนลด %"
        '
        'TxtTotalamount
        '
        Me.TxtTotalamount.Location = New System.Drawing.Point(802, 466)
        Me.TxtTotalamount.Name = "TxtTotalamount"
        Me.TxtTotalamount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalamount.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalamount.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalamount.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalamount.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalamount.Properties.Mask.EditMask = "n2"
        Me.TxtTotalamount.Size = New System.Drawing.Size(188, 20)
        Me.TxtTotalamount.TabIndex = 267
        '
        'LbTotalamount
        '
        Me.LbTotalamount.AutoSize = True
        Me.LbTotalamount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalamount.Location = New System.Drawing.Point(727, 469)
        Me.LbTotalamount.Name = "LbTotalamount"
        Me.LbTotalamount.Size = New System.Drawing.Size(44, 13)
        Me.LbTotalamount.TabIndex = 275
        Me.LbTotalamount.Text = "รวมเงิน"
        '
        'TxtTotaltax
        '
        Me.TxtTotaltax.Location = New System.Drawing.Point(525, 466)
        Me.TxtTotaltax.Name = "TxtTotaltax"
        Me.TxtTotaltax.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotaltax.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotaltax.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaltax.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotaltax.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaltax.Size = New System.Drawing.Size(177, 20)
        Me.TxtTotaltax.TabIndex = 266
        '
        'LbTotaltax
        '
        Me.LbTotaltax.AutoSize = True
        Me.LbTotaltax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotaltax.Location = New System.Drawing.Point(426, 469)
        Me.LbTotaltax.Name = "LbTotaltax"
        Me.LbTotaltax.Size = New System.Drawing.Size(27, 13)
        Me.LbTotaltax.TabIndex = 273
        Me.LbTotaltax.Text = "ภาษี"
        '
        'TxtTotaltrade
        '
        Me.TxtTotaltrade.Location = New System.Drawing.Point(208, 466)
        Me.TxtTotaltrade.Name = "TxtTotaltrade"
        Me.TxtTotaltrade.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotaltrade.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotaltrade.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaltrade.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotaltrade.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaltrade.Properties.Mask.EditMask = "n2"
        Me.TxtTotaltrade.Size = New System.Drawing.Size(183, 20)
        Me.TxtTotaltrade.TabIndex = 265
        '
        'LbTotaltrade
        '
        Me.LbTotaltrade.AutoSize = True
        Me.LbTotaltrade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotaltrade.Location = New System.Drawing.Point(106, 469)
        Me.LbTotaltrade.Name = "LbTotaltrade"
        Me.LbTotaltrade.Size = New System.Drawing.Size(58, 13)
        Me.LbTotaltrade.TabIndex = 272
        Me.LbTotaltrade.Text = "มูลค่าสินค้า"
        '
        'LbDateline
        '
        Me.LbDateline.AutoSize = True
        Me.LbDateline.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDateline.Location = New System.Drawing.Point(309, 167)
        Me.LbDateline.Name = "LbDateline"
        Me.LbDateline.Size = New System.Drawing.Size(82, 13)
        Me.LbDateline.TabIndex = 210
        Me.LbDateline.Text = "วันที่ครบกำหนด"
        '
        'TxtDateline
        '
        Me.TxtDateline.EditValue = Nothing
        Me.TxtDateline.Location = New System.Drawing.Point(398, 164)
        Me.TxtDateline.Name = "TxtDateline"
        Me.TxtDateline.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtDateline.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDateline.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.TxtDateline.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDateline.Size = New System.Drawing.Size(147, 20)
        Me.TxtDateline.TabIndex = 209
        '
        'BtnArcode
        '
        Me.BtnArcode.Image = CType(resources.GetObject("BtnArcode.Image"), System.Drawing.Image)
        Me.BtnArcode.Location = New System.Drawing.Point(525, 32)
        Me.BtnArcode.Name = "BtnArcode"
        Me.BtnArcode.Size = New System.Drawing.Size(27, 23)
        Me.BtnArcode.TabIndex = 206
        Me.BtnArcode.TabStop = False
        Me.BtnArcode.UseVisualStyleBackColor = True
        '
        'ComboDoctype
        '
        Me.ComboDoctype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDoctype.FormattingEnabled = True
        Me.ComboDoctype.Items.AddRange(New Object() {"1 = รหัสผู้จำหน่าย", "2 = รหัสลูกค้า"})
        Me.ComboDoctype.Location = New System.Drawing.Point(95, 33)
        Me.ComboDoctype.Name = "ComboDoctype"
        Me.ComboDoctype.Size = New System.Drawing.Size(208, 21)
        Me.ComboDoctype.TabIndex = 202
        '
        'LbDoctype
        '
        Me.LbDoctype.AutoSize = True
        Me.LbDoctype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDoctype.Location = New System.Drawing.Point(11, 37)
        Me.LbDoctype.Name = "LbDoctype"
        Me.LbDoctype.Size = New System.Drawing.Size(67, 13)
        Me.LbDoctype.TabIndex = 203
        Me.LbDoctype.Text = "ชนิดผู้รับเงิน"
        '
        'TxtTimes
        '
        Me.TxtTimes.EditValue = New Date(2013, 6, 19, 0, 0, 0, 0)
        Me.TxtTimes.Location = New System.Drawing.Point(525, 7)
        Me.TxtTimes.Name = "TxtTimes"
        Me.TxtTimes.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtTimes.Size = New System.Drawing.Size(75, 20)
        Me.TxtTimes.TabIndex = 2
        '
        'ComboTaxtype
        '
        Me.ComboTaxtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTaxtype.FormattingEnabled = True
        Me.ComboTaxtype.Items.AddRange(New Object() {"1 = สินค้ารวมภาษี", "2 = สินค้าแยกภาษี", "3 = ไม่คิดภาษี"})
        Me.ComboTaxtype.Location = New System.Drawing.Point(606, 164)
        Me.ComboTaxtype.Name = "ComboTaxtype"
        Me.ComboTaxtype.Size = New System.Drawing.Size(187, 21)
        Me.ComboTaxtype.TabIndex = 17
        '
        'TxtTaxrate
        '
        Me.TxtTaxrate.Location = New System.Drawing.Point(878, 164)
        Me.TxtTaxrate.Name = "TxtTaxrate"
        Me.TxtTaxrate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTaxrate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.TxtTaxrate.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTaxrate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTaxrate.Properties.EditFormat.FormatString = "n2"
        Me.TxtTaxrate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTaxrate.Size = New System.Drawing.Size(109, 20)
        Me.TxtTaxrate.TabIndex = 18
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(6, 217)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpAcccode, Me.RpAmount, Me.RpPrice, Me.RpReduce})
        Me.GridControl.Size = New System.Drawing.Size(984, 243)
        Me.GridControl.TabIndex = 201
        Me.GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView})
        '
        'GridView
        '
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Item, Me.Docno, Me.Acccode, Me.Accdes, Me.Acctype, Me.Paytype, Me.Taxcalc, Me.Quan, Me.Usecount, Me.Price, Me.Sumprice, Me.Reduceitempercent, Me.Reduceitemmoney, Me.Priceamount, Me.Moneytrade, Me.Moneytax, Me.Amount})
        Me.GridView.GridControl = Me.GridControl
        Me.GridView.Name = "GridView"
        Me.GridView.OptionsBehavior.AutoPopulateColumns = False
        Me.GridView.OptionsCustomization.AllowColumnMoving = False
        Me.GridView.OptionsCustomization.AllowGroup = False
        Me.GridView.OptionsNavigation.AutoFocusNewRow = True
        Me.GridView.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView.OptionsView.EnableAppearanceOddRow = True
        Me.GridView.OptionsView.ShowGroupPanel = False
        Me.GridView.OptionsView.ShowIndicator = False
        Me.GridView.PaintStyleName = "Office2003"
        '
        'Item
        '
        Me.Item.Caption = "No."
        Me.Item.FieldName = "Item"
        Me.Item.Name = "Item"
        Me.Item.OptionsColumn.AllowEdit = False
        Me.Item.OptionsColumn.AllowFocus = False
        Me.Item.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Item.OptionsFilter.AllowAutoFilter = False
        Me.Item.OptionsFilter.AllowFilter = False
        '
        'Docno
        '
        Me.Docno.Caption = "เลขที่เอกสาร"
        Me.Docno.FieldName = "Docno"
        Me.Docno.Name = "Docno"
        Me.Docno.OptionsColumn.AllowEdit = False
        Me.Docno.OptionsColumn.AllowFocus = False
        Me.Docno.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Docno.OptionsFilter.AllowAutoFilter = False
        Me.Docno.OptionsFilter.AllowFilter = False
        '
        'Acccode
        '
        Me.Acccode.Caption = "รหัสบัญชี "
        Me.Acccode.ColumnEdit = Me.RpAcccode
        Me.Acccode.FieldName = "Acccode"
        Me.Acccode.Name = "Acccode"
        Me.Acccode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Acccode.OptionsFilter.AllowAutoFilter = False
        Me.Acccode.OptionsFilter.AllowFilter = False
        Me.Acccode.Visible = True
        Me.Acccode.VisibleIndex = 0
        Me.Acccode.Width = 101
        '
        'RpAcccode
        '
        Me.RpAcccode.AutoHeight = False
        Me.RpAcccode.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpAcccode.Name = "RpAcccode"
        '
        'Accdes
        '
        Me.Accdes.Caption = "รายละเอียด"
        Me.Accdes.FieldName = "Accdes"
        Me.Accdes.Name = "Accdes"
        Me.Accdes.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Accdes.OptionsFilter.AllowAutoFilter = False
        Me.Accdes.OptionsFilter.AllowFilter = False
        Me.Accdes.Visible = True
        Me.Accdes.VisibleIndex = 1
        Me.Accdes.Width = 310
        '
        'Acctype
        '
        Me.Acctype.Caption = "ประเภทบัญชี"
        Me.Acctype.FieldName = "Acctype"
        Me.Acctype.Name = "Acctype"
        Me.Acctype.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Acctype.Width = 106
        '
        'Paytype
        '
        Me.Paytype.Caption = "ชนิดบัญชี"
        Me.Paytype.FieldName = "Paytype"
        Me.Paytype.Name = "Paytype"
        Me.Paytype.OptionsColumn.AllowEdit = False
        Me.Paytype.OptionsColumn.AllowFocus = False
        Me.Paytype.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Paytype.OptionsFilter.AllowAutoFilter = False
        Me.Paytype.OptionsFilter.AllowFilter = False
        Me.Paytype.Width = 99
        '
        'Taxcalc
        '
        Me.Taxcalc.Caption = "ภาษีมูลค่าเพิ่ม"
        Me.Taxcalc.FieldName = "Taxcalc"
        Me.Taxcalc.Name = "Taxcalc"
        Me.Taxcalc.Width = 78
        '
        'Quan
        '
        Me.Quan.Caption = "จำนวน"
        Me.Quan.DisplayFormat.FormatString = "n2"
        Me.Quan.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Quan.FieldName = "Quan"
        Me.Quan.Name = "Quan"
        Me.Quan.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Quan.OptionsFilter.AllowAutoFilter = False
        Me.Quan.OptionsFilter.AllowFilter = False
        Me.Quan.Visible = True
        Me.Quan.VisibleIndex = 2
        Me.Quan.Width = 72
        '
        'Usecount
        '
        Me.Usecount.Caption = "หน่วยนับ"
        Me.Usecount.FieldName = "Usecount"
        Me.Usecount.Name = "Usecount"
        Me.Usecount.OptionsColumn.AllowEdit = False
        Me.Usecount.OptionsColumn.AllowFocus = False
        Me.Usecount.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Usecount.OptionsFilter.AllowAutoFilter = False
        Me.Usecount.OptionsFilter.AllowFilter = False
        Me.Usecount.Visible = True
        Me.Usecount.VisibleIndex = 3
        Me.Usecount.Width = 60
        '
        'Price
        '
        Me.Price.Caption = "ราคา/@"
        Me.Price.ColumnEdit = Me.RpPrice
        Me.Price.DisplayFormat.FormatString = "n2"
        Me.Price.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Price.FieldName = "Price"
        Me.Price.Name = "Price"
        Me.Price.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Price.OptionsFilter.AllowAutoFilter = False
        Me.Price.OptionsFilter.AllowFilter = False
        Me.Price.Visible = True
        Me.Price.VisibleIndex = 4
        Me.Price.Width = 63
        '
        'RpPrice
        '
        Me.RpPrice.AutoHeight = False
        Me.RpPrice.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpPrice.Name = "RpPrice"
        '
        'Sumprice
        '
        Me.Sumprice.Caption = "รวม"
        Me.Sumprice.FieldName = "Sumprice"
        Me.Sumprice.Name = "Sumprice"
        '
        'Reduceitempercent
        '
        Me.Reduceitempercent.Caption = "ส่วนลด %"
        Me.Reduceitempercent.FieldName = "Reduceitempercent"
        Me.Reduceitempercent.Name = "Reduceitempercent"
        '
        'Reduceitemmoney
        '
        Me.Reduceitemmoney.Caption = "ส่วนลด"
        Me.Reduceitemmoney.ColumnEdit = Me.RpReduce
        Me.Reduceitemmoney.DisplayFormat.FormatString = "n2"
        Me.Reduceitemmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Reduceitemmoney.FieldName = "Reduceitemmoney"
        Me.Reduceitemmoney.Name = "Reduceitemmoney"
        Me.Reduceitemmoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Reduceitemmoney.Visible = True
        Me.Reduceitemmoney.VisibleIndex = 5
        Me.Reduceitemmoney.Width = 72
        '
        'RpReduce
        '
        Me.RpReduce.AutoHeight = False
        Me.RpReduce.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpReduce.Name = "RpReduce"
        '
        'Priceamount
        '
        Me.Priceamount.Caption = "ราคารวมเงิน"
        Me.Priceamount.FieldName = "Priceamount"
        Me.Priceamount.Name = "Priceamount"
        '
        'Moneytrade
        '
        Me.Moneytrade.Caption = "มูลค่าสินค้า"
        Me.Moneytrade.DisplayFormat.FormatString = "n2"
        Me.Moneytrade.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Moneytrade.FieldName = "Moneytrade"
        Me.Moneytrade.Name = "Moneytrade"
        Me.Moneytrade.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Moneytrade.OptionsFilter.AllowAutoFilter = False
        Me.Moneytrade.OptionsFilter.AllowFilter = False
        Me.Moneytrade.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Moneytrade.Visible = True
        Me.Moneytrade.VisibleIndex = 6
        Me.Moneytrade.Width = 70
        '
        'Moneytax
        '
        Me.Moneytax.Caption = "ภาษี"
        Me.Moneytax.DisplayFormat.FormatString = "n2"
        Me.Moneytax.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Moneytax.FieldName = "Moneytax"
        Me.Moneytax.Name = "Moneytax"
        Me.Moneytax.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Moneytax.OptionsFilter.AllowAutoFilter = False
        Me.Moneytax.OptionsFilter.AllowFilter = False
        Me.Moneytax.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Moneytax.Visible = True
        Me.Moneytax.VisibleIndex = 7
        Me.Moneytax.Width = 64
        '
        'Amount
        '
        Me.Amount.Caption = "รวมเงิน"
        Me.Amount.ColumnEdit = Me.RpAmount
        Me.Amount.DisplayFormat.FormatString = "n2"
        Me.Amount.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Amount.FieldName = "Amount"
        Me.Amount.Name = "Amount"
        Me.Amount.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Amount.OptionsFilter.AllowAutoFilter = False
        Me.Amount.OptionsFilter.AllowFilter = False
        Me.Amount.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum)})
        Me.Amount.Visible = True
        Me.Amount.VisibleIndex = 8
        Me.Amount.Width = 71
        '
        'RpAmount
        '
        Me.RpAmount.AutoHeight = False
        Me.RpAmount.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpAmount.Name = "RpAmount"
        '
        'BtnRemoveItem
        '
        Me.BtnRemoveItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRemoveItem.ForeColor = System.Drawing.Color.Red
        Me.BtnRemoveItem.Location = New System.Drawing.Point(37, 466)
        Me.BtnRemoveItem.Name = "BtnRemoveItem"
        Me.BtnRemoveItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnRemoveItem.TabIndex = 200
        Me.BtnRemoveItem.TabStop = False
        Me.BtnRemoveItem.Text = "-"
        Me.BtnRemoveItem.UseVisualStyleBackColor = True
        '
        'BtnAddItem
        '
        Me.BtnAddItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAddItem.ForeColor = System.Drawing.Color.Blue
        Me.BtnAddItem.Location = New System.Drawing.Point(4, 466)
        Me.BtnAddItem.Name = "BtnAddItem"
        Me.BtnAddItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnAddItem.TabIndex = 199
        Me.BtnAddItem.TabStop = False
        Me.BtnAddItem.Text = "+"
        Me.BtnAddItem.UseVisualStyleBackColor = True
        '
        'TxtComments
        '
        Me.TxtComments.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtComments.Location = New System.Drawing.Point(95, 191)
        Me.TxtComments.MaxLength = 30
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(893, 20)
        Me.TxtComments.TabIndex = 20
        '
        'LbComments
        '
        Me.LbComments.AutoSize = True
        Me.LbComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbComments.Location = New System.Drawing.Point(10, 194)
        Me.LbComments.Name = "LbComments"
        Me.LbComments.Size = New System.Drawing.Size(52, 13)
        Me.LbComments.TabIndex = 191
        Me.LbComments.Text = "หมายเหตุ"
        '
        'LbTaxrate
        '
        Me.LbTaxrate.AutoSize = True
        Me.LbTaxrate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTaxrate.Location = New System.Drawing.Point(799, 167)
        Me.LbTaxrate.Name = "LbTaxrate"
        Me.LbTaxrate.Size = New System.Drawing.Size(51, 13)
        Me.LbTaxrate.TabIndex = 183
        Me.LbTaxrate.Text = "อัตราภาษี"
        '
        'LbTaxtype
        '
        Me.LbTaxtype.AutoSize = True
        Me.LbTaxtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTaxtype.Location = New System.Drawing.Point(551, 167)
        Me.LbTaxtype.Name = "LbTaxtype"
        Me.LbTaxtype.Size = New System.Drawing.Size(49, 13)
        Me.LbTaxtype.TabIndex = 181
        Me.LbTaxtype.Text = "ชนิดภาษี"
        '
        'TxtDocemail
        '
        Me.TxtDocemail.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocemail.Location = New System.Drawing.Point(606, 112)
        Me.TxtDocemail.MaxLength = 200
        Me.TxtDocemail.Name = "TxtDocemail"
        Me.TxtDocemail.Size = New System.Drawing.Size(187, 20)
        Me.TxtDocemail.TabIndex = 16
        '
        'LbDocbranchcode
        '
        Me.LbDocbranchcode.AutoSize = True
        Me.LbDocbranchcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocbranchcode.Location = New System.Drawing.Point(309, 141)
        Me.LbDocbranchcode.Name = "LbDocbranchcode"
        Me.LbDocbranchcode.Size = New System.Drawing.Size(48, 13)
        Me.LbDocbranchcode.TabIndex = 179
        Me.LbDocbranchcode.Text = "รหัสสาขา"
        Me.LbDocbranchcode.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtDocidcard
        '
        Me.TxtDocidcard.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocidcard.Location = New System.Drawing.Point(95, 138)
        Me.TxtDocidcard.MaxLength = 50
        Me.TxtDocidcard.Name = "TxtDocidcard"
        Me.TxtDocidcard.Size = New System.Drawing.Size(208, 20)
        Me.TxtDocidcard.TabIndex = 13
        '
        'LbDocidcard
        '
        Me.LbDocidcard.AutoSize = True
        Me.LbDocidcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocidcard.Location = New System.Drawing.Point(10, 141)
        Me.LbDocidcard.Name = "LbDocidcard"
        Me.LbDocidcard.Size = New System.Drawing.Size(66, 13)
        Me.LbDocidcard.TabIndex = 177
        Me.LbDocidcard.Text = "เลขประจำตัว"
        Me.LbDocidcard.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtDocwebsite
        '
        Me.TxtDocwebsite.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocwebsite.Location = New System.Drawing.Point(606, 138)
        Me.TxtDocwebsite.MaxLength = 200
        Me.TxtDocwebsite.Name = "TxtDocwebsite"
        Me.TxtDocwebsite.Size = New System.Drawing.Size(187, 20)
        Me.TxtDocwebsite.TabIndex = 19
        '
        'LbDocwebsite
        '
        Me.LbDocwebsite.AutoSize = True
        Me.LbDocwebsite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocwebsite.Location = New System.Drawing.Point(551, 141)
        Me.LbDocwebsite.Name = "LbDocwebsite"
        Me.LbDocwebsite.Size = New System.Drawing.Size(46, 13)
        Me.LbDocwebsite.TabIndex = 175
        Me.LbDocwebsite.Text = "Website"
        Me.LbDocwebsite.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtDocbranchcode
        '
        Me.TxtDocbranchcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocbranchcode.Location = New System.Drawing.Point(398, 138)
        Me.TxtDocbranchcode.MaxLength = 30
        Me.TxtDocbranchcode.Name = "TxtDocbranchcode"
        Me.TxtDocbranchcode.Size = New System.Drawing.Size(147, 20)
        Me.TxtDocbranchcode.TabIndex = 14
        '
        'LbDocemail
        '
        Me.LbDocemail.AutoSize = True
        Me.LbDocemail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocemail.Location = New System.Drawing.Point(551, 115)
        Me.LbDocemail.Name = "LbDocemail"
        Me.LbDocemail.Size = New System.Drawing.Size(35, 13)
        Me.LbDocemail.TabIndex = 173
        Me.LbDocemail.Text = "E-mail"
        Me.LbDocemail.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtDocfax
        '
        Me.TxtDocfax.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocfax.Location = New System.Drawing.Point(398, 112)
        Me.TxtDocfax.MaxLength = 200
        Me.TxtDocfax.Name = "TxtDocfax"
        Me.TxtDocfax.Size = New System.Drawing.Size(147, 20)
        Me.TxtDocfax.TabIndex = 15
        '
        'LbDocfax
        '
        Me.LbDocfax.AutoSize = True
        Me.LbDocfax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocfax.Location = New System.Drawing.Point(309, 115)
        Me.LbDocfax.Name = "LbDocfax"
        Me.LbDocfax.Size = New System.Drawing.Size(37, 13)
        Me.LbDocfax.TabIndex = 171
        Me.LbDocfax.Text = "แฟกซ์"
        '
        'TxtDoctel
        '
        Me.TxtDoctel.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDoctel.Location = New System.Drawing.Point(95, 112)
        Me.TxtDoctel.MaxLength = 200
        Me.TxtDoctel.Name = "TxtDoctel"
        Me.TxtDoctel.Size = New System.Drawing.Size(208, 20)
        Me.TxtDoctel.TabIndex = 12
        '
        'LbDoctel
        '
        Me.LbDoctel.AutoSize = True
        Me.LbDoctel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDoctel.Location = New System.Drawing.Point(11, 115)
        Me.LbDoctel.Name = "LbDoctel"
        Me.LbDoctel.Size = New System.Drawing.Size(49, 13)
        Me.LbDoctel.TabIndex = 169
        Me.LbDoctel.Text = "เบอร์โทร"
        '
        'TxtDocaddr2
        '
        Me.TxtDocaddr2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocaddr2.Location = New System.Drawing.Point(398, 86)
        Me.TxtDocaddr2.MaxLength = 100
        Me.TxtDocaddr2.Name = "TxtDocaddr2"
        Me.TxtDocaddr2.Size = New System.Drawing.Size(395, 20)
        Me.TxtDocaddr2.TabIndex = 11
        '
        'TxtDocaddr1
        '
        Me.TxtDocaddr1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocaddr1.Location = New System.Drawing.Point(95, 86)
        Me.TxtDocaddr1.MaxLength = 100
        Me.TxtDocaddr1.Name = "TxtDocaddr1"
        Me.TxtDocaddr1.Size = New System.Drawing.Size(296, 20)
        Me.TxtDocaddr1.TabIndex = 10
        '
        'LbDocaddr1
        '
        Me.LbDocaddr1.AutoSize = True
        Me.LbDocaddr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocaddr1.Location = New System.Drawing.Point(11, 89)
        Me.LbDocaddr1.Name = "LbDocaddr1"
        Me.LbDocaddr1.Size = New System.Drawing.Size(27, 13)
        Me.LbDocaddr1.TabIndex = 165
        Me.LbDocaddr1.Text = "ที่อยู่"
        '
        'TxtDocname
        '
        Me.TxtDocname.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocname.Location = New System.Drawing.Point(398, 60)
        Me.TxtDocname.MaxLength = 200
        Me.TxtDocname.Name = "TxtDocname"
        Me.TxtDocname.Size = New System.Drawing.Size(395, 20)
        Me.TxtDocname.TabIndex = 9
        '
        'LbDocname
        '
        Me.LbDocname.AutoSize = True
        Me.LbDocname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocname.Location = New System.Drawing.Point(309, 63)
        Me.LbDocname.Name = "LbDocname"
        Me.LbDocname.Size = New System.Drawing.Size(20, 13)
        Me.LbDocname.TabIndex = 163
        Me.LbDocname.Text = "ชื่อ"
        '
        'TxtDoctitle
        '
        Me.TxtDoctitle.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDoctitle.Location = New System.Drawing.Point(95, 60)
        Me.TxtDoctitle.MaxLength = 30
        Me.TxtDoctitle.Name = "TxtDoctitle"
        Me.TxtDoctitle.Size = New System.Drawing.Size(208, 20)
        Me.TxtDoctitle.TabIndex = 8
        '
        'LbDoctitle
        '
        Me.LbDoctitle.AutoSize = True
        Me.LbDoctitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDoctitle.Location = New System.Drawing.Point(11, 63)
        Me.LbDoctitle.Name = "LbDoctitle"
        Me.LbDoctitle.Size = New System.Drawing.Size(65, 13)
        Me.LbDoctitle.TabIndex = 161
        Me.LbDoctitle.Text = "คำนำหน้าชื่อ"
        '
        'TxtDoccode
        '
        Me.TxtDoccode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDoccode.Location = New System.Drawing.Point(398, 33)
        Me.TxtDoccode.MaxLength = 30
        Me.TxtDoccode.Name = "TxtDoccode"
        Me.TxtDoccode.Size = New System.Drawing.Size(119, 20)
        Me.TxtDoccode.TabIndex = 7
        '
        'LbArcode
        '
        Me.LbArcode.AutoSize = True
        Me.LbArcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcode.Location = New System.Drawing.Point(309, 37)
        Me.LbArcode.Name = "LbArcode"
        Me.LbArcode.Size = New System.Drawing.Size(51, 13)
        Me.LbArcode.TabIndex = 159
        Me.LbArcode.Text = "รหัสลูกค้า"
        '
        'TxtRefdoc
        '
        Me.TxtRefdoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRefdoc.Location = New System.Drawing.Point(634, 34)
        Me.TxtRefdoc.MaxLength = 30
        Me.TxtRefdoc.Name = "TxtRefdoc"
        Me.TxtRefdoc.Size = New System.Drawing.Size(159, 20)
        Me.TxtRefdoc.TabIndex = 3
        '
        'LbRefdoc
        '
        Me.LbRefdoc.AutoSize = True
        Me.LbRefdoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRefdoc.Location = New System.Drawing.Point(558, 37)
        Me.LbRefdoc.Name = "LbRefdoc"
        Me.LbRefdoc.Size = New System.Drawing.Size(70, 13)
        Me.LbRefdoc.TabIndex = 155
        Me.LbRefdoc.Text = "อ้างถึงเอกสาร"
        '
        'TxtDocno
        '
        Me.TxtDocno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocno.Location = New System.Drawing.Point(95, 7)
        Me.TxtDocno.MaxLength = 30
        Me.TxtDocno.Name = "TxtDocno"
        Me.TxtDocno.Size = New System.Drawing.Size(142, 20)
        Me.TxtDocno.TabIndex = 0
        '
        'LbDocno
        '
        Me.LbDocno.AutoSize = True
        Me.LbDocno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocno.Location = New System.Drawing.Point(11, 11)
        Me.LbDocno.Name = "LbDocno"
        Me.LbDocno.Size = New System.Drawing.Size(66, 13)
        Me.LbDocno.TabIndex = 149
        Me.LbDocno.Text = "เลขที่เอกสาร"
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(276, 5)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 148
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'BtnRundoc
        '
        Me.BtnRundoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRundoc.ForeColor = System.Drawing.Color.Blue
        Me.BtnRundoc.Location = New System.Drawing.Point(243, 6)
        Me.BtnRundoc.Name = "BtnRundoc"
        Me.BtnRundoc.Size = New System.Drawing.Size(27, 23)
        Me.BtnRundoc.TabIndex = 147
        Me.BtnRundoc.TabStop = False
        Me.BtnRundoc.Text = "R"
        Me.BtnRundoc.UseVisualStyleBackColor = True
        '
        'LbDays
        '
        Me.LbDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDays.Location = New System.Drawing.Point(309, 11)
        Me.LbDays.Name = "LbDays"
        Me.LbDays.Size = New System.Drawing.Size(46, 13)
        Me.LbDays.TabIndex = 150
        Me.LbDays.Text = "วันที่"
        '
        'TxtDays
        '
        Me.TxtDays.EditValue = Nothing
        Me.TxtDays.Location = New System.Drawing.Point(398, 7)
        Me.TxtDays.Name = "TxtDays"
        Me.TxtDays.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDays.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.TxtDays.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDays.Size = New System.Drawing.Size(119, 20)
        Me.TxtDays.TabIndex = 1
        '
        'Frm_pay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_pay"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกการจ่ายเงินอื่นๆ"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtTotalall.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalreducemoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalreducepercent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalamount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotaltax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotaltrade.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDateline.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDateline.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTimes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTaxrate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpAcccode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpReduce, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
