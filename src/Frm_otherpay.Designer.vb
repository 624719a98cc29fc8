Partial Class Frm_otherpay
    Inherits System.Windows.Forms.Form

    'หมายเหตุ: ขั้นตอนต่อไปนี้จำเป็นต้องใช้โดย Windows Form Designer
    'ปรับแต่งได้โดยใช้ Windows Form Designer 
    'ห้ามปรับแต่งด้วย Code editor
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_otherpay))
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
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TxtTimes = New DevExpress.XtraEditors.TimeEdit()
        Me.TxtTotalamount = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtTotaltax = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtTotaltrade = New DevExpress.XtraEditors.CalcEdit()
        Me.ComboTaxtype = New System.Windows.Forms.ComboBox()
        Me.TxtTaxrate = New DevExpress.XtraEditors.CalcEdit()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Item = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Docno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Payitem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Acccode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpAcccode = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Accdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Acctype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Paytype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Quan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Usecount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Price = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpPrice = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Taxcalc = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.TxtYear = New System.Windows.Forms.MaskedTextBox()
        Me.LbYear = New System.Windows.Forms.Label()
        Me.ComboMonth = New System.Windows.Forms.ComboBox()
        Me.Btnseekroom = New System.Windows.Forms.Button()
        Me.TxtComments = New System.Windows.Forms.TextBox()
        Me.LbComments = New System.Windows.Forms.Label()
        Me.LbTotalamount = New System.Windows.Forms.Label()
        Me.LbTotaltax = New System.Windows.Forms.Label()
        Me.LbTotaltrade = New System.Windows.Forms.Label()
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
        Me.LbDoccode = New System.Windows.Forms.Label()
        Me.TxtArcarddoc = New System.Windows.Forms.TextBox()
        Me.LbArcarddoc = New System.Windows.Forms.Label()
        Me.TxtRoomcode = New System.Windows.Forms.TextBox()
        Me.LbRoomcode = New System.Windows.Forms.Label()
        Me.LbPayitem = New System.Windows.Forms.Label()
        Me.TxtDocno = New System.Windows.Forms.TextBox()
        Me.LbDocno = New System.Windows.Forms.Label()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.BtnRundoc = New System.Windows.Forms.Button()
        Me.LbDays = New System.Windows.Forms.Label()
        Me.TxtDays = New DevExpress.XtraEditors.DateEdit()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtTimes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalamount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotaltax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotaltrade.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1004, 545)
        Me.TabControl.TabIndex = 2
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.TxtTimes)
        Me.TabPage1.Controls.Add(Me.TxtTotalamount)
        Me.TabPage1.Controls.Add(Me.TxtTotaltax)
        Me.TabPage1.Controls.Add(Me.TxtTotaltrade)
        Me.TabPage1.Controls.Add(Me.ComboTaxtype)
        Me.TabPage1.Controls.Add(Me.TxtTaxrate)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Controls.Add(Me.BtnRemoveItem)
        Me.TabPage1.Controls.Add(Me.BtnAddItem)
        Me.TabPage1.Controls.Add(Me.TxtYear)
        Me.TabPage1.Controls.Add(Me.LbYear)
        Me.TabPage1.Controls.Add(Me.ComboMonth)
        Me.TabPage1.Controls.Add(Me.Btnseekroom)
        Me.TabPage1.Controls.Add(Me.TxtComments)
        Me.TabPage1.Controls.Add(Me.LbComments)
        Me.TabPage1.Controls.Add(Me.LbTotalamount)
        Me.TabPage1.Controls.Add(Me.LbTotaltax)
        Me.TabPage1.Controls.Add(Me.LbTotaltrade)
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
        Me.TabPage1.Controls.Add(Me.LbDoccode)
        Me.TabPage1.Controls.Add(Me.TxtArcarddoc)
        Me.TabPage1.Controls.Add(Me.LbArcarddoc)
        Me.TabPage1.Controls.Add(Me.TxtRoomcode)
        Me.TabPage1.Controls.Add(Me.LbRoomcode)
        Me.TabPage1.Controls.Add(Me.LbPayitem)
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
        Me.TabPage1.Text = "ข้อมูลค่าใช้จ่ายประจำงวด"
        '
        'TxtTimes
        '
        Me.TxtTimes.EditValue = New Date(2013, 6, 19, 0, 0, 0, 0)
        Me.TxtTimes.Location = New System.Drawing.Point(538, 9)
        Me.TxtTimes.Name = "TxtTimes"
        Me.TxtTimes.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtTimes.Size = New System.Drawing.Size(75, 20)
        Me.TxtTimes.TabIndex = 2
        '
        'TxtTotalamount
        '
        Me.TxtTotalamount.Location = New System.Drawing.Point(843, 491)
        Me.TxtTotalamount.Name = "TxtTotalamount"
        Me.TxtTotalamount.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalamount.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift), System.Windows.Forms.Keys))
        Me.TxtTotalamount.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalamount.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalamount.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalamount.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalamount.Size = New System.Drawing.Size(138, 20)
        Me.TxtTotalamount.TabIndex = 23
        '
        'TxtTotaltax
        '
        Me.TxtTotaltax.Location = New System.Drawing.Point(619, 491)
        Me.TxtTotaltax.Name = "TxtTotaltax"
        Me.TxtTotaltax.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotaltax.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift), System.Windows.Forms.Keys))
        Me.TxtTotaltax.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotaltax.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaltax.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotaltax.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaltax.Size = New System.Drawing.Size(138, 20)
        Me.TxtTotaltax.TabIndex = 22
        '
        'TxtTotaltrade
        '
        Me.TxtTotaltrade.Location = New System.Drawing.Point(426, 491)
        Me.TxtTotaltrade.Name = "TxtTotaltrade"
        Me.TxtTotaltrade.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotaltrade.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift), System.Windows.Forms.Keys))
        Me.TxtTotaltrade.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotaltrade.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaltrade.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotaltrade.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaltrade.Size = New System.Drawing.Size(138, 20)
        Me.TxtTotaltrade.TabIndex = 21
        '
        'ComboTaxtype
        '
        Me.ComboTaxtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTaxtype.FormattingEnabled = True
        Me.ComboTaxtype.Items.AddRange(New Object() {"1 = สินค้ารวมภาษี", "2 = สินค้าแยกภาษี", "3 = ไม่คิดภาษี"})
        Me.ComboTaxtype.Location = New System.Drawing.Point(95, 165)
        Me.ComboTaxtype.Name = "ComboTaxtype"
        Me.ComboTaxtype.Size = New System.Drawing.Size(241, 21)
        Me.ComboTaxtype.TabIndex = 17
        '
        'TxtTaxrate
        '
        Me.TxtTaxrate.Location = New System.Drawing.Point(413, 165)
        Me.TxtTaxrate.Name = "TxtTaxrate"
        Me.TxtTaxrate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTaxrate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift), System.Windows.Forms.Keys))
        Me.TxtTaxrate.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTaxrate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTaxrate.Properties.EditFormat.FormatString = "n2"
        Me.TxtTaxrate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTaxrate.Size = New System.Drawing.Size(200, 20)
        Me.TxtTaxrate.TabIndex = 18
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(8, 217)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpAcccode, Me.RpAmount, Me.RpPrice, Me.RpReduce})
        Me.GridControl.Size = New System.Drawing.Size(980, 265)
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Item, Me.Docno, Me.Payitem, Me.Acccode, Me.Accdes, Me.Acctype, Me.Paytype, Me.Quan, Me.Usecount, Me.Price, Me.Taxcalc, Me.Sumprice, Me.Reduceitempercent, Me.Reduceitemmoney, Me.Priceamount, Me.Moneytrade, Me.Moneytax, Me.Amount})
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
        Me.Item.FieldName = "Items"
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
        'Payitem
        '
        Me.Payitem.Caption = "วันที่"
        Me.Payitem.FieldName = "Payitem"
        Me.Payitem.Name = "Payitem"
        Me.Payitem.OptionsColumn.AllowFocus = False
        Me.Payitem.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Payitem.OptionsFilter.AllowAutoFilter = False
        Me.Payitem.OptionsFilter.AllowFilter = False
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
        'Taxcalc
        '
        Me.Taxcalc.Caption = "ภาษีมูลค่าเพิ่ม"
        Me.Taxcalc.FieldName = "Taxcalc"
        Me.Taxcalc.Name = "Taxcalc"
        Me.Taxcalc.Width = 78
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
        Me.BtnRemoveItem.Location = New System.Drawing.Point(39, 488)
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
        Me.BtnAddItem.Location = New System.Drawing.Point(6, 488)
        Me.BtnAddItem.Name = "BtnAddItem"
        Me.BtnAddItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnAddItem.TabIndex = 199
        Me.BtnAddItem.TabStop = False
        Me.BtnAddItem.Text = "+"
        Me.BtnAddItem.UseVisualStyleBackColor = True
        '
        'TxtYear
        '
        Me.TxtYear.Location = New System.Drawing.Point(775, 35)
        Me.TxtYear.Mask = "0000"
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(76, 20)
        Me.TxtYear.TabIndex = 6
        '
        'LbYear
        '
        Me.LbYear.AutoSize = True
        Me.LbYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbYear.Location = New System.Drawing.Point(746, 38)
        Me.LbYear.Name = "LbYear"
        Me.LbYear.Size = New System.Drawing.Size(14, 13)
        Me.LbYear.TabIndex = 198
        Me.LbYear.Text = "ปี"
        '
        'ComboMonth
        '
        Me.ComboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMonth.FormattingEnabled = True
        Me.ComboMonth.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
        Me.ComboMonth.Location = New System.Drawing.Point(685, 35)
        Me.ComboMonth.Name = "ComboMonth"
        Me.ComboMonth.Size = New System.Drawing.Size(55, 21)
        Me.ComboMonth.TabIndex = 5
        '
        'Btnseekroom
        '
        Me.Btnseekroom.Image = CType(resources.GetObject("Btnseekroom.Image"), System.Drawing.Image)
        Me.Btnseekroom.Location = New System.Drawing.Point(276, 33)
        Me.Btnseekroom.Name = "Btnseekroom"
        Me.Btnseekroom.Size = New System.Drawing.Size(27, 23)
        Me.Btnseekroom.TabIndex = 192
        Me.Btnseekroom.TabStop = False
        Me.Btnseekroom.UseVisualStyleBackColor = True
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
        Me.LbComments.Location = New System.Drawing.Point(11, 195)
        Me.LbComments.Name = "LbComments"
        Me.LbComments.Size = New System.Drawing.Size(52, 13)
        Me.LbComments.TabIndex = 191
        Me.LbComments.Text = "หมายเหตุ"
        '
        'LbTotalamount
        '
        Me.LbTotalamount.AutoSize = True
        Me.LbTotalamount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalamount.Location = New System.Drawing.Point(763, 494)
        Me.LbTotalamount.Name = "LbTotalamount"
        Me.LbTotalamount.Size = New System.Drawing.Size(64, 13)
        Me.LbTotalamount.TabIndex = 189
        Me.LbTotalamount.Text = "รวมเป็นเงิน"
        '
        'LbTotaltax
        '
        Me.LbTotaltax.AutoSize = True
        Me.LbTotaltax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotaltax.Location = New System.Drawing.Point(570, 494)
        Me.LbTotaltax.Name = "LbTotaltax"
        Me.LbTotaltax.Size = New System.Drawing.Size(27, 13)
        Me.LbTotaltax.TabIndex = 187
        Me.LbTotaltax.Text = "ภาษี"
        '
        'LbTotaltrade
        '
        Me.LbTotaltrade.AutoSize = True
        Me.LbTotaltrade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotaltrade.Location = New System.Drawing.Point(359, 494)
        Me.LbTotaltrade.Name = "LbTotaltrade"
        Me.LbTotaltrade.Size = New System.Drawing.Size(61, 13)
        Me.LbTotaltrade.TabIndex = 185
        Me.LbTotaltrade.Text = "มูลค่าสินค้า "
        '
        'LbTaxrate
        '
        Me.LbTaxrate.AutoSize = True
        Me.LbTaxrate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTaxrate.Location = New System.Drawing.Point(342, 170)
        Me.LbTaxrate.Name = "LbTaxrate"
        Me.LbTaxrate.Size = New System.Drawing.Size(51, 13)
        Me.LbTaxrate.TabIndex = 183
        Me.LbTaxrate.Text = "อัตราภาษี"
        '
        'LbTaxtype
        '
        Me.LbTaxtype.AutoSize = True
        Me.LbTaxtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTaxtype.Location = New System.Drawing.Point(11, 170)
        Me.LbTaxtype.Name = "LbTaxtype"
        Me.LbTaxtype.Size = New System.Drawing.Size(49, 13)
        Me.LbTaxtype.TabIndex = 181
        Me.LbTaxtype.Text = "ชนิดภาษี"
        '
        'TxtDocemail
        '
        Me.TxtDocemail.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocemail.Location = New System.Drawing.Point(95, 139)
        Me.TxtDocemail.MaxLength = 200
        Me.TxtDocemail.Name = "TxtDocemail"
        Me.TxtDocemail.Size = New System.Drawing.Size(241, 20)
        Me.TxtDocemail.TabIndex = 16
        '
        'LbDocbranchcode
        '
        Me.LbDocbranchcode.AutoSize = True
        Me.LbDocbranchcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocbranchcode.Location = New System.Drawing.Point(619, 116)
        Me.LbDocbranchcode.Name = "LbDocbranchcode"
        Me.LbDocbranchcode.Size = New System.Drawing.Size(48, 13)
        Me.LbDocbranchcode.TabIndex = 179
        Me.LbDocbranchcode.Text = "รหัสสาขา"
        Me.LbDocbranchcode.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtDocidcard
        '
        Me.TxtDocidcard.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocidcard.Location = New System.Drawing.Point(685, 87)
        Me.TxtDocidcard.MaxLength = 50
        Me.TxtDocidcard.Name = "TxtDocidcard"
        Me.TxtDocidcard.Size = New System.Drawing.Size(303, 20)
        Me.TxtDocidcard.TabIndex = 13
        '
        'LbDocidcard
        '
        Me.LbDocidcard.AutoSize = True
        Me.LbDocidcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocidcard.Location = New System.Drawing.Point(616, 90)
        Me.LbDocidcard.Name = "LbDocidcard"
        Me.LbDocidcard.Size = New System.Drawing.Size(66, 13)
        Me.LbDocidcard.TabIndex = 177
        Me.LbDocidcard.Text = "เลขประจำตัว"
        Me.LbDocidcard.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtDocwebsite
        '
        Me.TxtDocwebsite.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocwebsite.Location = New System.Drawing.Point(413, 139)
        Me.TxtDocwebsite.MaxLength = 200
        Me.TxtDocwebsite.Name = "TxtDocwebsite"
        Me.TxtDocwebsite.Size = New System.Drawing.Size(200, 20)
        Me.TxtDocwebsite.TabIndex = 19
        '
        'LbDocwebsite
        '
        Me.LbDocwebsite.AutoSize = True
        Me.LbDocwebsite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocwebsite.Location = New System.Drawing.Point(342, 142)
        Me.LbDocwebsite.Name = "LbDocwebsite"
        Me.LbDocwebsite.Size = New System.Drawing.Size(46, 13)
        Me.LbDocwebsite.TabIndex = 175
        Me.LbDocwebsite.Text = "Website"
        Me.LbDocwebsite.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtDocbranchcode
        '
        Me.TxtDocbranchcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocbranchcode.Location = New System.Drawing.Point(685, 113)
        Me.TxtDocbranchcode.MaxLength = 30
        Me.TxtDocbranchcode.Name = "TxtDocbranchcode"
        Me.TxtDocbranchcode.Size = New System.Drawing.Size(303, 20)
        Me.TxtDocbranchcode.TabIndex = 14
        '
        'LbDocemail
        '
        Me.LbDocemail.AutoSize = True
        Me.LbDocemail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocemail.Location = New System.Drawing.Point(11, 142)
        Me.LbDocemail.Name = "LbDocemail"
        Me.LbDocemail.Size = New System.Drawing.Size(35, 13)
        Me.LbDocemail.TabIndex = 173
        Me.LbDocemail.Text = "E-mail"
        Me.LbDocemail.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtDocfax
        '
        Me.TxtDocfax.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocfax.Location = New System.Drawing.Point(413, 113)
        Me.TxtDocfax.MaxLength = 200
        Me.TxtDocfax.Name = "TxtDocfax"
        Me.TxtDocfax.Size = New System.Drawing.Size(200, 20)
        Me.TxtDocfax.TabIndex = 15
        '
        'LbDocfax
        '
        Me.LbDocfax.AutoSize = True
        Me.LbDocfax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocfax.Location = New System.Drawing.Point(342, 115)
        Me.LbDocfax.Name = "LbDocfax"
        Me.LbDocfax.Size = New System.Drawing.Size(37, 13)
        Me.LbDocfax.TabIndex = 171
        Me.LbDocfax.Text = "แฟกซ์"
        '
        'TxtDoctel
        '
        Me.TxtDoctel.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDoctel.Location = New System.Drawing.Point(95, 113)
        Me.TxtDoctel.MaxLength = 200
        Me.TxtDoctel.Name = "TxtDoctel"
        Me.TxtDoctel.Size = New System.Drawing.Size(241, 20)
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
        Me.TxtDocaddr2.Location = New System.Drawing.Point(413, 87)
        Me.TxtDocaddr2.MaxLength = 100
        Me.TxtDocaddr2.Name = "TxtDocaddr2"
        Me.TxtDocaddr2.Size = New System.Drawing.Size(200, 20)
        Me.TxtDocaddr2.TabIndex = 11
        '
        'TxtDocaddr1
        '
        Me.TxtDocaddr1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocaddr1.Location = New System.Drawing.Point(95, 87)
        Me.TxtDocaddr1.MaxLength = 100
        Me.TxtDocaddr1.Name = "TxtDocaddr1"
        Me.TxtDocaddr1.Size = New System.Drawing.Size(312, 20)
        Me.TxtDocaddr1.TabIndex = 10
        '
        'LbDocaddr1
        '
        Me.LbDocaddr1.AutoSize = True
        Me.LbDocaddr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocaddr1.Location = New System.Drawing.Point(11, 90)
        Me.LbDocaddr1.Name = "LbDocaddr1"
        Me.LbDocaddr1.Size = New System.Drawing.Size(27, 13)
        Me.LbDocaddr1.TabIndex = 165
        Me.LbDocaddr1.Text = "ที่อยู่"
        '
        'TxtDocname
        '
        Me.TxtDocname.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocname.Location = New System.Drawing.Point(685, 61)
        Me.TxtDocname.MaxLength = 200
        Me.TxtDocname.Name = "TxtDocname"
        Me.TxtDocname.Size = New System.Drawing.Size(303, 20)
        Me.TxtDocname.TabIndex = 9
        '
        'LbDocname
        '
        Me.LbDocname.AutoSize = True
        Me.LbDocname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocname.Location = New System.Drawing.Point(619, 64)
        Me.LbDocname.Name = "LbDocname"
        Me.LbDocname.Size = New System.Drawing.Size(20, 13)
        Me.LbDocname.TabIndex = 163
        Me.LbDocname.Text = "ชื่อ"
        '
        'TxtDoctitle
        '
        Me.TxtDoctitle.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDoctitle.Location = New System.Drawing.Point(413, 61)
        Me.TxtDoctitle.MaxLength = 30
        Me.TxtDoctitle.Name = "TxtDoctitle"
        Me.TxtDoctitle.Size = New System.Drawing.Size(200, 20)
        Me.TxtDoctitle.TabIndex = 8
        '
        'LbDoctitle
        '
        Me.LbDoctitle.AutoSize = True
        Me.LbDoctitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDoctitle.Location = New System.Drawing.Point(342, 64)
        Me.LbDoctitle.Name = "LbDoctitle"
        Me.LbDoctitle.Size = New System.Drawing.Size(65, 13)
        Me.LbDoctitle.TabIndex = 161
        Me.LbDoctitle.Text = "คำนำหน้าชื่อ"
        '
        'TxtDoccode
        '
        Me.TxtDoccode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDoccode.Location = New System.Drawing.Point(95, 61)
        Me.TxtDoccode.MaxLength = 30
        Me.TxtDoccode.Name = "TxtDoccode"
        Me.TxtDoccode.Size = New System.Drawing.Size(175, 20)
        Me.TxtDoccode.TabIndex = 7
        '
        'LbDoccode
        '
        Me.LbDoccode.AutoSize = True
        Me.LbDoccode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDoccode.Location = New System.Drawing.Point(11, 64)
        Me.LbDoccode.Name = "LbDoccode"
        Me.LbDoccode.Size = New System.Drawing.Size(51, 13)
        Me.LbDoccode.TabIndex = 159
        Me.LbDoccode.Text = "รหัสลูกค้า"
        '
        'TxtArcarddoc
        '
        Me.TxtArcarddoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtArcarddoc.Location = New System.Drawing.Point(413, 35)
        Me.TxtArcarddoc.MaxLength = 30
        Me.TxtArcarddoc.Name = "TxtArcarddoc"
        Me.TxtArcarddoc.Size = New System.Drawing.Size(200, 20)
        Me.TxtArcarddoc.TabIndex = 4
        '
        'LbArcarddoc
        '
        Me.LbArcarddoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcarddoc.Location = New System.Drawing.Point(342, 38)
        Me.LbArcarddoc.Name = "LbArcarddoc"
        Me.LbArcarddoc.Size = New System.Drawing.Size(78, 13)
        Me.LbArcarddoc.TabIndex = 157
        Me.LbArcarddoc.Text = "เลขที่สัญญา"
        '
        'TxtRoomcode
        '
        Me.TxtRoomcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRoomcode.Location = New System.Drawing.Point(95, 35)
        Me.TxtRoomcode.MaxLength = 30
        Me.TxtRoomcode.Name = "TxtRoomcode"
        Me.TxtRoomcode.Size = New System.Drawing.Size(175, 20)
        Me.TxtRoomcode.TabIndex = 3
        '
        'LbRoomcode
        '
        Me.LbRoomcode.AutoSize = True
        Me.LbRoomcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoomcode.Location = New System.Drawing.Point(11, 38)
        Me.LbRoomcode.Name = "LbRoomcode"
        Me.LbRoomcode.Size = New System.Drawing.Size(59, 13)
        Me.LbRoomcode.TabIndex = 155
        Me.LbRoomcode.Text = "รหัสห้องพัก"
        '
        'LbPayitem
        '
        Me.LbPayitem.AutoSize = True
        Me.LbPayitem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPayitem.Location = New System.Drawing.Point(619, 38)
        Me.LbPayitem.Name = "LbPayitem"
        Me.LbPayitem.Size = New System.Drawing.Size(55, 13)
        Me.LbPayitem.TabIndex = 153
        Me.LbPayitem.Text = "งวดที่ชำระ"
        Me.LbPayitem.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtDocno
        '
        Me.TxtDocno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocno.Location = New System.Drawing.Point(95, 9)
        Me.TxtDocno.MaxLength = 30
        Me.TxtDocno.Name = "TxtDocno"
        Me.TxtDocno.Size = New System.Drawing.Size(175, 20)
        Me.TxtDocno.TabIndex = 0
        '
        'LbDocno
        '
        Me.LbDocno.AutoSize = True
        Me.LbDocno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocno.Location = New System.Drawing.Point(11, 13)
        Me.LbDocno.Name = "LbDocno"
        Me.LbDocno.Size = New System.Drawing.Size(66, 13)
        Me.LbDocno.TabIndex = 149
        Me.LbDocno.Text = "เลขที่เอกสาร"
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(309, 7)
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
        Me.BtnRundoc.Location = New System.Drawing.Point(276, 7)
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
        Me.LbDays.Location = New System.Drawing.Point(342, 13)
        Me.LbDays.Name = "LbDays"
        Me.LbDays.Size = New System.Drawing.Size(46, 13)
        Me.LbDays.TabIndex = 150
        Me.LbDays.Text = "วันที่"
        '
        'TxtDays
        '
        Me.TxtDays.EditValue = Nothing
        Me.TxtDays.Location = New System.Drawing.Point(413, 9)
        Me.TxtDays.Name = "TxtDays"
        Me.TxtDays.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDays.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift), System.Windows.Forms.Keys))
        Me.TxtDays.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDays.Size = New System.Drawing.Size(119, 20)
        Me.TxtDays.TabIndex = 1
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'Frm_otherpay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_otherpay"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกค่าใช้จ่ายประจำงวด"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtTimes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalamount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotaltax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotaltrade.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
