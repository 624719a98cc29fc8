<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_arcomplain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_arcomplain))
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
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LbComplaindes1 = New System.Windows.Forms.Label()
        Me.TxtComplaindes1 = New System.Windows.Forms.TextBox()
        Me.TxtComplaindes2 = New System.Windows.Forms.TextBox()
        Me.LbDaymanage = New System.Windows.Forms.Label()
        Me.TxtDaymanage = New DevExpress.XtraEditors.DateEdit()
        Me.LbManagedes = New System.Windows.Forms.Label()
        Me.TxtManagedes = New System.Windows.Forms.TextBox()
        Me.ComboManagestatus = New System.Windows.Forms.ComboBox()
        Me.LbManagestatus = New System.Windows.Forms.Label()
        Me.LbManagetitle = New System.Windows.Forms.Label()
        Me.TxtManagetitle = New System.Windows.Forms.TextBox()
        Me.LbManagecode = New System.Windows.Forms.Label()
        Me.LbManagename = New System.Windows.Forms.Label()
        Me.TxtManagecode = New System.Windows.Forms.TextBox()
        Me.BtnManagecode = New System.Windows.Forms.Button()
        Me.TxtManagename = New System.Windows.Forms.TextBox()
        Me.LbPersontitle = New System.Windows.Forms.Label()
        Me.TxtPersontitle = New System.Windows.Forms.TextBox()
        Me.LbArcarddoc = New System.Windows.Forms.Label()
        Me.TxtArcarddoc = New System.Windows.Forms.TextBox()
        Me.LbRoomcode = New System.Windows.Forms.Label()
        Me.TxtRoomcode = New System.Windows.Forms.TextBox()
        Me.BtnRoomcode = New System.Windows.Forms.Button()
        Me.TxtTimes = New DevExpress.XtraEditors.TimeEdit()
        Me.BtnRundoc = New System.Windows.Forms.Button()
        Me.TxtDocno = New System.Windows.Forms.TextBox()
        Me.BtnSeek = New System.Windows.Forms.Button()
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
        CType(Me.TxtDaymanage.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDaymanage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.LbDays.Location = New System.Drawing.Point(466, 15)
        Me.LbDays.Name = "LbDays"
        Me.LbDays.Size = New System.Drawing.Size(28, 13)
        Me.LbDays.TabIndex = 71
        Me.LbDays.Text = "วันที่"
        Me.LbDays.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtDays
        '
        Me.TxtDays.EditValue = Nothing
        Me.TxtDays.Location = New System.Drawing.Point(551, 12)
        Me.TxtDays.Name = "TxtDays"
        Me.TxtDays.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDays.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtDays.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDays.Size = New System.Drawing.Size(133, 20)
        Me.TxtDays.TabIndex = 1
        '
        'TxtPersonname
        '
        Me.TxtPersonname.Location = New System.Drawing.Point(551, 168)
        Me.TxtPersonname.MaxLength = 200
        Me.TxtPersonname.Name = "TxtPersonname"
        Me.TxtPersonname.Size = New System.Drawing.Size(404, 20)
        Me.TxtPersonname.TabIndex = 14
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
        Me.TabPage1.Controls.Add(Me.LbComplaindes1)
        Me.TabPage1.Controls.Add(Me.TxtComplaindes1)
        Me.TabPage1.Controls.Add(Me.TxtComplaindes2)
        Me.TabPage1.Controls.Add(Me.LbDaymanage)
        Me.TabPage1.Controls.Add(Me.TxtDaymanage)
        Me.TabPage1.Controls.Add(Me.LbManagedes)
        Me.TabPage1.Controls.Add(Me.TxtManagedes)
        Me.TabPage1.Controls.Add(Me.ComboManagestatus)
        Me.TabPage1.Controls.Add(Me.LbManagestatus)
        Me.TabPage1.Controls.Add(Me.LbManagetitle)
        Me.TabPage1.Controls.Add(Me.TxtManagetitle)
        Me.TabPage1.Controls.Add(Me.LbManagecode)
        Me.TabPage1.Controls.Add(Me.LbManagename)
        Me.TabPage1.Controls.Add(Me.TxtManagecode)
        Me.TabPage1.Controls.Add(Me.BtnManagecode)
        Me.TabPage1.Controls.Add(Me.TxtManagename)
        Me.TabPage1.Controls.Add(Me.LbPersontitle)
        Me.TabPage1.Controls.Add(Me.TxtPersontitle)
        Me.TabPage1.Controls.Add(Me.LbArcarddoc)
        Me.TabPage1.Controls.Add(Me.TxtArcarddoc)
        Me.TabPage1.Controls.Add(Me.LbRoomcode)
        Me.TabPage1.Controls.Add(Me.TxtRoomcode)
        Me.TabPage1.Controls.Add(Me.BtnRoomcode)
        Me.TabPage1.Controls.Add(Me.TxtTimes)
        Me.TabPage1.Controls.Add(Me.BtnRundoc)
        Me.TabPage1.Controls.Add(Me.TxtDocno)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.LbDocno)
        Me.TabPage1.Controls.Add(Me.LbPersoncode)
        Me.TabPage1.Controls.Add(Me.LbPersonname)
        Me.TabPage1.Controls.Add(Me.TxtPersoncode)
        Me.TabPage1.Controls.Add(Me.BtnSeekPersoncode)
        Me.TabPage1.Controls.Add(Me.LbDays)
        Me.TabPage1.Controls.Add(Me.TxtDays)
        Me.TabPage1.Controls.Add(Me.TxtPersonname)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 518)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "รายละเอียดบันทึกเรื่องร้องเรียน"
        '
        'LbComplaindes1
        '
        Me.LbComplaindes1.AutoSize = True
        Me.LbComplaindes1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbComplaindes1.Location = New System.Drawing.Point(10, 93)
        Me.LbComplaindes1.Name = "LbComplaindes1"
        Me.LbComplaindes1.Size = New System.Drawing.Size(72, 13)
        Me.LbComplaindes1.TabIndex = 266
        Me.LbComplaindes1.Text = "เรื่องร้องเรียน"
        '
        'TxtComplaindes1
        '
        Me.TxtComplaindes1.Location = New System.Drawing.Point(136, 90)
        Me.TxtComplaindes1.MaxLength = 250
        Me.TxtComplaindes1.Name = "TxtComplaindes1"
        Me.TxtComplaindes1.Size = New System.Drawing.Size(666, 20)
        Me.TxtComplaindes1.TabIndex = 263
        '
        'TxtComplaindes2
        '
        Me.TxtComplaindes2.Location = New System.Drawing.Point(136, 116)
        Me.TxtComplaindes2.MaxLength = 250
        Me.TxtComplaindes2.Name = "TxtComplaindes2"
        Me.TxtComplaindes2.Size = New System.Drawing.Size(666, 20)
        Me.TxtComplaindes2.TabIndex = 264
        '
        'LbDaymanage
        '
        Me.LbDaymanage.AutoSize = True
        Me.LbDaymanage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDaymanage.Location = New System.Drawing.Point(466, 198)
        Me.LbDaymanage.Name = "LbDaymanage"
        Me.LbDaymanage.Size = New System.Drawing.Size(79, 13)
        Me.LbDaymanage.TabIndex = 262
        Me.LbDaymanage.Text = "วันที่ดำเนินการ"
        Me.LbDaymanage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtDaymanage
        '
        Me.TxtDaymanage.EditValue = Nothing
        Me.TxtDaymanage.Location = New System.Drawing.Point(551, 195)
        Me.TxtDaymanage.Name = "TxtDaymanage"
        Me.TxtDaymanage.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtDaymanage.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDaymanage.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtDaymanage.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDaymanage.Size = New System.Drawing.Size(133, 20)
        Me.TxtDaymanage.TabIndex = 18
        '
        'LbManagedes
        '
        Me.LbManagedes.AutoSize = True
        Me.LbManagedes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbManagedes.Location = New System.Drawing.Point(10, 250)
        Me.LbManagedes.Name = "LbManagedes"
        Me.LbManagedes.Size = New System.Drawing.Size(77, 13)
        Me.LbManagedes.TabIndex = 260
        Me.LbManagedes.Text = "ดำเนินการโดย"
        '
        'TxtManagedes
        '
        Me.TxtManagedes.Location = New System.Drawing.Point(136, 246)
        Me.TxtManagedes.MaxLength = 250
        Me.TxtManagedes.Name = "TxtManagedes"
        Me.TxtManagedes.Size = New System.Drawing.Size(567, 20)
        Me.TxtManagedes.TabIndex = 19
        '
        'ComboManagestatus
        '
        Me.ComboManagestatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboManagestatus.FormattingEnabled = True
        Me.ComboManagestatus.Items.AddRange(New Object() {"1 = รอดำเนินการ", "2 = ดำเนินการแล้ว"})
        Me.ComboManagestatus.Location = New System.Drawing.Point(778, 247)
        Me.ComboManagestatus.Name = "ComboManagestatus"
        Me.ComboManagestatus.Size = New System.Drawing.Size(177, 21)
        Me.ComboManagestatus.TabIndex = 21
        '
        'LbManagestatus
        '
        Me.LbManagestatus.AutoSize = True
        Me.LbManagestatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbManagestatus.Location = New System.Drawing.Point(709, 250)
        Me.LbManagestatus.Name = "LbManagestatus"
        Me.LbManagestatus.Size = New System.Drawing.Size(38, 13)
        Me.LbManagestatus.TabIndex = 258
        Me.LbManagestatus.Text = "สถานะ"
        Me.LbManagestatus.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbManagetitle
        '
        Me.LbManagetitle.AutoSize = True
        Me.LbManagetitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbManagetitle.Location = New System.Drawing.Point(10, 223)
        Me.LbManagetitle.Name = "LbManagetitle"
        Me.LbManagetitle.Size = New System.Drawing.Size(65, 13)
        Me.LbManagetitle.TabIndex = 254
        Me.LbManagetitle.Text = "คำนำหน้าชื่อ"
        '
        'TxtManagetitle
        '
        Me.TxtManagetitle.Location = New System.Drawing.Point(136, 220)
        Me.TxtManagetitle.MaxLength = 50
        Me.TxtManagetitle.Name = "TxtManagetitle"
        Me.TxtManagetitle.Size = New System.Drawing.Size(200, 20)
        Me.TxtManagetitle.TabIndex = 16
        '
        'LbManagecode
        '
        Me.LbManagecode.AutoSize = True
        Me.LbManagecode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbManagecode.Location = New System.Drawing.Point(10, 197)
        Me.LbManagecode.Name = "LbManagecode"
        Me.LbManagecode.Size = New System.Drawing.Size(84, 13)
        Me.LbManagecode.TabIndex = 252
        Me.LbManagecode.Text = "รหัสผู้ดำเนินการ"
        '
        'LbManagename
        '
        Me.LbManagename.AutoSize = True
        Me.LbManagename.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbManagename.Location = New System.Drawing.Point(466, 223)
        Me.LbManagename.Name = "LbManagename"
        Me.LbManagename.Size = New System.Drawing.Size(20, 13)
        Me.LbManagename.TabIndex = 251
        Me.LbManagename.Text = "ชื่อ"
        Me.LbManagename.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtManagecode
        '
        Me.TxtManagecode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtManagecode.Location = New System.Drawing.Point(136, 194)
        Me.TxtManagecode.MaxLength = 30
        Me.TxtManagecode.Name = "TxtManagecode"
        Me.TxtManagecode.Size = New System.Drawing.Size(200, 20)
        Me.TxtManagecode.TabIndex = 15
        '
        'BtnManagecode
        '
        Me.BtnManagecode.Image = CType(resources.GetObject("BtnManagecode.Image"), System.Drawing.Image)
        Me.BtnManagecode.Location = New System.Drawing.Point(342, 192)
        Me.BtnManagecode.Name = "BtnManagecode"
        Me.BtnManagecode.Size = New System.Drawing.Size(27, 23)
        Me.BtnManagecode.TabIndex = 250
        Me.BtnManagecode.TabStop = False
        Me.BtnManagecode.UseVisualStyleBackColor = True
        '
        'TxtManagename
        '
        Me.TxtManagename.Location = New System.Drawing.Point(551, 220)
        Me.TxtManagename.MaxLength = 200
        Me.TxtManagename.Name = "TxtManagename"
        Me.TxtManagename.Size = New System.Drawing.Size(404, 20)
        Me.TxtManagename.TabIndex = 17
        '
        'LbPersontitle
        '
        Me.LbPersontitle.AutoSize = True
        Me.LbPersontitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersontitle.Location = New System.Drawing.Point(10, 171)
        Me.LbPersontitle.Name = "LbPersontitle"
        Me.LbPersontitle.Size = New System.Drawing.Size(65, 13)
        Me.LbPersontitle.TabIndex = 247
        Me.LbPersontitle.Text = "คำนำหน้าชื่อ"
        '
        'TxtPersontitle
        '
        Me.TxtPersontitle.Location = New System.Drawing.Point(136, 168)
        Me.TxtPersontitle.MaxLength = 50
        Me.TxtPersontitle.Name = "TxtPersontitle"
        Me.TxtPersontitle.Size = New System.Drawing.Size(200, 20)
        Me.TxtPersontitle.TabIndex = 13
        '
        'LbArcarddoc
        '
        Me.LbArcarddoc.AutoSize = True
        Me.LbArcarddoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcarddoc.Location = New System.Drawing.Point(10, 67)
        Me.LbArcarddoc.Name = "LbArcarddoc"
        Me.LbArcarddoc.Size = New System.Drawing.Size(60, 13)
        Me.LbArcarddoc.TabIndex = 245
        Me.LbArcarddoc.Text = "เลขที่สัญญา"
        '
        'TxtArcarddoc
        '
        Me.TxtArcarddoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtArcarddoc.Location = New System.Drawing.Point(136, 64)
        Me.TxtArcarddoc.MaxLength = 30
        Me.TxtArcarddoc.Name = "TxtArcarddoc"
        Me.TxtArcarddoc.Size = New System.Drawing.Size(200, 20)
        Me.TxtArcarddoc.TabIndex = 5
        '
        'LbRoomcode
        '
        Me.LbRoomcode.AutoSize = True
        Me.LbRoomcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoomcode.Location = New System.Drawing.Point(10, 41)
        Me.LbRoomcode.Name = "LbRoomcode"
        Me.LbRoomcode.Size = New System.Drawing.Size(59, 13)
        Me.LbRoomcode.TabIndex = 240
        Me.LbRoomcode.Text = "รหัสห้องพัก"
        '
        'TxtRoomcode
        '
        Me.TxtRoomcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRoomcode.Location = New System.Drawing.Point(136, 38)
        Me.TxtRoomcode.MaxLength = 30
        Me.TxtRoomcode.Name = "TxtRoomcode"
        Me.TxtRoomcode.Size = New System.Drawing.Size(200, 20)
        Me.TxtRoomcode.TabIndex = 4
        '
        'BtnRoomcode
        '
        Me.BtnRoomcode.Image = CType(resources.GetObject("BtnRoomcode.Image"), System.Drawing.Image)
        Me.BtnRoomcode.Location = New System.Drawing.Point(342, 36)
        Me.BtnRoomcode.Name = "BtnRoomcode"
        Me.BtnRoomcode.Size = New System.Drawing.Size(27, 23)
        Me.BtnRoomcode.TabIndex = 239
        Me.BtnRoomcode.TabStop = False
        Me.BtnRoomcode.UseVisualStyleBackColor = True
        '
        'TxtTimes
        '
        Me.TxtTimes.EditValue = New Date(2012, 11, 27, 0, 0, 0, 0)
        Me.TxtTimes.Location = New System.Drawing.Point(690, 11)
        Me.TxtTimes.Name = "TxtTimes"
        Me.TxtTimes.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtTimes.Size = New System.Drawing.Size(67, 20)
        Me.TxtTimes.TabIndex = 2
        '
        'BtnRundoc
        '
        Me.BtnRundoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRundoc.ForeColor = System.Drawing.Color.Blue
        Me.BtnRundoc.Location = New System.Drawing.Point(309, 9)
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
        Me.TxtDocno.Location = New System.Drawing.Point(136, 12)
        Me.TxtDocno.MaxLength = 30
        Me.TxtDocno.Name = "TxtDocno"
        Me.TxtDocno.Size = New System.Drawing.Size(167, 20)
        Me.TxtDocno.TabIndex = 0
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(342, 9)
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
        'LbPersoncode
        '
        Me.LbPersoncode.AutoSize = True
        Me.LbPersoncode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersoncode.Location = New System.Drawing.Point(10, 145)
        Me.LbPersoncode.Name = "LbPersoncode"
        Me.LbPersoncode.Size = New System.Drawing.Size(68, 13)
        Me.LbPersoncode.TabIndex = 192
        Me.LbPersoncode.Text = "รหัสผู้รับเรื่อง"
        '
        'LbPersonname
        '
        Me.LbPersonname.AutoSize = True
        Me.LbPersonname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPersonname.Location = New System.Drawing.Point(466, 171)
        Me.LbPersonname.Name = "LbPersonname"
        Me.LbPersonname.Size = New System.Drawing.Size(20, 13)
        Me.LbPersonname.TabIndex = 191
        Me.LbPersonname.Text = "ชื่อ"
        Me.LbPersonname.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtPersoncode
        '
        Me.TxtPersoncode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPersoncode.Location = New System.Drawing.Point(136, 142)
        Me.TxtPersoncode.MaxLength = 30
        Me.TxtPersoncode.Name = "TxtPersoncode"
        Me.TxtPersoncode.Size = New System.Drawing.Size(200, 20)
        Me.TxtPersoncode.TabIndex = 12
        '
        'BtnSeekPersoncode
        '
        Me.BtnSeekPersoncode.Image = CType(resources.GetObject("BtnSeekPersoncode.Image"), System.Drawing.Image)
        Me.BtnSeekPersoncode.Location = New System.Drawing.Point(342, 140)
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
        'Frm_arcomplain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_Arcomplain"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกเรื่องร้องเรียน"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtDaymanage.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDaymanage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTimes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LbDays As System.Windows.Forms.Label
    Friend WithEvents TxtDays As DevExpress.XtraEditors.DateEdit
    Friend WithEvents TxtPersonname As System.Windows.Forms.TextBox
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents TxtPersoncode As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeekPersoncode As System.Windows.Forms.Button
    Friend WithEvents LbPersoncode As System.Windows.Forms.Label
    Friend WithEvents LbPersonname As System.Windows.Forms.Label
    Friend WithEvents BtnRundoc As System.Windows.Forms.Button
    Friend WithEvents TxtDocno As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents LbDocno As System.Windows.Forms.Label
    Friend WithEvents LbRoomcode As System.Windows.Forms.Label
    Friend WithEvents TxtRoomcode As System.Windows.Forms.TextBox
    Friend WithEvents BtnRoomcode As System.Windows.Forms.Button
    Friend WithEvents TxtTimes As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents LbArcarddoc As System.Windows.Forms.Label
    Friend WithEvents TxtArcarddoc As System.Windows.Forms.TextBox
    Friend WithEvents LbManagetitle As System.Windows.Forms.Label
    Friend WithEvents TxtManagetitle As System.Windows.Forms.TextBox
    Friend WithEvents LbManagecode As System.Windows.Forms.Label
    Friend WithEvents LbManagename As System.Windows.Forms.Label
    Friend WithEvents TxtManagecode As System.Windows.Forms.TextBox
    Friend WithEvents BtnManagecode As System.Windows.Forms.Button
    Friend WithEvents TxtManagename As System.Windows.Forms.TextBox
    Friend WithEvents LbPersontitle As System.Windows.Forms.Label
    Friend WithEvents TxtPersontitle As System.Windows.Forms.TextBox
    Friend WithEvents ComboManagestatus As System.Windows.Forms.ComboBox
    Friend WithEvents LbManagestatus As System.Windows.Forms.Label
    Friend WithEvents LbManagedes As System.Windows.Forms.Label
    Friend WithEvents TxtManagedes As System.Windows.Forms.TextBox
    Friend WithEvents LbDaymanage As System.Windows.Forms.Label
    Friend WithEvents TxtDaymanage As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbComplaindes1 As System.Windows.Forms.Label
    Friend WithEvents TxtComplaindes1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtComplaindes2 As System.Windows.Forms.TextBox
End Class
