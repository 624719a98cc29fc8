Partial Class Frm_accdata
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_accdata))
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
        Me.LbDays = New System.Windows.Forms.Label()
        Me.TxtDays = New DevExpress.XtraEditors.DateEdit()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LbRefdoc = New System.Windows.Forms.Label()
        Me.TxtRefdoc = New System.Windows.Forms.TextBox()
        Me.BtnAddItem = New System.Windows.Forms.Button()
        Me.BtnRemoveItem = New System.Windows.Forms.Button()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Acccode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpAcccode = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Accdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Acctype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Paytype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Part = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Recvmoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCalcEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Paymoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCalcEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.TxtBookacc = New System.Windows.Forms.TextBox()
        Me.LbBookacc = New System.Windows.Forms.Label()
        Me.TxtBookname = New System.Windows.Forms.TextBox()
        Me.LbBookname = New System.Windows.Forms.Label()
        Me.TxtBookdes = New System.Windows.Forms.TextBox()
        Me.LbBookdes = New System.Windows.Forms.Label()
        Me.TxtBookcode = New System.Windows.Forms.TextBox()
        Me.LbBookcode = New System.Windows.Forms.Label()
        Me.BtnBookcode = New System.Windows.Forms.Button()
        Me.TxtSrcdoc = New System.Windows.Forms.TextBox()
        Me.LbRecvmoney = New System.Windows.Forms.Label()
        Me.TxtTotalrecvmoney = New DevExpress.XtraEditors.CalcEdit()
        Me.LbPaymoney = New System.Windows.Forms.Label()
        Me.TxtTotalpaymoney = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtFrmsrc = New System.Windows.Forms.TextBox()
        Me.TxtTimes = New DevExpress.XtraEditors.TimeEdit()
        Me.BtnRundoc = New System.Windows.Forms.Button()
        Me.TxtDocno = New System.Windows.Forms.TextBox()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.LbDocno = New System.Windows.Forms.Label()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip.SuspendLayout()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpAcccode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalrecvmoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalpaymoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTimes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'LbDays
        '
        Me.LbDays.AutoSize = True
        Me.LbDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDays.Location = New System.Drawing.Point(387, 15)
        Me.LbDays.Name = "LbDays"
        Me.LbDays.Size = New System.Drawing.Size(28, 13)
        Me.LbDays.TabIndex = 71
        Me.LbDays.Text = "วันที่"
        Me.LbDays.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtDays
        '
        Me.TxtDays.EditValue = Nothing
        Me.TxtDays.Location = New System.Drawing.Point(481, 12)
        Me.TxtDays.Name = "TxtDays"
        Me.TxtDays.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDays.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut((CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)))
        Me.TxtDays.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDays.Size = New System.Drawing.Size(126, 20)
        Me.TxtDays.TabIndex = 1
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
        Me.TabPage1.Controls.Add(Me.LbRefdoc)
        Me.TabPage1.Controls.Add(Me.TxtRefdoc)
        Me.TabPage1.Controls.Add(Me.BtnAddItem)
        Me.TabPage1.Controls.Add(Me.BtnRemoveItem)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Controls.Add(Me.TxtBookacc)
        Me.TabPage1.Controls.Add(Me.LbBookacc)
        Me.TabPage1.Controls.Add(Me.TxtBookname)
        Me.TabPage1.Controls.Add(Me.LbBookname)
        Me.TabPage1.Controls.Add(Me.TxtBookdes)
        Me.TabPage1.Controls.Add(Me.LbBookdes)
        Me.TabPage1.Controls.Add(Me.TxtBookcode)
        Me.TabPage1.Controls.Add(Me.LbBookcode)
        Me.TabPage1.Controls.Add(Me.BtnBookcode)
        Me.TabPage1.Controls.Add(Me.TxtSrcdoc)
        Me.TabPage1.Controls.Add(Me.LbRecvmoney)
        Me.TabPage1.Controls.Add(Me.TxtTotalrecvmoney)
        Me.TabPage1.Controls.Add(Me.LbPaymoney)
        Me.TabPage1.Controls.Add(Me.TxtTotalpaymoney)
        Me.TabPage1.Controls.Add(Me.TxtFrmsrc)
        Me.TabPage1.Controls.Add(Me.TxtTimes)
        Me.TabPage1.Controls.Add(Me.BtnRundoc)
        Me.TabPage1.Controls.Add(Me.TxtDocno)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.LbDocno)
        Me.TabPage1.Controls.Add(Me.LbDays)
        Me.TabPage1.Controls.Add(Me.TxtDays)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 518)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลรายการบัญชีประจำวัน"
        '
        'LbRefdoc
        '
        Me.LbRefdoc.AutoSize = True
        Me.LbRefdoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRefdoc.Location = New System.Drawing.Point(390, 41)
        Me.LbRefdoc.Name = "LbRefdoc"
        Me.LbRefdoc.Size = New System.Drawing.Size(59, 13)
        Me.LbRefdoc.TabIndex = 327
        Me.LbRefdoc.Text = "อ้างถึงเลขที่"
        Me.LbRefdoc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtRefdoc
        '
        Me.TxtRefdoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRefdoc.Location = New System.Drawing.Point(481, 38)
        Me.TxtRefdoc.MaxLength = 30
        Me.TxtRefdoc.Name = "TxtRefdoc"
        Me.TxtRefdoc.Size = New System.Drawing.Size(215, 20)
        Me.TxtRefdoc.TabIndex = 4
        '
        'BtnAddItem
        '
        Me.BtnAddItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAddItem.ForeColor = System.Drawing.SystemColors.Highlight
        Me.BtnAddItem.Location = New System.Drawing.Point(9, 487)
        Me.BtnAddItem.Name = "BtnAddItem"
        Me.BtnAddItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnAddItem.TabIndex = 325
        Me.BtnAddItem.TabStop = False
        Me.BtnAddItem.Text = "+"
        Me.BtnAddItem.UseVisualStyleBackColor = True
        '
        'BtnRemoveItem
        '
        Me.BtnRemoveItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRemoveItem.ForeColor = System.Drawing.Color.Red
        Me.BtnRemoveItem.Location = New System.Drawing.Point(42, 487)
        Me.BtnRemoveItem.Name = "BtnRemoveItem"
        Me.BtnRemoveItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnRemoveItem.TabIndex = 324
        Me.BtnRemoveItem.TabStop = False
        Me.BtnRemoveItem.Text = "-"
        Me.BtnRemoveItem.UseVisualStyleBackColor = True
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(9, 117)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCalcEdit1, Me.RepositoryItemCalcEdit2, Me.RpAcccode})
        Me.GridControl.Size = New System.Drawing.Size(979, 364)
        Me.GridControl.TabIndex = 8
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Acccode, Me.Accdes, Me.Acctype, Me.Paytype, Me.Part, Me.Recvmoney, Me.Paymoney})
        Me.GridView.GridControl = Me.GridControl
        Me.GridView.Name = "GridView"
        Me.GridView.OptionsCustomization.AllowColumnMoving = False
        Me.GridView.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView.OptionsView.EnableAppearanceOddRow = True
        Me.GridView.OptionsView.ShowGroupPanel = False
        Me.GridView.OptionsView.ShowIndicator = False
        Me.GridView.PaintStyleName = "Office2003"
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
        Me.Acccode.Width = 159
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
        Me.Accdes.Width = 283
        '
        'Acctype
        '
        Me.Acctype.Caption = "ประเภทบัญชี"
        Me.Acctype.FieldName = "Acctype"
        Me.Acctype.Name = "Acctype"
        Me.Acctype.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Acctype.OptionsFilter.AllowAutoFilter = False
        Me.Acctype.OptionsFilter.AllowFilter = False
        Me.Acctype.Width = 96
        '
        'Paytype
        '
        Me.Paytype.Caption = "ชนิดบัญชี"
        Me.Paytype.FieldName = "Paytype"
        Me.Paytype.Name = "Paytype"
        Me.Paytype.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Paytype.OptionsFilter.AllowAutoFilter = False
        Me.Paytype.OptionsFilter.AllowFilter = False
        Me.Paytype.Width = 94
        '
        'Part
        '
        Me.Part.Caption = "รายการ"
        Me.Part.FieldName = "Part"
        Me.Part.Name = "Part"
        Me.Part.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Part.OptionsFilter.AllowAutoFilter = False
        Me.Part.OptionsFilter.AllowFilter = False
        Me.Part.Visible = True
        Me.Part.VisibleIndex = 2
        Me.Part.Width = 257
        '
        'Recvmoney
        '
        Me.Recvmoney.Caption = "จำนวนเงินรับ"
        Me.Recvmoney.ColumnEdit = Me.RepositoryItemCalcEdit2
        Me.Recvmoney.FieldName = "Recvmoney"
        Me.Recvmoney.Name = "Recvmoney"
        Me.Recvmoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Recvmoney.OptionsFilter.AllowAutoFilter = False
        Me.Recvmoney.OptionsFilter.AllowFilter = False
        Me.Recvmoney.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.[Sum], "Recvmoney", "n2")})
        Me.Recvmoney.Visible = True
        Me.Recvmoney.VisibleIndex = 3
        Me.Recvmoney.Width = 137
        '
        'RepositoryItemCalcEdit2
        '
        Me.RepositoryItemCalcEdit2.AutoHeight = False
        Me.RepositoryItemCalcEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit2.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit2.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit2.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit2.Mask.EditMask = "n2"
        Me.RepositoryItemCalcEdit2.Name = "RepositoryItemCalcEdit2"
        '
        'Paymoney
        '
        Me.Paymoney.AppearanceCell.Options.UseTextOptions = True
        Me.Paymoney.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Paymoney.Caption = "จำนวนเงินจ่าย"
        Me.Paymoney.ColumnEdit = Me.RepositoryItemCalcEdit1
        Me.Paymoney.DisplayFormat.FormatString = "n2"
        Me.Paymoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Paymoney.FieldName = "Paymoney"
        Me.Paymoney.Name = "Paymoney"
        Me.Paymoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Paymoney.OptionsFilter.AllowAutoFilter = False
        Me.Paymoney.OptionsFilter.AllowFilter = False
        Me.Paymoney.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.[Sum], "Paymoney", "n2")})
        Me.Paymoney.Visible = True
        Me.Paymoney.VisibleIndex = 4
        Me.Paymoney.Width = 141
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
        'TxtBookacc
        '
        Me.TxtBookacc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBookacc.Location = New System.Drawing.Point(481, 91)
        Me.TxtBookacc.MaxLength = 30
        Me.TxtBookacc.Name = "TxtBookacc"
        Me.TxtBookacc.Size = New System.Drawing.Size(215, 20)
        Me.TxtBookacc.TabIndex = 7
        '
        'LbBookacc
        '
        Me.LbBookacc.AutoSize = True
        Me.LbBookacc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBookacc.Location = New System.Drawing.Point(387, 94)
        Me.LbBookacc.Name = "LbBookacc"
        Me.LbBookacc.Size = New System.Drawing.Size(47, 13)
        Me.LbBookacc.TabIndex = 322
        Me.LbBookacc.Text = "เลขบัญชี"
        '
        'TxtBookname
        '
        Me.TxtBookname.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBookname.Location = New System.Drawing.Point(112, 90)
        Me.TxtBookname.MaxLength = 200
        Me.TxtBookname.Name = "TxtBookname"
        Me.TxtBookname.Size = New System.Drawing.Size(233, 20)
        Me.TxtBookname.TabIndex = 6
        '
        'LbBookname
        '
        Me.LbBookname.AutoSize = True
        Me.LbBookname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBookname.Location = New System.Drawing.Point(9, 93)
        Me.LbBookname.Name = "LbBookname"
        Me.LbBookname.Size = New System.Drawing.Size(43, 13)
        Me.LbBookname.TabIndex = 321
        Me.LbBookname.Text = "ชื่อบัญชี"
        '
        'TxtBookdes
        '
        Me.TxtBookdes.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBookdes.Location = New System.Drawing.Point(112, 65)
        Me.TxtBookdes.MaxLength = 200
        Me.TxtBookdes.Name = "TxtBookdes"
        Me.TxtBookdes.Size = New System.Drawing.Size(584, 20)
        Me.TxtBookdes.TabIndex = 5
        '
        'LbBookdes
        '
        Me.LbBookdes.AutoSize = True
        Me.LbBookdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBookdes.Location = New System.Drawing.Point(9, 65)
        Me.LbBookdes.Name = "LbBookdes"
        Me.LbBookdes.Size = New System.Drawing.Size(61, 13)
        Me.LbBookdes.TabIndex = 320
        Me.LbBookdes.Text = "รายละเอียด"
        '
        'TxtBookcode
        '
        Me.TxtBookcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBookcode.Location = New System.Drawing.Point(112, 39)
        Me.TxtBookcode.MaxLength = 30
        Me.TxtBookcode.Name = "TxtBookcode"
        Me.TxtBookcode.Size = New System.Drawing.Size(200, 20)
        Me.TxtBookcode.TabIndex = 3
        '
        'LbBookcode
        '
        Me.LbBookcode.AutoSize = True
        Me.LbBookcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBookcode.Location = New System.Drawing.Point(10, 42)
        Me.LbBookcode.Name = "LbBookcode"
        Me.LbBookcode.Size = New System.Drawing.Size(46, 13)
        Me.LbBookcode.TabIndex = 319
        Me.LbBookcode.Text = "รหัสสมุด"
        '
        'BtnBookcode
        '
        Me.BtnBookcode.Image = CType(resources.GetObject("BtnBookcode.Image"), System.Drawing.Image)
        Me.BtnBookcode.Location = New System.Drawing.Point(318, 37)
        Me.BtnBookcode.Name = "BtnBookcode"
        Me.BtnBookcode.Size = New System.Drawing.Size(27, 23)
        Me.BtnBookcode.TabIndex = 318
        Me.BtnBookcode.TabStop = False
        Me.BtnBookcode.UseVisualStyleBackColor = True
        '
        'TxtSrcdoc
        '
        Me.TxtSrcdoc.Location = New System.Drawing.Point(802, 13)
        Me.TxtSrcdoc.MaxLength = 30
        Me.TxtSrcdoc.Name = "TxtSrcdoc"
        Me.TxtSrcdoc.Size = New System.Drawing.Size(85, 20)
        Me.TxtSrcdoc.TabIndex = 6
        Me.TxtSrcdoc.Visible = False
        '
        'LbRecvmoney
        '
        Me.LbRecvmoney.AutoSize = True
        Me.LbRecvmoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRecvmoney.Location = New System.Drawing.Point(290, 491)
        Me.LbRecvmoney.Name = "LbRecvmoney"
        Me.LbRecvmoney.Size = New System.Drawing.Size(57, 13)
        Me.LbRecvmoney.TabIndex = 276
        Me.LbRecvmoney.Text = "รวมรับเงิน"
        Me.LbRecvmoney.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtTotalrecvmoney
        '
        Me.TxtTotalrecvmoney.Location = New System.Drawing.Point(404, 489)
        Me.TxtTotalrecvmoney.Name = "TxtTotalrecvmoney"
        Me.TxtTotalrecvmoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalrecvmoney.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut((CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)))
        Me.TxtTotalrecvmoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalrecvmoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalrecvmoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalrecvmoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalrecvmoney.Size = New System.Drawing.Size(233, 20)
        Me.TxtTotalrecvmoney.TabIndex = 9
        '
        'LbPaymoney
        '
        Me.LbPaymoney.AutoSize = True
        Me.LbPaymoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPaymoney.Location = New System.Drawing.Point(680, 491)
        Me.LbPaymoney.Name = "LbPaymoney"
        Me.LbPaymoney.Size = New System.Drawing.Size(62, 13)
        Me.LbPaymoney.TabIndex = 264
        Me.LbPaymoney.Text = "รวมจ่ายเงิน"
        Me.LbPaymoney.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtTotalpaymoney
        '
        Me.TxtTotalpaymoney.Location = New System.Drawing.Point(773, 489)
        Me.TxtTotalpaymoney.Name = "TxtTotalpaymoney"
        Me.TxtTotalpaymoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalpaymoney.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut((CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)))
        Me.TxtTotalpaymoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalpaymoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalpaymoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalpaymoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalpaymoney.Size = New System.Drawing.Size(215, 20)
        Me.TxtTotalpaymoney.TabIndex = 10
        '
        'TxtFrmsrc
        '
        Me.TxtFrmsrc.Location = New System.Drawing.Point(711, 13)
        Me.TxtFrmsrc.MaxLength = 30
        Me.TxtFrmsrc.Name = "TxtFrmsrc"
        Me.TxtFrmsrc.Size = New System.Drawing.Size(85, 20)
        Me.TxtFrmsrc.TabIndex = 5
        Me.TxtFrmsrc.Visible = False
        '
        'TxtTimes
        '
        Me.TxtTimes.EditValue = New Date(2012, 11, 27, 0, 0, 0, 0)
        Me.TxtTimes.Location = New System.Drawing.Point(613, 12)
        Me.TxtTimes.Name = "TxtTimes"
        Me.TxtTimes.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtTimes.Size = New System.Drawing.Size(83, 20)
        Me.TxtTimes.TabIndex = 2
        '
        'BtnRundoc
        '
        Me.BtnRundoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRundoc.ForeColor = System.Drawing.Color.Blue
        Me.BtnRundoc.Location = New System.Drawing.Point(285, 10)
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
        Me.TxtDocno.Location = New System.Drawing.Point(112, 13)
        Me.TxtDocno.MaxLength = 30
        Me.TxtDocno.Name = "TxtDocno"
        Me.TxtDocno.Size = New System.Drawing.Size(167, 20)
        Me.TxtDocno.TabIndex = 0
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(318, 10)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 219
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'LbDocno
        '
        Me.LbDocno.AutoSize = True
        Me.LbDocno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocno.Location = New System.Drawing.Point(10, 15)
        Me.LbDocno.Name = "LbDocno"
        Me.LbDocno.Size = New System.Drawing.Size(66, 13)
        Me.LbDocno.TabIndex = 220
        Me.LbDocno.Text = "เลขที่เอกสาร"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'Frm_accdata
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_accdata"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกรายการบัญชีประจำวัน"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpAcccode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalrecvmoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalpaymoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTimes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
