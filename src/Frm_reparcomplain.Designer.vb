<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_reparcomplain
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_reparcomplain))
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.LbManagestatus = New System.Windows.Forms.Label
        Me.ComboManagestatus = New System.Windows.Forms.ComboBox
        Me.LbBegincode = New System.Windows.Forms.Label
        Me.LbRoombegin = New System.Windows.Forms.Label
        Me.BtnSeekbegin = New System.Windows.Forms.Button
        Me.TxtBegin = New System.Windows.Forms.TextBox
        Me.LbBegincard = New System.Windows.Forms.Label
        Me.LbEndcode = New System.Windows.Forms.Label
        Me.TxtEndday = New DevExpress.XtraEditors.DateEdit
        Me.LbEndday = New System.Windows.Forms.Label
        Me.LbRoomend = New System.Windows.Forms.Label
        Me.BtnSeekend = New System.Windows.Forms.Button
        Me.TxtEnd = New System.Windows.Forms.TextBox
        Me.LbEndcard = New System.Windows.Forms.Label
        Me.GroupBoxConditionhead = New System.Windows.Forms.GroupBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.ProgressBar = New System.Windows.Forms.ProgressBar
        Me.TxtDays = New DevExpress.XtraEditors.DateEdit
        Me.LbDays = New System.Windows.Forms.Label
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LbEndmanagecode = New System.Windows.Forms.Label
        Me.LbBeginmanagecode = New System.Windows.Forms.Label
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxConditionhead.SuspendLayout()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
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
        Me.TabControl.TabIndex = 181
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.LbManagestatus)
        Me.TabPage1.Controls.Add(Me.ComboManagestatus)
        Me.TabPage1.Controls.Add(Me.LbBegincode)
        Me.TabPage1.Controls.Add(Me.LbBeginmanagecode)
        Me.TabPage1.Controls.Add(Me.LbRoombegin)
        Me.TabPage1.Controls.Add(Me.BtnSeekbegin)
        Me.TabPage1.Controls.Add(Me.TxtBegin)
        Me.TabPage1.Controls.Add(Me.LbBegincard)
        Me.TabPage1.Controls.Add(Me.LbEndcode)
        Me.TabPage1.Controls.Add(Me.LbEndmanagecode)
        Me.TabPage1.Controls.Add(Me.TxtEndday)
        Me.TabPage1.Controls.Add(Me.LbEndday)
        Me.TabPage1.Controls.Add(Me.LbRoomend)
        Me.TabPage1.Controls.Add(Me.BtnSeekend)
        Me.TabPage1.Controls.Add(Me.TxtEnd)
        Me.TabPage1.Controls.Add(Me.LbEndcard)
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
        'LbManagestatus
        '
        Me.LbManagestatus.AutoSize = True
        Me.LbManagestatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbManagestatus.Location = New System.Drawing.Point(555, 85)
        Me.LbManagestatus.Name = "LbManagestatus"
        Me.LbManagestatus.Size = New System.Drawing.Size(38, 13)
        Me.LbManagestatus.TabIndex = 264
        Me.LbManagestatus.Text = "สถานะ"
        Me.LbManagestatus.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboManagestatus
        '
        Me.ComboManagestatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboManagestatus.FormattingEnabled = True
        Me.ComboManagestatus.Items.AddRange(New Object() {"1 = รอดำเนินการ", "2 = ดำเนินการแล้ว"})
        Me.ComboManagestatus.Location = New System.Drawing.Point(649, 82)
        Me.ComboManagestatus.Name = "ComboManagestatus"
        Me.ComboManagestatus.Size = New System.Drawing.Size(154, 21)
        Me.ComboManagestatus.TabIndex = 263
        '
        'LbBegincode
        '
        Me.LbBegincode.AutoSize = True
        Me.LbBegincode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBegincode.Location = New System.Drawing.Point(553, 85)
        Me.LbBegincode.Name = "LbBegincode"
        Me.LbBegincode.Size = New System.Drawing.Size(68, 13)
        Me.LbBegincode.TabIndex = 261
        Me.LbBegincode.Text = "รหัสผู้รับเรื่อง"
        '
        'LbRoombegin
        '
        Me.LbRoombegin.AutoSize = True
        Me.LbRoombegin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoombegin.Location = New System.Drawing.Point(553, 85)
        Me.LbRoombegin.Name = "LbRoombegin"
        Me.LbRoombegin.Size = New System.Drawing.Size(59, 13)
        Me.LbRoombegin.TabIndex = 258
        Me.LbRoombegin.Text = "รหัสห้องพัก"
        Me.LbRoombegin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnSeekbegin
        '
        Me.BtnSeekbegin.Image = CType(resources.GetObject("BtnSeekbegin.Image"), System.Drawing.Image)
        Me.BtnSeekbegin.Location = New System.Drawing.Point(809, 80)
        Me.BtnSeekbegin.Name = "BtnSeekbegin"
        Me.BtnSeekbegin.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekbegin.TabIndex = 257
        Me.BtnSeekbegin.TabStop = False
        Me.BtnSeekbegin.UseVisualStyleBackColor = True
        '
        'TxtBegin
        '
        Me.TxtBegin.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBegin.Location = New System.Drawing.Point(649, 82)
        Me.TxtBegin.Name = "TxtBegin"
        Me.TxtBegin.Size = New System.Drawing.Size(154, 20)
        Me.TxtBegin.TabIndex = 256
        '
        'LbBegincard
        '
        Me.LbBegincard.AutoSize = True
        Me.LbBegincard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBegincard.Location = New System.Drawing.Point(553, 85)
        Me.LbBegincard.Name = "LbBegincard"
        Me.LbBegincard.Size = New System.Drawing.Size(60, 13)
        Me.LbBegincard.TabIndex = 252
        Me.LbBegincard.Text = "เลขที่สัญญา"
        Me.LbBegincard.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbEndcode
        '
        Me.LbEndcode.AutoSize = True
        Me.LbEndcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbEndcode.Location = New System.Drawing.Point(553, 113)
        Me.LbEndcode.Name = "LbEndcode"
        Me.LbEndcode.Size = New System.Drawing.Size(38, 13)
        Me.LbEndcode.TabIndex = 247
        Me.LbEndcode.Text = "ถึงรหัส"
        '
        'TxtEndday
        '
        Me.TxtEndday.EditValue = New Date(CType(2007, Long), 3, 26, 0, 0, 0, 0)
        Me.TxtEndday.Location = New System.Drawing.Point(649, 56)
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
        Me.LbEndday.Location = New System.Drawing.Point(553, 59)
        Me.LbEndday.Name = "LbEndday"
        Me.LbEndday.Size = New System.Drawing.Size(19, 13)
        Me.LbEndday.TabIndex = 243
        Me.LbEndday.Text = "ถึง"
        Me.LbEndday.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LbRoomend
        '
        Me.LbRoomend.AutoSize = True
        Me.LbRoomend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoomend.Location = New System.Drawing.Point(553, 113)
        Me.LbRoomend.Name = "LbRoomend"
        Me.LbRoomend.Size = New System.Drawing.Size(56, 13)
        Me.LbRoomend.TabIndex = 240
        Me.LbRoomend.Text = "ถึงรหัสห้อง"
        Me.LbRoomend.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BtnSeekend
        '
        Me.BtnSeekend.Image = CType(resources.GetObject("BtnSeekend.Image"), System.Drawing.Image)
        Me.BtnSeekend.Location = New System.Drawing.Point(809, 108)
        Me.BtnSeekend.Name = "BtnSeekend"
        Me.BtnSeekend.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekend.TabIndex = 238
        Me.BtnSeekend.TabStop = False
        Me.BtnSeekend.UseVisualStyleBackColor = True
        '
        'TxtEnd
        '
        Me.TxtEnd.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtEnd.Location = New System.Drawing.Point(649, 109)
        Me.TxtEnd.Name = "TxtEnd"
        Me.TxtEnd.Size = New System.Drawing.Size(154, 20)
        Me.TxtEnd.TabIndex = 235
        '
        'LbEndcard
        '
        Me.LbEndcard.AutoSize = True
        Me.LbEndcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbEndcard.Location = New System.Drawing.Point(555, 113)
        Me.LbEndcard.Name = "LbEndcard"
        Me.LbEndcard.Size = New System.Drawing.Size(72, 13)
        Me.LbEndcard.TabIndex = 220
        Me.LbEndcard.Text = "ถึงเลขที่สัญญา"
        '
        'GroupBoxConditionhead
        '
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton1)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton6)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton5)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton4)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton3)
        Me.GroupBoxConditionhead.Controls.Add(Me.RadioButton2)
        Me.GroupBoxConditionhead.Location = New System.Drawing.Point(6, 6)
        Me.GroupBoxConditionhead.Name = "GroupBoxConditionhead"
        Me.GroupBoxConditionhead.Size = New System.Drawing.Size(510, 485)
        Me.GroupBoxConditionhead.TabIndex = 176
        Me.GroupBoxConditionhead.TabStop = False
        Me.GroupBoxConditionhead.Text = "เลือกชนิดรายงาน"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(6, 28)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(219, 17)
        Me.RadioButton1.TabIndex = 6
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "รายงานสรุปการรับเรื่องร้องเรียนประจำวัน"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(6, 143)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(272, 17)
        Me.RadioButton6.TabIndex = 4
        Me.RadioButton6.Text = "รายงานสรุปการรับเรื่องร้องเรียนตามรหัสผู้ดำเนินการ"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(6, 120)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(256, 17)
        Me.RadioButton5.TabIndex = 3
        Me.RadioButton5.Text = "รายงานสรุปการรับเรื่องร้องเรียนตามรหัสผู้รับเรื่อง"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(6, 97)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(226, 17)
        Me.RadioButton4.TabIndex = 2
        Me.RadioButton4.Text = "รายงานสรุปการรับเรื่องร้องเรียนตามสถานะ"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(6, 74)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(248, 17)
        Me.RadioButton3.TabIndex = 1
        Me.RadioButton3.Text = "รายงานสรุปการรับเรื่องร้องเรียนตามเลขที่สัญญา"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(6, 51)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(234, 17)
        Me.RadioButton2.TabIndex = 0
        Me.RadioButton2.Text = "รายงานสรุปการเรื่องร้องเรียนตามรหัสห้องพัก"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(6, 495)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(982, 15)
        Me.ProgressBar.TabIndex = 178
        '
        'TxtDays
        '
        Me.TxtDays.EditValue = New Date(CType(2007, Long), 3, 26, 0, 0, 0, 0)
        Me.TxtDays.Location = New System.Drawing.Point(649, 30)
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
        Me.LbDays.Location = New System.Drawing.Point(553, 33)
        Me.LbDays.Name = "LbDays"
        Me.LbDays.Size = New System.Drawing.Size(28, 13)
        Me.LbDays.TabIndex = 179
        Me.LbDays.Text = "วันที่"
        Me.LbDays.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripPrint, Me.ToolStripDesign, Me.ToolStripClear, Me.ToolStripSeparator2, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1004, 31)
        Me.ToolStrip.TabIndex = 180
        Me.ToolStrip.Text = "เพิ่ม"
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
        'ToolStripDesign
        '
        Me.ToolStripDesign.Image = CType(resources.GetObject("ToolStripDesign.Image"), System.Drawing.Image)
        Me.ToolStripDesign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDesign.Name = "ToolStripDesign"
        Me.ToolStripDesign.Size = New System.Drawing.Size(97, 28)
        Me.ToolStripDesign.Text = "ออกแบบ (F6)"
        Me.ToolStripDesign.ToolTipText = "ออกแบบรายงาน"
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
        Me.ToolStripExit.Size = New System.Drawing.Size(77, 28)
        Me.ToolStripExit.Text = "ออก (F9)"
        Me.ToolStripExit.ToolTipText = "กลับสู่โปรแกรมหลัก"
        '
        'LbEndmanagecode
        '
        Me.LbEndmanagecode.AutoSize = True
        Me.LbEndmanagecode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbEndmanagecode.Location = New System.Drawing.Point(553, 112)
        Me.LbEndmanagecode.Name = "LbEndmanagecode"
        Me.LbEndmanagecode.Size = New System.Drawing.Size(38, 13)
        Me.LbEndmanagecode.TabIndex = 245
        Me.LbEndmanagecode.Text = "ถึงรหัส"
        '
        'LbBeginmanagecode
        '
        Me.LbBeginmanagecode.AutoSize = True
        Me.LbBeginmanagecode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBeginmanagecode.Location = New System.Drawing.Point(553, 85)
        Me.LbBeginmanagecode.Name = "LbBeginmanagecode"
        Me.LbBeginmanagecode.Size = New System.Drawing.Size(84, 13)
        Me.LbBeginmanagecode.TabIndex = 259
        Me.LbBeginmanagecode.Text = "รหัสผู้ดำเนินการ"
        '
        'Frm_reparcomplain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "Frm_reparcomplain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "รายงานสรุปการรับเรื่องร้องเรียน"
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtEndday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEndday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxConditionhead.ResumeLayout(False)
        Me.GroupBoxConditionhead.PerformLayout()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents LbEndcode As System.Windows.Forms.Label
    Friend WithEvents TxtEndday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbEndday As System.Windows.Forms.Label
    Friend WithEvents LbRoomend As System.Windows.Forms.Label
    Friend WithEvents BtnSeekend As System.Windows.Forms.Button
    Friend WithEvents TxtEnd As System.Windows.Forms.TextBox
    Friend WithEvents LbEndcard As System.Windows.Forms.Label
    Friend WithEvents GroupBoxConditionhead As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents TxtDays As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LbDays As System.Windows.Forms.Label
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LbBegincode As System.Windows.Forms.Label
    Friend WithEvents LbRoombegin As System.Windows.Forms.Label
    Friend WithEvents BtnSeekbegin As System.Windows.Forms.Button
    Friend WithEvents TxtBegin As System.Windows.Forms.TextBox
    Friend WithEvents LbBegincard As System.Windows.Forms.Label
    Friend WithEvents ComboManagestatus As System.Windows.Forms.ComboBox
    Friend WithEvents LbManagestatus As System.Windows.Forms.Label
    Friend WithEvents LbBeginmanagecode As System.Windows.Forms.Label
    Friend WithEvents LbEndmanagecode As System.Windows.Forms.Label
End Class
