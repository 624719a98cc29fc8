Partial Class Frm_reparcardremain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_reparcardremain))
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
        Me.TxtDays = New DevExpress.XtraEditors.DateEdit()
        Me.LbDays = New System.Windows.Forms.Label()
        Me.GroupBoxConditionhead = New System.Windows.Forms.GroupBox()
        Me.RadioButton07 = New System.Windows.Forms.RadioButton()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.RadioButton09 = New System.Windows.Forms.RadioButton()
        Me.RadioButton01 = New System.Windows.Forms.RadioButton()
        Me.RadioButton08 = New System.Windows.Forms.RadioButton()
        Me.RadioButton06 = New System.Windows.Forms.RadioButton()
        Me.RadioButton05 = New System.Windows.Forms.RadioButton()
        Me.RadioButton04 = New System.Windows.Forms.RadioButton()
        Me.RadioButton03 = New System.Windows.Forms.RadioButton()
        Me.RadioButton02 = New System.Windows.Forms.RadioButton()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LbBegingroup = New System.Windows.Forms.Label()
        Me.LbEndgroup = New System.Windows.Forms.Label()
        Me.ComboMonthacc = New System.Windows.Forms.ComboBox()
        Me.LbEndacccode = New System.Windows.Forms.Label()
        Me.LbAcccode = New System.Windows.Forms.Label()
        Me.TxtEndday = New DevExpress.XtraEditors.DateEdit()
        Me.LbEndday = New System.Windows.Forms.Label()
        Me.TxtCondition = New DevExpress.XtraEditors.CalcEdit()
        Me.LbRoomend = New System.Windows.Forms.Label()
        Me.LbRoombegin = New System.Windows.Forms.Label()
        Me.BtnSeekend = New System.Windows.Forms.Button()
        Me.BtnSeekbegin = New System.Windows.Forms.Button()
        Me.TxtBegin = New System.Windows.Forms.TextBox()
        Me.TxtEnd = New System.Windows.Forms.TextBox()
        Me.TxtYear = New System.Windows.Forms.MaskedTextBox()
        Me.LbYear = New System.Windows.Forms.Label()
        Me.ComboMonth = New System.Windows.Forms.ComboBox()
        Me.LbMonth = New System.Windows.Forms.Label()
        Me.ComboCardstatus = New System.Windows.Forms.ComboBox()
        Me.LbCardstatus = New System.Windows.Forms.Label()
        Me.LbCondition = New System.Windows.Forms.Label()
        Me.ComboCondition = New System.Windows.Forms.ComboBox()
        Me.LbEndcard = New System.Windows.Forms.Label()
        Me.LbBegincard = New System.Windows.Forms.Label()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip.SuspendLayout()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxConditionhead.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCondition.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'TxtDays
        '
        Me.TxtDays.EditValue = New Date(2007, 3, 26, 0, 0, 0, 0)
        Me.TxtDays.Location = New System.Drawing.Point(649, 58)
        Me.TxtDays.Name = "TxtDays"
        Me.TxtDays.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDays.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.TxtDays.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDays.Size = New System.Drawing.Size(154, 20)
        Me.TxtDays.TabIndex = 0
        '
        'LbDays
        '
        Me.LbDays.AutoSize = True
        Me.LbDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDays.Location = New System.Drawing.Point(553, 59)
        Me.LbDays.Name = "LbDays"
        Me.LbDays.Size = New System.Drawing.Size(28, 13)
        Me.LbDays.TabIndex = 179
        Me.LbDays.Text = "วันที่"
        Me.LbDays.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBoxConditionhead
        '
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton07)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton10)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton09)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton01)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton08)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton06)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton05)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton04)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton03)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton02)
        Me.GroupBoxConditionhead.Location = New System.Drawing.Point(6, 6)
        Me.GroupBoxConditionhead.Name = "GroupBoxConditionhead"
        Me.GroupBoxConditionhead.Size = New System.Drawing.Size(510, 485)
        Me.GroupBoxConditionhead.TabIndex = 176
        Me.GroupBoxConditionhead.TabStop = False
        Me.GroupBoxConditionhead.Text = "เลือกชนิดรายงาน"
        '
        'RadioButton07
        '
        Me.RadioButton07.AutoSize = True
        Me.RadioButton07.Location = New System.Drawing.Point(5, 166)
        Me.RadioButton07.Name = "RadioButton07"
        Me.RadioButton07.Size = New System.Drawing.Size(237, 17)
        Me.RadioButton07.TabIndex = 9
        Me.RadioButton07.Text = "รายงานสรุปการค้างชำระค่าเช่าตามจำนวนงวด"
        Me.RadioButton07.UseVisualStyleBackColor = True
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Location = New System.Drawing.Point(6, 235)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(270, 17)
        Me.RadioButton10.TabIndex = 8
        Me.RadioButton10.Text = "พิมพ์เอกสารสรุปใบแจ้งค่าใช้จ่ายตามรหัสกลุ่มเอกสาร"
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'RadioButton09
        '
        Me.RadioButton09.AutoSize = True
        Me.RadioButton09.Location = New System.Drawing.Point(6, 212)
        Me.RadioButton09.Name = "RadioButton09"
        Me.RadioButton09.Size = New System.Drawing.Size(199, 17)
        Me.RadioButton09.TabIndex = 7
        Me.RadioButton09.Text = "รายงานสรุปค่าเช่าคงค้างตามรหัสบัญชี"
        Me.RadioButton09.UseVisualStyleBackColor = True
        '
        'RadioButton01
        '
        Me.RadioButton01.AutoSize = True
        Me.RadioButton01.Checked = True
        Me.RadioButton01.Location = New System.Drawing.Point(6, 28)
        Me.RadioButton01.Name = "RadioButton01"
        Me.RadioButton01.Size = New System.Drawing.Size(210, 17)
        Me.RadioButton01.TabIndex = 6
        Me.RadioButton01.TabStop = True
        Me.RadioButton01.Text = "รายงานครบกำหนดชำระค่าเช่าประจำวัน"
        Me.RadioButton01.UseVisualStyleBackColor = True
        '
        'RadioButton08
        '
        Me.RadioButton08.AutoSize = True
        Me.RadioButton08.Location = New System.Drawing.Point(6, 189)
        Me.RadioButton08.Name = "RadioButton08"
        Me.RadioButton08.Size = New System.Drawing.Size(142, 17)
        Me.RadioButton08.TabIndex = 5
        Me.RadioButton08.Text = "รายงานใบแจ้งยอดคงค้าง"
        Me.RadioButton08.UseVisualStyleBackColor = True
        '
        'RadioButton06
        '
        Me.RadioButton06.AutoSize = True
        Me.RadioButton06.Location = New System.Drawing.Point(6, 143)
        Me.RadioButton06.Name = "RadioButton06"
        Me.RadioButton06.Size = New System.Drawing.Size(210, 17)
        Me.RadioButton06.TabIndex = 4
        Me.RadioButton06.Text = "รายงานสรุปการค้างชำระค่าเช่าประจำวัน"
        Me.RadioButton06.UseVisualStyleBackColor = True
        '
        'RadioButton05
        '
        Me.RadioButton05.AutoSize = True
        Me.RadioButton05.Location = New System.Drawing.Point(6, 120)
        Me.RadioButton05.Name = "RadioButton05"
        Me.RadioButton05.Size = New System.Drawing.Size(200, 17)
        Me.RadioButton05.TabIndex = 3
        Me.RadioButton05.Text = "รายงานค้างชำระค่าเช่าตามจำนวนงวด" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.RadioButton05.UseVisualStyleBackColor = True
        '
        'RadioButton04
        '
        Me.RadioButton04.AutoSize = True
        Me.RadioButton04.Location = New System.Drawing.Point(6, 97)
        Me.RadioButton04.Name = "RadioButton04"
        Me.RadioButton04.Size = New System.Drawing.Size(241, 17)
        Me.RadioButton04.TabIndex = 2
        Me.RadioButton04.Text = "รายงานค้างชำระค่าเช่าห้องพักตามรหัสพื้นที่เช่า" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.RadioButton04.UseVisualStyleBackColor = True
        '
        'RadioButton03
        '
        Me.RadioButton03.AutoSize = True
        Me.RadioButton03.Location = New System.Drawing.Point(6, 74)
        Me.RadioButton03.Name = "RadioButton03"
        Me.RadioButton03.Size = New System.Drawing.Size(202, 17)
        Me.RadioButton03.TabIndex = 1
        Me.RadioButton03.Text = "รายงานค้างชำระค่าเช่าตามเลขที่สัญญา"
        Me.RadioButton03.UseVisualStyleBackColor = True
        '
        'RadioButton02
        '
        Me.RadioButton02.AutoSize = True
        Me.RadioButton02.Location = New System.Drawing.Point(6, 51)
        Me.RadioButton02.Name = "RadioButton02"
        Me.RadioButton02.Size = New System.Drawing.Size(208, 17)
        Me.RadioButton02.TabIndex = 0
        Me.RadioButton02.Text = "รายงานค้างชำระค่าเช่าตามงวดการชำระ"
        Me.RadioButton02.UseVisualStyleBackColor = True
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(6, 495)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(982, 15)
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
        Me.TabPage1.Controls.Add(Me.LbBegingroup)
        Me.TabPage1.Controls.Add(Me.LbEndgroup)
        Me.TabPage1.Controls.Add(Me.ComboMonthacc)
        Me.TabPage1.Controls.Add(Me.LbEndacccode)
        Me.TabPage1.Controls.Add(Me.LbAcccode)
        Me.TabPage1.Controls.Add(Me.TxtEndday)
        Me.TabPage1.Controls.Add(Me.LbEndday)
        Me.TabPage1.Controls.Add(Me.TxtCondition)
        Me.TabPage1.Controls.Add(Me.LbRoomend)
        Me.TabPage1.Controls.Add(Me.LbRoombegin)
        Me.TabPage1.Controls.Add(Me.BtnSeekend)
        Me.TabPage1.Controls.Add(Me.BtnSeekbegin)
        Me.TabPage1.Controls.Add(Me.TxtBegin)
        Me.TabPage1.Controls.Add(Me.TxtEnd)
        Me.TabPage1.Controls.Add(Me.TxtYear)
        Me.TabPage1.Controls.Add(Me.LbYear)
        Me.TabPage1.Controls.Add(Me.ComboMonth)
        Me.TabPage1.Controls.Add(Me.LbMonth)
        Me.TabPage1.Controls.Add(Me.ComboCardstatus)
        Me.TabPage1.Controls.Add(Me.LbCardstatus)
        Me.TabPage1.Controls.Add(Me.LbCondition)
        Me.TabPage1.Controls.Add(Me.ComboCondition)
        Me.TabPage1.Controls.Add(Me.LbEndcard)
        Me.TabPage1.Controls.Add(Me.LbBegincard)
        Me.TabPage1.Controls.Add(Me.GroupBoxConditionhead)
        Me.TabPage1.Controls.Add(Me.ProgressBar)
        Me.TabPage1.Controls.Add(Me.TxtDays)
        Me.TabPage1.Controls.Add(Me.LbDays)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 518)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "รายงาน"
        '
        'LbBegingroup
        '
        Me.LbBegingroup.AutoSize = True
        Me.LbBegingroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBegingroup.Location = New System.Drawing.Point(553, 86)
        Me.LbBegingroup.Name = "LbBegingroup"
        Me.LbBegingroup.Size = New System.Drawing.Size(46, 13)
        Me.LbBegingroup.TabIndex = 248
        Me.LbBegingroup.Text = "รหัสกลุ่ม"
        '
        'LbEndgroup
        '
        Me.LbEndgroup.AutoSize = True
        Me.LbEndgroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbEndgroup.Location = New System.Drawing.Point(553, 111)
        Me.LbEndgroup.Name = "LbEndgroup"
        Me.LbEndgroup.Size = New System.Drawing.Size(58, 13)
        Me.LbEndgroup.TabIndex = 247
        Me.LbEndgroup.Text = "ถึงรหัสกลุ่ม"
        '
        'ComboMonthacc
        '
        Me.ComboMonthacc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMonthacc.FormattingEnabled = True
        Me.ComboMonthacc.Items.AddRange(New Object() {"ALL", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
        Me.ComboMonthacc.Location = New System.Drawing.Point(649, 57)
        Me.ComboMonthacc.Name = "ComboMonthacc"
        Me.ComboMonthacc.Size = New System.Drawing.Size(55, 21)
        Me.ComboMonthacc.TabIndex = 246
        '
        'LbEndacccode
        '
        Me.LbEndacccode.AutoSize = True
        Me.LbEndacccode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbEndacccode.Location = New System.Drawing.Point(555, 111)
        Me.LbEndacccode.Name = "LbEndacccode"
        Me.LbEndacccode.Size = New System.Drawing.Size(61, 13)
        Me.LbEndacccode.TabIndex = 245
        Me.LbEndacccode.Text = "ถึงรหัสบัญชี"
        '
        'LbAcccode
        '
        Me.LbAcccode.AutoSize = True
        Me.LbAcccode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAcccode.Location = New System.Drawing.Point(553, 86)
        Me.LbAcccode.Name = "LbAcccode"
        Me.LbAcccode.Size = New System.Drawing.Size(49, 13)
        Me.LbAcccode.TabIndex = 244
        Me.LbAcccode.Text = "รหัสบัญชี"
        '
        'TxtEndday
        '
        Me.TxtEndday.EditValue = New Date(2007, 3, 26, 0, 0, 0, 0)
        Me.TxtEndday.Location = New System.Drawing.Point(649, 83)
        Me.TxtEndday.Name = "TxtEndday"
        Me.TxtEndday.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtEndday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtEndday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.TxtEndday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtEndday.Size = New System.Drawing.Size(154, 20)
        Me.TxtEndday.TabIndex = 242
        '
        'LbEndday
        '
        Me.LbEndday.AutoSize = True
        Me.LbEndday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbEndday.Location = New System.Drawing.Point(555, 86)
        Me.LbEndday.Name = "LbEndday"
        Me.LbEndday.Size = New System.Drawing.Size(19, 13)
        Me.LbEndday.TabIndex = 243
        Me.LbEndday.Text = "ถึง"
        Me.LbEndday.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtCondition
        '
        Me.TxtCondition.Location = New System.Drawing.Point(713, 83)
        Me.TxtCondition.Name = "TxtCondition"
        Me.TxtCondition.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtCondition.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.TxtCondition.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtCondition.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtCondition.Properties.EditFormat.FormatString = "n2"
        Me.TxtCondition.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtCondition.Size = New System.Drawing.Size(90, 20)
        Me.TxtCondition.TabIndex = 241
        '
        'LbRoomend
        '
        Me.LbRoomend.AutoSize = True
        Me.LbRoomend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoomend.Location = New System.Drawing.Point(553, 86)
        Me.LbRoomend.Name = "LbRoomend"
        Me.LbRoomend.Size = New System.Drawing.Size(38, 13)
        Me.LbRoomend.TabIndex = 240
        Me.LbRoomend.Text = "ถึงรหัส"
        Me.LbRoomend.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbRoombegin
        '
        Me.LbRoombegin.AutoSize = True
        Me.LbRoombegin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoombegin.Location = New System.Drawing.Point(553, 59)
        Me.LbRoombegin.Name = "LbRoombegin"
        Me.LbRoombegin.Size = New System.Drawing.Size(93, 13)
        Me.LbRoombegin.TabIndex = 239
        Me.LbRoombegin.Text = "ตั้งแต่รหัสพื้นที่เช่า"
        Me.LbRoombegin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnSeekend
        '
        Me.BtnSeekend.Image = CType(resources.GetObject("BtnSeekend.Image"), System.Drawing.Image)
        Me.BtnSeekend.Location = New System.Drawing.Point(809, 81)
        Me.BtnSeekend.Name = "BtnSeekend"
        Me.BtnSeekend.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekend.TabIndex = 238
        Me.BtnSeekend.TabStop = False
        Me.BtnSeekend.UseVisualStyleBackColor = True
        '
        'BtnSeekbegin
        '
        Me.BtnSeekbegin.Image = CType(resources.GetObject("BtnSeekbegin.Image"), System.Drawing.Image)
        Me.BtnSeekbegin.Location = New System.Drawing.Point(809, 55)
        Me.BtnSeekbegin.Name = "BtnSeekbegin"
        Me.BtnSeekbegin.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekbegin.TabIndex = 237
        Me.BtnSeekbegin.TabStop = False
        Me.BtnSeekbegin.UseVisualStyleBackColor = True
        '
        'TxtBegin
        '
        Me.TxtBegin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBegin.Location = New System.Drawing.Point(649, 57)
        Me.TxtBegin.Name = "TxtBegin"
        Me.TxtBegin.Size = New System.Drawing.Size(154, 20)
        Me.TxtBegin.TabIndex = 236
        '
        'TxtEnd
        '
        Me.TxtEnd.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEnd.Location = New System.Drawing.Point(649, 83)
        Me.TxtEnd.Name = "TxtEnd"
        Me.TxtEnd.Size = New System.Drawing.Size(154, 20)
        Me.TxtEnd.TabIndex = 235
        '
        'TxtYear
        '
        Me.TxtYear.Location = New System.Drawing.Point(751, 57)
        Me.TxtYear.Mask = "0000"
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(52, 20)
        Me.TxtYear.TabIndex = 230
        '
        'LbYear
        '
        Me.LbYear.AutoSize = True
        Me.LbYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbYear.Location = New System.Drawing.Point(722, 61)
        Me.LbYear.Name = "LbYear"
        Me.LbYear.Size = New System.Drawing.Size(14, 13)
        Me.LbYear.TabIndex = 234
        Me.LbYear.Text = "ปี"
        '
        'ComboMonth
        '
        Me.ComboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMonth.FormattingEnabled = True
        Me.ComboMonth.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
        Me.ComboMonth.Location = New System.Drawing.Point(649, 57)
        Me.ComboMonth.Name = "ComboMonth"
        Me.ComboMonth.Size = New System.Drawing.Size(55, 21)
        Me.ComboMonth.TabIndex = 231
        '
        'LbMonth
        '
        Me.LbMonth.AutoSize = True
        Me.LbMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMonth.Location = New System.Drawing.Point(553, 59)
        Me.LbMonth.Name = "LbMonth"
        Me.LbMonth.Size = New System.Drawing.Size(61, 13)
        Me.LbMonth.TabIndex = 233
        Me.LbMonth.Text = "ประจำงวดที่"
        '
        'ComboCardstatus
        '
        Me.ComboCardstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCardstatus.FormattingEnabled = True
        Me.ComboCardstatus.Items.AddRange(New Object() {"A = ALL", "N = ปกติ", "R = คืนห้องพัก", "O = ออกก่อนสัญญา", "C = ยกเลิกสัญญา"})
        Me.ComboCardstatus.Location = New System.Drawing.Point(649, 30)
        Me.ComboCardstatus.Name = "ComboCardstatus"
        Me.ComboCardstatus.Size = New System.Drawing.Size(154, 21)
        Me.ComboCardstatus.TabIndex = 228
        '
        'LbCardstatus
        '
        Me.LbCardstatus.AutoSize = True
        Me.LbCardstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCardstatus.Location = New System.Drawing.Point(553, 33)
        Me.LbCardstatus.Name = "LbCardstatus"
        Me.LbCardstatus.Size = New System.Drawing.Size(63, 13)
        Me.LbCardstatus.TabIndex = 227
        Me.LbCardstatus.Text = "สถานะการ์ด"
        '
        'LbCondition
        '
        Me.LbCondition.AutoSize = True
        Me.LbCondition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCondition.Location = New System.Drawing.Point(553, 86)
        Me.LbCondition.Name = "LbCondition"
        Me.LbCondition.Size = New System.Drawing.Size(43, 13)
        Me.LbCondition.TabIndex = 225
        Me.LbCondition.Text = "เงื่อนไข"
        '
        'ComboCondition
        '
        Me.ComboCondition.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCondition.FormattingEnabled = True
        Me.ComboCondition.Items.AddRange(New Object() {">", "<", "="})
        Me.ComboCondition.Location = New System.Drawing.Point(649, 83)
        Me.ComboCondition.Name = "ComboCondition"
        Me.ComboCondition.Size = New System.Drawing.Size(55, 21)
        Me.ComboCondition.TabIndex = 221
        '
        'LbEndcard
        '
        Me.LbEndcard.AutoSize = True
        Me.LbEndcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbEndcard.Location = New System.Drawing.Point(553, 86)
        Me.LbEndcard.Name = "LbEndcard"
        Me.LbEndcard.Size = New System.Drawing.Size(72, 13)
        Me.LbEndcard.TabIndex = 220
        Me.LbEndcard.Text = "ถึงเลขที่สัญญา"
        '
        'LbBegincard
        '
        Me.LbBegincard.AutoSize = True
        Me.LbBegincard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBegincard.Location = New System.Drawing.Point(553, 58)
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
        'Frm_reparcardremain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_reparcardremain"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "รายงานค้างชำระค่าเช่า"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxConditionhead.ResumeLayout(False)
        Me.GroupBoxConditionhead.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCondition.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
