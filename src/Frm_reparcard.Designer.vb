<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_reparcard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_reparcard))
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Apphoneext = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemCalcEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.TxtBeginday = New DevExpress.XtraEditors.DateEdit()
        Me.LbBegindays = New System.Windows.Forms.Label()
        Me.GroupBoxConditionhead = New System.Windows.Forms.GroupBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ComboTaxtype = New System.Windows.Forms.ComboBox()
        Me.LbTaxtype = New System.Windows.Forms.Label()
        Me.ComboRenttype = New System.Windows.Forms.ComboBox()
        Me.LbRenttype = New System.Windows.Forms.Label()
        Me.ComboMonth = New System.Windows.Forms.ComboBox()
        Me.LbMonth = New System.Windows.Forms.Label()
        Me.BtnRefOcccode = New System.Windows.Forms.Button()
        Me.BtnRefNationcode = New System.Windows.Forms.Button()
        Me.ComboOcccode = New System.Windows.Forms.ComboBox()
        Me.LbOcccode = New System.Windows.Forms.Label()
        Me.ComboNationcode = New System.Windows.Forms.ComboBox()
        Me.LbNationcode = New System.Windows.Forms.Label()
        Me.TxtEndday = New DevExpress.XtraEditors.DateEdit()
        Me.LbRoomend = New System.Windows.Forms.Label()
        Me.LbRoombegin = New System.Windows.Forms.Label()
        Me.BtnSeekend = New System.Windows.Forms.Button()
        Me.BtnSeekbegin = New System.Windows.Forms.Button()
        Me.TxtBegin = New System.Windows.Forms.TextBox()
        Me.TxtEnd = New System.Windows.Forms.TextBox()
        Me.LbEndday = New System.Windows.Forms.Label()
        Me.ComboCardstatus = New System.Windows.Forms.ComboBox()
        Me.LbCardstatus = New System.Windows.Forms.Label()
        Me.LbEndcard = New System.Windows.Forms.Label()
        Me.LbBegincard = New System.Windows.Forms.Label()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip.SuspendLayout()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxConditionhead.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStripExit
        '
        Me.ToolStripExit.Image = CType(resources.GetObject("ToolStripExit.Image"), System.Drawing.Image)
        Me.ToolStripExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExit.Name = "ToolStripExit"
        Me.ToolStripExit.Size = New System.Drawing.Size(77, 28)
        Me.ToolStripExit.Text = "ออก (F9)"
        Me.ToolStripExit.ToolTipText = "กลับสู่โปรแกรมหลัก"
        '
        'ToolStripClear
        '
        Me.ToolStripClear.Image = CType(resources.GetObject("ToolStripClear.Image"), System.Drawing.Image)
        Me.ToolStripClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripClear.Name = "ToolStripClear"
        Me.ToolStripClear.Size = New System.Drawing.Size(74, 28)
        Me.ToolStripClear.Text = "ล้าง (F4)"
        Me.ToolStripClear.ToolTipText = "ล้างข้อความ"
        '
        'ToolStripPrint
        '
        Me.ToolStripPrint.Image = CType(resources.GetObject("ToolStripPrint.Image"), System.Drawing.Image)
        Me.ToolStripPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripPrint.Name = "ToolStripPrint"
        Me.ToolStripPrint.Size = New System.Drawing.Size(81, 28)
        Me.ToolStripPrint.Text = "พิมพ์ (F5)"
        Me.ToolStripPrint.ToolTipText = "พิมพ์ข้อมูล"
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripPrint, Me.ToolStripDesign, Me.ToolStripClear, Me.ToolStripSeparator2, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1004, 31)
        Me.ToolStrip.TabIndex = 0
        Me.ToolStrip.Text = "เพิ่ม"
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
        'Apphoneext
        '
        Me.Apphoneext.Caption = "เบอร์ต่อ"
        Me.Apphoneext.FieldName = "Apphoneext"
        Me.Apphoneext.Name = "Apphoneext"
        Me.Apphoneext.Visible = True
        Me.Apphoneext.VisibleIndex = 2
        Me.Apphoneext.Width = 200
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        '
        'RepositoryItemCalcEdit1
        '
        Me.RepositoryItemCalcEdit1.AutoHeight = False
        Me.RepositoryItemCalcEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit1.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.RepositoryItemCalcEdit1.Name = "RepositoryItemCalcEdit1"
        '
        'RepositoryItemCalcEdit2
        '
        Me.RepositoryItemCalcEdit2.AutoHeight = False
        Me.RepositoryItemCalcEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit2.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.RepositoryItemCalcEdit2.Name = "RepositoryItemCalcEdit2"
        '
        'RepositoryItemCalcEdit3
        '
        Me.RepositoryItemCalcEdit3.AutoHeight = False
        Me.RepositoryItemCalcEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit3.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.RepositoryItemCalcEdit3.Name = "RepositoryItemCalcEdit3"
        '
        'TxtBeginday
        '
        Me.TxtBeginday.EditValue = New Date(2007, 3, 26, 0, 0, 0, 0)
        Me.TxtBeginday.Location = New System.Drawing.Point(647, 59)
        Me.TxtBeginday.Name = "TxtBeginday"
        Me.TxtBeginday.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtBeginday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtBeginday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.TxtBeginday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtBeginday.Size = New System.Drawing.Size(154, 20)
        Me.TxtBeginday.TabIndex = 0
        '
        'LbBegindays
        '
        Me.LbBegindays.AutoSize = True
        Me.LbBegindays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBegindays.Location = New System.Drawing.Point(552, 61)
        Me.LbBegindays.Name = "LbBegindays"
        Me.LbBegindays.Size = New System.Drawing.Size(28, 13)
        Me.LbBegindays.TabIndex = 179
        Me.LbBegindays.Text = "วันที่"
        Me.LbBegindays.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxConditionhead
        '
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton2)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton8)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton7)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton6)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton5)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton4)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton3)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton1)
        Me.GroupBoxConditionhead.Location = New System.Drawing.Point(6, 6)
        Me.GroupBoxConditionhead.Name = "GroupBoxConditionhead"
        Me.GroupBoxConditionhead.Size = New System.Drawing.Size(510, 489)
        Me.GroupBoxConditionhead.TabIndex = 176
        Me.GroupBoxConditionhead.TabStop = False
        Me.GroupBoxConditionhead.Text = "เลือกชนิดรายงาน"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(11, 50)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(239, 17)
        Me.RadioButton2.TabIndex = 9
        Me.RadioButton2.Text = "รายงานสรุปการเช่าห้องพักตามประเภทการเช่า"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(12, 188)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(224, 17)
        Me.RadioButton8.TabIndex = 8
        Me.RadioButton8.Text = "รายงานข้อมูลวันเกิดผู้ทำสัญญาและผู้เข้าพัก"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(11, 165)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(180, 17)
        Me.RadioButton7.TabIndex = 7
        Me.RadioButton7.Text = "รายงานสรุปห้องพักหมดสัญญาเช่า"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(12, 142)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(193, 17)
        Me.RadioButton6.TabIndex = 5
        Me.RadioButton6.Text = "รายงานสรุปการเช่าห้องพักตามอาชีพ"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(11, 119)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(201, 17)
        Me.RadioButton5.TabIndex = 4
        Me.RadioButton5.Text = "รายงานสรุปการเช่าห้องพักตามสัญชาติ"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(12, 96)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(202, 17)
        Me.RadioButton4.TabIndex = 3
        Me.RadioButton4.Text = "รายงานสรุปการเช่าห้องพักตาชนิดภาษี"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(11, 73)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(219, 17)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.Text = "รายงานสรุปการเช่าห้องพักตามรหัสห้องพัก" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(11, 27)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(229, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "รายงานสรุปการเช่าห้องพักตามวันที่ทำสัญญา"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(6, 501)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(982, 9)
        Me.ProgressBar.TabIndex = 178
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
        Me.TabControl.TabIndex = 179
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.ComboTaxtype)
        Me.TabPage1.Controls.Add(Me.LbTaxtype)
        Me.TabPage1.Controls.Add(Me.ComboRenttype)
        Me.TabPage1.Controls.Add(Me.LbRenttype)
        Me.TabPage1.Controls.Add(Me.ComboMonth)
        Me.TabPage1.Controls.Add(Me.LbMonth)
        Me.TabPage1.Controls.Add(Me.BtnRefOcccode)
        Me.TabPage1.Controls.Add(Me.BtnRefNationcode)
        Me.TabPage1.Controls.Add(Me.ComboOcccode)
        Me.TabPage1.Controls.Add(Me.LbOcccode)
        Me.TabPage1.Controls.Add(Me.ComboNationcode)
        Me.TabPage1.Controls.Add(Me.LbNationcode)
        Me.TabPage1.Controls.Add(Me.TxtEndday)
        Me.TabPage1.Controls.Add(Me.LbRoomend)
        Me.TabPage1.Controls.Add(Me.LbRoombegin)
        Me.TabPage1.Controls.Add(Me.BtnSeekend)
        Me.TabPage1.Controls.Add(Me.BtnSeekbegin)
        Me.TabPage1.Controls.Add(Me.TxtBegin)
        Me.TabPage1.Controls.Add(Me.TxtEnd)
        Me.TabPage1.Controls.Add(Me.LbEndday)
        Me.TabPage1.Controls.Add(Me.ComboCardstatus)
        Me.TabPage1.Controls.Add(Me.LbCardstatus)
        Me.TabPage1.Controls.Add(Me.LbEndcard)
        Me.TabPage1.Controls.Add(Me.LbBegincard)
        Me.TabPage1.Controls.Add(Me.GroupBoxConditionhead)
        Me.TabPage1.Controls.Add(Me.ProgressBar)
        Me.TabPage1.Controls.Add(Me.TxtBeginday)
        Me.TabPage1.Controls.Add(Me.LbBegindays)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 518)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "รายงาน"
        '
        'ComboTaxtype
        '
        Me.ComboTaxtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTaxtype.FormattingEnabled = True
        Me.ComboTaxtype.Items.AddRange(New Object() {"1 = รวมภาษี", "2 = แยกภาษี", "3 = ไม่คิดภาษี"})
        Me.ComboTaxtype.Location = New System.Drawing.Point(647, 58)
        Me.ComboTaxtype.Name = "ComboTaxtype"
        Me.ComboTaxtype.Size = New System.Drawing.Size(154, 21)
        Me.ComboTaxtype.TabIndex = 274
        '
        'LbTaxtype
        '
        Me.LbTaxtype.AutoSize = True
        Me.LbTaxtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTaxtype.Location = New System.Drawing.Point(552, 61)
        Me.LbTaxtype.Name = "LbTaxtype"
        Me.LbTaxtype.Size = New System.Drawing.Size(49, 13)
        Me.LbTaxtype.TabIndex = 275
        Me.LbTaxtype.Text = "ชนิดภาษี"
        Me.LbTaxtype.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboRenttype
        '
        Me.ComboRenttype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRenttype.FormattingEnabled = True
        Me.ComboRenttype.Items.AddRange(New Object() {"1 = รายเดือน", "2 = รายปี"})
        Me.ComboRenttype.Location = New System.Drawing.Point(647, 59)
        Me.ComboRenttype.Name = "ComboRenttype"
        Me.ComboRenttype.Size = New System.Drawing.Size(154, 21)
        Me.ComboRenttype.TabIndex = 272
        '
        'LbRenttype
        '
        Me.LbRenttype.AutoSize = True
        Me.LbRenttype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRenttype.Location = New System.Drawing.Point(552, 62)
        Me.LbRenttype.Name = "LbRenttype"
        Me.LbRenttype.Size = New System.Drawing.Size(79, 13)
        Me.LbRenttype.TabIndex = 273
        Me.LbRenttype.Text = "ประเภทการเช่า"
        '
        'ComboMonth
        '
        Me.ComboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMonth.FormattingEnabled = True
        Me.ComboMonth.Items.AddRange(New Object() {"01 = มกราคม", "02 = กุมภาพันธ์", "03 = มีนาคม", "04 = เมษายน", "05 = พฤษภาคม", "06 = มิถุนายน", "07 = กรกฎาคม", "08 = สิหาคม", "09 = กันยายน", "10 = ตุลาคม", "11 = พฤษจิกายน", "12 = ธันวาคม"})
        Me.ComboMonth.Location = New System.Drawing.Point(647, 59)
        Me.ComboMonth.Name = "ComboMonth"
        Me.ComboMonth.Size = New System.Drawing.Size(154, 21)
        Me.ComboMonth.TabIndex = 270
        '
        'LbMonth
        '
        Me.LbMonth.AutoSize = True
        Me.LbMonth.Location = New System.Drawing.Point(552, 62)
        Me.LbMonth.Name = "LbMonth"
        Me.LbMonth.Size = New System.Drawing.Size(33, 13)
        Me.LbMonth.TabIndex = 271
        Me.LbMonth.Text = "เดือน"
        '
        'BtnRefOcccode
        '
        Me.BtnRefOcccode.Image = CType(resources.GetObject("BtnRefOcccode.Image"), System.Drawing.Image)
        Me.BtnRefOcccode.Location = New System.Drawing.Point(807, 59)
        Me.BtnRefOcccode.Name = "BtnRefOcccode"
        Me.BtnRefOcccode.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefOcccode.TabIndex = 247
        Me.BtnRefOcccode.TabStop = False
        Me.BtnRefOcccode.UseVisualStyleBackColor = True
        '
        'BtnRefNationcode
        '
        Me.BtnRefNationcode.Image = CType(resources.GetObject("BtnRefNationcode.Image"), System.Drawing.Image)
        Me.BtnRefNationcode.Location = New System.Drawing.Point(807, 59)
        Me.BtnRefNationcode.Name = "BtnRefNationcode"
        Me.BtnRefNationcode.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefNationcode.TabIndex = 246
        Me.BtnRefNationcode.TabStop = False
        Me.BtnRefNationcode.UseVisualStyleBackColor = True
        '
        'ComboOcccode
        '
        Me.ComboOcccode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboOcccode.FormattingEnabled = True
        Me.ComboOcccode.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboOcccode.Location = New System.Drawing.Point(647, 59)
        Me.ComboOcccode.Name = "ComboOcccode"
        Me.ComboOcccode.Size = New System.Drawing.Size(154, 21)
        Me.ComboOcccode.TabIndex = 243
        '
        'LbOcccode
        '
        Me.LbOcccode.AutoSize = True
        Me.LbOcccode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbOcccode.Location = New System.Drawing.Point(552, 62)
        Me.LbOcccode.Name = "LbOcccode"
        Me.LbOcccode.Size = New System.Drawing.Size(33, 13)
        Me.LbOcccode.TabIndex = 245
        Me.LbOcccode.Text = "อาชีพ"
        '
        'ComboNationcode
        '
        Me.ComboNationcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboNationcode.FormattingEnabled = True
        Me.ComboNationcode.Location = New System.Drawing.Point(647, 59)
        Me.ComboNationcode.Name = "ComboNationcode"
        Me.ComboNationcode.Size = New System.Drawing.Size(154, 21)
        Me.ComboNationcode.TabIndex = 242
        '
        'LbNationcode
        '
        Me.LbNationcode.AutoSize = True
        Me.LbNationcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbNationcode.Location = New System.Drawing.Point(552, 62)
        Me.LbNationcode.Name = "LbNationcode"
        Me.LbNationcode.Size = New System.Drawing.Size(41, 13)
        Me.LbNationcode.TabIndex = 244
        Me.LbNationcode.Text = "สัญชาติ"
        '
        'TxtEndday
        '
        Me.TxtEndday.EditValue = New Date(2007, 3, 26, 0, 0, 0, 0)
        Me.TxtEndday.Location = New System.Drawing.Point(647, 85)
        Me.TxtEndday.Name = "TxtEndday"
        Me.TxtEndday.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtEndday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtEndday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys))
        Me.TxtEndday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtEndday.Size = New System.Drawing.Size(154, 20)
        Me.TxtEndday.TabIndex = 241
        '
        'LbRoomend
        '
        Me.LbRoomend.AutoSize = True
        Me.LbRoomend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoomend.Location = New System.Drawing.Point(552, 141)
        Me.LbRoomend.Name = "LbRoomend"
        Me.LbRoomend.Size = New System.Drawing.Size(56, 13)
        Me.LbRoomend.TabIndex = 240
        Me.LbRoomend.Text = "ถึงรหัสห้อง"
        Me.LbRoomend.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbRoombegin
        '
        Me.LbRoombegin.AutoSize = True
        Me.LbRoombegin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoombegin.Location = New System.Drawing.Point(552, 114)
        Me.LbRoombegin.Name = "LbRoombegin"
        Me.LbRoombegin.Size = New System.Drawing.Size(71, 13)
        Me.LbRoombegin.TabIndex = 239
        Me.LbRoombegin.Text = "ตั้งแต่รหัสห้อง"
        Me.LbRoombegin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnSeekend
        '
        Me.BtnSeekend.Image = CType(resources.GetObject("BtnSeekend.Image"), System.Drawing.Image)
        Me.BtnSeekend.Location = New System.Drawing.Point(807, 136)
        Me.BtnSeekend.Name = "BtnSeekend"
        Me.BtnSeekend.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekend.TabIndex = 238
        Me.BtnSeekend.TabStop = False
        Me.BtnSeekend.UseVisualStyleBackColor = True
        '
        'BtnSeekbegin
        '
        Me.BtnSeekbegin.Image = CType(resources.GetObject("BtnSeekbegin.Image"), System.Drawing.Image)
        Me.BtnSeekbegin.Location = New System.Drawing.Point(807, 109)
        Me.BtnSeekbegin.Name = "BtnSeekbegin"
        Me.BtnSeekbegin.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekbegin.TabIndex = 237
        Me.BtnSeekbegin.TabStop = False
        Me.BtnSeekbegin.UseVisualStyleBackColor = True
        '
        'TxtBegin
        '
        Me.TxtBegin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBegin.Location = New System.Drawing.Point(647, 111)
        Me.TxtBegin.Name = "TxtBegin"
        Me.TxtBegin.Size = New System.Drawing.Size(154, 20)
        Me.TxtBegin.TabIndex = 236
        '
        'TxtEnd
        '
        Me.TxtEnd.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEnd.Location = New System.Drawing.Point(647, 137)
        Me.TxtEnd.Name = "TxtEnd"
        Me.TxtEnd.Size = New System.Drawing.Size(154, 20)
        Me.TxtEnd.TabIndex = 235
        '
        'LbEndday
        '
        Me.LbEndday.AutoSize = True
        Me.LbEndday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbEndday.Location = New System.Drawing.Point(552, 88)
        Me.LbEndday.Name = "LbEndday"
        Me.LbEndday.Size = New System.Drawing.Size(19, 13)
        Me.LbEndday.TabIndex = 233
        Me.LbEndday.Text = "ถึง"
        '
        'ComboCardstatus
        '
        Me.ComboCardstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCardstatus.FormattingEnabled = True
        Me.ComboCardstatus.Items.AddRange(New Object() {"A = ALL", "N = ปกติ", "R = คืนห้องพัก", "O = ออกก่อนสัญญา", "C = ยกเลิกสัญญา"})
        Me.ComboCardstatus.Location = New System.Drawing.Point(647, 32)
        Me.ComboCardstatus.Name = "ComboCardstatus"
        Me.ComboCardstatus.Size = New System.Drawing.Size(154, 21)
        Me.ComboCardstatus.TabIndex = 228
        '
        'LbCardstatus
        '
        Me.LbCardstatus.AutoSize = True
        Me.LbCardstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCardstatus.Location = New System.Drawing.Point(552, 35)
        Me.LbCardstatus.Name = "LbCardstatus"
        Me.LbCardstatus.Size = New System.Drawing.Size(63, 13)
        Me.LbCardstatus.TabIndex = 227
        Me.LbCardstatus.Text = "สถานะการ์ด"
        '
        'LbEndcard
        '
        Me.LbEndcard.AutoSize = True
        Me.LbEndcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbEndcard.Location = New System.Drawing.Point(551, 141)
        Me.LbEndcard.Name = "LbEndcard"
        Me.LbEndcard.Size = New System.Drawing.Size(72, 13)
        Me.LbEndcard.TabIndex = 220
        Me.LbEndcard.Text = "ถึงเลขที่สัญญา"
        '
        'LbBegincard
        '
        Me.LbBegincard.AutoSize = True
        Me.LbBegincard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBegincard.Location = New System.Drawing.Point(552, 114)
        Me.LbBegincard.Name = "LbBegincard"
        Me.LbBegincard.Size = New System.Drawing.Size(60, 13)
        Me.LbBegincard.TabIndex = 198
        Me.LbBegincard.Text = "เลขที่สัญญา"
        Me.LbBegincard.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'Frm_reparcard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_reparcard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "รายงานการ์ดสัญญาเช่า"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxConditionhead.ResumeLayout(False)
        Me.GroupBoxConditionhead.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Apphoneext As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemButtonEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents TxtBeginday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBoxConditionhead As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents LbBegindays As System.Windows.Forms.Label
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents LbBegincard As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ComboCardstatus As System.Windows.Forms.ComboBox
    Friend WithEvents LbCardstatus As System.Windows.Forms.Label
    Friend WithEvents LbEndcard As System.Windows.Forms.Label
    Friend WithEvents LbEndday As System.Windows.Forms.Label
    Friend WithEvents BtnSeekend As System.Windows.Forms.Button
    Friend WithEvents BtnSeekbegin As System.Windows.Forms.Button
    Friend WithEvents TxtBegin As System.Windows.Forms.TextBox
    Friend WithEvents TxtEnd As System.Windows.Forms.TextBox
    Friend WithEvents LbRoomend As System.Windows.Forms.Label
    Friend WithEvents LbRoombegin As System.Windows.Forms.Label
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboOcccode As System.Windows.Forms.ComboBox
    Friend WithEvents LbOcccode As System.Windows.Forms.Label
    Friend WithEvents ComboNationcode As System.Windows.Forms.ComboBox
    Friend WithEvents LbNationcode As System.Windows.Forms.Label
    Friend WithEvents BtnRefOcccode As System.Windows.Forms.Button
    Friend WithEvents BtnRefNationcode As System.Windows.Forms.Button
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents ComboMonth As System.Windows.Forms.ComboBox
    Friend WithEvents LbMonth As System.Windows.Forms.Label
    Friend WithEvents ComboRenttype As System.Windows.Forms.ComboBox
    Friend WithEvents LbRenttype As System.Windows.Forms.Label
    Friend WithEvents ComboTaxtype As System.Windows.Forms.ComboBox
    Friend WithEvents LbTaxtype As System.Windows.Forms.Label
End Class
