Partial Class Frm_calccard
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_calccard))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ChkPrinttype = New System.Windows.Forms.CheckBox()
        Me.BtnFinddata = New System.Windows.Forms.Button()
        Me.TxtDes = New System.Windows.Forms.TextBox()
        Me.LbDes = New System.Windows.Forms.Label()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Docno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Payitem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Roomcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Arcarddoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Docname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Dateline = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Doctel = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemComboBox7 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.Totalamount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Totaldepositmoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Totalall = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Totalreducemoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCalcEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Totalreserve = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemComboBox6 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RpTotalall = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpTotalpaymoney = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpTotalremain = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.GridControldetail = New DevExpress.XtraGrid.GridControl()
        Me.GridViewDetail = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Itemsroom = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Roomcodemoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Acccode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Accdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Meterbeginno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Meterendno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Quan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpQuan = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Price = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpRpPaymoney = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Reduceitemmoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Moneytrade = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Moneytax = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Amount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpAmount = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Paytype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpPaytype = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RpProcesstype = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.TxtYear = New System.Windows.Forms.MaskedTextBox()
        Me.LbYear = New System.Windows.Forms.Label()
        Me.ComboMonth = New System.Windows.Forms.ComboBox()
        Me.LbMonth = New System.Windows.Forms.Label()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalpaymoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalremain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControldetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpQuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpRpPaymoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpPaytype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpProcesstype, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.ToolStripSave.Size = New System.Drawing.Size(132, 28)
        Me.ToolStripSave.Text = "ประมวลผลค่าเช่า (F2)"
        Me.ToolStripSave.ToolTipText = "บันทึกข้อมูล"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripSeparator1, Me.ToolStripDel, Me.ToolStripClear, Me.ToolStripPrint, Me.ToolStripDesign, Me.ToolStripSeparator2, Me.ToolStripExit})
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
        'ToolStripDel
        '
        Me.ToolStripDel.Image = CType(resources.GetObject("ToolStripDel.Image"), System.Drawing.Image)
        Me.ToolStripDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDel.Name = "ToolStripDel"
        Me.ToolStripDel.Size = New System.Drawing.Size(93, 28)
        Me.ToolStripDel.Text = "ยกเลิก (F3)  "
        Me.ToolStripDel.ToolTipText = "ลบข้อมูล"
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
        Me.TabPage1.Controls.Add(Me.ChkPrinttype)
        Me.TabPage1.Controls.Add(Me.BtnFinddata)
        Me.TabPage1.Controls.Add(Me.TxtDes)
        Me.TabPage1.Controls.Add(Me.LbDes)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Controls.Add(Me.GridControldetail)
        Me.TabPage1.Controls.Add(Me.ProgressBar)
        Me.TabPage1.Controls.Add(Me.TxtYear)
        Me.TabPage1.Controls.Add(Me.LbYear)
        Me.TabPage1.Controls.Add(Me.ComboMonth)
        Me.TabPage1.Controls.Add(Me.LbMonth)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 518)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลประมวลผลใบแจ้งหนี้ค่าเช่าห้องพัก"
        '
        'ChkPrinttype
        '
        Me.ChkPrinttype.AutoSize = True
        Me.ChkPrinttype.Checked = True
        Me.ChkPrinttype.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChkPrinttype.Location = New System.Drawing.Point(267, 8)
        Me.ChkPrinttype.Name = "ChkPrinttype"
        Me.ChkPrinttype.Size = New System.Drawing.Size(138, 17)
        Me.ChkPrinttype.TabIndex = 285
        Me.ChkPrinttype.Text = "พิมพ์เอกสารเต็มรูปแบบ"
        Me.ChkPrinttype.UseVisualStyleBackColor = True
        '
        'BtnFinddata
        '
        Me.BtnFinddata.Image = CType(resources.GetObject("BtnFinddata.Image"), System.Drawing.Image)
        Me.BtnFinddata.Location = New System.Drawing.Point(941, 4)
        Me.BtnFinddata.Name = "BtnFinddata"
        Me.BtnFinddata.Size = New System.Drawing.Size(47, 23)
        Me.BtnFinddata.TabIndex = 3
        Me.BtnFinddata.UseVisualStyleBackColor = True
        '
        'TxtDes
        '
        Me.TxtDes.Location = New System.Drawing.Point(545, 6)
        Me.TxtDes.MaxLength = 200
        Me.TxtDes.Name = "TxtDes"
        Me.TxtDes.Size = New System.Drawing.Size(390, 20)
        Me.TxtDes.TabIndex = 2
        '
        'LbDes
        '
        Me.LbDes.AutoSize = True
        Me.LbDes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDes.Location = New System.Drawing.Point(433, 9)
        Me.LbDes.Name = "LbDes"
        Me.LbDes.Size = New System.Drawing.Size(106, 13)
        Me.LbDes.TabIndex = 284
        Me.LbDes.Text = "รายละเอียดการค้นหา"
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(8, 33)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox6, Me.RepositoryItemComboBox7, Me.RpTotalall, Me.RpTotalpaymoney, Me.RpTotalremain, Me.RepositoryItemCalcEdit1})
        Me.GridControl.Size = New System.Drawing.Size(980, 260)
        Me.GridControl.TabIndex = 4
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Docno, Me.Payitem, Me.Roomcode, Me.Arcarddoc, Me.Docname, Me.Dateline, Me.Doctel, Me.Totalamount, Me.Totaldepositmoney, Me.Totalall, Me.Totalreducemoney, Me.Totalreserve})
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
        Me.Docno.Visible = True
        Me.Docno.VisibleIndex = 2
        Me.Docno.Width = 103
        '
        'Payitem
        '
        Me.Payitem.Caption = "งวดการชำระ"
        Me.Payitem.FieldName = "Payitem"
        Me.Payitem.Name = "Payitem"
        Me.Payitem.OptionsColumn.AllowEdit = False
        Me.Payitem.OptionsColumn.AllowFocus = False
        Me.Payitem.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Payitem.OptionsFilter.AllowAutoFilter = False
        Me.Payitem.OptionsFilter.AllowFilter = False
        Me.Payitem.Width = 117
        '
        'Roomcode
        '
        Me.Roomcode.Caption = "รหัสห้องพัก"
        Me.Roomcode.FieldName = "Roomcode"
        Me.Roomcode.Name = "Roomcode"
        Me.Roomcode.OptionsColumn.AllowEdit = False
        Me.Roomcode.OptionsColumn.AllowFocus = False
        Me.Roomcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Roomcode.OptionsFilter.AllowAutoFilter = False
        Me.Roomcode.OptionsFilter.AllowFilter = False
        Me.Roomcode.Visible = True
        Me.Roomcode.VisibleIndex = 0
        Me.Roomcode.Width = 89
        '
        'Arcarddoc
        '
        Me.Arcarddoc.Caption = "เลขที่สัญญา"
        Me.Arcarddoc.FieldName = "Arcarddoc"
        Me.Arcarddoc.Name = "Arcarddoc"
        Me.Arcarddoc.OptionsColumn.AllowEdit = False
        Me.Arcarddoc.OptionsColumn.AllowFocus = False
        Me.Arcarddoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Arcarddoc.OptionsFilter.AllowAutoFilter = False
        Me.Arcarddoc.OptionsFilter.AllowFilter = False
        Me.Arcarddoc.Visible = True
        Me.Arcarddoc.VisibleIndex = 1
        Me.Arcarddoc.Width = 90
        '
        'Docname
        '
        Me.Docname.Caption = "ชื่อ"
        Me.Docname.FieldName = "Docname"
        Me.Docname.Name = "Docname"
        Me.Docname.OptionsColumn.AllowEdit = False
        Me.Docname.OptionsColumn.AllowFocus = False
        Me.Docname.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Docname.OptionsFilter.AllowAutoFilter = False
        Me.Docname.OptionsFilter.AllowFilter = False
        Me.Docname.Visible = True
        Me.Docname.VisibleIndex = 4
        Me.Docname.Width = 173
        '
        'Dateline
        '
        Me.Dateline.Caption = "วันที่ครบกำหนด"
        Me.Dateline.FieldName = "Dateline"
        Me.Dateline.Name = "Dateline"
        Me.Dateline.OptionsColumn.AllowEdit = False
        Me.Dateline.OptionsColumn.AllowFocus = False
        Me.Dateline.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Dateline.OptionsFilter.AllowAutoFilter = False
        Me.Dateline.OptionsFilter.AllowFilter = False
        Me.Dateline.Visible = True
        Me.Dateline.VisibleIndex = 3
        Me.Dateline.Width = 89
        '
        'Doctel
        '
        Me.Doctel.Caption = "เบอร์โทร"
        Me.Doctel.ColumnEdit = Me.RepositoryItemComboBox7
        Me.Doctel.FieldName = "Doctel"
        Me.Doctel.Name = "Doctel"
        Me.Doctel.OptionsColumn.AllowEdit = False
        Me.Doctel.OptionsColumn.AllowFocus = False
        Me.Doctel.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Doctel.OptionsFilter.AllowAutoFilter = False
        Me.Doctel.OptionsFilter.AllowFilter = False
        Me.Doctel.Visible = True
        Me.Doctel.VisibleIndex = 5
        Me.Doctel.Width = 79
        '
        'RepositoryItemComboBox7
        '
        Me.RepositoryItemComboBox7.AutoHeight = False
        Me.RepositoryItemComboBox7.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox7.Name = "RepositoryItemComboBox7"
        Me.RepositoryItemComboBox7.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'Totalamount
        '
        Me.Totalamount.AppearanceCell.Options.UseTextOptions = True
        Me.Totalamount.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Totalamount.Caption = "รวมเงิน"
        Me.Totalamount.DisplayFormat.FormatString = "n2"
        Me.Totalamount.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totalamount.FieldName = "Totalamount"
        Me.Totalamount.Name = "Totalamount"
        Me.Totalamount.OptionsColumn.AllowEdit = False
        Me.Totalamount.OptionsColumn.AllowFocus = False
        Me.Totalamount.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totalamount.OptionsFilter.AllowAutoFilter = False
        Me.Totalamount.OptionsFilter.AllowFilter = False
        Me.Totalamount.Visible = True
        Me.Totalamount.VisibleIndex = 6
        Me.Totalamount.Width = 86
        '
        'Totaldepositmoney
        '
        Me.Totaldepositmoney.AppearanceCell.Options.UseTextOptions = True
        Me.Totaldepositmoney.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Totaldepositmoney.Caption = "ชำระล่วงหน้าคงเหลือ"
        Me.Totaldepositmoney.DisplayFormat.FormatString = "n2"
        Me.Totaldepositmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totaldepositmoney.FieldName = "Totaldepositmoney"
        Me.Totaldepositmoney.Name = "Totaldepositmoney"
        Me.Totaldepositmoney.OptionsColumn.AllowEdit = False
        Me.Totaldepositmoney.OptionsColumn.AllowFocus = False
        Me.Totaldepositmoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totaldepositmoney.OptionsFilter.AllowAutoFilter = False
        Me.Totaldepositmoney.OptionsFilter.AllowFilter = False
        Me.Totaldepositmoney.Width = 120
        '
        'Totalall
        '
        Me.Totalall.AppearanceCell.Options.UseTextOptions = True
        Me.Totalall.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Totalall.Caption = "รวมทั้งสิ้น"
        Me.Totalall.DisplayFormat.FormatString = "n2"
        Me.Totalall.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totalall.FieldName = "Totalall"
        Me.Totalall.Name = "Totalall"
        Me.Totalall.OptionsColumn.AllowEdit = False
        Me.Totalall.OptionsColumn.AllowFocus = False
        Me.Totalall.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totalall.OptionsFilter.AllowAutoFilter = False
        Me.Totalall.OptionsFilter.AllowFilter = False
        Me.Totalall.Visible = True
        Me.Totalall.VisibleIndex = 8
        Me.Totalall.Width = 90
        '
        'Totalreducemoney
        '
        Me.Totalreducemoney.AppearanceCell.Options.UseTextOptions = True
        Me.Totalreducemoney.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Totalreducemoney.Caption = "ส่วนลด"
        Me.Totalreducemoney.ColumnEdit = Me.RepositoryItemCalcEdit1
        Me.Totalreducemoney.DisplayFormat.FormatString = "n2"
        Me.Totalreducemoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totalreducemoney.FieldName = "Totalreducemoney"
        Me.Totalreducemoney.Name = "Totalreducemoney"
        Me.Totalreducemoney.OptionsColumn.AllowEdit = False
        Me.Totalreducemoney.OptionsColumn.AllowFocus = False
        Me.Totalreducemoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totalreducemoney.OptionsFilter.AllowAutoFilter = False
        Me.Totalreducemoney.OptionsFilter.AllowFilter = False
        Me.Totalreducemoney.Visible = True
        Me.Totalreducemoney.VisibleIndex = 7
        Me.Totalreducemoney.Width = 56
        '
        'RepositoryItemCalcEdit1
        '
        Me.RepositoryItemCalcEdit1.AutoHeight = False
        Me.RepositoryItemCalcEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit1.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit1.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit1.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit1.Mask.EditMask = "n2"
        Me.RepositoryItemCalcEdit1.Name = "RepositoryItemCalcEdit1"
        '
        'Totalreserve
        '
        Me.Totalreserve.AppearanceCell.Options.UseTextOptions = True
        Me.Totalreserve.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Totalreserve.Caption = "เงินจองคงเหลือ"
        Me.Totalreserve.DisplayFormat.FormatString = "n2"
        Me.Totalreserve.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totalreserve.FieldName = "Totalreserve"
        Me.Totalreserve.Name = "Totalreserve"
        Me.Totalreserve.OptionsColumn.AllowEdit = False
        Me.Totalreserve.OptionsColumn.AllowFocus = False
        Me.Totalreserve.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Totalreserve.OptionsFilter.AllowAutoFilter = False
        Me.Totalreserve.OptionsFilter.AllowFilter = False
        Me.Totalreserve.Width = 93
        '
        'RepositoryItemComboBox6
        '
        Me.RepositoryItemComboBox6.AutoHeight = False
        Me.RepositoryItemComboBox6.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox6.Name = "RepositoryItemComboBox6"
        Me.RepositoryItemComboBox6.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'RpTotalall
        '
        Me.RpTotalall.AutoHeight = False
        Me.RpTotalall.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpTotalall.DisplayFormat.FormatString = "n2"
        Me.RpTotalall.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalall.EditFormat.FormatString = "n2"
        Me.RpTotalall.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalall.Name = "RpTotalall"
        '
        'RpTotalpaymoney
        '
        Me.RpTotalpaymoney.AutoHeight = False
        Me.RpTotalpaymoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpTotalpaymoney.Name = "RpTotalpaymoney"
        '
        'RpTotalremain
        '
        Me.RpTotalremain.AutoHeight = False
        Me.RpTotalremain.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpTotalremain.Name = "RpTotalremain"
        '
        'GridControldetail
        '
        Me.GridControldetail.Location = New System.Drawing.Point(9, 299)
        Me.GridControldetail.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControldetail.MainView = Me.GridViewDetail
        Me.GridControldetail.Name = "GridControldetail"
        Me.GridControldetail.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpPaytype, Me.RpRpPaymoney, Me.RpProcesstype, Me.RpAmount, Me.RpQuan})
        Me.GridControldetail.Size = New System.Drawing.Size(979, 193)
        Me.GridControldetail.TabIndex = 5
        Me.GridControldetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewDetail})
        '
        'GridViewDetail
        '
        Me.GridViewDetail.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDetail.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewDetail.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDetail.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewDetail.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewDetail.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewDetail.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewDetail.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewDetail.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewDetail.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewDetail.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewDetail.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewDetail.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewDetail.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewDetail.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewDetail.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewDetail.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewDetail.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewDetail.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewDetail.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewDetail.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewDetail.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewDetail.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDetail.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewDetail.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDetail.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewDetail.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewDetail.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewDetail.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewDetail.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewDetail.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewDetail.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewDetail.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewDetail.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewDetail.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewDetail.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewDetail.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewDetail.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewDetail.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewDetail.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewDetail.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewDetail.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewDetail.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewDetail.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewDetail.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDetail.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewDetail.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDetail.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewDetail.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewDetail.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewDetail.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewDetail.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewDetail.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDetail.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDetail.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewDetail.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewDetail.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewDetail.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewDetail.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDetail.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDetail.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewDetail.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewDetail.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewDetail.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewDetail.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewDetail.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDetail.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewDetail.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewDetail.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDetail.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDetail.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewDetail.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewDetail.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewDetail.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewDetail.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewDetail.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewDetail.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDetail.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewDetail.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDetail.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewDetail.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewDetail.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewDetail.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewDetail.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewDetail.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewDetail.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewDetail.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewDetail.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewDetail.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewDetail.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewDetail.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewDetail.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewDetail.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewDetail.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewDetail.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewDetail.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewDetail.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewDetail.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewDetail.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewDetail.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewDetail.Appearance.Row.Options.UseBackColor = True
        Me.GridViewDetail.Appearance.Row.Options.UseForeColor = True
        Me.GridViewDetail.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewDetail.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewDetail.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewDetail.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewDetail.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewDetail.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewDetail.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewDetail.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewDetail.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Itemsroom, Me.Roomcodemoney, Me.Acccode, Me.Accdes, Me.Meterbeginno, Me.Meterendno, Me.Quan, Me.Price, Me.Reduceitemmoney, Me.Moneytrade, Me.Moneytax, Me.Amount, Me.Paytype})
        Me.GridViewDetail.GridControl = Me.GridControldetail
        Me.GridViewDetail.Name = "GridViewDetail"
        Me.GridViewDetail.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewDetail.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewDetail.OptionsCustomization.AllowGroup = False
        Me.GridViewDetail.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewDetail.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewDetail.OptionsView.ShowGroupPanel = False
        Me.GridViewDetail.OptionsView.ShowIndicator = False
        Me.GridViewDetail.PaintStyleName = "Office2003"
        '
        'Itemsroom
        '
        Me.Itemsroom.Caption = "No."
        Me.Itemsroom.FieldName = "Items"
        Me.Itemsroom.Name = "Itemsroom"
        Me.Itemsroom.Width = 41
        '
        'Roomcodemoney
        '
        Me.Roomcodemoney.Caption = "รหัสห้องพัก"
        Me.Roomcodemoney.FieldName = "Roomcode"
        Me.Roomcodemoney.Name = "Roomcodemoney"
        Me.Roomcodemoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Roomcodemoney.OptionsFilter.AllowAutoFilter = False
        Me.Roomcodemoney.OptionsFilter.AllowFilter = False
        Me.Roomcodemoney.Width = 81
        '
        'Acccode
        '
        Me.Acccode.Caption = "รหัสบัญชี"
        Me.Acccode.FieldName = "Acccode"
        Me.Acccode.Name = "Acccode"
        Me.Acccode.OptionsColumn.AllowEdit = False
        Me.Acccode.OptionsColumn.AllowFocus = False
        Me.Acccode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Acccode.OptionsFilter.AllowAutoFilter = False
        Me.Acccode.OptionsFilter.AllowFilter = False
        Me.Acccode.Visible = True
        Me.Acccode.VisibleIndex = 0
        Me.Acccode.Width = 93
        '
        'Accdes
        '
        Me.Accdes.Caption = "รายละเอียด"
        Me.Accdes.FieldName = "Accdes"
        Me.Accdes.Name = "Accdes"
        Me.Accdes.OptionsColumn.AllowEdit = False
        Me.Accdes.OptionsColumn.AllowFocus = False
        Me.Accdes.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Accdes.OptionsFilter.AllowAutoFilter = False
        Me.Accdes.OptionsFilter.AllowFilter = False
        Me.Accdes.Visible = True
        Me.Accdes.VisibleIndex = 1
        Me.Accdes.Width = 199
        '
        'Meterbeginno
        '
        Me.Meterbeginno.Caption = "เลขมิเตอร์เริ่มต้น"
        Me.Meterbeginno.FieldName = "Meterbeginno"
        Me.Meterbeginno.Name = "Meterbeginno"
        Me.Meterbeginno.OptionsColumn.AllowEdit = False
        Me.Meterbeginno.OptionsColumn.AllowFocus = False
        Me.Meterbeginno.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Meterbeginno.OptionsFilter.AllowAutoFilter = False
        Me.Meterbeginno.OptionsFilter.AllowFilter = False
        Me.Meterbeginno.Visible = True
        Me.Meterbeginno.VisibleIndex = 2
        Me.Meterbeginno.Width = 105
        '
        'Meterendno
        '
        Me.Meterendno.Caption = "ถึง"
        Me.Meterendno.FieldName = "Meterendno"
        Me.Meterendno.Name = "Meterendno"
        Me.Meterendno.OptionsColumn.AllowEdit = False
        Me.Meterendno.OptionsColumn.AllowFocus = False
        Me.Meterendno.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Meterendno.OptionsFilter.AllowAutoFilter = False
        Me.Meterendno.OptionsFilter.AllowFilter = False
        Me.Meterendno.Visible = True
        Me.Meterendno.VisibleIndex = 3
        Me.Meterendno.Width = 89
        '
        'Quan
        '
        Me.Quan.Caption = "จำนวน"
        Me.Quan.ColumnEdit = Me.RpQuan
        Me.Quan.DisplayFormat.FormatString = "n2"
        Me.Quan.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Quan.FieldName = "Quan"
        Me.Quan.Name = "Quan"
        Me.Quan.OptionsColumn.AllowEdit = False
        Me.Quan.OptionsColumn.AllowFocus = False
        Me.Quan.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Quan.OptionsFilter.AllowAutoFilter = False
        Me.Quan.OptionsFilter.AllowFilter = False
        Me.Quan.Visible = True
        Me.Quan.VisibleIndex = 4
        Me.Quan.Width = 52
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
        'Price
        '
        Me.Price.Caption = "ราคา"
        Me.Price.ColumnEdit = Me.RpRpPaymoney
        Me.Price.DisplayFormat.FormatString = "n2"
        Me.Price.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Price.FieldName = "Price"
        Me.Price.Name = "Price"
        Me.Price.OptionsColumn.AllowEdit = False
        Me.Price.OptionsColumn.AllowFocus = False
        Me.Price.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Price.OptionsFilter.AllowAutoFilter = False
        Me.Price.OptionsFilter.AllowFilter = False
        Me.Price.Visible = True
        Me.Price.VisibleIndex = 5
        Me.Price.Width = 92
        '
        'RpRpPaymoney
        '
        Me.RpRpPaymoney.AutoHeight = False
        Me.RpRpPaymoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpRpPaymoney.DisplayFormat.FormatString = "n2"
        Me.RpRpPaymoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpRpPaymoney.EditFormat.FormatString = "n2"
        Me.RpRpPaymoney.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpRpPaymoney.Mask.EditMask = "n2"
        Me.RpRpPaymoney.Name = "RpRpPaymoney"
        '
        'Reduceitemmoney
        '
        Me.Reduceitemmoney.AppearanceCell.Options.UseTextOptions = True
        Me.Reduceitemmoney.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Reduceitemmoney.Caption = "ส่วนลด"
        Me.Reduceitemmoney.DisplayFormat.FormatString = "n2"
        Me.Reduceitemmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Reduceitemmoney.FieldName = "Reduceitemmoney"
        Me.Reduceitemmoney.Name = "Reduceitemmoney"
        Me.Reduceitemmoney.OptionsColumn.AllowEdit = False
        Me.Reduceitemmoney.OptionsColumn.AllowFocus = False
        Me.Reduceitemmoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Reduceitemmoney.OptionsFilter.AllowAutoFilter = False
        Me.Reduceitemmoney.OptionsFilter.AllowFilter = False
        Me.Reduceitemmoney.Visible = True
        Me.Reduceitemmoney.VisibleIndex = 6
        '
        'Moneytrade
        '
        Me.Moneytrade.AppearanceCell.Options.UseTextOptions = True
        Me.Moneytrade.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Moneytrade.Caption = "มูลค่า"
        Me.Moneytrade.DisplayFormat.FormatString = "n2"
        Me.Moneytrade.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Moneytrade.FieldName = "Moneytrade"
        Me.Moneytrade.Name = "Moneytrade"
        Me.Moneytrade.OptionsColumn.AllowEdit = False
        Me.Moneytrade.OptionsColumn.AllowFocus = False
        Me.Moneytrade.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Moneytrade.OptionsFilter.AllowAutoFilter = False
        Me.Moneytrade.OptionsFilter.AllowFilter = False
        Me.Moneytrade.Visible = True
        Me.Moneytrade.VisibleIndex = 7
        '
        'Moneytax
        '
        Me.Moneytax.AppearanceCell.Options.UseTextOptions = True
        Me.Moneytax.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Moneytax.Caption = "ภาษี"
        Me.Moneytax.DisplayFormat.FormatString = "n2"
        Me.Moneytax.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Moneytax.FieldName = "Moneytax"
        Me.Moneytax.Name = "Moneytax"
        Me.Moneytax.OptionsColumn.AllowEdit = False
        Me.Moneytax.OptionsColumn.AllowFocus = False
        Me.Moneytax.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Moneytax.OptionsFilter.AllowAutoFilter = False
        Me.Moneytax.OptionsFilter.AllowFilter = False
        Me.Moneytax.Visible = True
        Me.Moneytax.VisibleIndex = 8
        Me.Moneytax.Width = 86
        '
        'Amount
        '
        Me.Amount.Caption = "รวมเงิน"
        Me.Amount.ColumnEdit = Me.RpAmount
        Me.Amount.DisplayFormat.FormatString = "n2"
        Me.Amount.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Amount.FieldName = "Amount"
        Me.Amount.Name = "Amount"
        Me.Amount.OptionsColumn.AllowEdit = False
        Me.Amount.OptionsColumn.AllowFocus = False
        Me.Amount.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Amount.OptionsFilter.AllowAutoFilter = False
        Me.Amount.OptionsFilter.AllowFilter = False
        Me.Amount.Visible = True
        Me.Amount.VisibleIndex = 9
        Me.Amount.Width = 111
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
        'Paytype
        '
        Me.Paytype.Caption = "ประเภท"
        Me.Paytype.ColumnEdit = Me.RpPaytype
        Me.Paytype.FieldName = "Paytype"
        Me.Paytype.Name = "Paytype"
        Me.Paytype.OptionsColumn.AllowEdit = False
        Me.Paytype.OptionsColumn.AllowFocus = False
        Me.Paytype.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Paytype.OptionsFilter.AllowAutoFilter = False
        Me.Paytype.OptionsFilter.AllowFilter = False
        Me.Paytype.Width = 84
        '
        'RpPaytype
        '
        Me.RpPaytype.AutoHeight = False
        Me.RpPaytype.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpPaytype.Items.AddRange(New Object() {"M = รายได้หลัก", "T = รายได้ทั่วไป"})
        Me.RpPaytype.Name = "RpPaytype"
        Me.RpPaytype.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'RpProcesstype
        '
        Me.RpProcesstype.AutoHeight = False
        Me.RpProcesstype.Name = "RpProcesstype"
        Me.RpProcesstype.ValueChecked = "Y"
        Me.RpProcesstype.ValueUnchecked = "N"
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(8, 498)
        Me.ProgressBar.Maximum = 0
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(980, 12)
        Me.ProgressBar.TabIndex = 200
        '
        'TxtYear
        '
        Me.TxtYear.Location = New System.Drawing.Point(188, 6)
        Me.TxtYear.Mask = "0000"
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(46, 20)
        Me.TxtYear.TabIndex = 1
        '
        'LbYear
        '
        Me.LbYear.AutoSize = True
        Me.LbYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbYear.Location = New System.Drawing.Point(155, 9)
        Me.LbYear.Name = "LbYear"
        Me.LbYear.Size = New System.Drawing.Size(14, 13)
        Me.LbYear.TabIndex = 199
        Me.LbYear.Text = "ปี"
        '
        'ComboMonth
        '
        Me.ComboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMonth.FormattingEnabled = True
        Me.ComboMonth.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
        Me.ComboMonth.Location = New System.Drawing.Point(78, 6)
        Me.ComboMonth.Name = "ComboMonth"
        Me.ComboMonth.Size = New System.Drawing.Size(62, 21)
        Me.ComboMonth.TabIndex = 0
        '
        'LbMonth
        '
        Me.LbMonth.AutoSize = True
        Me.LbMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMonth.Location = New System.Drawing.Point(11, 9)
        Me.LbMonth.Name = "LbMonth"
        Me.LbMonth.Size = New System.Drawing.Size(61, 13)
        Me.LbMonth.TabIndex = 198
        Me.LbMonth.Text = "ประจำงวดที่"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'Frm_calccard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_calccard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ประมวลผลใบแจ้งหนี้ค่าเช่าห้องพัก"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalpaymoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalremain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControldetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpQuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpRpPaymoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpPaytype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpProcesstype, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
