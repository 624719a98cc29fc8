Partial Class Frm_billingother
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_billingother))
        Me.RpCartype = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RpPrice = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpAmount = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnAddbook = New System.Windows.Forms.Button()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.Itemscar = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Cardocpath = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Cardocref = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Caroccupant = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Carcolor = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Carclass = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Carbrand = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Carregno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Cartype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LbChkstatus = New System.Windows.Forms.Label()
        Me.LbStatus = New System.Windows.Forms.Label()
        Me.LbChkRefdoctype = New System.Windows.Forms.Label()
        Me.LbcBookacc = New System.Windows.Forms.Label()
        Me.LbcBookname = New System.Windows.Forms.Label()
        Me.LbcBookdes = New System.Windows.Forms.Label()
        Me.LbcBookcode = New System.Windows.Forms.Label()
        Me.LbBookacc = New System.Windows.Forms.Label()
        Me.LbBookname = New System.Windows.Forms.Label()
        Me.LbBookcode = New System.Windows.Forms.Label()
        Me.LbBookdes = New System.Windows.Forms.Label()
        Me.LbRemaininsure = New System.Windows.Forms.Label()
        Me.LbInsure = New System.Windows.Forms.Label()
        Me.TxtTaxdoc = New System.Windows.Forms.TextBox()
        Me.BtnRuntaxdoc = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboSaletype = New System.Windows.Forms.ComboBox()
        Me.LbSaletype = New System.Windows.Forms.Label()
        Me.TxtDoccode = New System.Windows.Forms.TextBox()
        Me.LbDoccode = New System.Windows.Forms.Label()
        Me.ComboRefdoctype = New System.Windows.Forms.ComboBox()
        Me.LbRefdoctype = New System.Windows.Forms.Label()
        Me.TxtRefdoctrans = New System.Windows.Forms.TextBox()
        Me.BtnRefdoctrans = New System.Windows.Forms.Button()
        Me.LbRefdoctrans = New System.Windows.Forms.Label()
        Me.BtnAddItem = New System.Windows.Forms.Button()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Items = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Acccode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpAcccode = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Accdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Acctype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Paytype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Taxcalc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Meterbeginno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpMeterbeginnoMoney = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Meterendno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpMeterendnoMoney = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Quan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpQuan = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Usecount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Price = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Sumprice = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Reduceitempercent = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Reduceitemmoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpReduce = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Priceamount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Moneytrade = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCalcEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Moneytax = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCalcEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Amount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpRoomcodeMoney = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RpPaytypeMoney = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TxtDateline = New DevExpress.XtraEditors.DateEdit()
        Me.LbDateline = New System.Windows.Forms.Label()
        Me.LbDocbranchcode = New System.Windows.Forms.Label()
        Me.TxtDocbranchcode = New System.Windows.Forms.TextBox()
        Me.TxtDocidcard = New System.Windows.Forms.TextBox()
        Me.TxtDoctitle = New System.Windows.Forms.TextBox()
        Me.TxtDocname = New System.Windows.Forms.TextBox()
        Me.TxtArcarddoc = New System.Windows.Forms.TextBox()
        Me.TxtDocemail = New System.Windows.Forms.TextBox()
        Me.TxtDocfax = New System.Windows.Forms.TextBox()
        Me.TxtDoctel = New System.Windows.Forms.TextBox()
        Me.TxtDocaddr2 = New System.Windows.Forms.TextBox()
        Me.TxtDocaddr1 = New System.Windows.Forms.TextBox()
        Me.TxtRoomcode = New System.Windows.Forms.TextBox()
        Me.TxtComments = New System.Windows.Forms.TextBox()
        Me.TxtDocno = New System.Windows.Forms.TextBox()
        Me.LbDocidcard = New System.Windows.Forms.Label()
        Me.TxtTotaldepositmoney = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotaldepositmoney = New System.Windows.Forms.Label()
        Me.TxtTotalreserve = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotalreserve = New System.Windows.Forms.Label()
        Me.TxtYear = New System.Windows.Forms.MaskedTextBox()
        Me.LbYear = New System.Windows.Forms.Label()
        Me.ComboMonth = New System.Windows.Forms.ComboBox()
        Me.LbMonth = New System.Windows.Forms.Label()
        Me.TxtTotalall = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotalall = New System.Windows.Forms.Label()
        Me.TxtTotalreducemoney = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotalreducemoney = New System.Windows.Forms.Label()
        Me.TxtTotalreducepercent = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotalreducepercent = New System.Windows.Forms.Label()
        Me.TxtTotalamount = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotalamount = New System.Windows.Forms.Label()
        Me.TxtTotalinsure = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotalinsure = New System.Windows.Forms.Label()
        Me.TxtTotaltax = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotaltax = New System.Windows.Forms.Label()
        Me.TxtTotaltrade = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotaltrade = New System.Windows.Forms.Label()
        Me.TxtTimes = New DevExpress.XtraEditors.TimeEdit()
        Me.TxtTaxrate = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTaxrate = New System.Windows.Forms.Label()
        Me.LbDoctitle = New System.Windows.Forms.Label()
        Me.LbDocname = New System.Windows.Forms.Label()
        Me.LbRefdoc = New System.Windows.Forms.Label()
        Me.TxtDays = New DevExpress.XtraEditors.DateEdit()
        Me.LbDocemail = New System.Windows.Forms.Label()
        Me.LbDocfax = New System.Windows.Forms.Label()
        Me.LbDoctel = New System.Windows.Forms.Label()
        Me.LbDocaddr = New System.Windows.Forms.Label()
        Me.LbDays = New System.Windows.Forms.Label()
        Me.LbRoomcode = New System.Windows.Forms.Label()
        Me.BtnRemoveItem = New System.Windows.Forms.Button()
        Me.ComboTaxtype = New System.Windows.Forms.ComboBox()
        Me.LbTaxtype = New System.Windows.Forms.Label()
        Me.BtnRundoc = New System.Windows.Forms.Button()
        Me.LbComments = New System.Windows.Forms.Label()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.LbDocno = New System.Windows.Forms.Label()
        Me.TabControl = New System.Windows.Forms.TabControl()
        CType(Me.RpCartype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpAcccode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpMeterbeginnoMoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpMeterendnoMoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpQuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpReduce, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpRoomcodeMoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpPaytypeMoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDateline.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDateline.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotaldepositmoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalreserve.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalall.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalreducemoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalreducepercent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalamount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalinsure.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotaltax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotaltrade.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTimes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTaxrate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'RpCartype
        '
        Me.RpCartype.AutoHeight = False
        Me.RpCartype.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpCartype.Items.AddRange(New Object() {"1 = รถยนต์", "2 = รถจักรยานยนต์", "3 = อื่นๆ"})
        Me.RpCartype.Name = "RpCartype"
        Me.RpCartype.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'RpPrice
        '
        Me.RpPrice.AutoHeight = False
        Me.RpPrice.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpPrice.DisplayFormat.FormatString = "n2"
        Me.RpPrice.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpPrice.EditFormat.FormatString = "n2"
        Me.RpPrice.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpPrice.LookAndFeel.UseWindowsXPTheme = True
        Me.RpPrice.Mask.EditMask = "n2"
        Me.RpPrice.Name = "RpPrice"
        '
        'RpAmount
        '
        Me.RpAmount.AutoHeight = False
        Me.RpAmount.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpAmount.DisplayFormat.FormatString = "n2"
        Me.RpAmount.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpAmount.EditFormat.FormatString = "n2"
        Me.RpAmount.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpAmount.Mask.EditMask = "n2"
        Me.RpAmount.Name = "RpAmount"
        '
        'BtnAddbook
        '
        Me.BtnAddbook.Image = CType(resources.GetObject("BtnAddbook.Image"), System.Drawing.Image)
        Me.BtnAddbook.Location = New System.Drawing.Point(906, 6)
        Me.BtnAddbook.Name = "BtnAddbook"
        Me.BtnAddbook.Size = New System.Drawing.Size(82, 52)
        Me.BtnAddbook.TabIndex = 316
        Me.BtnAddbook.TabStop = False
        Me.ToolTip.SetToolTip(Me.BtnAddbook, "รหัสบัญชีธนาคาร/เงินสด")
        Me.BtnAddbook.UseVisualStyleBackColor = True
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
        Me.ToolStripDel.Size = New System.Drawing.Size(93, 28)
        Me.ToolStripDel.Text = "ยกเลิก (F3)  "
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
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'Itemscar
        '
        Me.Itemscar.Caption = "No."
        Me.Itemscar.FieldName = "Items"
        Me.Itemscar.Name = "Itemscar"
        Me.Itemscar.Width = 41
        '
        'Cardocpath
        '
        Me.Cardocpath.Caption = "ที่เก็บแฟ้ม"
        Me.Cardocpath.FieldName = "Cardocpath"
        Me.Cardocpath.Name = "Cardocpath"
        Me.Cardocpath.Width = 112
        '
        'Cardocref
        '
        Me.Cardocref.Caption = "เอกสารอ้างอิง"
        Me.Cardocref.FieldName = "Cardocref"
        Me.Cardocref.Name = "Cardocref"
        Me.Cardocref.Width = 109
        '
        'Caroccupant
        '
        Me.Caroccupant.Caption = "ผู้ครอบครอง"
        Me.Caroccupant.FieldName = "Caroccupant"
        Me.Caroccupant.Name = "Caroccupant"
        Me.Caroccupant.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Caroccupant.OptionsFilter.AllowAutoFilter = False
        Me.Caroccupant.OptionsFilter.AllowFilter = False
        Me.Caroccupant.Width = 135
        '
        'Carcolor
        '
        Me.Carcolor.Caption = "สีรถ"
        Me.Carcolor.FieldName = "Carcolor"
        Me.Carcolor.Name = "Carcolor"
        Me.Carcolor.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Carcolor.OptionsFilter.AllowAutoFilter = False
        Me.Carcolor.OptionsFilter.AllowFilter = False
        Me.Carcolor.Width = 88
        '
        'Carclass
        '
        Me.Carclass.Caption = "รุ่นรถ"
        Me.Carclass.FieldName = "Carclass"
        Me.Carclass.Name = "Carclass"
        Me.Carclass.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Carclass.OptionsFilter.AllowAutoFilter = False
        Me.Carclass.OptionsFilter.AllowFilter = False
        Me.Carclass.Width = 108
        '
        'Carbrand
        '
        Me.Carbrand.Caption = "ยี่ห้อ"
        Me.Carbrand.FieldName = "Carbrand"
        Me.Carbrand.Name = "Carbrand"
        Me.Carbrand.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Carbrand.OptionsFilter.AllowAutoFilter = False
        Me.Carbrand.OptionsFilter.AllowFilter = False
        Me.Carbrand.Width = 102
        '
        'Carregno
        '
        Me.Carregno.Caption = "เลขทะเบียน"
        Me.Carregno.FieldName = "Carregno"
        Me.Carregno.Name = "Carregno"
        Me.Carregno.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Carregno.OptionsFilter.AllowAutoFilter = False
        Me.Carregno.OptionsFilter.AllowFilter = False
        Me.Carregno.Width = 112
        '
        'Cartype
        '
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
        '
        'GridView1
        '
        Me.GridView1.Name = "GridView1"
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.LbChkstatus)
        Me.TabPage1.Controls.Add(Me.LbStatus)
        Me.TabPage1.Controls.Add(Me.LbChkRefdoctype)
        Me.TabPage1.Controls.Add(Me.LbcBookacc)
        Me.TabPage1.Controls.Add(Me.LbcBookname)
        Me.TabPage1.Controls.Add(Me.LbcBookdes)
        Me.TabPage1.Controls.Add(Me.LbcBookcode)
        Me.TabPage1.Controls.Add(Me.LbBookacc)
        Me.TabPage1.Controls.Add(Me.LbBookname)
        Me.TabPage1.Controls.Add(Me.LbBookcode)
        Me.TabPage1.Controls.Add(Me.LbBookdes)
        Me.TabPage1.Controls.Add(Me.BtnAddbook)
        Me.TabPage1.Controls.Add(Me.LbRemaininsure)
        Me.TabPage1.Controls.Add(Me.LbInsure)
        Me.TabPage1.Controls.Add(Me.TxtTaxdoc)
        Me.TabPage1.Controls.Add(Me.BtnRuntaxdoc)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.ComboSaletype)
        Me.TabPage1.Controls.Add(Me.LbSaletype)
        Me.TabPage1.Controls.Add(Me.TxtDoccode)
        Me.TabPage1.Controls.Add(Me.LbDoccode)
        Me.TabPage1.Controls.Add(Me.ComboRefdoctype)
        Me.TabPage1.Controls.Add(Me.LbRefdoctype)
        Me.TabPage1.Controls.Add(Me.TxtRefdoctrans)
        Me.TabPage1.Controls.Add(Me.BtnRefdoctrans)
        Me.TabPage1.Controls.Add(Me.LbRefdoctrans)
        Me.TabPage1.Controls.Add(Me.BtnAddItem)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Controls.Add(Me.TxtDateline)
        Me.TabPage1.Controls.Add(Me.LbDateline)
        Me.TabPage1.Controls.Add(Me.LbDocbranchcode)
        Me.TabPage1.Controls.Add(Me.TxtDocbranchcode)
        Me.TabPage1.Controls.Add(Me.TxtDocidcard)
        Me.TabPage1.Controls.Add(Me.TxtDoctitle)
        Me.TabPage1.Controls.Add(Me.TxtDocname)
        Me.TabPage1.Controls.Add(Me.TxtArcarddoc)
        Me.TabPage1.Controls.Add(Me.TxtDocemail)
        Me.TabPage1.Controls.Add(Me.TxtDocfax)
        Me.TabPage1.Controls.Add(Me.TxtDoctel)
        Me.TabPage1.Controls.Add(Me.TxtDocaddr2)
        Me.TabPage1.Controls.Add(Me.TxtDocaddr1)
        Me.TabPage1.Controls.Add(Me.TxtRoomcode)
        Me.TabPage1.Controls.Add(Me.TxtComments)
        Me.TabPage1.Controls.Add(Me.TxtDocno)
        Me.TabPage1.Controls.Add(Me.LbDocidcard)
        Me.TabPage1.Controls.Add(Me.TxtTotaldepositmoney)
        Me.TabPage1.Controls.Add(Me.LbTotaldepositmoney)
        Me.TabPage1.Controls.Add(Me.TxtTotalreserve)
        Me.TabPage1.Controls.Add(Me.LbTotalreserve)
        Me.TabPage1.Controls.Add(Me.TxtYear)
        Me.TabPage1.Controls.Add(Me.LbYear)
        Me.TabPage1.Controls.Add(Me.ComboMonth)
        Me.TabPage1.Controls.Add(Me.LbMonth)
        Me.TabPage1.Controls.Add(Me.TxtTotalall)
        Me.TabPage1.Controls.Add(Me.LbTotalall)
        Me.TabPage1.Controls.Add(Me.TxtTotalreducemoney)
        Me.TabPage1.Controls.Add(Me.LbTotalreducemoney)
        Me.TabPage1.Controls.Add(Me.TxtTotalreducepercent)
        Me.TabPage1.Controls.Add(Me.LbTotalreducepercent)
        Me.TabPage1.Controls.Add(Me.TxtTotalamount)
        Me.TabPage1.Controls.Add(Me.LbTotalamount)
        Me.TabPage1.Controls.Add(Me.TxtTotalinsure)
        Me.TabPage1.Controls.Add(Me.LbTotalinsure)
        Me.TabPage1.Controls.Add(Me.TxtTotaltax)
        Me.TabPage1.Controls.Add(Me.LbTotaltax)
        Me.TabPage1.Controls.Add(Me.TxtTotaltrade)
        Me.TabPage1.Controls.Add(Me.LbTotaltrade)
        Me.TabPage1.Controls.Add(Me.TxtTimes)
        Me.TabPage1.Controls.Add(Me.TxtTaxrate)
        Me.TabPage1.Controls.Add(Me.LbTaxrate)
        Me.TabPage1.Controls.Add(Me.LbDoctitle)
        Me.TabPage1.Controls.Add(Me.LbDocname)
        Me.TabPage1.Controls.Add(Me.LbRefdoc)
        Me.TabPage1.Controls.Add(Me.TxtDays)
        Me.TabPage1.Controls.Add(Me.LbDocemail)
        Me.TabPage1.Controls.Add(Me.LbDocfax)
        Me.TabPage1.Controls.Add(Me.LbDoctel)
        Me.TabPage1.Controls.Add(Me.LbDocaddr)
        Me.TabPage1.Controls.Add(Me.LbDays)
        Me.TabPage1.Controls.Add(Me.LbRoomcode)
        Me.TabPage1.Controls.Add(Me.BtnRemoveItem)
        Me.TabPage1.Controls.Add(Me.ComboTaxtype)
        Me.TabPage1.Controls.Add(Me.LbTaxtype)
        Me.TabPage1.Controls.Add(Me.BtnRundoc)
        Me.TabPage1.Controls.Add(Me.LbComments)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.LbDocno)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 518)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลใบเสร็จรับเงินอื่นๆ"
        '
        'LbChkstatus
        '
        Me.LbChkstatus.AutoSize = True
        Me.LbChkstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbChkstatus.Location = New System.Drawing.Point(634, 19)
        Me.LbChkstatus.Name = "LbChkstatus"
        Me.LbChkstatus.Size = New System.Drawing.Size(38, 13)
        Me.LbChkstatus.TabIndex = 334
        Me.LbChkstatus.Text = "สถานะ"
        '
        'LbStatus
        '
        Me.LbStatus.AutoSize = True
        Me.LbStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStatus.ForeColor = System.Drawing.Color.Red
        Me.LbStatus.Location = New System.Drawing.Point(701, 18)
        Me.LbStatus.Name = "LbStatus"
        Me.LbStatus.Size = New System.Drawing.Size(39, 13)
        Me.LbStatus.TabIndex = 333
        Me.LbStatus.Text = "XXXX"
        '
        'LbChkRefdoctype
        '
        Me.LbChkRefdoctype.AutoSize = True
        Me.LbChkRefdoctype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbChkRefdoctype.Location = New System.Drawing.Point(845, 45)
        Me.LbChkRefdoctype.Name = "LbChkRefdoctype"
        Me.LbChkRefdoctype.Size = New System.Drawing.Size(35, 13)
        Me.LbChkRefdoctype.TabIndex = 330
        Me.LbChkRefdoctype.Text = "XXXX"
        Me.LbChkRefdoctype.Visible = False
        '
        'LbcBookacc
        '
        Me.LbcBookacc.AutoSize = True
        Me.LbcBookacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbcBookacc.Location = New System.Drawing.Point(634, 227)
        Me.LbcBookacc.Name = "LbcBookacc"
        Me.LbcBookacc.Size = New System.Drawing.Size(47, 13)
        Me.LbcBookacc.TabIndex = 329
        Me.LbcBookacc.Text = "เลขบัญชี"
        '
        'LbcBookname
        '
        Me.LbcBookname.AutoSize = True
        Me.LbcBookname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbcBookname.Location = New System.Drawing.Point(634, 200)
        Me.LbcBookname.Name = "LbcBookname"
        Me.LbcBookname.Size = New System.Drawing.Size(43, 13)
        Me.LbcBookname.TabIndex = 328
        Me.LbcBookname.Text = "ชื่อบัญชี"
        '
        'LbcBookdes
        '
        Me.LbcBookdes.AutoSize = True
        Me.LbcBookdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbcBookdes.Location = New System.Drawing.Point(806, 174)
        Me.LbcBookdes.Name = "LbcBookdes"
        Me.LbcBookdes.Size = New System.Drawing.Size(61, 13)
        Me.LbcBookdes.TabIndex = 327
        Me.LbcBookdes.Text = "รายละเอียด"
        '
        'LbcBookcode
        '
        Me.LbcBookcode.AutoSize = True
        Me.LbcBookcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbcBookcode.Location = New System.Drawing.Point(634, 174)
        Me.LbcBookcode.Name = "LbcBookcode"
        Me.LbcBookcode.Size = New System.Drawing.Size(46, 13)
        Me.LbcBookcode.TabIndex = 326
        Me.LbcBookcode.Text = "รหัสสมุด"
        '
        'LbBookacc
        '
        Me.LbBookacc.AutoSize = True
        Me.LbBookacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBookacc.ForeColor = System.Drawing.Color.DarkRed
        Me.LbBookacc.Location = New System.Drawing.Point(701, 227)
        Me.LbBookacc.Name = "LbBookacc"
        Me.LbBookacc.Size = New System.Drawing.Size(77, 13)
        Me.LbBookacc.TabIndex = 325
        Me.LbBookacc.Text = "XXXXXXXXXX"
        '
        'LbBookname
        '
        Me.LbBookname.AutoSize = True
        Me.LbBookname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBookname.ForeColor = System.Drawing.Color.DarkRed
        Me.LbBookname.Location = New System.Drawing.Point(701, 200)
        Me.LbBookname.Name = "LbBookname"
        Me.LbBookname.Size = New System.Drawing.Size(77, 13)
        Me.LbBookname.TabIndex = 324
        Me.LbBookname.Text = "XXXXXXXXXX"
        '
        'LbBookcode
        '
        Me.LbBookcode.AutoSize = True
        Me.LbBookcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBookcode.ForeColor = System.Drawing.Color.DarkRed
        Me.LbBookcode.Location = New System.Drawing.Point(701, 174)
        Me.LbBookcode.Name = "LbBookcode"
        Me.LbBookcode.Size = New System.Drawing.Size(77, 13)
        Me.LbBookcode.TabIndex = 323
        Me.LbBookcode.Text = "XXXXXXXXXX"
        '
        'LbBookdes
        '
        Me.LbBookdes.AutoSize = True
        Me.LbBookdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBookdes.ForeColor = System.Drawing.Color.DarkRed
        Me.LbBookdes.Location = New System.Drawing.Point(876, 174)
        Me.LbBookdes.Name = "LbBookdes"
        Me.LbBookdes.Size = New System.Drawing.Size(77, 13)
        Me.LbBookdes.TabIndex = 322
        Me.LbBookdes.Text = "XXXXXXXXXX"
        '
        'LbRemaininsure
        '
        Me.LbRemaininsure.AutoSize = True
        Me.LbRemaininsure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRemaininsure.ForeColor = System.Drawing.Color.DarkRed
        Me.LbRemaininsure.Location = New System.Drawing.Point(776, 44)
        Me.LbRemaininsure.Name = "LbRemaininsure"
        Me.LbRemaininsure.Size = New System.Drawing.Size(70, 13)
        Me.LbRemaininsure.TabIndex = 315
        Me.LbRemaininsure.Text = "XXXXXXXXX"
        Me.LbRemaininsure.Visible = False
        '
        'LbInsure
        '
        Me.LbInsure.AutoSize = True
        Me.LbInsure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbInsure.Location = New System.Drawing.Point(648, 44)
        Me.LbInsure.Name = "LbInsure"
        Me.LbInsure.Size = New System.Drawing.Size(94, 13)
        Me.LbInsure.TabIndex = 314
        Me.LbInsure.Text = "เงินประกันคงเหลือ"
        Me.LbInsure.Visible = False
        '
        'TxtTaxdoc
        '
        Me.TxtTaxdoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTaxdoc.Location = New System.Drawing.Point(112, 197)
        Me.TxtTaxdoc.MaxLength = 30
        Me.TxtTaxdoc.Name = "TxtTaxdoc"
        Me.TxtTaxdoc.Size = New System.Drawing.Size(167, 20)
        Me.TxtTaxdoc.TabIndex = 21
        '
        'BtnRuntaxdoc
        '
        Me.BtnRuntaxdoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRuntaxdoc.ForeColor = System.Drawing.Color.Blue
        Me.BtnRuntaxdoc.Location = New System.Drawing.Point(285, 195)
        Me.BtnRuntaxdoc.Name = "BtnRuntaxdoc"
        Me.BtnRuntaxdoc.Size = New System.Drawing.Size(27, 23)
        Me.BtnRuntaxdoc.TabIndex = 313
        Me.BtnRuntaxdoc.TabStop = False
        Me.BtnRuntaxdoc.Text = "R"
        Me.BtnRuntaxdoc.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 200)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 312
        Me.Label5.Text = "เลขที่ใบเสร็จ"
        '
        'ComboSaletype
        '
        Me.ComboSaletype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSaletype.FormattingEnabled = True
        Me.ComboSaletype.Items.AddRange(New Object() {"1 = สด", "2 = เชื่อ"})
        Me.ComboSaletype.Location = New System.Drawing.Point(451, 197)
        Me.ComboSaletype.Name = "ComboSaletype"
        Me.ComboSaletype.Size = New System.Drawing.Size(177, 21)
        Me.ComboSaletype.TabIndex = 22
        Me.ComboSaletype.Visible = False
        '
        'LbSaletype
        '
        Me.LbSaletype.AutoSize = True
        Me.LbSaletype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSaletype.Location = New System.Drawing.Point(351, 200)
        Me.LbSaletype.Name = "LbSaletype"
        Me.LbSaletype.Size = New System.Drawing.Size(70, 13)
        Me.LbSaletype.TabIndex = 310
        Me.LbSaletype.Text = "ชนิดการชำระ"
        Me.LbSaletype.Visible = False
        '
        'TxtDoccode
        '
        Me.TxtDoccode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDoccode.Location = New System.Drawing.Point(112, 93)
        Me.TxtDoccode.MaxLength = 30
        Me.TxtDoccode.Name = "TxtDoccode"
        Me.TxtDoccode.Size = New System.Drawing.Size(200, 20)
        Me.TxtDoccode.TabIndex = 9
        '
        'LbDoccode
        '
        Me.LbDoccode.AutoSize = True
        Me.LbDoccode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDoccode.Location = New System.Drawing.Point(9, 96)
        Me.LbDoccode.Name = "LbDoccode"
        Me.LbDoccode.Size = New System.Drawing.Size(51, 13)
        Me.LbDoccode.TabIndex = 308
        Me.LbDoccode.Text = "รหัสลูกค้า"
        '
        'ComboRefdoctype
        '
        Me.ComboRefdoctype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRefdoctype.Enabled = False
        Me.ComboRefdoctype.FormattingEnabled = True
        Me.ComboRefdoctype.Items.AddRange(New Object() {"1 = ชำระค่าเช่า", "2 = ชำระอื่นๆ"})
        Me.ComboRefdoctype.Location = New System.Drawing.Point(642, 42)
        Me.ComboRefdoctype.Name = "ComboRefdoctype"
        Me.ComboRefdoctype.Size = New System.Drawing.Size(38, 21)
        Me.ComboRefdoctype.TabIndex = 3
        Me.ComboRefdoctype.Visible = False
        '
        'LbRefdoctype
        '
        Me.LbRefdoctype.AutoSize = True
        Me.LbRefdoctype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRefdoctype.Location = New System.Drawing.Point(553, 45)
        Me.LbRefdoctype.Name = "LbRefdoctype"
        Me.LbRefdoctype.Size = New System.Drawing.Size(79, 13)
        Me.LbRefdoctype.TabIndex = 306
        Me.LbRefdoctype.Text = "ประเภทเอกสาร"
        Me.LbRefdoctype.Visible = False
        '
        'TxtRefdoctrans
        '
        Me.TxtRefdoctrans.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRefdoctrans.Location = New System.Drawing.Point(451, 43)
        Me.TxtRefdoctrans.MaxLength = 30
        Me.TxtRefdoctrans.Name = "TxtRefdoctrans"
        Me.TxtRefdoctrans.Size = New System.Drawing.Size(177, 20)
        Me.TxtRefdoctrans.TabIndex = 7
        '
        'BtnRefdoctrans
        '
        Me.BtnRefdoctrans.Image = CType(resources.GetObject("BtnRefdoctrans.Image"), System.Drawing.Image)
        Me.BtnRefdoctrans.Location = New System.Drawing.Point(318, 41)
        Me.BtnRefdoctrans.Name = "BtnRefdoctrans"
        Me.BtnRefdoctrans.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefdoctrans.TabIndex = 303
        Me.BtnRefdoctrans.TabStop = False
        Me.BtnRefdoctrans.UseVisualStyleBackColor = True
        '
        'LbRefdoctrans
        '
        Me.LbRefdoctrans.AutoSize = True
        Me.LbRefdoctrans.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRefdoctrans.Location = New System.Drawing.Point(351, 46)
        Me.LbRefdoctrans.Name = "LbRefdoctrans"
        Me.LbRefdoctrans.Size = New System.Drawing.Size(94, 13)
        Me.LbRefdoctrans.TabIndex = 304
        Me.LbRefdoctrans.Text = "อ้างถึงเลขที่เอกสาร"
        '
        'BtnAddItem
        '
        Me.BtnAddItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAddItem.ForeColor = System.Drawing.SystemColors.Highlight
        Me.BtnAddItem.Location = New System.Drawing.Point(6, 464)
        Me.BtnAddItem.Name = "BtnAddItem"
        Me.BtnAddItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnAddItem.TabIndex = 301
        Me.BtnAddItem.TabStop = False
        Me.BtnAddItem.Text = "+"
        Me.BtnAddItem.UseVisualStyleBackColor = True
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(8, 250)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpMeterbeginnoMoney, Me.RpMeterendnoMoney, Me.RpQuan, Me.RpRoomcodeMoney, Me.RpPaytypeMoney, Me.RepositoryItemCalcEdit1, Me.RepositoryItemCalcEdit2, Me.RpReduce, Me.RpAcccode})
        Me.GridControl.Size = New System.Drawing.Size(980, 208)
        Me.GridControl.TabIndex = 24
        Me.GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView, Me.GridView2})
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Items, Me.Acccode, Me.Accdes, Me.Acctype, Me.Paytype, Me.Taxcalc, Me.Meterbeginno, Me.Meterendno, Me.Quan, Me.Usecount, Me.Price, Me.Sumprice, Me.Reduceitempercent, Me.Reduceitemmoney, Me.Priceamount, Me.Moneytrade, Me.Moneytax, Me.Amount})
        Me.GridView.GridControl = Me.GridControl
        Me.GridView.Name = "GridView"
        Me.GridView.OptionsBehavior.AutoPopulateColumns = False
        Me.GridView.OptionsCustomization.AllowColumnMoving = False
        Me.GridView.OptionsCustomization.AllowGroup = False
        Me.GridView.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView.OptionsView.EnableAppearanceOddRow = True
        Me.GridView.OptionsView.ShowGroupPanel = False
        Me.GridView.OptionsView.ShowIndicator = False
        Me.GridView.PaintStyleName = "Office2003"
        '
        'Items
        '
        Me.Items.Caption = "No."
        Me.Items.FieldName = "Items"
        Me.Items.Name = "Items"
        Me.Items.OptionsColumn.AllowEdit = False
        Me.Items.OptionsColumn.AllowFocus = False
        Me.Items.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Items.OptionsFilter.AllowAutoFilter = False
        Me.Items.OptionsFilter.AllowFilter = False
        Me.Items.Width = 50
        '
        'Acccode
        '
        Me.Acccode.Caption = "รหัสบัญชี"
        Me.Acccode.ColumnEdit = Me.RpAcccode
        Me.Acccode.FieldName = "Acccode"
        Me.Acccode.Name = "Acccode"
        Me.Acccode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Acccode.OptionsFilter.AllowAutoFilter = False
        Me.Acccode.OptionsFilter.AllowFilter = False
        Me.Acccode.Visible = True
        Me.Acccode.VisibleIndex = 0
        Me.Acccode.Width = 129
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
        Me.Accdes.Width = 203
        '
        'Acctype
        '
        Me.Acctype.Caption = "Acctype"
        Me.Acctype.FieldName = "Acctype"
        Me.Acctype.Name = "Acctype"
        '
        'Paytype
        '
        Me.Paytype.Caption = "Paytype"
        Me.Paytype.FieldName = "Paytype"
        Me.Paytype.Name = "Paytype"
        '
        'Taxcalc
        '
        Me.Taxcalc.Caption = "คำนวณภาษี"
        Me.Taxcalc.FieldName = "Taxcalc"
        Me.Taxcalc.Name = "Taxcalc"
        '
        'Meterbeginno
        '
        Me.Meterbeginno.Caption = "เลขมิเตอร์เริ่มต้น"
        Me.Meterbeginno.ColumnEdit = Me.RpMeterbeginnoMoney
        Me.Meterbeginno.DisplayFormat.FormatString = "n2"
        Me.Meterbeginno.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Meterbeginno.FieldName = "Meterbeginno"
        Me.Meterbeginno.Name = "Meterbeginno"
        Me.Meterbeginno.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Meterbeginno.OptionsFilter.AllowAutoFilter = False
        Me.Meterbeginno.OptionsFilter.AllowFilter = False
        Me.Meterbeginno.Width = 98
        '
        'RpMeterbeginnoMoney
        '
        Me.RpMeterbeginnoMoney.AutoHeight = False
        Me.RpMeterbeginnoMoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpMeterbeginnoMoney.DisplayFormat.FormatString = "n2"
        Me.RpMeterbeginnoMoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMeterbeginnoMoney.EditFormat.FormatString = "n2"
        Me.RpMeterbeginnoMoney.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMeterbeginnoMoney.Mask.EditMask = "n2"
        Me.RpMeterbeginnoMoney.Name = "RpMeterbeginnoMoney"
        '
        'Meterendno
        '
        Me.Meterendno.Caption = "ถึง"
        Me.Meterendno.ColumnEdit = Me.RpMeterendnoMoney
        Me.Meterendno.DisplayFormat.FormatString = "n2"
        Me.Meterendno.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Meterendno.FieldName = "Meterendno"
        Me.Meterendno.Name = "Meterendno"
        Me.Meterendno.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Meterendno.OptionsFilter.AllowAutoFilter = False
        Me.Meterendno.OptionsFilter.AllowFilter = False
        Me.Meterendno.Width = 82
        '
        'RpMeterendnoMoney
        '
        Me.RpMeterendnoMoney.AutoHeight = False
        Me.RpMeterendnoMoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpMeterendnoMoney.DisplayFormat.FormatString = "n2"
        Me.RpMeterendnoMoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMeterendnoMoney.EditFormat.FormatString = "n2"
        Me.RpMeterendnoMoney.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpMeterendnoMoney.Mask.EditMask = "n2"
        Me.RpMeterendnoMoney.Name = "RpMeterendnoMoney"
        '
        'Quan
        '
        Me.Quan.Caption = "จำนวน"
        Me.Quan.ColumnEdit = Me.RpQuan
        Me.Quan.DisplayFormat.FormatString = "n2"
        Me.Quan.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Quan.FieldName = "Quan"
        Me.Quan.Name = "Quan"
        Me.Quan.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Quan.OptionsFilter.AllowAutoFilter = False
        Me.Quan.OptionsFilter.AllowFilter = False
        Me.Quan.Visible = True
        Me.Quan.VisibleIndex = 2
        Me.Quan.Width = 70
        '
        'RpQuan
        '
        Me.RpQuan.AutoHeight = False
        Me.RpQuan.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpQuan.DisplayFormat.FormatString = "n2"
        Me.RpQuan.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpQuan.EditFormat.FormatString = "n2"
        Me.RpQuan.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpQuan.Mask.EditMask = "n2"
        Me.RpQuan.Name = "RpQuan"
        '
        'Usecount
        '
        Me.Usecount.Caption = "หน่วยนับ"
        Me.Usecount.FieldName = "Usecount"
        Me.Usecount.Name = "Usecount"
        Me.Usecount.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Usecount.OptionsFilter.AllowAutoFilter = False
        Me.Usecount.OptionsFilter.AllowFilter = False
        Me.Usecount.Visible = True
        Me.Usecount.VisibleIndex = 3
        Me.Usecount.Width = 52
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
        Me.Price.Width = 90
        '
        'Sumprice
        '
        Me.Sumprice.Caption = "รวมราคา"
        Me.Sumprice.FieldName = "Sumprice"
        Me.Sumprice.Name = "Sumprice"
        '
        'Reduceitempercent
        '
        Me.Reduceitempercent.Caption = "ส่วนลด%"
        Me.Reduceitempercent.FieldName = "Reduceitempercent"
        Me.Reduceitempercent.Name = "Reduceitempercent"
        '
        'Reduceitemmoney
        '
        Me.Reduceitemmoney.AppearanceCell.Options.UseTextOptions = True
        Me.Reduceitemmoney.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Reduceitemmoney.Caption = "ส่วนลด"
        Me.Reduceitemmoney.ColumnEdit = Me.RpReduce
        Me.Reduceitemmoney.DisplayFormat.FormatString = "n2"
        Me.Reduceitemmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Reduceitemmoney.FieldName = "Reduceitemmoney"
        Me.Reduceitemmoney.Name = "Reduceitemmoney"
        Me.Reduceitemmoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Reduceitemmoney.OptionsFilter.AllowAutoFilter = False
        Me.Reduceitemmoney.OptionsFilter.AllowFilter = False
        Me.Reduceitemmoney.Visible = True
        Me.Reduceitemmoney.VisibleIndex = 5
        Me.Reduceitemmoney.Width = 67
        '
        'RpReduce
        '
        Me.RpReduce.AutoHeight = False
        Me.RpReduce.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpReduce.DisplayFormat.FormatString = "n2"
        Me.RpReduce.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpReduce.EditFormat.FormatString = "n2"
        Me.RpReduce.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpReduce.Mask.EditMask = "n2"
        Me.RpReduce.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.RpReduce.Name = "RpReduce"
        '
        'Priceamount
        '
        Me.Priceamount.Caption = "รวมหลังลด"
        Me.Priceamount.FieldName = "Priceamount"
        Me.Priceamount.Name = "Priceamount"
        '
        'Moneytrade
        '
        Me.Moneytrade.Caption = "มูลค่าสินค้า"
        Me.Moneytrade.ColumnEdit = Me.RepositoryItemCalcEdit2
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
        Me.Moneytrade.Width = 80
        '
        'RepositoryItemCalcEdit2
        '
        Me.RepositoryItemCalcEdit2.AutoHeight = False
        Me.RepositoryItemCalcEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit2.Name = "RepositoryItemCalcEdit2"
        '
        'Moneytax
        '
        Me.Moneytax.Caption = "ภาษี"
        Me.Moneytax.ColumnEdit = Me.RepositoryItemCalcEdit1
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
        Me.Moneytax.Width = 68
        '
        'RepositoryItemCalcEdit1
        '
        Me.RepositoryItemCalcEdit1.AutoHeight = False
        Me.RepositoryItemCalcEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit1.Name = "RepositoryItemCalcEdit1"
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
        Me.Amount.Width = 101
        '
        'RpRoomcodeMoney
        '
        Me.RpRoomcodeMoney.AutoHeight = False
        Me.RpRoomcodeMoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpRoomcodeMoney.Name = "RpRoomcodeMoney"
        '
        'RpPaytypeMoney
        '
        Me.RpPaytypeMoney.AutoHeight = False
        Me.RpPaytypeMoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpPaytypeMoney.Name = "RpPaytypeMoney"
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.GridControl
        Me.GridView2.Name = "GridView2"
        '
        'TxtDateline
        '
        Me.TxtDateline.EditValue = Nothing
        Me.TxtDateline.Location = New System.Drawing.Point(551, 516)
        Me.TxtDateline.Name = "TxtDateline"
        Me.TxtDateline.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDateline.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDateline.Size = New System.Drawing.Size(96, 20)
        Me.TxtDateline.TabIndex = 5
        Me.TxtDateline.Visible = False
        '
        'LbDateline
        '
        Me.LbDateline.AutoSize = True
        Me.LbDateline.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDateline.Location = New System.Drawing.Point(451, 519)
        Me.LbDateline.Name = "LbDateline"
        Me.LbDateline.Size = New System.Drawing.Size(64, 13)
        Me.LbDateline.TabIndex = 299
        Me.LbDateline.Text = "กำหนดชำระ"
        Me.LbDateline.Visible = False
        '
        'LbDocbranchcode
        '
        Me.LbDocbranchcode.AutoSize = True
        Me.LbDocbranchcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocbranchcode.Location = New System.Drawing.Point(351, 148)
        Me.LbDocbranchcode.Name = "LbDocbranchcode"
        Me.LbDocbranchcode.Size = New System.Drawing.Size(29, 13)
        Me.LbDocbranchcode.TabIndex = 297
        Me.LbDocbranchcode.Text = "สาขา"
        '
        'TxtDocbranchcode
        '
        Me.TxtDocbranchcode.Location = New System.Drawing.Point(451, 145)
        Me.TxtDocbranchcode.MaxLength = 50
        Me.TxtDocbranchcode.Name = "TxtDocbranchcode"
        Me.TxtDocbranchcode.Size = New System.Drawing.Size(177, 20)
        Me.TxtDocbranchcode.TabIndex = 16
        '
        'TxtDocidcard
        '
        Me.TxtDocidcard.Location = New System.Drawing.Point(112, 145)
        Me.TxtDocidcard.MaxLength = 50
        Me.TxtDocidcard.Name = "TxtDocidcard"
        Me.TxtDocidcard.Size = New System.Drawing.Size(200, 20)
        Me.TxtDocidcard.TabIndex = 15
        '
        'TxtDoctitle
        '
        Me.TxtDoctitle.Location = New System.Drawing.Point(451, 93)
        Me.TxtDoctitle.MaxLength = 50
        Me.TxtDoctitle.Name = "TxtDoctitle"
        Me.TxtDoctitle.Size = New System.Drawing.Size(177, 20)
        Me.TxtDoctitle.TabIndex = 10
        '
        'TxtDocname
        '
        Me.TxtDocname.Location = New System.Drawing.Point(704, 94)
        Me.TxtDocname.MaxLength = 200
        Me.TxtDocname.Name = "TxtDocname"
        Me.TxtDocname.Size = New System.Drawing.Size(284, 20)
        Me.TxtDocname.TabIndex = 11
        '
        'TxtArcarddoc
        '
        Me.TxtArcarddoc.Location = New System.Drawing.Point(112, 67)
        Me.TxtArcarddoc.MaxLength = 30
        Me.TxtArcarddoc.Name = "TxtArcarddoc"
        Me.TxtArcarddoc.Size = New System.Drawing.Size(200, 20)
        Me.TxtArcarddoc.TabIndex = 8
        '
        'TxtDocemail
        '
        Me.TxtDocemail.Location = New System.Drawing.Point(879, 145)
        Me.TxtDocemail.MaxLength = 200
        Me.TxtDocemail.Name = "TxtDocemail"
        Me.TxtDocemail.Size = New System.Drawing.Size(109, 20)
        Me.TxtDocemail.TabIndex = 18
        '
        'TxtDocfax
        '
        Me.TxtDocfax.Location = New System.Drawing.Point(704, 145)
        Me.TxtDocfax.MaxLength = 200
        Me.TxtDocfax.Name = "TxtDocfax"
        Me.TxtDocfax.Size = New System.Drawing.Size(96, 20)
        Me.TxtDocfax.TabIndex = 17
        '
        'TxtDoctel
        '
        Me.TxtDoctel.Location = New System.Drawing.Point(704, 119)
        Me.TxtDoctel.MaxLength = 200
        Me.TxtDoctel.Name = "TxtDoctel"
        Me.TxtDoctel.Size = New System.Drawing.Size(284, 20)
        Me.TxtDoctel.TabIndex = 14
        '
        'TxtDocaddr2
        '
        Me.TxtDocaddr2.Location = New System.Drawing.Point(451, 119)
        Me.TxtDocaddr2.MaxLength = 100
        Me.TxtDocaddr2.Name = "TxtDocaddr2"
        Me.TxtDocaddr2.Size = New System.Drawing.Size(177, 20)
        Me.TxtDocaddr2.TabIndex = 13
        '
        'TxtDocaddr1
        '
        Me.TxtDocaddr1.Location = New System.Drawing.Point(112, 119)
        Me.TxtDocaddr1.MaxLength = 100
        Me.TxtDocaddr1.Name = "TxtDocaddr1"
        Me.TxtDocaddr1.Size = New System.Drawing.Size(333, 20)
        Me.TxtDocaddr1.TabIndex = 12
        '
        'TxtRoomcode
        '
        Me.TxtRoomcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRoomcode.Location = New System.Drawing.Point(112, 43)
        Me.TxtRoomcode.MaxLength = 30
        Me.TxtRoomcode.Name = "TxtRoomcode"
        Me.TxtRoomcode.Size = New System.Drawing.Size(200, 20)
        Me.TxtRoomcode.TabIndex = 6
        '
        'TxtComments
        '
        Me.TxtComments.Location = New System.Drawing.Point(112, 224)
        Me.TxtComments.MaxLength = 250
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(516, 20)
        Me.TxtComments.TabIndex = 23
        '
        'TxtDocno
        '
        Me.TxtDocno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocno.Location = New System.Drawing.Point(112, 15)
        Me.TxtDocno.MaxLength = 30
        Me.TxtDocno.Name = "TxtDocno"
        Me.TxtDocno.Size = New System.Drawing.Size(167, 20)
        Me.TxtDocno.TabIndex = 0
        '
        'LbDocidcard
        '
        Me.LbDocidcard.AutoSize = True
        Me.LbDocidcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocidcard.Location = New System.Drawing.Point(9, 148)
        Me.LbDocidcard.Name = "LbDocidcard"
        Me.LbDocidcard.Size = New System.Drawing.Size(69, 13)
        Me.LbDocidcard.TabIndex = 295
        Me.LbDocidcard.Text = "เลขผู้เสียภาษี"
        '
        'TxtTotaldepositmoney
        '
        Me.TxtTotaldepositmoney.Location = New System.Drawing.Point(740, 43)
        Me.TxtTotaldepositmoney.Name = "TxtTotaldepositmoney"
        Me.TxtTotaldepositmoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotaldepositmoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotaldepositmoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaldepositmoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotaldepositmoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaldepositmoney.Properties.Mask.EditMask = "n2"
        Me.TxtTotaldepositmoney.Size = New System.Drawing.Size(101, 20)
        Me.TxtTotaldepositmoney.TabIndex = 30
        Me.TxtTotaldepositmoney.Visible = False
        '
        'LbTotaldepositmoney
        '
        Me.LbTotaldepositmoney.AutoSize = True
        Me.LbTotaldepositmoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotaldepositmoney.Location = New System.Drawing.Point(656, 44)
        Me.LbTotaldepositmoney.Name = "LbTotaldepositmoney"
        Me.LbTotaldepositmoney.Size = New System.Drawing.Size(87, 13)
        Me.LbTotaldepositmoney.TabIndex = 293
        Me.LbTotaldepositmoney.Text = "หักค่าเช่าล่วงหน้า"
        Me.LbTotaldepositmoney.Visible = False
        '
        'TxtTotalreserve
        '
        Me.TxtTotalreserve.Location = New System.Drawing.Point(740, 41)
        Me.TxtTotalreserve.Name = "TxtTotalreserve"
        Me.TxtTotalreserve.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalreserve.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalreserve.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalreserve.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalreserve.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalreserve.Properties.Mask.EditMask = "n2"
        Me.TxtTotalreserve.Size = New System.Drawing.Size(106, 20)
        Me.TxtTotalreserve.TabIndex = 29
        Me.TxtTotalreserve.Visible = False
        '
        'LbTotalreserve
        '
        Me.LbTotalreserve.AutoSize = True
        Me.LbTotalreserve.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalreserve.Location = New System.Drawing.Point(656, 44)
        Me.LbTotalreserve.Name = "LbTotalreserve"
        Me.LbTotalreserve.Size = New System.Drawing.Size(56, 13)
        Me.LbTotalreserve.TabIndex = 292
        Me.LbTotalreserve.Text = "หักเงินจอง"
        Me.LbTotalreserve.Visible = False
        '
        'TxtYear
        '
        Me.TxtYear.Location = New System.Drawing.Point(314, 516)
        Me.TxtYear.Mask = "0000"
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(65, 20)
        Me.TxtYear.TabIndex = 4
        Me.TxtYear.Visible = False
        '
        'LbYear
        '
        Me.LbYear.AutoSize = True
        Me.LbYear.Location = New System.Drawing.Point(280, 519)
        Me.LbYear.Name = "LbYear"
        Me.LbYear.Size = New System.Drawing.Size(14, 13)
        Me.LbYear.TabIndex = 271
        Me.LbYear.Text = "ปี"
        Me.LbYear.Visible = False
        '
        'ComboMonth
        '
        Me.ComboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMonth.FormattingEnabled = True
        Me.ComboMonth.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
        Me.ComboMonth.Location = New System.Drawing.Point(212, 515)
        Me.ComboMonth.Name = "ComboMonth"
        Me.ComboMonth.Size = New System.Drawing.Size(52, 21)
        Me.ComboMonth.TabIndex = 3
        Me.ComboMonth.Visible = False
        '
        'LbMonth
        '
        Me.LbMonth.AutoSize = True
        Me.LbMonth.Location = New System.Drawing.Point(109, 518)
        Me.LbMonth.Name = "LbMonth"
        Me.LbMonth.Size = New System.Drawing.Size(55, 13)
        Me.LbMonth.TabIndex = 269
        Me.LbMonth.Text = "งวดชำระที่"
        Me.LbMonth.Visible = False
        '
        'TxtTotalall
        '
        Me.TxtTotalall.Location = New System.Drawing.Point(818, 490)
        Me.TxtTotalall.Name = "TxtTotalall"
        Me.TxtTotalall.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalall.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalall.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalall.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalall.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalall.Properties.Mask.EditMask = "n2"
        Me.TxtTotalall.Size = New System.Drawing.Size(170, 20)
        Me.TxtTotalall.TabIndex = 30
        '
        'LbTotalall
        '
        Me.LbTotalall.AutoSize = True
        Me.LbTotalall.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalall.Location = New System.Drawing.Point(701, 493)
        Me.LbTotalall.Name = "LbTotalall"
        Me.LbTotalall.Size = New System.Drawing.Size(52, 13)
        Me.LbTotalall.TabIndex = 264
        Me.LbTotalall.Text = "รวมทั้งสิ้น"
        '
        'TxtTotalreducemoney
        '
        Me.TxtTotalreducemoney.Location = New System.Drawing.Point(513, 490)
        Me.TxtTotalreducemoney.Name = "TxtTotalreducemoney"
        Me.TxtTotalreducemoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalreducemoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalreducemoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalreducemoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalreducemoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalreducemoney.Properties.Mask.EditMask = "n2"
        Me.TxtTotalreducemoney.Size = New System.Drawing.Size(170, 20)
        Me.TxtTotalreducemoney.TabIndex = 29
        '
        'LbTotalreducemoney
        '
        Me.LbTotalreducemoney.AutoSize = True
        Me.LbTotalreducemoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalreducemoney.Location = New System.Drawing.Point(408, 493)
        Me.LbTotalreducemoney.Name = "LbTotalreducemoney"
        Me.LbTotalreducemoney.Size = New System.Drawing.Size(78, 13)
        Me.LbTotalreducemoney.TabIndex = 262
        Me.LbTotalreducemoney.Text = "ส่วนลดเป็นเงิน"
        '
        'TxtTotalreducepercent
        '
        Me.TxtTotalreducepercent.Location = New System.Drawing.Point(210, 490)
        Me.TxtTotalreducepercent.Name = "TxtTotalreducepercent"
        Me.TxtTotalreducepercent.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalreducepercent.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalreducepercent.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalreducepercent.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalreducepercent.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalreducepercent.Properties.Mask.EditMask = "n2"
        Me.TxtTotalreducepercent.Size = New System.Drawing.Size(170, 20)
        Me.TxtTotalreducepercent.TabIndex = 28
        '
        'LbTotalreducepercent
        '
        Me.LbTotalreducepercent.AutoSize = True
        Me.LbTotalreducepercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalreducepercent.Location = New System.Drawing.Point(109, 493)
        Me.LbTotalreducepercent.Name = "LbTotalreducepercent"
        Me.LbTotalreducepercent.Size = New System.Drawing.Size(51, 13)
        Me.LbTotalreducepercent.TabIndex = 260
        Me.LbTotalreducepercent.Text = "ส่วนลด %"
        '
        'TxtTotalamount
        '
        Me.TxtTotalamount.Location = New System.Drawing.Point(818, 464)
        Me.TxtTotalamount.Name = "TxtTotalamount"
        Me.TxtTotalamount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalamount.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalamount.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalamount.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalamount.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalamount.Properties.Mask.EditMask = "n2"
        Me.TxtTotalamount.Size = New System.Drawing.Size(170, 20)
        Me.TxtTotalamount.TabIndex = 27
        '
        'LbTotalamount
        '
        Me.LbTotalamount.AutoSize = True
        Me.LbTotalamount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalamount.Location = New System.Drawing.Point(701, 467)
        Me.LbTotalamount.Name = "LbTotalamount"
        Me.LbTotalamount.Size = New System.Drawing.Size(44, 13)
        Me.LbTotalamount.TabIndex = 258
        Me.LbTotalamount.Text = "รวมเงิน"
        '
        'TxtTotalinsure
        '
        Me.TxtTotalinsure.Location = New System.Drawing.Point(739, 43)
        Me.TxtTotalinsure.Name = "TxtTotalinsure"
        Me.TxtTotalinsure.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalinsure.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalinsure.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalinsure.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalinsure.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalinsure.Properties.Mask.EditMask = "n2"
        Me.TxtTotalinsure.Size = New System.Drawing.Size(97, 20)
        Me.TxtTotalinsure.TabIndex = 31
        Me.TxtTotalinsure.Visible = False
        '
        'LbTotalinsure
        '
        Me.LbTotalinsure.AutoSize = True
        Me.LbTotalinsure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalinsure.Location = New System.Drawing.Point(651, 46)
        Me.LbTotalinsure.Name = "LbTotalinsure"
        Me.LbTotalinsure.Size = New System.Drawing.Size(72, 13)
        Me.LbTotalinsure.TabIndex = 236
        Me.LbTotalinsure.Text = "หักเงินประกัน"
        Me.LbTotalinsure.Visible = False
        '
        'TxtTotaltax
        '
        Me.TxtTotaltax.Location = New System.Drawing.Point(513, 464)
        Me.TxtTotaltax.Name = "TxtTotaltax"
        Me.TxtTotaltax.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotaltax.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotaltax.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaltax.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotaltax.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaltax.Size = New System.Drawing.Size(170, 20)
        Me.TxtTotaltax.TabIndex = 26
        '
        'LbTotaltax
        '
        Me.LbTotaltax.AutoSize = True
        Me.LbTotaltax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotaltax.Location = New System.Drawing.Point(408, 467)
        Me.LbTotaltax.Name = "LbTotaltax"
        Me.LbTotaltax.Size = New System.Drawing.Size(27, 13)
        Me.LbTotaltax.TabIndex = 234
        Me.LbTotaltax.Text = "ภาษี"
        '
        'TxtTotaltrade
        '
        Me.TxtTotaltrade.Location = New System.Drawing.Point(210, 464)
        Me.TxtTotaltrade.Name = "TxtTotaltrade"
        Me.TxtTotaltrade.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotaltrade.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotaltrade.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaltrade.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotaltrade.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaltrade.Properties.Mask.EditMask = "n2"
        Me.TxtTotaltrade.Size = New System.Drawing.Size(170, 20)
        Me.TxtTotaltrade.TabIndex = 25
        '
        'LbTotaltrade
        '
        Me.LbTotaltrade.AutoSize = True
        Me.LbTotaltrade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotaltrade.Location = New System.Drawing.Point(109, 467)
        Me.LbTotaltrade.Name = "LbTotaltrade"
        Me.LbTotaltrade.Size = New System.Drawing.Size(58, 13)
        Me.LbTotaltrade.TabIndex = 232
        Me.LbTotaltrade.Text = "มูลค่าสินค้า"
        '
        'TxtTimes
        '
        Me.TxtTimes.EditValue = New Date(2013, 6, 19, 0, 0, 0, 0)
        Me.TxtTimes.Location = New System.Drawing.Point(553, 16)
        Me.TxtTimes.Name = "TxtTimes"
        Me.TxtTimes.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtTimes.Size = New System.Drawing.Size(75, 20)
        Me.TxtTimes.TabIndex = 2
        '
        'TxtTaxrate
        '
        Me.TxtTaxrate.Location = New System.Drawing.Point(451, 171)
        Me.TxtTaxrate.Name = "TxtTaxrate"
        Me.TxtTaxrate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTaxrate.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTaxrate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTaxrate.Properties.EditFormat.FormatString = "n2"
        Me.TxtTaxrate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTaxrate.Properties.Mask.EditMask = "n2"
        Me.TxtTaxrate.Size = New System.Drawing.Size(177, 20)
        Me.TxtTaxrate.TabIndex = 20
        '
        'LbTaxrate
        '
        Me.LbTaxrate.AutoSize = True
        Me.LbTaxrate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTaxrate.Location = New System.Drawing.Point(351, 174)
        Me.LbTaxrate.Name = "LbTaxrate"
        Me.LbTaxrate.Size = New System.Drawing.Size(51, 13)
        Me.LbTaxrate.TabIndex = 216
        Me.LbTaxrate.Text = "อัตราภาษี"
        '
        'LbDoctitle
        '
        Me.LbDoctitle.AutoSize = True
        Me.LbDoctitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDoctitle.Location = New System.Drawing.Point(351, 97)
        Me.LbDoctitle.Name = "LbDoctitle"
        Me.LbDoctitle.Size = New System.Drawing.Size(65, 13)
        Me.LbDoctitle.TabIndex = 214
        Me.LbDoctitle.Text = "คำนำหน้าชื่อ"
        '
        'LbDocname
        '
        Me.LbDocname.AutoSize = True
        Me.LbDocname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocname.Location = New System.Drawing.Point(634, 97)
        Me.LbDocname.Name = "LbDocname"
        Me.LbDocname.Size = New System.Drawing.Size(20, 13)
        Me.LbDocname.TabIndex = 211
        Me.LbDocname.Text = "ชื่อ"
        '
        'LbRefdoc
        '
        Me.LbRefdoc.AutoSize = True
        Me.LbRefdoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRefdoc.Location = New System.Drawing.Point(9, 70)
        Me.LbRefdoc.Name = "LbRefdoc"
        Me.LbRefdoc.Size = New System.Drawing.Size(60, 13)
        Me.LbRefdoc.TabIndex = 207
        Me.LbRefdoc.Text = "เลขที่สัญญา"
        '
        'TxtDays
        '
        Me.TxtDays.EditValue = Nothing
        Me.TxtDays.Location = New System.Drawing.Point(451, 16)
        Me.TxtDays.Name = "TxtDays"
        Me.TxtDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDays.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDays.Size = New System.Drawing.Size(96, 20)
        Me.TxtDays.TabIndex = 1
        '
        'LbDocemail
        '
        Me.LbDocemail.AutoSize = True
        Me.LbDocemail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocemail.Location = New System.Drawing.Point(806, 148)
        Me.LbDocemail.Name = "LbDocemail"
        Me.LbDocemail.Size = New System.Drawing.Size(35, 13)
        Me.LbDocemail.TabIndex = 199
        Me.LbDocemail.Text = "E-mail"
        '
        'LbDocfax
        '
        Me.LbDocfax.AutoSize = True
        Me.LbDocfax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocfax.Location = New System.Drawing.Point(634, 148)
        Me.LbDocfax.Name = "LbDocfax"
        Me.LbDocfax.Size = New System.Drawing.Size(37, 13)
        Me.LbDocfax.TabIndex = 197
        Me.LbDocfax.Text = "แฟกซ์"
        '
        'LbDoctel
        '
        Me.LbDoctel.AutoSize = True
        Me.LbDoctel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDoctel.Location = New System.Drawing.Point(634, 122)
        Me.LbDoctel.Name = "LbDoctel"
        Me.LbDoctel.Size = New System.Drawing.Size(49, 13)
        Me.LbDoctel.TabIndex = 194
        Me.LbDoctel.Text = "เบอร์โทร"
        '
        'LbDocaddr
        '
        Me.LbDocaddr.AutoSize = True
        Me.LbDocaddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocaddr.Location = New System.Drawing.Point(8, 122)
        Me.LbDocaddr.Name = "LbDocaddr"
        Me.LbDocaddr.Size = New System.Drawing.Size(27, 13)
        Me.LbDocaddr.TabIndex = 193
        Me.LbDocaddr.Text = "ที่อยู่"
        '
        'LbDays
        '
        Me.LbDays.AutoSize = True
        Me.LbDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDays.Location = New System.Drawing.Point(351, 18)
        Me.LbDays.Name = "LbDays"
        Me.LbDays.Size = New System.Drawing.Size(28, 13)
        Me.LbDays.TabIndex = 189
        Me.LbDays.Text = "วันที่"
        '
        'LbRoomcode
        '
        Me.LbRoomcode.AutoSize = True
        Me.LbRoomcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoomcode.Location = New System.Drawing.Point(9, 46)
        Me.LbRoomcode.Name = "LbRoomcode"
        Me.LbRoomcode.Size = New System.Drawing.Size(59, 13)
        Me.LbRoomcode.TabIndex = 188
        Me.LbRoomcode.Text = "รหัสห้องพัก"
        '
        'BtnRemoveItem
        '
        Me.BtnRemoveItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRemoveItem.ForeColor = System.Drawing.Color.Red
        Me.BtnRemoveItem.Location = New System.Drawing.Point(39, 464)
        Me.BtnRemoveItem.Name = "BtnRemoveItem"
        Me.BtnRemoveItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnRemoveItem.TabIndex = 186
        Me.BtnRemoveItem.TabStop = False
        Me.BtnRemoveItem.Text = "-"
        Me.BtnRemoveItem.UseVisualStyleBackColor = True
        '
        'ComboTaxtype
        '
        Me.ComboTaxtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTaxtype.FormattingEnabled = True
        Me.ComboTaxtype.Items.AddRange(New Object() {"1 = สินค้ารวมภาษี", "2 = สินค้าแยกภาษี", "3 = ไม่คิดภาษี"})
        Me.ComboTaxtype.Location = New System.Drawing.Point(112, 171)
        Me.ComboTaxtype.Name = "ComboTaxtype"
        Me.ComboTaxtype.Size = New System.Drawing.Size(200, 21)
        Me.ComboTaxtype.TabIndex = 19
        '
        'LbTaxtype
        '
        Me.LbTaxtype.AutoSize = True
        Me.LbTaxtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTaxtype.Location = New System.Drawing.Point(9, 174)
        Me.LbTaxtype.Name = "LbTaxtype"
        Me.LbTaxtype.Size = New System.Drawing.Size(49, 13)
        Me.LbTaxtype.TabIndex = 178
        Me.LbTaxtype.Text = "ชนิดภาษี"
        '
        'BtnRundoc
        '
        Me.BtnRundoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRundoc.ForeColor = System.Drawing.Color.Blue
        Me.BtnRundoc.Location = New System.Drawing.Point(285, 13)
        Me.BtnRundoc.Name = "BtnRundoc"
        Me.BtnRundoc.Size = New System.Drawing.Size(27, 23)
        Me.BtnRundoc.TabIndex = 176
        Me.BtnRundoc.TabStop = False
        Me.BtnRundoc.Text = "R"
        Me.BtnRundoc.UseVisualStyleBackColor = True
        '
        'LbComments
        '
        Me.LbComments.AutoSize = True
        Me.LbComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbComments.Location = New System.Drawing.Point(8, 227)
        Me.LbComments.Name = "LbComments"
        Me.LbComments.Size = New System.Drawing.Size(52, 13)
        Me.LbComments.TabIndex = 162
        Me.LbComments.Text = "หมายเหตุ"
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(318, 13)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 1
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'LbDocno
        '
        Me.LbDocno.AutoSize = True
        Me.LbDocno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocno.Location = New System.Drawing.Point(9, 18)
        Me.LbDocno.Name = "LbDocno"
        Me.LbDocno.Size = New System.Drawing.Size(66, 13)
        Me.LbDocno.TabIndex = 3
        Me.LbDocno.Text = "เลขที่เอกสาร"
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
        'Frm_billingother
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_billingother"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกใบเสร็จรับเงินอื่นๆ"
        CType(Me.RpCartype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpAmount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpAcccode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpMeterbeginnoMoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpMeterendnoMoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpQuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpReduce, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpRoomcodeMoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpPaytypeMoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDateline.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDateline.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotaldepositmoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalreserve.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalall.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalreducemoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalreducepercent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalamount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalinsure.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotaltax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotaltrade.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTimes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTaxrate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
