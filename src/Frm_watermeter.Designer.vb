Partial Class Frm_watermeter
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_watermeter))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.LbMonth = New System.Windows.Forms.Label()
        Me.LbDays = New System.Windows.Forms.Label()
        Me.TxtDays = New DevExpress.XtraEditors.DateEdit()
        Me.TxtPersonname = New System.Windows.Forms.TextBox()
        Me.LbComments = New System.Windows.Forms.Label()
        Me.TxtComments = New System.Windows.Forms.TextBox()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Roomcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpRoomcode = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Arcarddoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpArcarddoc = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.OldWatermeter = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpOldWatermeter = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Watermeter = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpWatermeter = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Watermeterunit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpWatermeterunit = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Waterrate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpWaterrate = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Watermoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpWatermoney = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Watertype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpStcode = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RpSN = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RpReduceitemmoney = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RpLocationcode = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RpUscount = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RpQuan = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpCost = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpAmount = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpPrice = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Rp = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.BtnRemoveItem = New System.Windows.Forms.Button()
        Me.BtnAddItem = New System.Windows.Forms.Button()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LbPersontitle = New System.Windows.Forms.Label()
        Me.TxtPersontitle = New System.Windows.Forms.TextBox()
        Me.TxtYear = New System.Windows.Forms.MaskedTextBox()
        Me.LbYear = New System.Windows.Forms.Label()
        Me.ComboMonth = New System.Windows.Forms.ComboBox()
        Me.BtnSeekWater = New System.Windows.Forms.Button()
        Me.LbPersoncode = New System.Windows.Forms.Label()
        Me.LbPersonname = New System.Windows.Forms.Label()
        Me.TxtPersoncode = New System.Windows.Forms.TextBox()
        Me.BtnSeekPersoncode = New System.Windows.Forms.Button()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.BtnAll = New System.Windows.Forms.Button()
        Me.ToolStrip.SuspendLayout()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpRoomcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpArcarddoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpOldWatermeter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpWatermeter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpWatermeterunit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpWaterrate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpWatermoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpStcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpSN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpReduceitemmoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpLocationcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpUscount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpQuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Rp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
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
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(300, 10)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 3
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'LbMonth
        '
        Me.LbMonth.AutoSize = True
        Me.LbMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMonth.Location = New System.Drawing.Point(8, 15)
        Me.LbMonth.Name = "LbMonth"
        Me.LbMonth.Size = New System.Drawing.Size(61, 13)
        Me.LbMonth.TabIndex = 69
        Me.LbMonth.Text = "ประจำงวดที่"
        '
        'LbDays
        '
        Me.LbDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDays.Location = New System.Drawing.Point(8, 42)
        Me.LbDays.Name = "LbDays"
        Me.LbDays.Size = New System.Drawing.Size(47, 13)
        Me.LbDays.TabIndex = 71
        Me.LbDays.Text = "วันที่"
        Me.LbDays.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtDays
        '
        Me.TxtDays.EditValue = Nothing
        Me.TxtDays.Location = New System.Drawing.Point(104, 39)
        Me.TxtDays.Name = "TxtDays"
        Me.TxtDays.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDays.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtDays.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDays.Size = New System.Drawing.Size(190, 20)
        Me.TxtDays.TabIndex = 2
        '
        'TxtPersonname
        '
        Me.TxtPersonname.Location = New System.Drawing.Point(559, 65)
        Me.TxtPersonname.MaxLength = 200
        Me.TxtPersonname.Name = "TxtPersonname"
        Me.TxtPersonname.Size = New System.Drawing.Size(336, 20)
        Me.TxtPersonname.TabIndex = 5
        '
        'LbComments
        '
        Me.LbComments.AutoSize = True
        Me.LbComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbComments.Location = New System.Drawing.Point(8, 94)
        Me.LbComments.Name = "LbComments"
        Me.LbComments.Size = New System.Drawing.Size(52, 13)
        Me.LbComments.TabIndex = 80
        Me.LbComments.Text = "หมายเหตุ"
        '
        'TxtComments
        '
        Me.TxtComments.Location = New System.Drawing.Point(103, 91)
        Me.TxtComments.MaxLength = 250
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(792, 20)
        Me.TxtComments.TabIndex = 6
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(10, 117)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpStcode, Me.RpSN, Me.RpReduceitemmoney, Me.RpLocationcode, Me.RpUscount, Me.RpQuan, Me.RpCost, Me.RpAmount, Me.RpPrice, Me.RpOldWatermeter, Me.RpWatermeter, Me.RpWatermeterunit, Me.Rp, Me.RpArcarddoc, Me.RpWatermoney, Me.RpWaterrate, Me.RpRoomcode})
        Me.GridControl.Size = New System.Drawing.Size(980, 362)
        Me.GridControl.TabIndex = 7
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Roomcode, Me.Arcarddoc, Me.OldWatermeter, Me.Watermeter, Me.Watermeterunit, Me.Waterrate, Me.Watermoney, Me.Watertype})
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
        'Roomcode
        '
        Me.Roomcode.Caption = "รหัสห้องพัก"
        Me.Roomcode.ColumnEdit = Me.RpRoomcode
        Me.Roomcode.FieldName = "Roomcode"
        Me.Roomcode.Name = "Roomcode"
        Me.Roomcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Roomcode.OptionsFilter.AllowAutoFilter = False
        Me.Roomcode.OptionsFilter.AllowFilter = False
        Me.Roomcode.Visible = True
        Me.Roomcode.VisibleIndex = 0
        Me.Roomcode.Width = 127
        '
        'RpRoomcode
        '
        Me.RpRoomcode.AutoHeight = False
        Me.RpRoomcode.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpRoomcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RpRoomcode.Name = "RpRoomcode"
        '
        'Arcarddoc
        '
        Me.Arcarddoc.Caption = "เลขที่สัญญา"
        Me.Arcarddoc.ColumnEdit = Me.RpArcarddoc
        Me.Arcarddoc.FieldName = "Arcarddoc"
        Me.Arcarddoc.Name = "Arcarddoc"
        Me.Arcarddoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Arcarddoc.OptionsFilter.AllowAutoFilter = False
        Me.Arcarddoc.OptionsFilter.AllowFilter = False
        Me.Arcarddoc.Visible = True
        Me.Arcarddoc.VisibleIndex = 1
        Me.Arcarddoc.Width = 136
        '
        'RpArcarddoc
        '
        Me.RpArcarddoc.AutoHeight = False
        Me.RpArcarddoc.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpArcarddoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RpArcarddoc.Name = "RpArcarddoc"
        '
        'OldWatermeter
        '
        Me.OldWatermeter.Caption = "เลขมิเตอร์ครั้งก่อน"
        Me.OldWatermeter.ColumnEdit = Me.RpOldWatermeter
        Me.OldWatermeter.FieldName = "OldWatermeter"
        Me.OldWatermeter.Name = "OldWatermeter"
        Me.OldWatermeter.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.OldWatermeter.OptionsFilter.AllowAutoFilter = False
        Me.OldWatermeter.OptionsFilter.AllowFilter = False
        Me.OldWatermeter.Visible = True
        Me.OldWatermeter.VisibleIndex = 2
        Me.OldWatermeter.Width = 138
        '
        'RpOldWatermeter
        '
        Me.RpOldWatermeter.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpOldWatermeter.AutoHeight = False
        Me.RpOldWatermeter.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpOldWatermeter.DisplayFormat.FormatString = "n2"
        Me.RpOldWatermeter.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpOldWatermeter.EditFormat.FormatString = "n2"
        Me.RpOldWatermeter.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpOldWatermeter.Mask.EditMask = "n2"
        Me.RpOldWatermeter.Name = "RpOldWatermeter"
        '
        'Watermeter
        '
        Me.Watermeter.Caption = "เลขมิเตอร์ครั้งนี้"
        Me.Watermeter.ColumnEdit = Me.RpWatermeter
        Me.Watermeter.FieldName = "Watermeter"
        Me.Watermeter.Name = "Watermeter"
        Me.Watermeter.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Watermeter.OptionsFilter.AllowAutoFilter = False
        Me.Watermeter.OptionsFilter.AllowFilter = False
        Me.Watermeter.Visible = True
        Me.Watermeter.VisibleIndex = 3
        Me.Watermeter.Width = 128
        '
        'RpWatermeter
        '
        Me.RpWatermeter.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpWatermeter.AutoHeight = False
        Me.RpWatermeter.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpWatermeter.DisplayFormat.FormatString = "n2"
        Me.RpWatermeter.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpWatermeter.EditFormat.FormatString = "n2"
        Me.RpWatermeter.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpWatermeter.Mask.EditMask = "n2"
        Me.RpWatermeter.Name = "RpWatermeter"
        '
        'Watermeterunit
        '
        Me.Watermeterunit.Caption = "จำนวนหน่วย"
        Me.Watermeterunit.ColumnEdit = Me.RpWatermeterunit
        Me.Watermeterunit.DisplayFormat.FormatString = "n2"
        Me.Watermeterunit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Watermeterunit.FieldName = "Watermeterunit"
        Me.Watermeterunit.Name = "Watermeterunit"
        Me.Watermeterunit.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Watermeterunit.OptionsFilter.AllowAutoFilter = False
        Me.Watermeterunit.OptionsFilter.AllowFilter = False
        Me.Watermeterunit.Visible = True
        Me.Watermeterunit.VisibleIndex = 4
        Me.Watermeterunit.Width = 108
        '
        'RpWatermeterunit
        '
        Me.RpWatermeterunit.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpWatermeterunit.AutoHeight = False
        Me.RpWatermeterunit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpWatermeterunit.DisplayFormat.FormatString = "n2"
        Me.RpWatermeterunit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpWatermeterunit.EditFormat.FormatString = "n2"
        Me.RpWatermeterunit.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpWatermeterunit.Mask.EditMask = "n2"
        Me.RpWatermeterunit.Name = "RpWatermeterunit"
        '
        'Waterrate
        '
        Me.Waterrate.Caption = "ค่าน้ำ/หน่วย"
        Me.Waterrate.ColumnEdit = Me.RpWaterrate
        Me.Waterrate.DisplayFormat.FormatString = "n2"
        Me.Waterrate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Waterrate.FieldName = "Waterrate"
        Me.Waterrate.Name = "Waterrate"
        Me.Waterrate.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Waterrate.OptionsFilter.AllowAutoFilter = False
        Me.Waterrate.OptionsFilter.AllowFilter = False
        Me.Waterrate.Visible = True
        Me.Waterrate.VisibleIndex = 5
        Me.Waterrate.Width = 96
        '
        'RpWaterrate
        '
        Me.RpWaterrate.AutoHeight = False
        Me.RpWaterrate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpWaterrate.DisplayFormat.FormatString = "n2"
        Me.RpWaterrate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpWaterrate.EditFormat.FormatString = "n2"
        Me.RpWaterrate.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpWaterrate.Mask.EditMask = "n2"
        Me.RpWaterrate.Name = "RpWaterrate"
        '
        'Watermoney
        '
        Me.Watermoney.Caption = "รวมเงิน"
        Me.Watermoney.ColumnEdit = Me.RpWatermoney
        Me.Watermoney.DisplayFormat.FormatString = "n2"
        Me.Watermoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Watermoney.FieldName = "Watermoney"
        Me.Watermoney.Name = "Watermoney"
        Me.Watermoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Watermoney.OptionsFilter.AllowAutoFilter = False
        Me.Watermoney.OptionsFilter.AllowFilter = False
        Me.Watermoney.Visible = True
        Me.Watermoney.VisibleIndex = 6
        Me.Watermoney.Width = 113
        '
        'RpWatermoney
        '
        Me.RpWatermoney.AutoHeight = False
        Me.RpWatermoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpWatermoney.DisplayFormat.FormatString = "n2"
        Me.RpWatermoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpWatermoney.EditFormat.FormatString = "n2"
        Me.RpWatermoney.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpWatermoney.Mask.EditMask = "n2"
        Me.RpWatermoney.Name = "RpWatermoney"
        '
        'Watertype
        '
        Me.Watertype.Caption = "ประเภทค่าน้ำ"
        Me.Watertype.FieldName = "Watertype"
        Me.Watertype.Name = "Watertype"
        Me.Watertype.OptionsColumn.AllowEdit = False
        Me.Watertype.OptionsColumn.AllowFocus = False
        Me.Watertype.OptionsFilter.AllowAutoFilter = False
        Me.Watertype.OptionsFilter.AllowFilter = False
        '
        'RpStcode
        '
        Me.RpStcode.AutoHeight = False
        Me.RpStcode.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpStcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RpStcode.Name = "RpStcode"
        '
        'RpSN
        '
        Me.RpSN.AutoHeight = False
        Me.RpSN.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpSN.Name = "RpSN"
        Me.RpSN.ReadOnly = True
        '
        'RpReduceitemmoney
        '
        Me.RpReduceitemmoney.AutoHeight = False
        Me.RpReduceitemmoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpReduceitemmoney.DisplayFormat.FormatString = "n2"
        Me.RpReduceitemmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpReduceitemmoney.EditFormat.FormatString = "n2"
        Me.RpReduceitemmoney.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpReduceitemmoney.Name = "RpReduceitemmoney"
        '
        'RpLocationcode
        '
        Me.RpLocationcode.AutoHeight = False
        Me.RpLocationcode.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpLocationcode.Name = "RpLocationcode"
        Me.RpLocationcode.ReadOnly = True
        '
        'RpUscount
        '
        Me.RpUscount.AutoHeight = False
        Me.RpUscount.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpUscount.Name = "RpUscount"
        Me.RpUscount.ReadOnly = True
        '
        'RpQuan
        '
        Me.RpQuan.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpQuan.AutoHeight = False
        Me.RpQuan.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpQuan.DisplayFormat.FormatString = "n2"
        Me.RpQuan.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpQuan.EditFormat.FormatString = "n2"
        Me.RpQuan.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpQuan.Name = "RpQuan"
        '
        'RpCost
        '
        Me.RpCost.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpCost.AutoHeight = False
        Me.RpCost.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpCost.DisplayFormat.FormatString = "n2"
        Me.RpCost.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpCost.EditFormat.FormatString = "n2"
        Me.RpCost.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpCost.Mask.EditMask = "n2"
        Me.RpCost.Name = "RpCost"
        '
        'RpAmount
        '
        Me.RpAmount.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.RpAmount.AutoHeight = False
        Me.RpAmount.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpAmount.DisplayFormat.FormatString = "n2"
        Me.RpAmount.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpAmount.EditFormat.FormatString = "n2"
        Me.RpAmount.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpAmount.Mask.EditMask = "n2"
        Me.RpAmount.Name = "RpAmount"
        '
        'RpPrice
        '
        Me.RpPrice.AutoHeight = False
        Me.RpPrice.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpPrice.DisplayFormat.FormatString = "n2"
        Me.RpPrice.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpPrice.EditFormat.FormatString = "n2"
        Me.RpPrice.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpPrice.Mask.EditMask = "n2"
        Me.RpPrice.Name = "RpPrice"
        '
        'Rp
        '
        Me.Rp.AutoHeight = False
        Me.Rp.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Rp.Name = "Rp"
        '
        'BtnRemoveItem
        '
        Me.BtnRemoveItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRemoveItem.ForeColor = System.Drawing.Color.Red
        Me.BtnRemoveItem.Location = New System.Drawing.Point(43, 485)
        Me.BtnRemoveItem.Name = "BtnRemoveItem"
        Me.BtnRemoveItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnRemoveItem.TabIndex = 9
        Me.BtnRemoveItem.TabStop = False
        Me.BtnRemoveItem.Text = "-"
        Me.BtnRemoveItem.UseVisualStyleBackColor = True
        '
        'BtnAddItem
        '
        Me.BtnAddItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAddItem.ForeColor = System.Drawing.Color.Blue
        Me.BtnAddItem.Location = New System.Drawing.Point(10, 485)
        Me.BtnAddItem.Name = "BtnAddItem"
        Me.BtnAddItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnAddItem.TabIndex = 8
        Me.BtnAddItem.TabStop = False
        Me.BtnAddItem.Text = "+"
        Me.BtnAddItem.UseVisualStyleBackColor = True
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
        Me.TabControl.TabIndex = 0
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.BtnAll)
        Me.TabPage1.Controls.Add(Me.LbPersontitle)
        Me.TabPage1.Controls.Add(Me.TxtPersontitle)
        Me.TabPage1.Controls.Add(Me.TxtYear)
        Me.TabPage1.Controls.Add(Me.LbYear)
        Me.TabPage1.Controls.Add(Me.ComboMonth)
        Me.TabPage1.Controls.Add(Me.BtnSeekWater)
        Me.TabPage1.Controls.Add(Me.LbPersoncode)
        Me.TabPage1.Controls.Add(Me.LbPersonname)
        Me.TabPage1.Controls.Add(Me.TxtPersoncode)
        Me.TabPage1.Controls.Add(Me.BtnSeekPersoncode)
        Me.TabPage1.Controls.Add(Me.BtnRemoveItem)
        Me.TabPage1.Controls.Add(Me.LbMonth)
        Me.TabPage1.Controls.Add(Me.BtnAddItem)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.LbDays)
        Me.TabPage1.Controls.Add(Me.TxtDays)
        Me.TabPage1.Controls.Add(Me.TxtPersonname)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Controls.Add(Me.TxtComments)
        Me.TabPage1.Controls.Add(Me.LbComments)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 518)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลการจดมิเตอร์น้ำ"
        '
        'LbPersontitle
        '
        Me.LbPersontitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersontitle.Location = New System.Drawing.Point(333, 68)
        Me.LbPersontitle.Name = "LbPersontitle"
        Me.LbPersontitle.Size = New System.Drawing.Size(80, 13)
        Me.LbPersontitle.TabIndex = 197
        Me.LbPersontitle.Text = "คำนำหน้าชื่อ"
        Me.LbPersontitle.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtPersontitle
        '
        Me.TxtPersontitle.Location = New System.Drawing.Point(419, 65)
        Me.TxtPersontitle.MaxLength = 50
        Me.TxtPersontitle.Name = "TxtPersontitle"
        Me.TxtPersontitle.Size = New System.Drawing.Size(94, 20)
        Me.TxtPersontitle.TabIndex = 4
        '
        'TxtYear
        '
        Me.TxtYear.Location = New System.Drawing.Point(218, 12)
        Me.TxtYear.Mask = "0000"
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(76, 20)
        Me.TxtYear.TabIndex = 1
        '
        'LbYear
        '
        Me.LbYear.AutoSize = True
        Me.LbYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbYear.Location = New System.Drawing.Point(165, 15)
        Me.LbYear.Name = "LbYear"
        Me.LbYear.Size = New System.Drawing.Size(14, 13)
        Me.LbYear.TabIndex = 195
        Me.LbYear.Text = "ปี"
        '
        'ComboMonth
        '
        Me.ComboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMonth.FormattingEnabled = True
        Me.ComboMonth.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
        Me.ComboMonth.Location = New System.Drawing.Point(104, 12)
        Me.ComboMonth.Name = "ComboMonth"
        Me.ComboMonth.Size = New System.Drawing.Size(55, 21)
        Me.ComboMonth.TabIndex = 0
        '
        'BtnSeekWater
        '
        Me.BtnSeekWater.Image = CType(resources.GetObject("BtnSeekWater.Image"), System.Drawing.Image)
        Me.BtnSeekWater.Location = New System.Drawing.Point(901, 65)
        Me.BtnSeekWater.Name = "BtnSeekWater"
        Me.BtnSeekWater.Size = New System.Drawing.Size(87, 46)
        Me.BtnSeekWater.TabIndex = 7
        Me.BtnSeekWater.TabStop = False
        Me.BtnSeekWater.UseVisualStyleBackColor = True
        '
        'LbPersoncode
        '
        Me.LbPersoncode.AutoSize = True
        Me.LbPersoncode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersoncode.Location = New System.Drawing.Point(8, 68)
        Me.LbPersoncode.Name = "LbPersoncode"
        Me.LbPersoncode.Size = New System.Drawing.Size(62, 13)
        Me.LbPersoncode.TabIndex = 192
        Me.LbPersoncode.Text = "รหัสผู้บันทึก"
        '
        'LbPersonname
        '
        Me.LbPersonname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersonname.Location = New System.Drawing.Point(509, 68)
        Me.LbPersonname.Name = "LbPersonname"
        Me.LbPersonname.Size = New System.Drawing.Size(44, 13)
        Me.LbPersonname.TabIndex = 191
        Me.LbPersonname.Text = "ชื่อ"
        Me.LbPersonname.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtPersoncode
        '
        Me.TxtPersoncode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPersoncode.Location = New System.Drawing.Point(104, 65)
        Me.TxtPersoncode.MaxLength = 30
        Me.TxtPersoncode.Name = "TxtPersoncode"
        Me.TxtPersoncode.Size = New System.Drawing.Size(190, 20)
        Me.TxtPersoncode.TabIndex = 3
        '
        'BtnSeekPersoncode
        '
        Me.BtnSeekPersoncode.Image = CType(resources.GetObject("BtnSeekPersoncode.Image"), System.Drawing.Image)
        Me.BtnSeekPersoncode.Location = New System.Drawing.Point(300, 63)
        Me.BtnSeekPersoncode.Name = "BtnSeekPersoncode"
        Me.BtnSeekPersoncode.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekPersoncode.TabIndex = 90
        Me.BtnSeekPersoncode.TabStop = False
        Me.BtnSeekPersoncode.UseVisualStyleBackColor = True
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'BtnAll
        '
        Me.BtnAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnAll.Location = New System.Drawing.Point(76, 485)
        Me.BtnAll.Name = "BtnAll"
        Me.BtnAll.Size = New System.Drawing.Size(27, 23)
        Me.BtnAll.TabIndex = 199
        Me.BtnAll.TabStop = False
        Me.BtnAll.Text = "A"
        Me.BtnAll.UseVisualStyleBackColor = True
        '
        'Frm_watermeter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_watermeter"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกการจดมิเตอร์น้ำ"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpRoomcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpArcarddoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpOldWatermeter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpWatermeter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpWatermeterunit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpWaterrate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpWatermoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpStcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpSN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpReduceitemmoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpLocationcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpUscount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpQuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Rp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
