Partial Class Frm_maintainroom
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_maintainroom))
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
        Me.TxtPersonname = New System.Windows.Forms.TextBox()
        Me.LbComments = New System.Windows.Forms.Label()
        Me.TxtComments = New System.Windows.Forms.TextBox()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.BtnSeekdoc = New System.Windows.Forms.Button()
        Me.LbMaintainby = New System.Windows.Forms.Label()
        Me.LbDayrepair = New System.Windows.Forms.Label()
        Me.TxtDayrepair = New DevExpress.XtraEditors.DateEdit()
        Me.TxtRefdoc = New System.Windows.Forms.TextBox()
        Me.LbRefdoc = New System.Windows.Forms.Label()
        Me.LbTotalall = New System.Windows.Forms.Label()
        Me.TxtTotalall = New DevExpress.XtraEditors.CalcEdit()
        Me.ComboMaintainstatus = New System.Windows.Forms.ComboBox()
        Me.LbMendstatus = New System.Windows.Forms.Label()
        Me.ComboRefbilltype = New System.Windows.Forms.ComboBox()
        Me.LbRefbilltype = New System.Windows.Forms.Label()
        Me.LbTechtitle = New System.Windows.Forms.Label()
        Me.TxtTechtitle = New System.Windows.Forms.TextBox()
        Me.LbTechcode = New System.Windows.Forms.Label()
        Me.LbTechname = New System.Windows.Forms.Label()
        Me.TxtTechcode = New System.Windows.Forms.TextBox()
        Me.BtnTechcode = New System.Windows.Forms.Button()
        Me.TxtTechname = New System.Windows.Forms.TextBox()
        Me.LbPersontitle = New System.Windows.Forms.Label()
        Me.TxtPersontitle = New System.Windows.Forms.TextBox()
        Me.LbArcarddoc = New System.Windows.Forms.Label()
        Me.TxtArcarddoc = New System.Windows.Forms.TextBox()
        Me.LbMaintaindes1 = New System.Windows.Forms.Label()
        Me.TxtMaintaindes1 = New System.Windows.Forms.TextBox()
        Me.LbRoomcode = New System.Windows.Forms.Label()
        Me.TxtRoomcode = New System.Windows.Forms.TextBox()
        Me.BtnRoomcode = New System.Windows.Forms.Button()
        Me.TxtTimes = New DevExpress.XtraEditors.TimeEdit()
        Me.TxtMaintainby = New System.Windows.Forms.TextBox()
        Me.TxtMaintaindes4 = New System.Windows.Forms.TextBox()
        Me.TxtMaintaindes2 = New System.Windows.Forms.TextBox()
        Me.BtnRundoc = New System.Windows.Forms.Button()
        Me.TxtDocno = New System.Windows.Forms.TextBox()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.TxtMaintaindes3 = New System.Windows.Forms.TextBox()
        Me.LbDocno = New System.Windows.Forms.Label()
        Me.LbPersoncode = New System.Windows.Forms.Label()
        Me.LbPersonname = New System.Windows.Forms.Label()
        Me.TxtPersoncode = New System.Windows.Forms.TextBox()
        Me.BtnSeekPersoncode = New System.Windows.Forms.Button()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip.SuspendLayout()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtDayrepair.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDayrepair.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalall.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'LbDays
        '
        Me.LbDays.AutoSize = True
        Me.LbDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDays.Location = New System.Drawing.Point(435, 15)
        Me.LbDays.Name = "LbDays"
        Me.LbDays.Size = New System.Drawing.Size(28, 13)
        Me.LbDays.TabIndex = 71
        Me.LbDays.Text = "วันที่"
        Me.LbDays.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtDays
        '
        Me.TxtDays.EditValue = Nothing
        Me.TxtDays.Location = New System.Drawing.Point(546, 12)
        Me.TxtDays.Name = "TxtDays"
        Me.TxtDays.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDays.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.TxtDays.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDays.Size = New System.Drawing.Size(133, 20)
        Me.TxtDays.TabIndex = 1
        '
        'TxtPersonname
        '
        Me.TxtPersonname.Location = New System.Drawing.Point(546, 143)
        Me.TxtPersonname.MaxLength = 200
        Me.TxtPersonname.Name = "TxtPersonname"
        Me.TxtPersonname.Size = New System.Drawing.Size(344, 20)
        Me.TxtPersonname.TabIndex = 11
        '
        'LbComments
        '
        Me.LbComments.AutoSize = True
        Me.LbComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbComments.Location = New System.Drawing.Point(11, 304)
        Me.LbComments.Name = "LbComments"
        Me.LbComments.Size = New System.Drawing.Size(52, 13)
        Me.LbComments.TabIndex = 80
        Me.LbComments.Text = "หมายเหตุ"
        '
        'TxtComments
        '
        Me.TxtComments.Location = New System.Drawing.Point(120, 301)
        Me.TxtComments.MaxLength = 250
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(632, 20)
        Me.TxtComments.TabIndex = 21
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
        Me.TabPage1.Controls.Add(Me.BtnSeekdoc)
        Me.TabPage1.Controls.Add(Me.LbMaintainby)
        Me.TabPage1.Controls.Add(Me.LbDayrepair)
        Me.TabPage1.Controls.Add(Me.TxtDayrepair)
        Me.TabPage1.Controls.Add(Me.TxtRefdoc)
        Me.TabPage1.Controls.Add(Me.LbRefdoc)
        Me.TabPage1.Controls.Add(Me.LbTotalall)
        Me.TabPage1.Controls.Add(Me.TxtTotalall)
        Me.TabPage1.Controls.Add(Me.ComboMaintainstatus)
        Me.TabPage1.Controls.Add(Me.LbMendstatus)
        Me.TabPage1.Controls.Add(Me.ComboRefbilltype)
        Me.TabPage1.Controls.Add(Me.LbRefbilltype)
        Me.TabPage1.Controls.Add(Me.LbTechtitle)
        Me.TabPage1.Controls.Add(Me.TxtTechtitle)
        Me.TabPage1.Controls.Add(Me.LbTechcode)
        Me.TabPage1.Controls.Add(Me.LbTechname)
        Me.TabPage1.Controls.Add(Me.TxtTechcode)
        Me.TabPage1.Controls.Add(Me.BtnTechcode)
        Me.TabPage1.Controls.Add(Me.TxtTechname)
        Me.TabPage1.Controls.Add(Me.LbPersontitle)
        Me.TabPage1.Controls.Add(Me.TxtPersontitle)
        Me.TabPage1.Controls.Add(Me.LbArcarddoc)
        Me.TabPage1.Controls.Add(Me.TxtArcarddoc)
        Me.TabPage1.Controls.Add(Me.LbMaintaindes1)
        Me.TabPage1.Controls.Add(Me.TxtMaintaindes1)
        Me.TabPage1.Controls.Add(Me.LbRoomcode)
        Me.TabPage1.Controls.Add(Me.TxtRoomcode)
        Me.TabPage1.Controls.Add(Me.BtnRoomcode)
        Me.TabPage1.Controls.Add(Me.TxtTimes)
        Me.TabPage1.Controls.Add(Me.TxtMaintainby)
        Me.TabPage1.Controls.Add(Me.TxtMaintaindes4)
        Me.TabPage1.Controls.Add(Me.TxtMaintaindes2)
        Me.TabPage1.Controls.Add(Me.BtnRundoc)
        Me.TabPage1.Controls.Add(Me.TxtDocno)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.TxtMaintaindes3)
        Me.TabPage1.Controls.Add(Me.LbDocno)
        Me.TabPage1.Controls.Add(Me.LbPersoncode)
        Me.TabPage1.Controls.Add(Me.LbPersonname)
        Me.TabPage1.Controls.Add(Me.TxtPersoncode)
        Me.TabPage1.Controls.Add(Me.BtnSeekPersoncode)
        Me.TabPage1.Controls.Add(Me.LbDays)
        Me.TabPage1.Controls.Add(Me.TxtDays)
        Me.TabPage1.Controls.Add(Me.TxtPersonname)
        Me.TabPage1.Controls.Add(Me.TxtComments)
        Me.TabPage1.Controls.Add(Me.LbComments)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 518)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลการซ่อมบำรุงห้องพัก"
        '
        'BtnSeekdoc
        '
        Me.BtnSeekdoc.Image = CType(resources.GetObject("BtnSeekdoc.Image"), System.Drawing.Image)
        Me.BtnSeekdoc.Location = New System.Drawing.Point(725, 245)
        Me.BtnSeekdoc.Name = "BtnSeekdoc"
        Me.BtnSeekdoc.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekdoc.TabIndex = 276
        Me.BtnSeekdoc.TabStop = False
        Me.BtnSeekdoc.UseVisualStyleBackColor = True
        '
        'LbMaintainby
        '
        Me.LbMaintainby.AutoSize = True
        Me.LbMaintainby.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMaintainby.Location = New System.Drawing.Point(435, 172)
        Me.LbMaintainby.Name = "LbMaintainby"
        Me.LbMaintainby.Size = New System.Drawing.Size(77, 13)
        Me.LbMaintainby.TabIndex = 275
        Me.LbMaintainby.Text = "ดำเนินการโดย"
        '
        'LbDayrepair
        '
        Me.LbDayrepair.AutoSize = True
        Me.LbDayrepair.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDayrepair.Location = New System.Drawing.Point(10, 172)
        Me.LbDayrepair.Name = "LbDayrepair"
        Me.LbDayrepair.Size = New System.Drawing.Size(79, 13)
        Me.LbDayrepair.TabIndex = 274
        Me.LbDayrepair.Text = "วันที่ดำเนินการ"
        Me.LbDayrepair.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtDayrepair
        '
        Me.TxtDayrepair.EditValue = Nothing
        Me.TxtDayrepair.Location = New System.Drawing.Point(120, 169)
        Me.TxtDayrepair.Name = "TxtDayrepair"
        Me.TxtDayrepair.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtDayrepair.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDayrepair.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.TxtDayrepair.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDayrepair.Size = New System.Drawing.Size(159, 20)
        Me.TxtDayrepair.TabIndex = 12
        '
        'TxtRefdoc
        '
        Me.TxtRefdoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRefdoc.Location = New System.Drawing.Point(546, 247)
        Me.TxtRefdoc.MaxLength = 30
        Me.TxtRefdoc.Name = "TxtRefdoc"
        Me.TxtRefdoc.Size = New System.Drawing.Size(173, 20)
        Me.TxtRefdoc.TabIndex = 18
        '
        'LbRefdoc
        '
        Me.LbRefdoc.AutoSize = True
        Me.LbRefdoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRefdoc.Location = New System.Drawing.Point(435, 250)
        Me.LbRefdoc.Name = "LbRefdoc"
        Me.LbRefdoc.Size = New System.Drawing.Size(94, 13)
        Me.LbRefdoc.TabIndex = 266
        Me.LbRefdoc.Text = "อ้างถึงเลขที่เอกสาร"
        '
        'LbTotalall
        '
        Me.LbTotalall.AutoSize = True
        Me.LbTotalall.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalall.Location = New System.Drawing.Point(10, 277)
        Me.LbTotalall.Name = "LbTotalall"
        Me.LbTotalall.Size = New System.Drawing.Size(52, 13)
        Me.LbTotalall.TabIndex = 264
        Me.LbTotalall.Text = "รวมทั้งสิ้น"
        Me.LbTotalall.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtTotalall
        '
        Me.TxtTotalall.Location = New System.Drawing.Point(120, 274)
        Me.TxtTotalall.Name = "TxtTotalall"
        Me.TxtTotalall.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalall.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.TxtTotalall.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalall.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalall.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalall.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalall.Size = New System.Drawing.Size(192, 20)
        Me.TxtTotalall.TabIndex = 19
        '
        'ComboMaintainstatus
        '
        Me.ComboMaintainstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMaintainstatus.FormattingEnabled = True
        Me.ComboMaintainstatus.Items.AddRange(New Object() {"1 = รอซ่อม", "2 = ซ่อมเสร็จแล้ว", "3 = รออะไหล่", "4 = ยกเลิก"})
        Me.ComboMaintainstatus.Location = New System.Drawing.Point(546, 273)
        Me.ComboMaintainstatus.Name = "ComboMaintainstatus"
        Me.ComboMaintainstatus.Size = New System.Drawing.Size(206, 21)
        Me.ComboMaintainstatus.TabIndex = 20
        '
        'LbMendstatus
        '
        Me.LbMendstatus.AutoSize = True
        Me.LbMendstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMendstatus.Location = New System.Drawing.Point(435, 277)
        Me.LbMendstatus.Name = "LbMendstatus"
        Me.LbMendstatus.Size = New System.Drawing.Size(58, 13)
        Me.LbMendstatus.TabIndex = 258
        Me.LbMendstatus.Text = "สถานะซ่อม"
        Me.LbMendstatus.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboRefbilltype
        '
        Me.ComboRefbilltype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRefbilltype.FormattingEnabled = True
        Me.ComboRefbilltype.Items.AddRange(New Object() {"1 = เงินสด", "2 = นำไปรวมกับค่าเช่าประจำเดือน", "3 = หักเงินประกัน", "4 = ไม่มีค่าใช้จ่าย"})
        Me.ComboRefbilltype.Location = New System.Drawing.Point(120, 247)
        Me.ComboRefbilltype.Name = "ComboRefbilltype"
        Me.ComboRefbilltype.Size = New System.Drawing.Size(192, 21)
        Me.ComboRefbilltype.TabIndex = 17
        '
        'LbRefbilltype
        '
        Me.LbRefbilltype.AutoSize = True
        Me.LbRefbilltype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRefbilltype.Location = New System.Drawing.Point(10, 250)
        Me.LbRefbilltype.Name = "LbRefbilltype"
        Me.LbRefbilltype.Size = New System.Drawing.Size(70, 13)
        Me.LbRefbilltype.TabIndex = 256
        Me.LbRefbilltype.Text = "ชนิดการชำระ"
        Me.LbRefbilltype.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbTechtitle
        '
        Me.LbTechtitle.AutoSize = True
        Me.LbTechtitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTechtitle.Location = New System.Drawing.Point(10, 224)
        Me.LbTechtitle.Name = "LbTechtitle"
        Me.LbTechtitle.Size = New System.Drawing.Size(65, 13)
        Me.LbTechtitle.TabIndex = 254
        Me.LbTechtitle.Text = "คำนำหน้าชื่อ"
        '
        'TxtTechtitle
        '
        Me.TxtTechtitle.Location = New System.Drawing.Point(120, 221)
        Me.TxtTechtitle.MaxLength = 50
        Me.TxtTechtitle.Name = "TxtTechtitle"
        Me.TxtTechtitle.Size = New System.Drawing.Size(225, 20)
        Me.TxtTechtitle.TabIndex = 15
        '
        'LbTechcode
        '
        Me.LbTechcode.AutoSize = True
        Me.LbTechcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTechcode.Location = New System.Drawing.Point(10, 198)
        Me.LbTechcode.Name = "LbTechcode"
        Me.LbTechcode.Size = New System.Drawing.Size(53, 13)
        Me.LbTechcode.TabIndex = 252
        Me.LbTechcode.Text = "รหัสผู้ซ่อม"
        '
        'LbTechname
        '
        Me.LbTechname.AutoSize = True
        Me.LbTechname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTechname.Location = New System.Drawing.Point(435, 224)
        Me.LbTechname.Name = "LbTechname"
        Me.LbTechname.Size = New System.Drawing.Size(20, 13)
        Me.LbTechname.TabIndex = 251
        Me.LbTechname.Text = "ชื่อ"
        Me.LbTechname.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtTechcode
        '
        Me.TxtTechcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTechcode.Location = New System.Drawing.Point(120, 195)
        Me.TxtTechcode.MaxLength = 30
        Me.TxtTechcode.Name = "TxtTechcode"
        Me.TxtTechcode.Size = New System.Drawing.Size(159, 20)
        Me.TxtTechcode.TabIndex = 14
        '
        'BtnTechcode
        '
        Me.BtnTechcode.Image = CType(resources.GetObject("BtnTechcode.Image"), System.Drawing.Image)
        Me.BtnTechcode.Location = New System.Drawing.Point(285, 193)
        Me.BtnTechcode.Name = "BtnTechcode"
        Me.BtnTechcode.Size = New System.Drawing.Size(27, 23)
        Me.BtnTechcode.TabIndex = 250
        Me.BtnTechcode.TabStop = False
        Me.BtnTechcode.UseVisualStyleBackColor = True
        '
        'TxtTechname
        '
        Me.TxtTechname.Location = New System.Drawing.Point(546, 221)
        Me.TxtTechname.MaxLength = 200
        Me.TxtTechname.Name = "TxtTechname"
        Me.TxtTechname.Size = New System.Drawing.Size(344, 20)
        Me.TxtTechname.TabIndex = 16
        '
        'LbPersontitle
        '
        Me.LbPersontitle.AutoSize = True
        Me.LbPersontitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersontitle.Location = New System.Drawing.Point(11, 146)
        Me.LbPersontitle.Name = "LbPersontitle"
        Me.LbPersontitle.Size = New System.Drawing.Size(65, 13)
        Me.LbPersontitle.TabIndex = 247
        Me.LbPersontitle.Text = "คำนำหน้าชื่อ"
        '
        'TxtPersontitle
        '
        Me.TxtPersontitle.Location = New System.Drawing.Point(120, 143)
        Me.TxtPersontitle.MaxLength = 50
        Me.TxtPersontitle.Name = "TxtPersontitle"
        Me.TxtPersontitle.Size = New System.Drawing.Size(225, 20)
        Me.TxtPersontitle.TabIndex = 10
        '
        'LbArcarddoc
        '
        Me.LbArcarddoc.AutoSize = True
        Me.LbArcarddoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcarddoc.Location = New System.Drawing.Point(435, 41)
        Me.LbArcarddoc.Name = "LbArcarddoc"
        Me.LbArcarddoc.Size = New System.Drawing.Size(60, 13)
        Me.LbArcarddoc.TabIndex = 245
        Me.LbArcarddoc.Text = "เลขที่สัญญา"
        '
        'TxtArcarddoc
        '
        Me.TxtArcarddoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtArcarddoc.Location = New System.Drawing.Point(546, 38)
        Me.TxtArcarddoc.MaxLength = 30
        Me.TxtArcarddoc.Name = "TxtArcarddoc"
        Me.TxtArcarddoc.Size = New System.Drawing.Size(206, 20)
        Me.TxtArcarddoc.TabIndex = 4
        '
        'LbMaintaindes1
        '
        Me.LbMaintaindes1.AutoSize = True
        Me.LbMaintaindes1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMaintaindes1.Location = New System.Drawing.Point(10, 67)
        Me.LbMaintaindes1.Name = "LbMaintaindes1"
        Me.LbMaintaindes1.Size = New System.Drawing.Size(92, 13)
        Me.LbMaintaindes1.TabIndex = 242
        Me.LbMaintaindes1.Text = "หัวข้อเรื่องการซ่อม"
        '
        'TxtMaintaindes1
        '
        Me.TxtMaintaindes1.Location = New System.Drawing.Point(120, 65)
        Me.TxtMaintaindes1.MaxLength = 250
        Me.TxtMaintaindes1.Name = "TxtMaintaindes1"
        Me.TxtMaintaindes1.Size = New System.Drawing.Size(420, 20)
        Me.TxtMaintaindes1.TabIndex = 5
        '
        'LbRoomcode
        '
        Me.LbRoomcode.AutoSize = True
        Me.LbRoomcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoomcode.Location = New System.Drawing.Point(10, 42)
        Me.LbRoomcode.Name = "LbRoomcode"
        Me.LbRoomcode.Size = New System.Drawing.Size(59, 13)
        Me.LbRoomcode.TabIndex = 240
        Me.LbRoomcode.Text = "รหัสห้องพัก"
        '
        'TxtRoomcode
        '
        Me.TxtRoomcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRoomcode.Location = New System.Drawing.Point(120, 39)
        Me.TxtRoomcode.MaxLength = 30
        Me.TxtRoomcode.Name = "TxtRoomcode"
        Me.TxtRoomcode.Size = New System.Drawing.Size(159, 20)
        Me.TxtRoomcode.TabIndex = 3
        '
        'BtnRoomcode
        '
        Me.BtnRoomcode.Image = CType(resources.GetObject("BtnRoomcode.Image"), System.Drawing.Image)
        Me.BtnRoomcode.Location = New System.Drawing.Point(285, 37)
        Me.BtnRoomcode.Name = "BtnRoomcode"
        Me.BtnRoomcode.Size = New System.Drawing.Size(27, 23)
        Me.BtnRoomcode.TabIndex = 239
        Me.BtnRoomcode.TabStop = False
        Me.BtnRoomcode.UseVisualStyleBackColor = True
        '
        'TxtTimes
        '
        Me.TxtTimes.EditValue = New Date(2012, 11, 27, 0, 0, 0, 0)
        Me.TxtTimes.Location = New System.Drawing.Point(685, 12)
        Me.TxtTimes.Name = "TxtTimes"
        Me.TxtTimes.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtTimes.Size = New System.Drawing.Size(67, 20)
        Me.TxtTimes.TabIndex = 2
        '
        'TxtMaintainby
        '
        Me.TxtMaintainby.Location = New System.Drawing.Point(546, 169)
        Me.TxtMaintainby.MaxLength = 250
        Me.TxtMaintainby.Name = "TxtMaintainby"
        Me.TxtMaintainby.Size = New System.Drawing.Size(344, 20)
        Me.TxtMaintainby.TabIndex = 13
        '
        'TxtMaintaindes4
        '
        Me.TxtMaintaindes4.Location = New System.Drawing.Point(546, 90)
        Me.TxtMaintaindes4.MaxLength = 250
        Me.TxtMaintaindes4.Name = "TxtMaintaindes4"
        Me.TxtMaintaindes4.Size = New System.Drawing.Size(344, 20)
        Me.TxtMaintaindes4.TabIndex = 8
        '
        'TxtMaintaindes2
        '
        Me.TxtMaintaindes2.Location = New System.Drawing.Point(546, 64)
        Me.TxtMaintaindes2.MaxLength = 250
        Me.TxtMaintaindes2.Name = "TxtMaintaindes2"
        Me.TxtMaintaindes2.Size = New System.Drawing.Size(344, 20)
        Me.TxtMaintaindes2.TabIndex = 6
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
        Me.TxtDocno.Location = New System.Drawing.Point(120, 13)
        Me.TxtDocno.MaxLength = 30
        Me.TxtDocno.Name = "TxtDocno"
        Me.TxtDocno.Size = New System.Drawing.Size(159, 20)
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
        'TxtMaintaindes3
        '
        Me.TxtMaintaindes3.Location = New System.Drawing.Point(120, 91)
        Me.TxtMaintaindes3.MaxLength = 250
        Me.TxtMaintaindes3.Name = "TxtMaintaindes3"
        Me.TxtMaintaindes3.Size = New System.Drawing.Size(420, 20)
        Me.TxtMaintaindes3.TabIndex = 7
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
        'LbPersoncode
        '
        Me.LbPersoncode.AutoSize = True
        Me.LbPersoncode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersoncode.Location = New System.Drawing.Point(10, 120)
        Me.LbPersoncode.Name = "LbPersoncode"
        Me.LbPersoncode.Size = New System.Drawing.Size(68, 13)
        Me.LbPersoncode.TabIndex = 192
        Me.LbPersoncode.Text = "รหัสผู้รับเรื่อง"
        '
        'LbPersonname
        '
        Me.LbPersonname.AutoSize = True
        Me.LbPersonname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersonname.Location = New System.Drawing.Point(435, 146)
        Me.LbPersonname.Name = "LbPersonname"
        Me.LbPersonname.Size = New System.Drawing.Size(20, 13)
        Me.LbPersonname.TabIndex = 191
        Me.LbPersonname.Text = "ชื่อ"
        Me.LbPersonname.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtPersoncode
        '
        Me.TxtPersoncode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPersoncode.Location = New System.Drawing.Point(120, 117)
        Me.TxtPersoncode.MaxLength = 30
        Me.TxtPersoncode.Name = "TxtPersoncode"
        Me.TxtPersoncode.Size = New System.Drawing.Size(159, 20)
        Me.TxtPersoncode.TabIndex = 9
        '
        'BtnSeekPersoncode
        '
        Me.BtnSeekPersoncode.Image = CType(resources.GetObject("BtnSeekPersoncode.Image"), System.Drawing.Image)
        Me.BtnSeekPersoncode.Location = New System.Drawing.Point(285, 115)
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
        'Frm_maintainroom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_maintainroom"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกการซ่อมบำรุงห้องพัก"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtDayrepair.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDayrepair.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalall.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTimes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
