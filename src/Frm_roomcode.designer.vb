Partial Class Frm_roomcode
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_roomcode))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LbRoomdes = New System.Windows.Forms.Label()
        Me.TxtRoomname = New System.Windows.Forms.TextBox()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.LbRoomcode = New System.Windows.Forms.Label()
        Me.TxtRoomcode = New System.Windows.Forms.TextBox()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.BtnRefBuildcode = New System.Windows.Forms.Button()
        Me.BtnRefFloorcode = New System.Windows.Forms.Button()
        Me.BtnRefRoomtypecode = New System.Windows.Forms.Button()
        Me.LbRefdoc = New System.Windows.Forms.Label()
        Me.ComboBuildcode = New System.Windows.Forms.ComboBox()
        Me.ComboFloorcode = New System.Windows.Forms.ComboBox()
        Me.LbFloorcode = New System.Windows.Forms.Label()
        Me.LbBuildcode = New System.Windows.Forms.Label()
        Me.LbComments = New System.Windows.Forms.Label()
        Me.ComboRoomstatus = New System.Windows.Forms.ComboBox()
        Me.LbRoomstatus = New System.Windows.Forms.Label()
        Me.ComboRoomtypecode = New System.Windows.Forms.ComboBox()
        Me.LbRoomtypecode = New System.Windows.Forms.Label()
        Me.BtnClearImg = New System.Windows.Forms.Button()
        Me.BtnOpenFile = New System.Windows.Forms.Button()
        Me.Picture = New System.Windows.Forms.PictureBox()
        Me.TxtPrice = New DevExpress.XtraEditors.CalcEdit()
        Me.LbPrice = New System.Windows.Forms.Label()
        Me.TxtComments = New System.Windows.Forms.TextBox()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.TxtRefdoc = New System.Windows.Forms.Label()
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPrice.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LbRoomdes
        '
        Me.LbRoomdes.AutoSize = True
        Me.LbRoomdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoomdes.Location = New System.Drawing.Point(8, 70)
        Me.LbRoomdes.Name = "LbRoomdes"
        Me.LbRoomdes.Size = New System.Drawing.Size(53, 13)
        Me.LbRoomdes.TabIndex = 4
        Me.LbRoomdes.Text = "ชื่อห้องพัก"
        '
        'TxtRoomname
        '
        Me.TxtRoomname.Location = New System.Drawing.Point(138, 67)
        Me.TxtRoomname.MaxLength = 200
        Me.TxtRoomname.Name = "TxtRoomname"
        Me.TxtRoomname.Size = New System.Drawing.Size(573, 20)
        Me.TxtRoomname.TabIndex = 2
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(367, 13)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 1
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'LbRoomcode
        '
        Me.LbRoomcode.AutoSize = True
        Me.LbRoomcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoomcode.Location = New System.Drawing.Point(8, 18)
        Me.LbRoomcode.Name = "LbRoomcode"
        Me.LbRoomcode.Size = New System.Drawing.Size(59, 13)
        Me.LbRoomcode.TabIndex = 3
        Me.LbRoomcode.Text = "รหัสห้องพัก"
        '
        'TxtRoomcode
        '
        Me.TxtRoomcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRoomcode.Location = New System.Drawing.Point(138, 15)
        Me.TxtRoomcode.MaxLength = 30
        Me.TxtRoomcode.Name = "TxtRoomcode"
        Me.TxtRoomcode.Size = New System.Drawing.Size(216, 20)
        Me.TxtRoomcode.TabIndex = 0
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
        Me.ToolStripSave.Size = New System.Drawing.Size(86, 28)
        Me.ToolStripSave.Text = "บันทึก (F2)"
        Me.ToolStripSave.ToolTipText = "บันทึกข้อมูล"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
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
        Me.TabControl.TabIndex = 1
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.TxtRefdoc)
        Me.TabPage1.Controls.Add(Me.BtnRefBuildcode)
        Me.TabPage1.Controls.Add(Me.BtnRefFloorcode)
        Me.TabPage1.Controls.Add(Me.BtnRefRoomtypecode)
        Me.TabPage1.Controls.Add(Me.LbRefdoc)
        Me.TabPage1.Controls.Add(Me.ComboBuildcode)
        Me.TabPage1.Controls.Add(Me.ComboFloorcode)
        Me.TabPage1.Controls.Add(Me.LbFloorcode)
        Me.TabPage1.Controls.Add(Me.LbBuildcode)
        Me.TabPage1.Controls.Add(Me.LbComments)
        Me.TabPage1.Controls.Add(Me.ComboRoomstatus)
        Me.TabPage1.Controls.Add(Me.LbRoomstatus)
        Me.TabPage1.Controls.Add(Me.ComboRoomtypecode)
        Me.TabPage1.Controls.Add(Me.LbRoomtypecode)
        Me.TabPage1.Controls.Add(Me.BtnClearImg)
        Me.TabPage1.Controls.Add(Me.BtnOpenFile)
        Me.TabPage1.Controls.Add(Me.Picture)
        Me.TabPage1.Controls.Add(Me.TxtPrice)
        Me.TabPage1.Controls.Add(Me.LbPrice)
        Me.TabPage1.Controls.Add(Me.TxtComments)
        Me.TabPage1.Controls.Add(Me.TxtRoomcode)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.TxtRoomname)
        Me.TabPage1.Controls.Add(Me.LbRoomdes)
        Me.TabPage1.Controls.Add(Me.LbRoomcode)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 518)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลรหัสห้องพัก"
        '
        'BtnRefBuildcode
        '
        Me.BtnRefBuildcode.Image = CType(resources.GetObject("BtnRefBuildcode.Image"), System.Drawing.Image)
        Me.BtnRefBuildcode.Location = New System.Drawing.Point(684, 145)
        Me.BtnRefBuildcode.Name = "BtnRefBuildcode"
        Me.BtnRefBuildcode.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefBuildcode.TabIndex = 175
        Me.BtnRefBuildcode.TabStop = False
        Me.BtnRefBuildcode.UseVisualStyleBackColor = True
        '
        'BtnRefFloorcode
        '
        Me.BtnRefFloorcode.Image = CType(resources.GetObject("BtnRefFloorcode.Image"), System.Drawing.Image)
        Me.BtnRefFloorcode.Location = New System.Drawing.Point(684, 118)
        Me.BtnRefFloorcode.Name = "BtnRefFloorcode"
        Me.BtnRefFloorcode.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefFloorcode.TabIndex = 174
        Me.BtnRefFloorcode.TabStop = False
        Me.BtnRefFloorcode.UseVisualStyleBackColor = True
        '
        'BtnRefRoomtypecode
        '
        Me.BtnRefRoomtypecode.Image = CType(resources.GetObject("BtnRefRoomtypecode.Image"), System.Drawing.Image)
        Me.BtnRefRoomtypecode.Location = New System.Drawing.Point(684, 91)
        Me.BtnRefRoomtypecode.Name = "BtnRefRoomtypecode"
        Me.BtnRefRoomtypecode.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefRoomtypecode.TabIndex = 173
        Me.BtnRefRoomtypecode.TabStop = False
        Me.BtnRefRoomtypecode.UseVisualStyleBackColor = True
        '
        'LbRefdoc
        '
        Me.LbRefdoc.AutoSize = True
        Me.LbRefdoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRefdoc.Location = New System.Drawing.Point(8, 44)
        Me.LbRefdoc.Name = "LbRefdoc"
        Me.LbRefdoc.Size = New System.Drawing.Size(124, 13)
        Me.LbRefdoc.TabIndex = 170
        Me.LbRefdoc.Text = "เลขที่สัญญา/เลขที่เอกสาร"
        '
        'ComboBuildcode
        '
        Me.ComboBuildcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBuildcode.FormattingEnabled = True
        Me.ComboBuildcode.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboBuildcode.Location = New System.Drawing.Point(138, 147)
        Me.ComboBuildcode.Name = "ComboBuildcode"
        Me.ComboBuildcode.Size = New System.Drawing.Size(540, 21)
        Me.ComboBuildcode.TabIndex = 5
        '
        'ComboFloorcode
        '
        Me.ComboFloorcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboFloorcode.FormattingEnabled = True
        Me.ComboFloorcode.Location = New System.Drawing.Point(138, 120)
        Me.ComboFloorcode.Name = "ComboFloorcode"
        Me.ComboFloorcode.Size = New System.Drawing.Size(540, 21)
        Me.ComboFloorcode.TabIndex = 4
        '
        'LbFloorcode
        '
        Me.LbFloorcode.AutoSize = True
        Me.LbFloorcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbFloorcode.Location = New System.Drawing.Point(8, 124)
        Me.LbFloorcode.Name = "LbFloorcode"
        Me.LbFloorcode.Size = New System.Drawing.Size(22, 13)
        Me.LbFloorcode.TabIndex = 165
        Me.LbFloorcode.Text = "ชั้น"
        '
        'LbBuildcode
        '
        Me.LbBuildcode.AutoSize = True
        Me.LbBuildcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBuildcode.Location = New System.Drawing.Point(8, 150)
        Me.LbBuildcode.Name = "LbBuildcode"
        Me.LbBuildcode.Size = New System.Drawing.Size(36, 13)
        Me.LbBuildcode.TabIndex = 164
        Me.LbBuildcode.Text = "อาคาร"
        '
        'LbComments
        '
        Me.LbComments.AutoSize = True
        Me.LbComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbComments.Location = New System.Drawing.Point(8, 230)
        Me.LbComments.Name = "LbComments"
        Me.LbComments.Size = New System.Drawing.Size(52, 13)
        Me.LbComments.TabIndex = 162
        Me.LbComments.Text = "หมายเหตุ"
        '
        'ComboRoomstatus
        '
        Me.ComboRoomstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRoomstatus.FormattingEnabled = True
        Me.ComboRoomstatus.Items.AddRange(New Object() {"EMP = ห้องว่าง", "OCC = มีผู้เข้าพัก", "RSV = ห้องพักจอง", "VAC = ทำความสะอาด", "NUS = งดใช้งาน"})
        Me.ComboRoomstatus.Location = New System.Drawing.Point(138, 200)
        Me.ComboRoomstatus.Name = "ComboRoomstatus"
        Me.ComboRoomstatus.Size = New System.Drawing.Size(235, 21)
        Me.ComboRoomstatus.TabIndex = 8
        '
        'LbRoomstatus
        '
        Me.LbRoomstatus.AutoSize = True
        Me.LbRoomstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoomstatus.Location = New System.Drawing.Point(8, 203)
        Me.LbRoomstatus.Name = "LbRoomstatus"
        Me.LbRoomstatus.Size = New System.Drawing.Size(38, 13)
        Me.LbRoomstatus.TabIndex = 159
        Me.LbRoomstatus.Text = "สถานะ"
        '
        'ComboRoomtypecode
        '
        Me.ComboRoomtypecode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRoomtypecode.FormattingEnabled = True
        Me.ComboRoomtypecode.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboRoomtypecode.Location = New System.Drawing.Point(138, 93)
        Me.ComboRoomtypecode.Name = "ComboRoomtypecode"
        Me.ComboRoomtypecode.Size = New System.Drawing.Size(540, 21)
        Me.ComboRoomtypecode.TabIndex = 3
        '
        'LbRoomtypecode
        '
        Me.LbRoomtypecode.AutoSize = True
        Me.LbRoomtypecode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoomtypecode.Location = New System.Drawing.Point(8, 96)
        Me.LbRoomtypecode.Name = "LbRoomtypecode"
        Me.LbRoomtypecode.Size = New System.Drawing.Size(77, 13)
        Me.LbRoomtypecode.TabIndex = 141
        Me.LbRoomtypecode.Text = "ประเภทห้องพัก"
        '
        'BtnClearImg
        '
        Me.BtnClearImg.Image = CType(resources.GetObject("BtnClearImg.Image"), System.Drawing.Image)
        Me.BtnClearImg.Location = New System.Drawing.Point(961, 225)
        Me.BtnClearImg.Name = "BtnClearImg"
        Me.BtnClearImg.Size = New System.Drawing.Size(27, 23)
        Me.BtnClearImg.TabIndex = 138
        Me.BtnClearImg.TabStop = False
        Me.BtnClearImg.UseVisualStyleBackColor = True
        '
        'BtnOpenFile
        '
        Me.BtnOpenFile.Image = CType(resources.GetObject("BtnOpenFile.Image"), System.Drawing.Image)
        Me.BtnOpenFile.Location = New System.Drawing.Point(928, 225)
        Me.BtnOpenFile.Name = "BtnOpenFile"
        Me.BtnOpenFile.Size = New System.Drawing.Size(27, 23)
        Me.BtnOpenFile.TabIndex = 137
        Me.BtnOpenFile.TabStop = False
        Me.BtnOpenFile.UseVisualStyleBackColor = True
        '
        'Picture
        '
        Me.Picture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture.Location = New System.Drawing.Point(717, 15)
        Me.Picture.Name = "Picture"
        Me.Picture.Size = New System.Drawing.Size(271, 206)
        Me.Picture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Picture.TabIndex = 136
        Me.Picture.TabStop = False
        '
        'TxtPrice
        '
        Me.TxtPrice.Location = New System.Drawing.Point(138, 174)
        Me.TxtPrice.Name = "TxtPrice"
        Me.TxtPrice.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtPrice.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtPrice.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtPrice.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPrice.Properties.EditFormat.FormatString = "n2"
        Me.TxtPrice.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPrice.Size = New System.Drawing.Size(235, 20)
        Me.TxtPrice.TabIndex = 6
        '
        'LbPrice
        '
        Me.LbPrice.AutoSize = True
        Me.LbPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPrice.Location = New System.Drawing.Point(8, 177)
        Me.LbPrice.Name = "LbPrice"
        Me.LbPrice.Size = New System.Drawing.Size(30, 13)
        Me.LbPrice.TabIndex = 135
        Me.LbPrice.Text = "ราคา"
        '
        'TxtComments
        '
        Me.TxtComments.Location = New System.Drawing.Point(138, 227)
        Me.TxtComments.MaxLength = 250
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(784, 20)
        Me.TxtComments.TabIndex = 10
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'TxtRefdoc
        '
        Me.TxtRefdoc.AutoSize = True
        Me.TxtRefdoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtRefdoc.ForeColor = System.Drawing.Color.Blue
        Me.TxtRefdoc.Location = New System.Drawing.Point(138, 44)
        Me.TxtRefdoc.Name = "TxtRefdoc"
        Me.TxtRefdoc.Size = New System.Drawing.Size(42, 13)
        Me.TxtRefdoc.TabIndex = 176
        Me.TxtRefdoc.Text = "XXXXX"
        '
        'Frm_roomcode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_roomcode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกรหัสห้องพัก"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.Picture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPrice.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LbRoomdes As System.Windows.Forms.Label
    Friend WithEvents TxtRoomname As System.Windows.Forms.TextBox
End Class
