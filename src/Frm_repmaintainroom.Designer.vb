<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_repmaintainroom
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_repmaintainroom))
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
        Me.BtnSeekBegin = New System.Windows.Forms.Button()
        Me.TxtBegin = New System.Windows.Forms.TextBox()
        Me.GroupBoxConditionhead = New System.Windows.Forms.GroupBox()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.ComboStatusall = New System.Windows.Forms.ComboBox()
        Me.ComboRefbill = New System.Windows.Forms.ComboBox()
        Me.LbRefbilltype = New System.Windows.Forms.Label()
        Me.LbEndtechcode = New System.Windows.Forms.Label()
        Me.LbBegintechcode = New System.Windows.Forms.Label()
        Me.LbEndarcard = New System.Windows.Forms.Label()
        Me.LbBeginarcard = New System.Windows.Forms.Label()
        Me.BtnSeekEnd = New System.Windows.Forms.Button()
        Me.TxtEnd = New System.Windows.Forms.TextBox()
        Me.LbEndroom = New System.Windows.Forms.Label()
        Me.LbBeginroom = New System.Windows.Forms.Label()
        Me.TxtEndday = New DevExpress.XtraEditors.DateEdit()
        Me.LbStatus = New System.Windows.Forms.Label()
        Me.ComboStatus = New System.Windows.Forms.ComboBox()
        Me.LbEndday = New System.Windows.Forms.Label()
        Me.LbDays = New System.Windows.Forms.Label()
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
        Me.TxtDays.Location = New System.Drawing.Point(655, 32)
        Me.TxtDays.Name = "TxtDays"
        Me.TxtDays.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDays.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.TxtDays.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDays.Size = New System.Drawing.Size(148, 20)
        Me.TxtDays.TabIndex = 0
        '
        'BtnSeekBegin
        '
        Me.BtnSeekBegin.Image = CType(resources.GetObject("BtnSeekBegin.Image"), System.Drawing.Image)
        Me.BtnSeekBegin.Location = New System.Drawing.Point(809, 82)
        Me.BtnSeekBegin.Name = "BtnSeekBegin"
        Me.BtnSeekBegin.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekBegin.TabIndex = 183
        Me.BtnSeekBegin.TabStop = False
        Me.BtnSeekBegin.UseVisualStyleBackColor = True
        '
        'TxtBegin
        '
        Me.TxtBegin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBegin.Location = New System.Drawing.Point(655, 84)
        Me.TxtBegin.Name = "TxtBegin"
        Me.TxtBegin.Size = New System.Drawing.Size(148, 20)
        Me.TxtBegin.TabIndex = 2
        '
        'GroupBoxConditionhead
        '
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton6)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton5)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton4)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton3)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton2)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton1)
        Me.GroupBoxConditionhead.Location = New System.Drawing.Point(6, 6)
        Me.GroupBoxConditionhead.Name = "GroupBoxConditionhead"
        Me.GroupBoxConditionhead.Size = New System.Drawing.Size(510, 485)
        Me.GroupBoxConditionhead.TabIndex = 176
        Me.GroupBoxConditionhead.TabStop = False
        Me.GroupBoxConditionhead.Text = "เลือกชนิดรายงาน"
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(11, 142)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(256, 17)
        Me.RadioButton6.TabIndex = 5
        Me.RadioButton6.Text = "รายงานสรุปการซ่อมบำรุงห้องพักตามชนิดการชำระ"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(11, 119)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(220, 17)
        Me.RadioButton5.TabIndex = 4
        Me.RadioButton5.Text = "รายงานสรุปการซ่อมบำรุงห้องพักตามผู้ซ่อม"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(11, 96)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(227, 17)
        Me.RadioButton4.TabIndex = 3
        Me.RadioButton4.Text = "รายงานสรุปการซ่อมบำรุงห้องพักตามสถานะ "
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(11, 73)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(242, 17)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.Text = "รายงานสรุปการซ่อมบำรุงห้องพักตามเลขสัญญา "
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(11, 50)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(245, 17)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "รายงานสรุปการซ่อมบำรุงห้องพักตามรหัสห้องพัก"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(11, 27)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(220, 17)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "รายงานสรุปการซ่อมบำรุงห้องพักประจำวัน "
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(6, 495)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(984, 15)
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
        Me.TabPage1.Controls.Add(Me.ComboStatusall)
        Me.TabPage1.Controls.Add(Me.ComboRefbill)
        Me.TabPage1.Controls.Add(Me.LbRefbilltype)
        Me.TabPage1.Controls.Add(Me.LbEndtechcode)
        Me.TabPage1.Controls.Add(Me.LbBegintechcode)
        Me.TabPage1.Controls.Add(Me.LbEndarcard)
        Me.TabPage1.Controls.Add(Me.LbBeginarcard)
        Me.TabPage1.Controls.Add(Me.BtnSeekEnd)
        Me.TabPage1.Controls.Add(Me.TxtEnd)
        Me.TabPage1.Controls.Add(Me.LbEndroom)
        Me.TabPage1.Controls.Add(Me.LbBeginroom)
        Me.TabPage1.Controls.Add(Me.TxtEndday)
        Me.TabPage1.Controls.Add(Me.LbStatus)
        Me.TabPage1.Controls.Add(Me.ComboStatus)
        Me.TabPage1.Controls.Add(Me.LbEndday)
        Me.TabPage1.Controls.Add(Me.LbDays)
        Me.TabPage1.Controls.Add(Me.GroupBoxConditionhead)
        Me.TabPage1.Controls.Add(Me.ProgressBar)
        Me.TabPage1.Controls.Add(Me.TxtDays)
        Me.TabPage1.Controls.Add(Me.BtnSeekBegin)
        Me.TabPage1.Controls.Add(Me.TxtBegin)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 518)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "รายงาน"
        '
        'ComboStatusall
        '
        Me.ComboStatusall.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStatusall.FormattingEnabled = True
        Me.ComboStatusall.Items.AddRange(New Object() {"A = ทั้งหมด", "1 = รอซ่อม", "2 = ซ่อมเสร็จแล้ว", "3 = รออะไหล่", "4 = ยกเลิก"})
        Me.ComboStatusall.Location = New System.Drawing.Point(655, 135)
        Me.ComboStatusall.Name = "ComboStatusall"
        Me.ComboStatusall.Size = New System.Drawing.Size(148, 21)
        Me.ComboStatusall.TabIndex = 240
        '
        'ComboRefbill
        '
        Me.ComboRefbill.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRefbill.FormattingEnabled = True
        Me.ComboRefbill.Items.AddRange(New Object() {"1 = เงินสด", "2 = นำไปรวมกับค่าเช่า", "3 = หักจากค่าประกัน", "4 = ไม่มีค่าใช้จ่าย"})
        Me.ComboRefbill.Location = New System.Drawing.Point(655, 83)
        Me.ComboRefbill.Name = "ComboRefbill"
        Me.ComboRefbill.Size = New System.Drawing.Size(148, 21)
        Me.ComboRefbill.TabIndex = 239
        '
        'LbRefbilltype
        '
        Me.LbRefbilltype.AutoSize = True
        Me.LbRefbilltype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRefbilltype.Location = New System.Drawing.Point(553, 87)
        Me.LbRefbilltype.Name = "LbRefbilltype"
        Me.LbRefbilltype.Size = New System.Drawing.Size(70, 13)
        Me.LbRefbilltype.TabIndex = 238
        Me.LbRefbilltype.Text = "ชนิดการชำระ"
        '
        'LbEndtechcode
        '
        Me.LbEndtechcode.AutoSize = True
        Me.LbEndtechcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbEndtechcode.Location = New System.Drawing.Point(553, 112)
        Me.LbEndtechcode.Name = "LbEndtechcode"
        Me.LbEndtechcode.Size = New System.Drawing.Size(65, 13)
        Me.LbEndtechcode.TabIndex = 237
        Me.LbEndtechcode.Text = "ถึงรหัสผู้ซ่อม"
        '
        'LbBegintechcode
        '
        Me.LbBegintechcode.AutoSize = True
        Me.LbBegintechcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBegintechcode.Location = New System.Drawing.Point(553, 87)
        Me.LbBegintechcode.Name = "LbBegintechcode"
        Me.LbBegintechcode.Size = New System.Drawing.Size(53, 13)
        Me.LbBegintechcode.TabIndex = 236
        Me.LbBegintechcode.Text = "รหัสผู้ซ่อม"
        Me.LbBegintechcode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbEndarcard
        '
        Me.LbEndarcard.AutoSize = True
        Me.LbEndarcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbEndarcard.Location = New System.Drawing.Point(553, 112)
        Me.LbEndarcard.Name = "LbEndarcard"
        Me.LbEndarcard.Size = New System.Drawing.Size(72, 13)
        Me.LbEndarcard.TabIndex = 235
        Me.LbEndarcard.Text = "ถึงเลขที่สัญญา"
        '
        'LbBeginarcard
        '
        Me.LbBeginarcard.AutoSize = True
        Me.LbBeginarcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBeginarcard.Location = New System.Drawing.Point(553, 87)
        Me.LbBeginarcard.Name = "LbBeginarcard"
        Me.LbBeginarcard.Size = New System.Drawing.Size(60, 13)
        Me.LbBeginarcard.TabIndex = 234
        Me.LbBeginarcard.Text = "เลขที่สัญญา"
        Me.LbBeginarcard.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnSeekEnd
        '
        Me.BtnSeekEnd.Image = CType(resources.GetObject("BtnSeekEnd.Image"), System.Drawing.Image)
        Me.BtnSeekEnd.Location = New System.Drawing.Point(809, 108)
        Me.BtnSeekEnd.Name = "BtnSeekEnd"
        Me.BtnSeekEnd.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekEnd.TabIndex = 233
        Me.BtnSeekEnd.TabStop = False
        Me.BtnSeekEnd.UseVisualStyleBackColor = True
        '
        'TxtEnd
        '
        Me.TxtEnd.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEnd.Location = New System.Drawing.Point(655, 110)
        Me.TxtEnd.Name = "TxtEnd"
        Me.TxtEnd.Size = New System.Drawing.Size(148, 20)
        Me.TxtEnd.TabIndex = 232
        '
        'LbEndroom
        '
        Me.LbEndroom.AutoSize = True
        Me.LbEndroom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbEndroom.Location = New System.Drawing.Point(553, 113)
        Me.LbEndroom.Name = "LbEndroom"
        Me.LbEndroom.Size = New System.Drawing.Size(71, 13)
        Me.LbEndroom.TabIndex = 231
        Me.LbEndroom.Text = "ถึงรหัสห้องพัก"
        '
        'LbBeginroom
        '
        Me.LbBeginroom.AutoSize = True
        Me.LbBeginroom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBeginroom.Location = New System.Drawing.Point(553, 87)
        Me.LbBeginroom.Name = "LbBeginroom"
        Me.LbBeginroom.Size = New System.Drawing.Size(59, 13)
        Me.LbBeginroom.TabIndex = 230
        Me.LbBeginroom.Text = "รหัสห้องพัก"
        Me.LbBeginroom.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtEndday
        '
        Me.TxtEndday.EditValue = New Date(2007, 3, 26, 0, 0, 0, 0)
        Me.TxtEndday.Location = New System.Drawing.Point(655, 58)
        Me.TxtEndday.Name = "TxtEndday"
        Me.TxtEndday.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtEndday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtEndday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1)
        Me.TxtEndday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtEndday.Size = New System.Drawing.Size(148, 20)
        Me.TxtEndday.TabIndex = 229
        '
        'LbStatus
        '
        Me.LbStatus.AutoSize = True
        Me.LbStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStatus.Location = New System.Drawing.Point(553, 138)
        Me.LbStatus.Name = "LbStatus"
        Me.LbStatus.Size = New System.Drawing.Size(38, 13)
        Me.LbStatus.TabIndex = 225
        Me.LbStatus.Text = "สถานะ"
        '
        'ComboStatus
        '
        Me.ComboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStatus.FormattingEnabled = True
        Me.ComboStatus.Items.AddRange(New Object() {"1 = รอซ่อม", "2 = ซ่อมเสร็จแล้ว", "3 = รออะไหล่", "4 = ยกเลิก"})
        Me.ComboStatus.Location = New System.Drawing.Point(655, 83)
        Me.ComboStatus.Name = "ComboStatus"
        Me.ComboStatus.Size = New System.Drawing.Size(148, 21)
        Me.ComboStatus.TabIndex = 221
        '
        'LbEndday
        '
        Me.LbEndday.AutoSize = True
        Me.LbEndday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbEndday.Location = New System.Drawing.Point(553, 61)
        Me.LbEndday.Name = "LbEndday"
        Me.LbEndday.Size = New System.Drawing.Size(40, 13)
        Me.LbEndday.TabIndex = 220
        Me.LbEndday.Text = "ถึงวันที่"
        '
        'LbDays
        '
        Me.LbDays.AutoSize = True
        Me.LbDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDays.Location = New System.Drawing.Point(553, 35)
        Me.LbDays.Name = "LbDays"
        Me.LbDays.Size = New System.Drawing.Size(55, 13)
        Me.LbDays.TabIndex = 198
        Me.LbDays.Text = "ตั้งแต่วันที่"
        Me.LbDays.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'Frm_repmaintainroom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_repmaintainroom"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "รายงานบันทึกการซ่อมบำรุงห้องพัก"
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
    Friend WithEvents TxtDays As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBoxConditionhead As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents TxtBegin As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeekBegin As System.Windows.Forms.Button
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents LbDays As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents LbStatus As System.Windows.Forms.Label
    Friend WithEvents ComboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbEndday As System.Windows.Forms.Label
    Friend WithEvents BtnSeekEnd As System.Windows.Forms.Button
    Friend WithEvents TxtEnd As System.Windows.Forms.TextBox
    Friend WithEvents LbEndroom As System.Windows.Forms.Label
    Friend WithEvents LbBeginroom As System.Windows.Forms.Label
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents LbEndarcard As System.Windows.Forms.Label
    Friend WithEvents LbBeginarcard As System.Windows.Forms.Label
    Friend WithEvents LbEndtechcode As System.Windows.Forms.Label
    Friend WithEvents LbBegintechcode As System.Windows.Forms.Label
    Friend WithEvents ComboRefbill As System.Windows.Forms.ComboBox
    Friend WithEvents LbRefbilltype As System.Windows.Forms.Label
    Friend WithEvents ComboStatusall As System.Windows.Forms.ComboBox
End Class
