<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_company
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_company))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ComboMaxElectricmeter = New System.Windows.Forms.ComboBox()
        Me.LbElectricmeter = New System.Windows.Forms.Label()
        Me.ComboMaxWatermeter = New System.Windows.Forms.ComboBox()
        Me.LbWatermeter = New System.Windows.Forms.Label()
        Me.TxtCompanybranchcode = New System.Windows.Forms.TextBox()
        Me.LbCompanybranchcode = New System.Windows.Forms.Label()
        Me.TxtElectricrate = New DevExpress.XtraEditors.CalcEdit()
        Me.LbElectricrate = New System.Windows.Forms.Label()
        Me.TxtWaterrate = New DevExpress.XtraEditors.CalcEdit()
        Me.LbWaterrate = New System.Windows.Forms.Label()
        Me.ComboFormcolor = New System.Windows.Forms.ComboBox()
        Me.TxtLogclear = New DevExpress.XtraEditors.CalcEdit()
        Me.ComboSeekauto = New System.Windows.Forms.ComboBox()
        Me.ComboCleartext = New System.Windows.Forms.ComboBox()
        Me.ComboRunningdigit = New System.Windows.Forms.ComboBox()
        Me.ComboRunningdoc = New System.Windows.Forms.ComboBox()
        Me.LbRunningdigit = New System.Windows.Forms.Label()
        Me.LbSeekauto = New System.Windows.Forms.Label()
        Me.LbCleartext = New System.Windows.Forms.Label()
        Me.LbRunningdoc = New System.Windows.Forms.Label()
        Me.LbFormcolor = New System.Windows.Forms.Label()
        Me.LbLogclear = New System.Windows.Forms.Label()
        Me.TxtTaxrate = New DevExpress.XtraEditors.CalcEdit()
        Me.ComboSettax = New System.Windows.Forms.ComboBox()
        Me.LbTaxrate = New System.Windows.Forms.Label()
        Me.LbSettax = New System.Windows.Forms.Label()
        Me.TxtCompanytax = New System.Windows.Forms.TextBox()
        Me.TxtCompanyweb = New System.Windows.Forms.TextBox()
        Me.TxtCompanymail = New System.Windows.Forms.TextBox()
        Me.TxtCompanyfax = New System.Windows.Forms.TextBox()
        Me.TxtCompanytel = New System.Windows.Forms.TextBox()
        Me.TxtCompanyaddr1 = New System.Windows.Forms.TextBox()
        Me.TxtCompanyshortname = New System.Windows.Forms.TextBox()
        Me.TxtCompanyname = New System.Windows.Forms.TextBox()
        Me.TxtCompanyaddr2 = New System.Windows.Forms.TextBox()
        Me.LbCompanyshortname = New System.Windows.Forms.Label()
        Me.LbCompanymail = New System.Windows.Forms.Label()
        Me.LbCompanyweb = New System.Windows.Forms.Label()
        Me.LbOpencode = New System.Windows.Forms.Label()
        Me.LbCompanytax = New System.Windows.Forms.Label()
        Me.LbCompanyname = New System.Windows.Forms.Label()
        Me.LbCompanyfax = New System.Windows.Forms.Label()
        Me.LbCompanytel = New System.Windows.Forms.Label()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.ToolStrip.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtElectricrate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtWaterrate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtLogclear.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTaxrate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripExit})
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
        'ToolStripExit
        '
        Me.ToolStripExit.Image = CType(resources.GetObject("ToolStripExit.Image"), System.Drawing.Image)
        Me.ToolStripExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExit.Name = "ToolStripExit"
        Me.ToolStripExit.Size = New System.Drawing.Size(80, 28)
        Me.ToolStripExit.Text = "ออก (F9) "
        Me.ToolStripExit.ToolTipText = "กลับสู่โปรแกรมหลัก"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        Me.ImageList.Images.SetKeyName(1, "gear.png")
        Me.ImageList.Images.SetKeyName(2, "printer.png")
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.ComboMaxElectricmeter)
        Me.TabPage1.Controls.Add(Me.LbElectricmeter)
        Me.TabPage1.Controls.Add(Me.ComboMaxWatermeter)
        Me.TabPage1.Controls.Add(Me.LbWatermeter)
        Me.TabPage1.Controls.Add(Me.TxtCompanybranchcode)
        Me.TabPage1.Controls.Add(Me.LbCompanybranchcode)
        Me.TabPage1.Controls.Add(Me.TxtElectricrate)
        Me.TabPage1.Controls.Add(Me.LbElectricrate)
        Me.TabPage1.Controls.Add(Me.TxtWaterrate)
        Me.TabPage1.Controls.Add(Me.LbWaterrate)
        Me.TabPage1.Controls.Add(Me.ComboFormcolor)
        Me.TabPage1.Controls.Add(Me.TxtLogclear)
        Me.TabPage1.Controls.Add(Me.ComboSeekauto)
        Me.TabPage1.Controls.Add(Me.ComboCleartext)
        Me.TabPage1.Controls.Add(Me.ComboRunningdigit)
        Me.TabPage1.Controls.Add(Me.ComboRunningdoc)
        Me.TabPage1.Controls.Add(Me.LbRunningdigit)
        Me.TabPage1.Controls.Add(Me.LbSeekauto)
        Me.TabPage1.Controls.Add(Me.LbCleartext)
        Me.TabPage1.Controls.Add(Me.LbRunningdoc)
        Me.TabPage1.Controls.Add(Me.LbFormcolor)
        Me.TabPage1.Controls.Add(Me.LbLogclear)
        Me.TabPage1.Controls.Add(Me.TxtTaxrate)
        Me.TabPage1.Controls.Add(Me.ComboSettax)
        Me.TabPage1.Controls.Add(Me.LbTaxrate)
        Me.TabPage1.Controls.Add(Me.LbSettax)
        Me.TabPage1.Controls.Add(Me.TxtCompanytax)
        Me.TabPage1.Controls.Add(Me.TxtCompanyweb)
        Me.TabPage1.Controls.Add(Me.TxtCompanymail)
        Me.TabPage1.Controls.Add(Me.TxtCompanyfax)
        Me.TabPage1.Controls.Add(Me.TxtCompanytel)
        Me.TabPage1.Controls.Add(Me.TxtCompanyaddr1)
        Me.TabPage1.Controls.Add(Me.TxtCompanyshortname)
        Me.TabPage1.Controls.Add(Me.TxtCompanyname)
        Me.TabPage1.Controls.Add(Me.TxtCompanyaddr2)
        Me.TabPage1.Controls.Add(Me.LbCompanyshortname)
        Me.TabPage1.Controls.Add(Me.LbCompanymail)
        Me.TabPage1.Controls.Add(Me.LbCompanyweb)
        Me.TabPage1.Controls.Add(Me.LbOpencode)
        Me.TabPage1.Controls.Add(Me.LbCompanytax)
        Me.TabPage1.Controls.Add(Me.LbCompanyname)
        Me.TabPage1.Controls.Add(Me.LbCompanyfax)
        Me.TabPage1.Controls.Add(Me.LbCompanytel)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 518)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ตั้งค่ารายละเอียดกิจการ"
        '
        'ComboMaxElectricmeter
        '
        Me.ComboMaxElectricmeter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMaxElectricmeter.FormattingEnabled = True
        Me.ComboMaxElectricmeter.Items.AddRange(New Object() {"4", "5", "6", "7"})
        Me.ComboMaxElectricmeter.Location = New System.Drawing.Point(625, 332)
        Me.ComboMaxElectricmeter.Name = "ComboMaxElectricmeter"
        Me.ComboMaxElectricmeter.Size = New System.Drawing.Size(181, 21)
        Me.ComboMaxElectricmeter.TabIndex = 21
        '
        'LbElectricmeter
        '
        Me.LbElectricmeter.AutoSize = True
        Me.LbElectricmeter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbElectricmeter.Location = New System.Drawing.Point(462, 335)
        Me.LbElectricmeter.Name = "LbElectricmeter"
        Me.LbElectricmeter.Size = New System.Drawing.Size(127, 13)
        Me.LbElectricmeter.TabIndex = 245
        Me.LbElectricmeter.Text = "จำนวนหลักสูงสุดของค่าไฟ"
        '
        'ComboMaxWatermeter
        '
        Me.ComboMaxWatermeter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMaxWatermeter.FormattingEnabled = True
        Me.ComboMaxWatermeter.Items.AddRange(New Object() {"4", "5", "6", "7"})
        Me.ComboMaxWatermeter.Location = New System.Drawing.Point(172, 331)
        Me.ComboMaxWatermeter.Name = "ComboMaxWatermeter"
        Me.ComboMaxWatermeter.Size = New System.Drawing.Size(177, 21)
        Me.ComboMaxWatermeter.TabIndex = 20
        '
        'LbWatermeter
        '
        Me.LbWatermeter.AutoSize = True
        Me.LbWatermeter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbWatermeter.Location = New System.Drawing.Point(7, 334)
        Me.LbWatermeter.Name = "LbWatermeter"
        Me.LbWatermeter.Size = New System.Drawing.Size(126, 13)
        Me.LbWatermeter.TabIndex = 243
        Me.LbWatermeter.Text = "จำนวนหลักสูงสุดของค่าน้ำ"
        '
        'TxtCompanybranchcode
        '
        Me.TxtCompanybranchcode.Location = New System.Drawing.Point(625, 41)
        Me.TxtCompanybranchcode.MaxLength = 30
        Me.TxtCompanybranchcode.Name = "TxtCompanybranchcode"
        Me.TxtCompanybranchcode.Size = New System.Drawing.Size(249, 20)
        Me.TxtCompanybranchcode.TabIndex = 2
        '
        'LbCompanybranchcode
        '
        Me.LbCompanybranchcode.AutoSize = True
        Me.LbCompanybranchcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCompanybranchcode.Location = New System.Drawing.Point(462, 44)
        Me.LbCompanybranchcode.Name = "LbCompanybranchcode"
        Me.LbCompanybranchcode.Size = New System.Drawing.Size(48, 13)
        Me.LbCompanybranchcode.TabIndex = 241
        Me.LbCompanybranchcode.Text = "รหัสสาขา"
        '
        'TxtElectricrate
        '
        Me.TxtElectricrate.Location = New System.Drawing.Point(625, 306)
        Me.TxtElectricrate.Name = "TxtElectricrate"
        Me.TxtElectricrate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtElectricrate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtElectricrate.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtElectricrate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtElectricrate.Properties.EditFormat.FormatString = "n2"
        Me.TxtElectricrate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtElectricrate.Properties.Mask.EditMask = "n2"
        Me.TxtElectricrate.Size = New System.Drawing.Size(181, 20)
        Me.TxtElectricrate.TabIndex = 19
        '
        'LbElectricrate
        '
        Me.LbElectricrate.AutoSize = True
        Me.LbElectricrate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbElectricrate.Location = New System.Drawing.Point(462, 309)
        Me.LbElectricrate.Name = "LbElectricrate"
        Me.LbElectricrate.Size = New System.Drawing.Size(98, 13)
        Me.LbElectricrate.TabIndex = 239
        Me.LbElectricrate.Text = "อัตราค่าไฟต่อหน่วย"
        '
        'TxtWaterrate
        '
        Me.TxtWaterrate.Location = New System.Drawing.Point(172, 305)
        Me.TxtWaterrate.Name = "TxtWaterrate"
        Me.TxtWaterrate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtWaterrate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtWaterrate.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtWaterrate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtWaterrate.Properties.EditFormat.FormatString = "n2"
        Me.TxtWaterrate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtWaterrate.Properties.Mask.EditMask = "n2"
        Me.TxtWaterrate.Size = New System.Drawing.Size(177, 20)
        Me.TxtWaterrate.TabIndex = 18
        '
        'LbWaterrate
        '
        Me.LbWaterrate.AutoSize = True
        Me.LbWaterrate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbWaterrate.Location = New System.Drawing.Point(7, 308)
        Me.LbWaterrate.Name = "LbWaterrate"
        Me.LbWaterrate.Size = New System.Drawing.Size(97, 13)
        Me.LbWaterrate.TabIndex = 237
        Me.LbWaterrate.Text = "อัตราค่าน้ำต่อหน่วย"
        '
        'ComboFormcolor
        '
        Me.ComboFormcolor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFormcolor.FormattingEnabled = True
        Me.ComboFormcolor.Items.AddRange(New Object() {"1 = Black", "2 = Silver", "3 = Blue"})
        Me.ComboFormcolor.Location = New System.Drawing.Point(625, 279)
        Me.ComboFormcolor.Name = "ComboFormcolor"
        Me.ComboFormcolor.Size = New System.Drawing.Size(181, 21)
        Me.ComboFormcolor.TabIndex = 17
        '
        'TxtLogclear
        '
        Me.TxtLogclear.Location = New System.Drawing.Point(172, 279)
        Me.TxtLogclear.Name = "TxtLogclear"
        Me.TxtLogclear.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtLogclear.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtLogclear.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtLogclear.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtLogclear.Properties.EditFormat.FormatString = "n2"
        Me.TxtLogclear.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtLogclear.Properties.Mask.EditMask = "n2"
        Me.TxtLogclear.Size = New System.Drawing.Size(177, 20)
        Me.TxtLogclear.TabIndex = 16
        '
        'ComboSeekauto
        '
        Me.ComboSeekauto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSeekauto.FormattingEnabled = True
        Me.ComboSeekauto.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboSeekauto.Location = New System.Drawing.Point(625, 252)
        Me.ComboSeekauto.Name = "ComboSeekauto"
        Me.ComboSeekauto.Size = New System.Drawing.Size(181, 21)
        Me.ComboSeekauto.TabIndex = 15
        '
        'ComboCleartext
        '
        Me.ComboCleartext.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCleartext.FormattingEnabled = True
        Me.ComboCleartext.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboCleartext.Location = New System.Drawing.Point(172, 252)
        Me.ComboCleartext.Name = "ComboCleartext"
        Me.ComboCleartext.Size = New System.Drawing.Size(177, 21)
        Me.ComboCleartext.TabIndex = 14
        '
        'ComboRunningdigit
        '
        Me.ComboRunningdigit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRunningdigit.FormattingEnabled = True
        Me.ComboRunningdigit.Items.AddRange(New Object() {"3", "4", "5", "6", "7"})
        Me.ComboRunningdigit.Location = New System.Drawing.Point(625, 225)
        Me.ComboRunningdigit.Name = "ComboRunningdigit"
        Me.ComboRunningdigit.Size = New System.Drawing.Size(181, 21)
        Me.ComboRunningdigit.TabIndex = 13
        '
        'ComboRunningdoc
        '
        Me.ComboRunningdoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRunningdoc.FormattingEnabled = True
        Me.ComboRunningdoc.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboRunningdoc.Location = New System.Drawing.Point(172, 225)
        Me.ComboRunningdoc.Name = "ComboRunningdoc"
        Me.ComboRunningdoc.Size = New System.Drawing.Size(177, 21)
        Me.ComboRunningdoc.TabIndex = 12
        '
        'LbRunningdigit
        '
        Me.LbRunningdigit.AutoSize = True
        Me.LbRunningdigit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRunningdigit.Location = New System.Drawing.Point(462, 228)
        Me.LbRunningdigit.Name = "LbRunningdigit"
        Me.LbRunningdigit.Size = New System.Drawing.Size(157, 13)
        Me.LbRunningdigit.TabIndex = 233
        Me.LbRunningdigit.Text = "จน.หลักในการ Running เอกสาร"
        '
        'LbSeekauto
        '
        Me.LbSeekauto.AutoSize = True
        Me.LbSeekauto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSeekauto.Location = New System.Drawing.Point(462, 255)
        Me.LbSeekauto.Name = "LbSeekauto"
        Me.LbSeekauto.Size = New System.Drawing.Size(99, 13)
        Me.LbSeekauto.TabIndex = 232
        Me.LbSeekauto.Text = "ค้นหาข้อมูลอัตโนมัติ"
        '
        'LbCleartext
        '
        Me.LbCleartext.AutoSize = True
        Me.LbCleartext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCleartext.Location = New System.Drawing.Point(7, 255)
        Me.LbCleartext.Name = "LbCleartext"
        Me.LbCleartext.Size = New System.Drawing.Size(153, 13)
        Me.LbCleartext.TabIndex = 231
        Me.LbCleartext.Text = "ล้างข้อความหลังบันทึกหรือแก้ไข"
        '
        'LbRunningdoc
        '
        Me.LbRunningdoc.AutoSize = True
        Me.LbRunningdoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRunningdoc.Location = New System.Drawing.Point(7, 228)
        Me.LbRunningdoc.Name = "LbRunningdoc"
        Me.LbRunningdoc.Size = New System.Drawing.Size(149, 13)
        Me.LbRunningdoc.TabIndex = 227
        Me.LbRunningdoc.Text = "Running เลขที่เอกสารอัตโนมัติ"
        '
        'LbFormcolor
        '
        Me.LbFormcolor.AutoSize = True
        Me.LbFormcolor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbFormcolor.Location = New System.Drawing.Point(462, 282)
        Me.LbFormcolor.Name = "LbFormcolor"
        Me.LbFormcolor.Size = New System.Drawing.Size(57, 13)
        Me.LbFormcolor.TabIndex = 228
        Me.LbFormcolor.Text = "สีของฟอร์ม"
        '
        'LbLogclear
        '
        Me.LbLogclear.AutoSize = True
        Me.LbLogclear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbLogclear.Location = New System.Drawing.Point(7, 282)
        Me.LbLogclear.Name = "LbLogclear"
        Me.LbLogclear.Size = New System.Drawing.Size(85, 13)
        Me.LbLogclear.TabIndex = 229
        Me.LbLogclear.Text = "จน.วันที่เก็บ Log"
        '
        'TxtTaxrate
        '
        Me.TxtTaxrate.Location = New System.Drawing.Point(625, 198)
        Me.TxtTaxrate.Name = "TxtTaxrate"
        Me.TxtTaxrate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtTaxrate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTaxrate.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTaxrate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTaxrate.Properties.EditFormat.FormatString = "n2"
        Me.TxtTaxrate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTaxrate.Properties.Mask.EditMask = "n2"
        Me.TxtTaxrate.Size = New System.Drawing.Size(181, 20)
        Me.TxtTaxrate.TabIndex = 11
        '
        'ComboSettax
        '
        Me.ComboSettax.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSettax.FormattingEnabled = True
        Me.ComboSettax.Items.AddRange(New Object() {"1 = สินค้ารวมภาษี", "2 = สินค้าแยกภาษี", "3 = ไม่คิดภาษี", "4 = ไม่จดทะเบียนภาษี"})
        Me.ComboSettax.Location = New System.Drawing.Point(172, 198)
        Me.ComboSettax.Name = "ComboSettax"
        Me.ComboSettax.Size = New System.Drawing.Size(177, 21)
        Me.ComboSettax.TabIndex = 10
        '
        'LbTaxrate
        '
        Me.LbTaxrate.AutoSize = True
        Me.LbTaxrate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTaxrate.Location = New System.Drawing.Point(462, 201)
        Me.LbTaxrate.Name = "LbTaxrate"
        Me.LbTaxrate.Size = New System.Drawing.Size(96, 13)
        Me.LbTaxrate.TabIndex = 203
        Me.LbTaxrate.Text = "อัตราภาษีมูลค่าเพิ่ม"
        '
        'LbSettax
        '
        Me.LbSettax.AutoSize = True
        Me.LbSettax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbSettax.Location = New System.Drawing.Point(7, 201)
        Me.LbSettax.Name = "LbSettax"
        Me.LbSettax.Size = New System.Drawing.Size(49, 13)
        Me.LbSettax.TabIndex = 202
        Me.LbSettax.Text = "ชนิดภาษี"
        '
        'TxtCompanytax
        '
        Me.TxtCompanytax.Location = New System.Drawing.Point(172, 171)
        Me.TxtCompanytax.MaxLength = 50
        Me.TxtCompanytax.Name = "TxtCompanytax"
        Me.TxtCompanytax.Size = New System.Drawing.Size(251, 20)
        Me.TxtCompanytax.TabIndex = 9
        '
        'TxtCompanyweb
        '
        Me.TxtCompanyweb.Location = New System.Drawing.Point(625, 145)
        Me.TxtCompanyweb.MaxLength = 200
        Me.TxtCompanyweb.Name = "TxtCompanyweb"
        Me.TxtCompanyweb.Size = New System.Drawing.Size(249, 20)
        Me.TxtCompanyweb.TabIndex = 8
        '
        'TxtCompanymail
        '
        Me.TxtCompanymail.Location = New System.Drawing.Point(172, 145)
        Me.TxtCompanymail.MaxLength = 200
        Me.TxtCompanymail.Name = "TxtCompanymail"
        Me.TxtCompanymail.Size = New System.Drawing.Size(251, 20)
        Me.TxtCompanymail.TabIndex = 7
        '
        'TxtCompanyfax
        '
        Me.TxtCompanyfax.Location = New System.Drawing.Point(625, 119)
        Me.TxtCompanyfax.MaxLength = 200
        Me.TxtCompanyfax.Name = "TxtCompanyfax"
        Me.TxtCompanyfax.Size = New System.Drawing.Size(249, 20)
        Me.TxtCompanyfax.TabIndex = 6
        '
        'TxtCompanytel
        '
        Me.TxtCompanytel.Location = New System.Drawing.Point(172, 119)
        Me.TxtCompanytel.MaxLength = 200
        Me.TxtCompanytel.Name = "TxtCompanytel"
        Me.TxtCompanytel.Size = New System.Drawing.Size(251, 20)
        Me.TxtCompanytel.TabIndex = 5
        '
        'TxtCompanyaddr1
        '
        Me.TxtCompanyaddr1.Location = New System.Drawing.Point(172, 67)
        Me.TxtCompanyaddr1.MaxLength = 200
        Me.TxtCompanyaddr1.Name = "TxtCompanyaddr1"
        Me.TxtCompanyaddr1.Size = New System.Drawing.Size(702, 20)
        Me.TxtCompanyaddr1.TabIndex = 3
        '
        'TxtCompanyshortname
        '
        Me.TxtCompanyshortname.Location = New System.Drawing.Point(172, 41)
        Me.TxtCompanyshortname.MaxLength = 200
        Me.TxtCompanyshortname.Name = "TxtCompanyshortname"
        Me.TxtCompanyshortname.Size = New System.Drawing.Size(251, 20)
        Me.TxtCompanyshortname.TabIndex = 1
        '
        'TxtCompanyname
        '
        Me.TxtCompanyname.Location = New System.Drawing.Point(172, 15)
        Me.TxtCompanyname.MaxLength = 200
        Me.TxtCompanyname.Name = "TxtCompanyname"
        Me.TxtCompanyname.Size = New System.Drawing.Size(702, 20)
        Me.TxtCompanyname.TabIndex = 0
        '
        'TxtCompanyaddr2
        '
        Me.TxtCompanyaddr2.Location = New System.Drawing.Point(172, 93)
        Me.TxtCompanyaddr2.MaxLength = 200
        Me.TxtCompanyaddr2.Name = "TxtCompanyaddr2"
        Me.TxtCompanyaddr2.Size = New System.Drawing.Size(702, 20)
        Me.TxtCompanyaddr2.TabIndex = 4
        '
        'LbCompanyshortname
        '
        Me.LbCompanyshortname.AutoSize = True
        Me.LbCompanyshortname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCompanyshortname.Location = New System.Drawing.Point(7, 44)
        Me.LbCompanyshortname.Name = "LbCompanyshortname"
        Me.LbCompanyshortname.Size = New System.Drawing.Size(64, 13)
        Me.LbCompanyshortname.TabIndex = 192
        Me.LbCompanyshortname.Text = "ชื่อย่อกิจการ"
        '
        'LbCompanymail
        '
        Me.LbCompanymail.AutoSize = True
        Me.LbCompanymail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCompanymail.Location = New System.Drawing.Point(7, 148)
        Me.LbCompanymail.Name = "LbCompanymail"
        Me.LbCompanymail.Size = New System.Drawing.Size(36, 13)
        Me.LbCompanymail.TabIndex = 191
        Me.LbCompanymail.Text = "E-Mail"
        '
        'LbCompanyweb
        '
        Me.LbCompanyweb.AutoSize = True
        Me.LbCompanyweb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCompanyweb.Location = New System.Drawing.Point(462, 148)
        Me.LbCompanyweb.Name = "LbCompanyweb"
        Me.LbCompanyweb.Size = New System.Drawing.Size(46, 13)
        Me.LbCompanyweb.TabIndex = 190
        Me.LbCompanyweb.Text = "Website"
        '
        'LbOpencode
        '
        Me.LbOpencode.AutoSize = True
        Me.LbOpencode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbOpencode.Location = New System.Drawing.Point(7, 71)
        Me.LbOpencode.Name = "LbOpencode"
        Me.LbOpencode.Size = New System.Drawing.Size(27, 13)
        Me.LbOpencode.TabIndex = 189
        Me.LbOpencode.Text = "ที่อยู่"
        '
        'LbCompanytax
        '
        Me.LbCompanytax.AutoSize = True
        Me.LbCompanytax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCompanytax.Location = New System.Drawing.Point(7, 174)
        Me.LbCompanytax.Name = "LbCompanytax"
        Me.LbCompanytax.Size = New System.Drawing.Size(111, 13)
        Me.LbCompanytax.TabIndex = 143
        Me.LbCompanytax.Text = "เลขประจำตัวผู้เสียภาษี"
        '
        'LbCompanyname
        '
        Me.LbCompanyname.AutoSize = True
        Me.LbCompanyname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCompanyname.Location = New System.Drawing.Point(7, 19)
        Me.LbCompanyname.Name = "LbCompanyname"
        Me.LbCompanyname.Size = New System.Drawing.Size(51, 13)
        Me.LbCompanyname.TabIndex = 69
        Me.LbCompanyname.Text = "ชื่อกิจการ"
        '
        'LbCompanyfax
        '
        Me.LbCompanyfax.AutoSize = True
        Me.LbCompanyfax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCompanyfax.Location = New System.Drawing.Point(462, 119)
        Me.LbCompanyfax.Name = "LbCompanyfax"
        Me.LbCompanyfax.Size = New System.Drawing.Size(37, 13)
        Me.LbCompanyfax.TabIndex = 71
        Me.LbCompanyfax.Text = "แฟกซ์"
        '
        'LbCompanytel
        '
        Me.LbCompanytel.AutoSize = True
        Me.LbCompanytel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCompanytel.Location = New System.Drawing.Point(7, 122)
        Me.LbCompanytel.Name = "LbCompanytel"
        Me.LbCompanytel.Size = New System.Drawing.Size(48, 13)
        Me.LbCompanytel.TabIndex = 80
        Me.LbCompanytel.Text = "โทรศัพท์"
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
        'Frm_company
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_company"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ตั้งค่าเริ่มต้นระบบ"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtElectricrate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtWaterrate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtLogclear.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTaxrate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TxtTaxrate As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents ComboSettax As System.Windows.Forms.ComboBox
    Friend WithEvents LbTaxrate As System.Windows.Forms.Label
    Friend WithEvents LbSettax As System.Windows.Forms.Label
    Friend WithEvents TxtCompanytax As System.Windows.Forms.TextBox
    Friend WithEvents TxtCompanyweb As System.Windows.Forms.TextBox
    Friend WithEvents TxtCompanymail As System.Windows.Forms.TextBox
    Friend WithEvents TxtCompanyfax As System.Windows.Forms.TextBox
    Friend WithEvents TxtCompanytel As System.Windows.Forms.TextBox
    Friend WithEvents TxtCompanyaddr1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCompanyname As System.Windows.Forms.TextBox
    Friend WithEvents TxtCompanyaddr2 As System.Windows.Forms.TextBox
    Friend WithEvents LbCompanymail As System.Windows.Forms.Label
    Friend WithEvents LbCompanyweb As System.Windows.Forms.Label
    Friend WithEvents LbOpencode As System.Windows.Forms.Label
    Friend WithEvents LbCompanytax As System.Windows.Forms.Label
    Friend WithEvents LbCompanyname As System.Windows.Forms.Label
    Friend WithEvents LbCompanyfax As System.Windows.Forms.Label
    Friend WithEvents LbCompanytel As System.Windows.Forms.Label
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents ComboFormcolor As System.Windows.Forms.ComboBox
    Friend WithEvents TxtLogclear As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents ComboSeekauto As System.Windows.Forms.ComboBox
    Friend WithEvents ComboCleartext As System.Windows.Forms.ComboBox
    Friend WithEvents ComboRunningdigit As System.Windows.Forms.ComboBox
    Friend WithEvents ComboRunningdoc As System.Windows.Forms.ComboBox
    Friend WithEvents LbRunningdigit As System.Windows.Forms.Label
    Friend WithEvents LbSeekauto As System.Windows.Forms.Label
    Friend WithEvents LbCleartext As System.Windows.Forms.Label
    Friend WithEvents LbRunningdoc As System.Windows.Forms.Label
    Friend WithEvents LbFormcolor As System.Windows.Forms.Label
    Friend WithEvents LbLogclear As System.Windows.Forms.Label
    Friend WithEvents TxtElectricrate As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbElectricrate As System.Windows.Forms.Label
    Friend WithEvents TxtWaterrate As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents LbWaterrate As System.Windows.Forms.Label
    Friend WithEvents TxtCompanybranchcode As System.Windows.Forms.TextBox
    Friend WithEvents LbCompanybranchcode As System.Windows.Forms.Label
    Friend WithEvents TxtCompanyshortname As System.Windows.Forms.TextBox
    Friend WithEvents LbCompanyshortname As System.Windows.Forms.Label
    Friend WithEvents ComboMaxElectricmeter As System.Windows.Forms.ComboBox
    Friend WithEvents LbElectricmeter As System.Windows.Forms.Label
    Friend WithEvents ComboMaxWatermeter As System.Windows.Forms.ComboBox
    Friend WithEvents LbWatermeter As System.Windows.Forms.Label
End Class
