Partial Class Frm_arcard
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_arcard))
        Me.LbBegindaycontract.Size = New System.Drawing.Size(75, 13)
        Me.LbBegindaycontract.TabIndex = 212
        Me.LbBegindaycontract.Text = "วันที่เริ่มสัญญา"
        Me.TxtBegindaycontract.EditValue = Nothing
        Me.TxtBegindaycontract.Location = New System.Drawing.Point(112, 248)
        Me.TxtBegindaycontract.Name = "TxtBegindaycontract"
        Me.TxtBegindaycontract.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.TxtBegindaycontract.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1))
        Me.TxtBegindaycontract.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtBegindaycontract.Size = New System.Drawing.Size(200, 20)
        Me.TxtBegindaycontract.TabIndex = 28
        '
        'LbDays
        '
        Me.LbDays.AutoSize = True
        Me.LbDays.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDays.Location = New System.Drawing.Point(351, 69)
        Me.LbDays.Name = "LbDays"
        Me.LbDays.Size = New System.Drawing.Size(28, 13)
        Me.LbDays.TabIndex = 211
        Me.LbDays.Text = "วันที่"
        Me.LbDays.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtDays
        '
        Me.TxtDays.EditValue = Nothing
        Me.TxtDays.Location = New System.Drawing.Point(448, 66)
        Me.TxtDays.Name = "TxtDays"
        Me.TxtDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.TxtDays.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1))
        Me.TxtDays.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDays.Size = New System.Drawing.Size(133, 20)
        Me.TxtDays.TabIndex = 8
        '
        'LbRoomcode
        '
        Me.LbRoomcode.AutoSize = True
        Me.LbRoomcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoomcode.Location = New System.Drawing.Point(8, 17)
        Me.LbRoomcode.Name = "LbRoomcode"
        Me.LbRoomcode.Size = New System.Drawing.Size(59, 13)
        Me.LbRoomcode.TabIndex = 206
        Me.LbRoomcode.Text = "รหัสห้องพัก"
        '
        'BtnRoomcode
        '
        Me.BtnRoomcode.Image = CType(resources.GetObject("BtnRoomcode.Image"), System.Drawing.Image)
        Me.BtnRoomcode.Location = New System.Drawing.Point(318, 12)
        Me.BtnRoomcode.Name = "BtnRoomcode"
        Me.BtnRoomcode.Size = New System.Drawing.Size(27, 23)
        Me.BtnRoomcode.TabIndex = 205
        Me.BtnRoomcode.TabStop = False
        Me.BtnRoomcode.UseVisualStyleBackColor = True
        '
        'TxtRoomcode
        '
        Me.TxtRoomcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRoomcode.Location = New System.Drawing.Point(112, 14)
        Me.TxtRoomcode.MaxLength = 30
        Me.TxtRoomcode.Name = "TxtRoomcode"
        Me.TxtRoomcode.Size = New System.Drawing.Size(200, 20)
        Me.TxtRoomcode.TabIndex = 0
        '
        'ChkPrinttype
        '
        Me.ChkPrinttype.AutoSize = True
        Me.ChkPrinttype.Location = New System.Drawing.Point(893, 16)
        Me.ChkPrinttype.Name = "ChkPrinttype"
        Me.ChkPrinttype.Size = New System.Drawing.Size(95, 17)
        Me.ChkPrinttype.TabIndex = 3
        Me.ChkPrinttype.Text = "พิมพ์สัญญาเช่า"
        Me.ChkPrinttype.UseVisualStyleBackColor = True
        '
        'LbDocwebsite
        '
        Me.LbDocwebsite.AutoSize = True
        Me.LbDocwebsite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocwebsite.Location = New System.Drawing.Point(8, 199)
        Me.LbDocwebsite.Name = "LbDocwebsite"
        Me.LbDocwebsite.Size = New System.Drawing.Size(46, 13)
        Me.LbDocwebsite.TabIndex = 202
        Me.LbDocwebsite.Text = "Website"
        '
        'TxtDocwebsite
        '
        Me.TxtDocwebsite.Location = New System.Drawing.Point(112, 196)
        Me.TxtDocwebsite.MaxLength = 200
        Me.TxtDocwebsite.Name = "TxtDocwebsite"
        Me.TxtDocwebsite.Size = New System.Drawing.Size(233, 20)
        Me.TxtDocwebsite.TabIndex = 22
        '
        'TxtDocemail
        '
        Me.TxtDocemail.Location = New System.Drawing.Point(775, 170)
        Me.TxtDocemail.MaxLength = 200
        Me.TxtDocemail.Name = "TxtDocemail"
        Me.TxtDocemail.Size = New System.Drawing.Size(213, 20)
        Me.TxtDocemail.TabIndex = 21
        '
        'LbDocemail
        '
        Me.LbDocemail.AutoSize = True
        Me.LbDocemail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocemail.Location = New System.Drawing.Point(658, 173)
        Me.LbDocemail.Name = "LbDocemail"
        Me.LbDocemail.Size = New System.Drawing.Size(35, 13)
        Me.LbDocemail.TabIndex = 199
        Me.LbDocemail.Text = "E-mail"
        '
        'LbDocfax
        '
        Me.LbDocfax.AutoSize = True
        Me.LbDocfax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocfax.Location = New System.Drawing.Point(351, 173)
        Me.LbDocfax.Name = "LbDocfax"
        Me.LbDocfax.Size = New System.Drawing.Size(61, 13)
        Me.LbDocfax.TabIndex = 197
        Me.LbDocfax.Text = "เบอร์แฟกซ์"
        '
        'TxtDocfax
        '
        Me.TxtDocfax.Location = New System.Drawing.Point(448, 170)
        Me.TxtDocfax.MaxLength = 200
        Me.TxtDocfax.Name = "TxtDocfax"
        Me.TxtDocfax.Size = New System.Drawing.Size(206, 20)
        Me.TxtDocfax.TabIndex = 20
        '
        'TxtDoctel
        '
        Me.TxtDoctel.Location = New System.Drawing.Point(112, 170)
        Me.TxtDoctel.MaxLength = 200
        Me.TxtDoctel.Name = "TxtDoctel"
        Me.TxtDoctel.Size = New System.Drawing.Size(233, 20)
        Me.TxtDoctel.TabIndex = 19
        '
        'LbDoctel
        '
        Me.LbDoctel.AutoSize = True
        Me.LbDoctel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDoctel.Location = New System.Drawing.Point(8, 173)
        Me.LbDoctel.Name = "LbDoctel"
        Me.LbDoctel.Size = New System.Drawing.Size(49, 13)
        Me.LbDoctel.TabIndex = 194
        Me.LbDoctel.Text = "เบอร์โทร"
        '
        'LbDocaddr
        '
        Me.LbDocaddr.AutoSize = True
        Me.LbDocaddr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocaddr.Location = New System.Drawing.Point(8, 147)
        Me.LbDocaddr.Name = "LbDocaddr"
        Me.LbDocaddr.Size = New System.Drawing.Size(27, 13)
        Me.LbDocaddr.TabIndex = 193
        Me.LbDocaddr.Text = "ที่อยู่"
        '
        'TxtDocaddr2
        '
        Me.TxtDocaddr2.Location = New System.Drawing.Point(448, 144)
        Me.TxtDocaddr2.MaxLength = 100
        Me.TxtDocaddr2.Name = "TxtDocaddr2"
        Me.TxtDocaddr2.Size = New System.Drawing.Size(206, 20)
        Me.TxtDocaddr2.TabIndex = 17
        '
        'TxtDocaddr1
        '
        Me.TxtDocaddr1.Location = New System.Drawing.Point(112, 144)
        Me.TxtDocaddr1.MaxLength = 100
        Me.TxtDocaddr1.Name = "TxtDocaddr1"
        Me.TxtDocaddr1.Size = New System.Drawing.Size(327, 20)
        Me.TxtDocaddr1.TabIndex = 16
        '
        'LbDoctitle
        '
        Me.LbDoctitle.AutoSize = True
        Me.LbDoctitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDoctitle.Location = New System.Drawing.Point(351, 95)
        Me.LbDoctitle.Name = "LbDoctitle"
        Me.LbDoctitle.Size = New System.Drawing.Size(65, 13)
        Me.LbDoctitle.TabIndex = 188
        Me.LbDoctitle.Text = "คำนำหน้าชื่อ"
        '
        'TxtDoctitle
        '
        Me.TxtDoctitle.Location = New System.Drawing.Point(448, 92)
        Me.TxtDoctitle.MaxLength = 50
        Me.TxtDoctitle.Name = "TxtDoctitle"
        Me.TxtDoctitle.Size = New System.Drawing.Size(206, 20)
        Me.TxtDoctitle.TabIndex = 12
        '
        'BtnRefOcccode
        '
        Me.BtnRefOcccode.Image = CType(resources.GetObject("BtnRefOcccode.Image"), System.Drawing.Image)
        Me.BtnRefOcccode.Location = New System.Drawing.Point(961, 194)
        Me.BtnRefOcccode.Name = "BtnRefOcccode"
        Me.BtnRefOcccode.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefOcccode.TabIndex = 182
        Me.BtnRefOcccode.TabStop = False
        Me.BtnRefOcccode.UseVisualStyleBackColor = True
        '
        'ComboOcccode
        '
        Me.ComboOcccode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboOcccode.FormattingEnabled = True
        Me.ComboOcccode.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboOcccode.Location = New System.Drawing.Point(775, 196)
        Me.ComboOcccode.Name = "ComboOcccode"
        Me.ComboOcccode.Size = New System.Drawing.Size(180, 21)
        Me.ComboOcccode.TabIndex = 24
        '
        'LbOcccode
        '
        Me.LbOcccode.AutoSize = True
        Me.LbOcccode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbOcccode.Location = New System.Drawing.Point(658, 199)
        Me.LbOcccode.Name = "LbOcccode"
        Me.LbOcccode.Size = New System.Drawing.Size(33, 13)
        Me.LbOcccode.TabIndex = 181
        Me.LbOcccode.Text = "อาชีพ"
        '
        'ComboCardstatus
        '
        Me.ComboCardstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCardstatus.FormattingEnabled = True
        Me.ComboCardstatus.Items.AddRange(New Object() {"N = ปกติ", "R = คืนห้องพัก", "O = ออกก่อนสัญญา", "C = ยกเลิกสัญญา"})
        Me.ComboCardstatus.Location = New System.Drawing.Point(112, 485)
        Me.ComboCardstatus.Name = "ComboCardstatus"
        Me.ComboCardstatus.Size = New System.Drawing.Size(200, 21)
        Me.ComboCardstatus.TabIndex = 52
        Me.ComboCardstatus.Visible = False
        '
        'LbCardstatus
        '
        Me.LbCardstatus.AutoSize = True
        Me.LbCardstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCardstatus.Location = New System.Drawing.Point(8, 488)
        Me.LbCardstatus.Name = "LbCardstatus"
        Me.LbCardstatus.Size = New System.Drawing.Size(63, 13)
        Me.LbCardstatus.TabIndex = 178
        Me.LbCardstatus.Text = "สถานะการ์ด"
        Me.LbCardstatus.Visible = False
        '
        'BtnRundoc
        '
        Me.BtnRundoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRundoc.ForeColor = System.Drawing.Color.Blue
        Me.BtnRundoc.Location = New System.Drawing.Point(285, 38)
        Me.BtnRundoc.Name = "BtnRundoc"
        Me.BtnRundoc.Size = New System.Drawing.Size(27, 23)
        Me.BtnRundoc.TabIndex = 176
        Me.BtnRundoc.TabStop = False
        Me.BtnRundoc.Text = "R"
        Me.BtnRundoc.UseVisualStyleBackColor = True
        '
        'BtnRefNationcode
        '
        Me.BtnRefNationcode.Image = CType(resources.GetObject("BtnRefNationcode.Image"), System.Drawing.Image)
        Me.BtnRefNationcode.Location = New System.Drawing.Point(627, 194)
        Me.BtnRefNationcode.Name = "BtnRefNationcode"
        Me.BtnRefNationcode.Size = New System.Drawing.Size(27, 23)
        Me.BtnRefNationcode.TabIndex = 174
        Me.BtnRefNationcode.TabStop = False
        Me.BtnRefNationcode.UseVisualStyleBackColor = True
        '
        'ComboNationcode
        '
        Me.ComboNationcode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboNationcode.FormattingEnabled = True
        Me.ComboNationcode.Location = New System.Drawing.Point(448, 196)
        Me.ComboNationcode.Name = "ComboNationcode"
        Me.ComboNationcode.Size = New System.Drawing.Size(173, 21)
        Me.ComboNationcode.TabIndex = 23
        '
        'LbNationcode
        '
        Me.LbNationcode.AutoSize = True
        Me.LbNationcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbNationcode.Location = New System.Drawing.Point(351, 199)
        Me.LbNationcode.Name = "LbNationcode"
        Me.LbNationcode.Size = New System.Drawing.Size(41, 13)
        Me.LbNationcode.TabIndex = 165
        Me.LbNationcode.Text = "สัญชาติ"
        '
        'LbComments
        '
        Me.LbComments.AutoSize = True
        Me.LbComments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbComments.Location = New System.Drawing.Point(8, 462)
        Me.LbComments.Name = "LbComments"
        Me.LbComments.Size = New System.Drawing.Size(52, 13)
        Me.LbComments.TabIndex = 162
        Me.LbComments.Text = "หมายเหตุ"
        '
        'ComboRenttype
        '
        Me.ComboRenttype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRenttype.FormattingEnabled = True
        Me.ComboRenttype.Items.AddRange(New Object() {"1 = รายเดือน", "2 = รายปี"})
        Me.ComboRenttype.Location = New System.Drawing.Point(775, 66)
        Me.ComboRenttype.Name = "ComboRenttype"
        Me.ComboRenttype.Size = New System.Drawing.Size(213, 21)
        Me.ComboRenttype.TabIndex = 10
        '
        'LbRenttype
        '
        Me.LbRenttype.AutoSize = True
        Me.LbRenttype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRenttype.Location = New System.Drawing.Point(658, 69)
        Me.LbRenttype.Name = "LbRenttype"
        Me.LbRenttype.Size = New System.Drawing.Size(79, 13)
        Me.LbRenttype.TabIndex = 141
        Me.LbRenttype.Text = "ประเภทการเช่า"
        '
        'TxtComments
        '
        Me.TxtComments.Location = New System.Drawing.Point(112, 459)
        Me.TxtComments.MaxLength = 250
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(540, 20)
        Me.TxtComments.TabIndex = 51
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.BtnRemoveItem)
        Me.TabPage2.Controls.Add(Me.BtnAddItem)
        Me.TabPage2.Controls.Add(Me.GridControl)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(996, 518)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.Text = "รายละเอียดค่าเช่าอื่นๆ"
        '
        'BtnRemoveItem
        '
        Me.BtnRemoveItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRemoveItem.ForeColor = System.Drawing.Color.Red
        Me.BtnRemoveItem.Location = New System.Drawing.Point(41, 487)
        Me.BtnRemoveItem.Name = "BtnRemoveItem"
        Me.BtnRemoveItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnRemoveItem.TabIndex = 203
        Me.BtnRemoveItem.TabStop = False
        Me.BtnRemoveItem.Text = "-"
        Me.BtnRemoveItem.UseVisualStyleBackColor = True
        '
        'BtnAddItem
        '
        Me.BtnAddItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAddItem.ForeColor = System.Drawing.SystemColors.Highlight
        Me.BtnAddItem.Location = New System.Drawing.Point(8, 487)
        Me.BtnAddItem.Name = "BtnAddItem"
        Me.BtnAddItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnAddItem.TabIndex = 202
        Me.BtnAddItem.TabStop = False
        Me.BtnAddItem.Text = "+"
        Me.BtnAddItem.UseVisualStyleBackColor = True
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(8, 6)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpPrice, Me.RpQuan, Me.RpTaxcalc, Me.RpSumprice, Me.RpAcccode})
        Me.GridControl.Size = New System.Drawing.Size(980, 476)
        Me.GridControl.TabIndex = 201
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Acccode, Me.Accdes, Me.Usecount, Me.Price, Me.Quan, Me.Sumprice, Me.Taxcalc, Me.Acctype, Me.Paytype})
        Me.GridView.GridControl = Me.GridControl
        Me.GridView.Name = "GridView"
        Me.GridView.OptionsBehavior.AutoPopulateColumns = False
        Me.GridView.OptionsCustomization.AllowColumnMoving = False
        Me.GridView.OptionsCustomization.AllowGroup = False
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
        Me.Acccode.Width = 173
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
        Me.Accdes.Width = 366
        '
        'Usecount
        '
        Me.Usecount.Caption = "หน่วยนับ"
        Me.Usecount.FieldName = "Usecount"
        Me.Usecount.Name = "Usecount"
        Me.Usecount.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Usecount.OptionsFilter.AllowAutoFilter = False
        Me.Usecount.OptionsFilter.AllowFilter = False
        Me.Usecount.Visible = True
        Me.Usecount.VisibleIndex = 2
        Me.Usecount.Width = 82
        '
        'Price
        '
        Me.Price.Caption = "ราคา/@"
        Me.Price.ColumnEdit = Me.RpPrice
        Me.Price.DisplayFormat.FormatString = "n2"
        Me.Price.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Price.FieldName = "Price"
        Me.Price.Name = "Price"
        Me.Price.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Price.OptionsFilter.AllowAutoFilter = False
        Me.Price.OptionsFilter.AllowFilter = False
        Me.Price.Visible = True
        Me.Price.VisibleIndex = 4
        Me.Price.Width = 113
        '
        'RpPrice
        '
        Me.RpPrice.AutoHeight = False
        Me.RpPrice.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.RpPrice.DisplayFormat.FormatString = "n2"
        Me.RpPrice.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpPrice.EditFormat.FormatString = "n2"
        Me.RpPrice.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpPrice.Mask.EditMask = "n2"
        Me.RpPrice.Name = "RpPrice"
        '
        'Quan
        '
        Me.Quan.Caption = "จน."
        Me.Quan.ColumnEdit = Me.RpQuan
        Me.Quan.DisplayFormat.FormatString = "n2"
        Me.Quan.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Quan.FieldName = "Quan"
        Me.Quan.Name = "Quan"
        Me.Quan.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Quan.OptionsFilter.AllowAutoFilter = False
        Me.Quan.OptionsFilter.AllowFilter = False
        Me.Quan.Visible = True
        Me.Quan.VisibleIndex = 3
        Me.Quan.Width = 55
        '
        'RpQuan
        '
        Me.RpQuan.AutoHeight = False
        Me.RpQuan.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.RpQuan.DisplayFormat.FormatString = "n2"
        Me.RpQuan.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpQuan.EditFormat.FormatString = "n2"
        Me.RpQuan.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpQuan.Mask.EditMask = "n2"
        Me.RpQuan.Name = "RpQuan"
        '
        'Sumprice
        '
        Me.Sumprice.Caption = "รวมเงิน"
        Me.Sumprice.ColumnEdit = Me.RpSumprice
        Me.Sumprice.DisplayFormat.FormatString = "n2"
        Me.Sumprice.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Sumprice.FieldName = "Sumprice"
        Me.Sumprice.Name = "Sumprice"
        Me.Sumprice.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Sumprice.OptionsFilter.AllowAutoFilter = False
        Me.Sumprice.OptionsFilter.AllowFilter = False
        Me.Sumprice.Visible = True
        Me.Sumprice.VisibleIndex = 5
        Me.Sumprice.Width = 116
        '
        'RpSumprice
        '
        Me.RpSumprice.AutoHeight = False
        Me.RpSumprice.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.RpSumprice.DisplayFormat.FormatString = "n2"
        Me.RpSumprice.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpSumprice.EditFormat.FormatString = "n2"
        Me.RpSumprice.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpSumprice.Mask.EditMask = "n2"
        Me.RpSumprice.Name = "RpSumprice"
        '
        'Taxcalc
        '
        Me.Taxcalc.Caption = "คำนวณภาษี"
        Me.Taxcalc.ColumnEdit = Me.RpTaxcalc
        Me.Taxcalc.FieldName = "Taxcalc"
        Me.Taxcalc.Name = "Taxcalc"
        Me.Taxcalc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Taxcalc.OptionsFilter.AllowAutoFilter = False
        Me.Taxcalc.OptionsFilter.AllowFilter = False
        Me.Taxcalc.Visible = True
        Me.Taxcalc.VisibleIndex = 6
        Me.Taxcalc.Width = 73
        '
        'RpTaxcalc
        '
        Me.RpTaxcalc.AutoHeight = False
        Me.RpTaxcalc.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.RpTaxcalc.Items.AddRange(New Object() {"Y = คิดภาษี", "N = ไม่คิดภาษี"})
        Me.RpTaxcalc.Name = "RpTaxcalc"
        '
        'Acctype
        '
        Me.Acctype.Caption = "Acctype"
        Me.Acctype.FieldName = "Acctype"
        Me.Acctype.Name = "Acctype"
        '
        'Paytype
        '
        Me.Paytype.Caption = "Paytype"
        Me.Paytype.FieldName = "Paytype"
        Me.Paytype.Name = "Paytype"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage5.Controls.Add(Me.BtnOpenAr)
        Me.TabPage5.Controls.Add(Me.BtnDeleterowGuest)
        Me.TabPage5.Controls.Add(Me.BtnaddrowGuest)
        Me.TabPage5.Controls.Add(Me.LbGuest)
        Me.TabPage5.Controls.Add(Me.LbComplain)
        Me.TabPage5.Controls.Add(Me.GridControlComplaint)
        Me.TabPage5.Controls.Add(Me.GridControlGuest)
        Me.TabPage5.Location = New System.Drawing.Point(4, 23)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(996, 518)
        Me.TabPage5.TabIndex = 6
        Me.TabPage5.Text = "ผู้เช่าห้องพัก/เรื่องร้องเรียน  "
        '
        'BtnOpenAr
        '
        Me.BtnOpenAr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnOpenAr.ForeColor = System.Drawing.SystemColors.Highlight
        Me.BtnOpenAr.Image = CType(resources.GetObject("BtnOpenAr.Image"), System.Drawing.Image)
        Me.BtnOpenAr.Location = New System.Drawing.Point(8, 6)
        Me.BtnOpenAr.Name = "BtnOpenAr"
        Me.BtnOpenAr.Size = New System.Drawing.Size(60, 34)
        Me.BtnOpenAr.TabIndex = 246
        Me.BtnOpenAr.TabStop = False
        Me.BtnOpenAr.UseVisualStyleBackColor = True
        '
        'BtnDeleterowGuest
        '
        Me.BtnDeleterowGuest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnDeleterowGuest.ForeColor = System.Drawing.Color.Red
        Me.BtnDeleterowGuest.Location = New System.Drawing.Point(41, 262)
        Me.BtnDeleterowGuest.Name = "BtnDeleterowGuest"
        Me.BtnDeleterowGuest.Size = New System.Drawing.Size(27, 23)
        Me.BtnDeleterowGuest.TabIndex = 245
        Me.BtnDeleterowGuest.TabStop = False
        Me.BtnDeleterowGuest.Text = "-"
        Me.BtnDeleterowGuest.UseVisualStyleBackColor = True
        '
        'BtnaddrowGuest
        '
        Me.BtnaddrowGuest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnaddrowGuest.ForeColor = System.Drawing.SystemColors.Highlight
        Me.BtnaddrowGuest.Location = New System.Drawing.Point(8, 262)
        Me.BtnaddrowGuest.Name = "BtnaddrowGuest"
        Me.BtnaddrowGuest.Size = New System.Drawing.Size(27, 23)
        Me.BtnaddrowGuest.TabIndex = 244
        Me.BtnaddrowGuest.TabStop = False
        Me.BtnaddrowGuest.Text = "+"
        Me.BtnaddrowGuest.UseVisualStyleBackColor = True
        '
        'LbGuest
        '
        Me.LbGuest.AutoSize = True
        Me.LbGuest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbGuest.ForeColor = System.Drawing.Color.Red
        Me.LbGuest.Location = New System.Drawing.Point(889, 24)
        Me.LbGuest.Name = "LbGuest"
        Me.LbGuest.Size = New System.Drawing.Size(99, 13)
        Me.LbGuest.TabIndex = 243
        Me.LbGuest.Text = "รายละเอียดผู้เข้าพัก"
        '
        'LbComplain
        '
        Me.LbComplain.AutoSize = True
        Me.LbComplain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbComplain.ForeColor = System.Drawing.Color.Red
        Me.LbComplain.Location = New System.Drawing.Point(862, 269)
        Me.LbComplain.Name = "LbComplain"
        Me.LbComplain.Size = New System.Drawing.Size(126, 13)
        Me.LbComplain.TabIndex = 242
        Me.LbComplain.Text = "รายละเอียดเรื่องร้องเรียน"
        '
        'GridControlComplaint
        '
        Me.GridControlComplaint.Location = New System.Drawing.Point(8, 291)
        Me.GridControlComplaint.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlComplaint.MainView = Me.GridViewComplaint
        Me.GridControlComplaint.Name = "GridControlComplaint"
        Me.GridControlComplaint.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.ReDaymanage})
        Me.GridControlComplaint.Size = New System.Drawing.Size(980, 219)
        Me.GridControlComplaint.TabIndex = 241
        Me.GridControlComplaint.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewComplaint})
        '
        'GridViewComplaint
        '
        Me.GridViewComplaint.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewComplaint.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewComplaint.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewComplaint.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewComplaint.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewComplaint.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewComplaint.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewComplaint.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewComplaint.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewComplaint.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewComplaint.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewComplaint.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewComplaint.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewComplaint.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewComplaint.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewComplaint.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewComplaint.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewComplaint.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewComplaint.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewComplaint.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewComplaint.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewComplaint.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewComplaint.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewComplaint.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewComplaint.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewComplaint.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewComplaint.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewComplaint.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewComplaint.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewComplaint.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewComplaint.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewComplaint.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewComplaint.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewComplaint.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewComplaint.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewComplaint.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewComplaint.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewComplaint.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewComplaint.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewComplaint.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewComplaint.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewComplaint.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewComplaint.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewComplaint.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewComplaint.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewComplaint.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewComplaint.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewComplaint.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewComplaint.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewComplaint.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewComplaint.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewComplaint.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewComplaint.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewComplaint.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewComplaint.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewComplaint.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewComplaint.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewComplaint.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewComplaint.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewComplaint.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewComplaint.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewComplaint.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewComplaint.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewComplaint.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewComplaint.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewComplaint.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewComplaint.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewComplaint.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewComplaint.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewComplaint.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewComplaint.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewComplaint.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewComplaint.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewComplaint.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewComplaint.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewComplaint.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewComplaint.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewComplaint.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewComplaint.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewComplaint.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewComplaint.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewComplaint.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewComplaint.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewComplaint.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewComplaint.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewComplaint.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewComplaint.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewComplaint.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewComplaint.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewComplaint.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewComplaint.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewComplaint.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewComplaint.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewComplaint.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewComplaint.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewComplaint.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewComplaint.Appearance.Preview.Options.UseBackColor = True
    End Sub

End Class
