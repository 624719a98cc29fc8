Partial Class Frm_arcard
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_arcard))
        Me.TabPage1.Controls.Add(Me.TxtDoctitle)
        Me.TabPage1.Controls.Add(Me.BtnRefOcccode)
        Me.TabPage1.Controls.Add(Me.ComboOcccode)
        Me.TabPage1.Controls.Add(Me.LbOcccode)
        Me.TabPage1.Controls.Add(Me.ComboCardstatus)
        Me.TabPage1.Controls.Add(Me.LbCardstatus)
        Me.TabPage1.Controls.Add(Me.BtnRundoc)
        Me.TabPage1.Controls.Add(Me.BtnRefNationcode)
        Me.TabPage1.Controls.Add(Me.ComboNationcode)
        Me.TabPage1.Controls.Add(Me.LbNationcode)
        Me.TabPage1.Controls.Add(Me.LbComments)
        Me.TabPage1.Controls.Add(Me.ComboRenttype)
        Me.TabPage1.Controls.Add(Me.LbRenttype)
        Me.TabPage1.Controls.Add(Me.TxtComments)
        Me.TabPage1.Controls.Add(Me.TxtArcarddoc)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.TxtDocname)
        Me.TabPage1.Controls.Add(Me.LbDocname)
        Me.TabPage1.Controls.Add(Me.LbArcarddoc)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 518)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลการ์ดสัญญาเช่า"
        '
        'LbChkstatus
        '
        Me.LbChkstatus.AutoSize = True
        Me.LbChkstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbChkstatus.Location = New System.Drawing.Point(658, 462)
        Me.LbChkstatus.Name = "LbChkstatus"
        Me.LbChkstatus.Size = New System.Drawing.Size(38, 13)
        Me.LbChkstatus.TabIndex = 332
        Me.LbChkstatus.Text = "สถานะ"
        '
        'LbStatus
        '
        Me.LbStatus.AutoSize = True
        Me.LbStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbStatus.ForeColor = System.Drawing.Color.Red
        Me.LbStatus.Location = New System.Drawing.Point(772, 462)
        Me.LbStatus.Name = "LbStatus"
        Me.LbStatus.Size = New System.Drawing.Size(39, 13)
        Me.LbStatus.TabIndex = 331
        Me.LbStatus.Text = "XXXX"
        '
        'ComboElectrictaxcalc
        '
        Me.ComboElectrictaxcalc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboElectrictaxcalc.FormattingEnabled = True
        Me.ComboElectrictaxcalc.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboElectrictaxcalc.Location = New System.Drawing.Point(775, 405)
        Me.ComboElectrictaxcalc.Name = "ComboElectrictaxcalc"
        Me.ComboElectrictaxcalc.Size = New System.Drawing.Size(213, 21)
        Me.ComboElectrictaxcalc.TabIndex = 48
        '
        'LbElectrictaxcalc
        '
        Me.LbElectrictaxcalc.AutoSize = True
        Me.LbElectrictaxcalc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbElectrictaxcalc.Location = New System.Drawing.Point(658, 408)
        Me.LbElectrictaxcalc.Name = "LbElectrictaxcalc"
        Me.LbElectrictaxcalc.Size = New System.Drawing.Size(88, 13)
        Me.LbElectrictaxcalc.TabIndex = 330
        Me.LbElectrictaxcalc.Text = "คำนวณภาษีค่าไฟ"
        '
        'ComboWatertaxcalc
        '
        Me.ComboWatertaxcalc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWatertaxcalc.FormattingEnabled = True
        Me.ComboWatertaxcalc.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboWatertaxcalc.Location = New System.Drawing.Point(775, 352)
        Me.ComboWatertaxcalc.Name = "ComboWatertaxcalc"
        Me.ComboWatertaxcalc.Size = New System.Drawing.Size(213, 21)
        Me.ComboWatertaxcalc.TabIndex = 42
        '
        'LbWatertaxcalc
        '
        Me.LbWatertaxcalc.AutoSize = True
        Me.LbWatertaxcalc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbWatertaxcalc.Location = New System.Drawing.Point(658, 356)
        Me.LbWatertaxcalc.Name = "LbWatertaxcalc"
        Me.LbWatertaxcalc.Size = New System.Drawing.Size(87, 13)
        Me.LbWatertaxcalc.TabIndex = 328
        Me.LbWatertaxcalc.Text = "คำนวณภาษีค่าน้ำ"
        '
        'ComboRenttaxcalc
        '
        Me.ComboRenttaxcalc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRenttaxcalc.FormattingEnabled = True
        Me.ComboRenttaxcalc.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboRenttaxcalc.Location = New System.Drawing.Point(448, 300)
        Me.ComboRenttaxcalc.Name = "ComboRenttaxcalc"
        Me.ComboRenttaxcalc.Size = New System.Drawing.Size(206, 21)
        Me.ComboRenttaxcalc.TabIndex = 36
        '
        'LbRenttaxcalc
        '
        Me.LbRenttaxcalc.AutoSize = True
        Me.LbRenttaxcalc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRenttaxcalc.Location = New System.Drawing.Point(351, 303)
        Me.LbRenttaxcalc.Name = "LbRenttaxcalc"
        Me.LbRenttaxcalc.Size = New System.Drawing.Size(62, 13)
        Me.LbRenttaxcalc.TabIndex = 326
        Me.LbRenttaxcalc.Text = "คำนวณภาษี"
        '
        'BtnGroupdoc
        '
        Me.BtnGroupdoc.Image = CType(resources.GetObject("BtnGroupdoc.Image"), System.Drawing.Image)
        Me.BtnGroupdoc.Location = New System.Drawing.Point(961, 90)
        Me.BtnGroupdoc.Name = "BtnGroupdoc"
        Me.BtnGroupdoc.Size = New System.Drawing.Size(27, 23)
        Me.BtnGroupdoc.TabIndex = 324
        Me.BtnGroupdoc.TabStop = False
        Me.BtnGroupdoc.UseVisualStyleBackColor = True
        '
        'TxtElectricbegin
        '
        Me.TxtElectricbegin.Location = New System.Drawing.Point(448, 406)
        Me.TxtElectricbegin.Name = "TxtElectricbegin"
        Me.TxtElectricbegin.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtElectricbegin.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtElectricbegin.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtElectricbegin.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtElectricbegin.Properties.EditFormat.FormatString = "n2"
        Me.TxtElectricbegin.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtElectricbegin.Size = New System.Drawing.Size(204, 20)
        Me.TxtElectricbegin.TabIndex = 47
        '
        'LbElectricbegin
        '
        Me.LbElectricbegin.AutoSize = True
        Me.LbElectricbegin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbElectricbegin.Location = New System.Drawing.Point(351, 408)
        Me.LbElectricbegin.Name = "LbElectricbegin"
        Me.LbElectricbegin.Size = New System.Drawing.Size(88, 13)
        Me.LbElectricbegin.TabIndex = 319
        Me.LbElectricbegin.Text = "เลขมิเตอร์เริ่มต้น"
        '
        'TxtElectricrate
        '
        Me.TxtElectricrate.Location = New System.Drawing.Point(112, 406)
        Me.TxtElectricrate.Name = "TxtElectricrate"
        Me.TxtElectricrate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtElectricrate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtElectricrate.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtElectricrate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtElectricrate.Properties.EditFormat.FormatString = "n2"
        Me.TxtElectricrate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtElectricrate.Size = New System.Drawing.Size(200, 20)
        Me.TxtElectricrate.TabIndex = 46
        '
        'LbElectricrate
        '
        Me.LbElectricrate.AutoSize = True
        Me.LbElectricrate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbElectricrate.Location = New System.Drawing.Point(8, 409)
        Me.LbElectricrate.Name = "LbElectricrate"
        Me.LbElectricrate.Size = New System.Drawing.Size(74, 13)
        Me.LbElectricrate.TabIndex = 317
        Me.LbElectricrate.Text = "ค่าไฟต่อหน่วย"
        '
        'TxtElectricfixrate
        '
        Me.TxtElectricfixrate.Location = New System.Drawing.Point(775, 379)
        Me.TxtElectricfixrate.Name = "TxtElectricfixrate"
        Me.TxtElectricfixrate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtElectricfixrate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtElectricfixrate.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtElectricfixrate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtElectricfixrate.Properties.EditFormat.FormatString = "n2"
        Me.TxtElectricfixrate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtElectricfixrate.Size = New System.Drawing.Size(213, 20)
        Me.TxtElectricfixrate.TabIndex = 45
        '
        'LbElectricfixrate
        '
        Me.LbElectricfixrate.AutoSize = True
        Me.LbElectricfixrate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbElectricfixrate.Location = New System.Drawing.Point(658, 383)
        Me.LbElectricfixrate.Name = "LbElectricfixrate"
        Me.LbElectricfixrate.Size = New System.Drawing.Size(75, 13)
        Me.LbElectricfixrate.TabIndex = 315
        Me.LbElectricfixrate.Text = "ค่าไฟเหมาจ่าย"
        '
        'LbElectriccondition
        '
        Me.LbElectriccondition.AutoSize = True
        Me.LbElectriccondition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbElectriccondition.Location = New System.Drawing.Point(351, 382)
        Me.LbElectriccondition.Name = "LbElectriccondition"
        Me.LbElectriccondition.Size = New System.Drawing.Size(62, 13)
        Me.LbElectriccondition.TabIndex = 313
        Me.LbElectriccondition.Text = "รหัสเงื่อนไข"
        '
        'BtnElectriccondition
        '
        Me.BtnElectriccondition.Image = CType(resources.GetObject("BtnElectriccondition.Image"), System.Drawing.Image)
        Me.BtnElectriccondition.Location = New System.Drawing.Point(627, 378)
        Me.BtnElectriccondition.Name = "BtnElectriccondition"
        Me.BtnElectriccondition.Size = New System.Drawing.Size(27, 23)
        Me.BtnElectriccondition.TabIndex = 312
        Me.BtnElectriccondition.TabStop = False
        Me.BtnElectriccondition.UseVisualStyleBackColor = True
        '
        'TxtElectriccondition
        '
        Me.TxtElectriccondition.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtElectriccondition.Location = New System.Drawing.Point(448, 380)
        Me.TxtElectriccondition.MaxLength = 30
        Me.TxtElectriccondition.Name = "TxtElectriccondition"
        Me.TxtElectriccondition.Size = New System.Drawing.Size(173, 20)
        Me.TxtElectriccondition.TabIndex = 44
        '
        'ComboElectrictype
        '
        Me.ComboElectrictype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboElectrictype.FormattingEnabled = True
        Me.ComboElectrictype.Items.AddRange(New Object() {"1 = ตามมิเตอร์", "2 = เหมาจ่าย", "3 = ตามเงื่อนไข", "4 = ไม่คิด"})
        Me.ComboElectrictype.Location = New System.Drawing.Point(112, 379)
        Me.ComboElectrictype.Name = "ComboElectrictype"
        Me.ComboElectrictype.Size = New System.Drawing.Size(200, 21)
        Me.ComboElectrictype.TabIndex = 43
        '
        'LbElectrictype
        '
        Me.LbElectrictype.AutoSize = True
        Me.LbElectrictype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbElectrictype.Location = New System.Drawing.Point(8, 382)
        Me.LbElectrictype.Name = "LbElectrictype"
        Me.LbElectrictype.Size = New System.Drawing.Size(65, 13)
        Me.LbElectrictype.TabIndex = 310
        Me.LbElectrictype.Text = "การคิดค่าไฟ"
        '
        'TxtWaterbegin
        '
        Me.TxtWaterbegin.Location = New System.Drawing.Point(448, 353)
        Me.TxtWaterbegin.Name = "TxtWaterbegin"
        Me.TxtWaterbegin.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtWaterbegin.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtWaterbegin.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtWaterbegin.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtWaterbegin.Properties.EditFormat.FormatString = "n2"
        Me.TxtWaterbegin.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtWaterbegin.Size = New System.Drawing.Size(206, 20)
        Me.TxtWaterbegin.TabIndex = 41
        '
        'LbWaterbegin
        '
        Me.LbWaterbegin.AutoSize = True
        Me.LbWaterbegin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbWaterbegin.Location = New System.Drawing.Point(351, 356)
        Me.LbWaterbegin.Name = "LbWaterbegin"
        Me.LbWaterbegin.Size = New System.Drawing.Size(88, 13)
        Me.LbWaterbegin.TabIndex = 308
        Me.LbWaterbegin.Text = "เลขมิเตอร์เริ่มต้น"
        '
        'TxtWaterrate
        '
        Me.TxtWaterrate.Location = New System.Drawing.Point(112, 353)
        Me.TxtWaterrate.Name = "TxtWaterrate"
        Me.TxtWaterrate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtWaterrate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtWaterrate.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtWaterrate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtWaterrate.Properties.EditFormat.FormatString = "n2"
        Me.TxtWaterrate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtWaterrate.Size = New System.Drawing.Size(200, 20)
        Me.TxtWaterrate.TabIndex = 40
        '
        'LbWaterrate
        '
        Me.LbWaterrate.AutoSize = True
        Me.LbWaterrate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbWaterrate.Location = New System.Drawing.Point(8, 356)
        Me.LbWaterrate.Name = "LbWaterrate"
        Me.LbWaterrate.Size = New System.Drawing.Size(73, 13)
        Me.LbWaterrate.TabIndex = 306
        Me.LbWaterrate.Text = "ค่าน้ำต่อหน่วย"
        '
        'TxtWaterfixrate
        '
        Me.TxtWaterfixrate.Location = New System.Drawing.Point(775, 326)
        Me.TxtWaterfixrate.Name = "TxtWaterfixrate"
        Me.TxtWaterfixrate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtWaterfixrate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtWaterfixrate.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtWaterfixrate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtWaterfixrate.Properties.EditFormat.FormatString = "n2"
        Me.TxtWaterfixrate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtWaterfixrate.Size = New System.Drawing.Size(213, 20)
        Me.TxtWaterfixrate.TabIndex = 39
        '
        'LbWaterfixrate
        '
        Me.LbWaterfixrate.AutoSize = True
        Me.LbWaterfixrate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbWaterfixrate.Location = New System.Drawing.Point(658, 329)
        Me.LbWaterfixrate.Name = "LbWaterfixrate"
        Me.LbWaterfixrate.Size = New System.Drawing.Size(74, 13)
        Me.LbWaterfixrate.TabIndex = 304
        Me.LbWaterfixrate.Text = "ค่าน้ำเหมาจ่าย"
        '
        'LbWatercondition
        '
        Me.LbWatercondition.AutoSize = True
        Me.LbWatercondition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbWatercondition.Location = New System.Drawing.Point(351, 329)
        Me.LbWatercondition.Name = "LbWatercondition"
        Me.LbWatercondition.Size = New System.Drawing.Size(62, 13)
        Me.LbWatercondition.TabIndex = 302
        Me.LbWatercondition.Text = "รหัสเงื่อนไข"
        '
        'BtnWatercondition
        '
        Me.BtnWatercondition.Image = CType(resources.GetObject("BtnWatercondition.Image"), System.Drawing.Image)
        Me.BtnWatercondition.Location = New System.Drawing.Point(627, 324)
        Me.BtnWatercondition.Name = "BtnWatercondition"
        Me.BtnWatercondition.Size = New System.Drawing.Size(27, 23)
        Me.BtnWatercondition.TabIndex = 301
        Me.BtnWatercondition.TabStop = False
        Me.BtnWatercondition.UseVisualStyleBackColor = True
        '
        'TxtWatercondition
        '
        Me.TxtWatercondition.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtWatercondition.Location = New System.Drawing.Point(448, 327)
        Me.TxtWatercondition.MaxLength = 30
        Me.TxtWatercondition.Name = "TxtWatercondition"
        Me.TxtWatercondition.Size = New System.Drawing.Size(173, 20)
        Me.TxtWatercondition.TabIndex = 38
        '
        'ComboWatertype
        '
        Me.ComboWatertype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWatertype.FormattingEnabled = True
        Me.ComboWatertype.Items.AddRange(New Object() {"1 = ตามมิเตอร์", "2 = เหมาจ่าย", "3 = ตามเงื่อนไข", "4 = ไม่คิด"})
        Me.ComboWatertype.Location = New System.Drawing.Point(112, 326)
        Me.ComboWatertype.Name = "ComboWatertype"
        Me.ComboWatertype.Size = New System.Drawing.Size(200, 21)
        Me.ComboWatertype.TabIndex = 37
        '
        'LbWatertype
        '
        Me.LbWatertype.AutoSize = True
        Me.LbWatertype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbWatertype.Location = New System.Drawing.Point(8, 329)
        Me.LbWatertype.Name = "LbWatertype"
        Me.LbWatertype.Size = New System.Drawing.Size(64, 13)
        Me.LbWatertype.TabIndex = 299
        Me.LbWatertype.Text = "การคิดค่าน้ำ"
        '
        'TxtRentmoney
        '
        Me.TxtRentmoney.Location = New System.Drawing.Point(112, 300)
        Me.TxtRentmoney.Name = "TxtRentmoney"
        Me.TxtRentmoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtRentmoney.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtRentmoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtRentmoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRentmoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtRentmoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRentmoney.Size = New System.Drawing.Size(200, 20)
        Me.TxtRentmoney.TabIndex = 35
        '
        'LbRentmoney
        '
        Me.LbRentmoney.AutoSize = True
        Me.LbRentmoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRentmoney.Location = New System.Drawing.Point(8, 303)
        Me.LbRentmoney.Name = "LbRentmoney"
        Me.LbRentmoney.Size = New System.Drawing.Size(96, 13)
        Me.LbRentmoney.TabIndex = 297
        Me.LbRentmoney.Text = "ค่าเช่า/ค่าส่วนกลาง"
        '
        'LbYear
        '
        Me.LbYear.AutoSize = True
        Me.LbYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbYear.Location = New System.Drawing.Point(873, 277)
        Me.LbYear.Name = "LbYear"
        Me.LbYear.Size = New System.Drawing.Size(14, 13)
        Me.LbYear.TabIndex = 295
        Me.LbYear.Text = "ปี"
        '
        'ComboMonth
        '
        Me.ComboMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMonth.FormattingEnabled = True
        Me.ComboMonth.Items.AddRange(New Object() {"01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12"})
        Me.ComboMonth.Location = New System.Drawing.Point(775, 274)
        Me.ComboMonth.Name = "ComboMonth"
        Me.ComboMonth.Size = New System.Drawing.Size(92, 21)
        Me.ComboMonth.TabIndex = 33
        '
        'LbDoccode
        '
        Me.LbDoccode.AutoSize = True
        Me.LbDoccode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDoccode.Location = New System.Drawing.Point(8, 95)
        Me.LbDoccode.Name = "LbDoccode"
        Me.LbDoccode.Size = New System.Drawing.Size(51, 13)
        Me.LbDoccode.TabIndex = 292
        Me.LbDoccode.Text = "รหัสลูกค้า"
        '
        'BtnDoccode
        '
        Me.BtnDoccode.Image = CType(resources.GetObject("BtnDoccode.Image"), System.Drawing.Image)
        Me.BtnDoccode.Location = New System.Drawing.Point(318, 90)
        Me.BtnDoccode.Name = "BtnDoccode"
        Me.BtnDoccode.Size = New System.Drawing.Size(27, 23)
        Me.BtnDoccode.TabIndex = 291
        Me.BtnDoccode.TabStop = False
        Me.BtnDoccode.UseVisualStyleBackColor = True
        '
        'TxtDoccode
        '
        Me.TxtDoccode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDoccode.Location = New System.Drawing.Point(112, 92)
        Me.TxtDoccode.MaxLength = 30
        Me.TxtDoccode.Name = "TxtDoccode"
        Me.TxtDoccode.Size = New System.Drawing.Size(200, 20)
        Me.TxtDoccode.TabIndex = 11
        '
        'LbBuildcode
        '
        Me.LbBuildcode.AutoSize = True
        Me.LbBuildcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBuildcode.Location = New System.Drawing.Point(351, 43)
        Me.LbBuildcode.Name = "LbBuildcode"
        Me.LbBuildcode.Size = New System.Drawing.Size(55, 13)
        Me.LbBuildcode.TabIndex = 289
        Me.LbBuildcode.Text = "รหัสอาคาร"
        '
        'TxtBuildcode
        '
        Me.TxtBuildcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBuildcode.Location = New System.Drawing.Point(448, 40)
        Me.TxtBuildcode.MaxLength = 30
        Me.TxtBuildcode.Name = "TxtBuildcode"
        Me.TxtBuildcode.Size = New System.Drawing.Size(206, 20)
        Me.TxtBuildcode.TabIndex = 5
        '
        'LbFloorcode
        '
        Me.LbFloorcode.AutoSize = True
        Me.LbFloorcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbFloorcode.Location = New System.Drawing.Point(657, 17)
        Me.LbFloorcode.Name = "LbFloorcode"
        Me.LbFloorcode.Size = New System.Drawing.Size(74, 13)
        Me.LbFloorcode.TabIndex = 287
        Me.LbFloorcode.Text = "รหัสชั้นห้องพัก"
        '
        'TxtFloorcode
        '
        Me.TxtFloorcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtFloorcode.Location = New System.Drawing.Point(775, 14)
        Me.TxtFloorcode.MaxLength = 30
        Me.TxtFloorcode.Name = "TxtFloorcode"
        Me.TxtFloorcode.Size = New System.Drawing.Size(112, 20)
        Me.TxtFloorcode.TabIndex = 2
        '
        'LbRoomtypecode
        '
        Me.LbRoomtypecode.AutoSize = True
        Me.LbRoomtypecode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoomtypecode.Location = New System.Drawing.Point(658, 43)
        Me.LbRoomtypecode.Name = "LbRoomtypecode"
        Me.LbRoomtypecode.Size = New System.Drawing.Size(96, 13)
        Me.LbRoomtypecode.TabIndex = 285
        Me.LbRoomtypecode.Text = "รหัสประเภทห้องพัก"
        '
        'TxtRoomtypecode
        '
        Me.TxtRoomtypecode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRoomtypecode.Location = New System.Drawing.Point(775, 40)
        Me.TxtRoomtypecode.MaxLength = 30
        Me.TxtRoomtypecode.Name = "TxtRoomtypecode"
        Me.TxtRoomtypecode.Size = New System.Drawing.Size(213, 20)
        Me.TxtRoomtypecode.TabIndex = 6
        '
        'TxtRoomname
        '
        Me.TxtRoomname.Location = New System.Drawing.Point(448, 14)
        Me.TxtRoomname.MaxLength = 200
        Me.TxtRoomname.Name = "TxtRoomname"
        Me.TxtRoomname.Size = New System.Drawing.Size(206, 20)
        Me.TxtRoomname.TabIndex = 1
        '
        'LbRoomname
        '
        Me.LbRoomname.AutoSize = True
        Me.LbRoomname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoomname.Location = New System.Drawing.Point(349, 17)
        Me.LbRoomname.Name = "LbRoomname"
        Me.LbRoomname.Size = New System.Drawing.Size(61, 13)
        Me.LbRoomname.TabIndex = 282
        Me.LbRoomname.Text = "รายละเอียด"
        '
        'LbGroupdoc
        '
        Me.LbGroupdoc.AutoSize = True
        Me.LbGroupdoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbGroupdoc.Location = New System.Drawing.Point(658, 95)
        Me.LbGroupdoc.Name = "LbGroupdoc"
        Me.LbGroupdoc.Size = New System.Drawing.Size(81, 13)
        Me.LbGroupdoc.TabIndex = 281
        Me.LbGroupdoc.Text = "รหัสกลุ่มเอกสาร"
        '
        'ComboGroupdoc
        '
        Me.ComboGroupdoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboGroupdoc.FormattingEnabled = True
        Me.ComboGroupdoc.Location = New System.Drawing.Point(775, 92)
        Me.ComboGroupdoc.Name = "ComboGroupdoc"
        Me.ComboGroupdoc.Size = New System.Drawing.Size(180, 21)
        Me.ComboGroupdoc.TabIndex = 13
        '
        'TxtDocbranchcode
        '
        Me.TxtDocbranchcode.Location = New System.Drawing.Point(775, 144)
        Me.TxtDocbranchcode.MaxLength = 50
        Me.TxtDocbranchcode.Name = "TxtDocbranchcode"
        Me.TxtDocbranchcode.Size = New System.Drawing.Size(213, 20)
        Me.TxtDocbranchcode.TabIndex = 18
        '
        'LbDocbranchcode
        '
        Me.LbDocbranchcode.AutoSize = True
        Me.LbDocbranchcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocbranchcode.Location = New System.Drawing.Point(658, 147)
        Me.LbDocbranchcode.Name = "LbDocbranchcode"
        Me.LbDocbranchcode.Size = New System.Drawing.Size(29, 13)
        Me.LbDocbranchcode.TabIndex = 279
        Me.LbDocbranchcode.Text = "สาขา"
        '
        'LbContractmin
        '
        Me.LbContractmin.AutoSize = True
        Me.LbContractmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbContractmin.Location = New System.Drawing.Point(351, 277)
        Me.LbContractmin.Name = "LbContractmin"
        Me.LbContractmin.Size = New System.Drawing.Size(92, 13)
        Me.LbContractmin.TabIndex = 244
        Me.LbContractmin.Text = "จำนวนเดือนขั้นต่ำ"
        Me.LbContractmin.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtContractmin
        '
        Me.TxtContractmin.Location = New System.Drawing.Point(448, 274)
        Me.TxtContractmin.Name = "TxtContractmin"
        Me.TxtContractmin.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtContractmin.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtContractmin.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtContractmin.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtContractmin.Properties.EditFormat.FormatString = "n2"
        Me.TxtContractmin.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtContractmin.Size = New System.Drawing.Size(206, 20)
        Me.TxtContractmin.TabIndex = 32
        '
        'LbBeginpaytype
        '
        Me.LbBeginpaytype.AutoSize = True
        Me.LbBeginpaytype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBeginpaytype.Location = New System.Drawing.Point(658, 277)
        Me.LbBeginpaytype.Name = "LbBeginpaytype"
        Me.LbBeginpaytype.Size = New System.Drawing.Size(69, 13)
        Me.LbBeginpaytype.TabIndex = 233
        Me.LbBeginpaytype.Text = "ชำระงวดแรก"
        '
        'TxtPayday
        '
        Me.TxtPayday.Location = New System.Drawing.Point(112, 274)
        Me.TxtPayday.Name = "TxtPayday"
        Me.TxtPayday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtPayday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtPayday.Properties.DisplayFormat.FormatString = "n0"
        Me.TxtPayday.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPayday.Properties.EditFormat.FormatString = "n0"
        Me.TxtPayday.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPayday.Properties.Mask.EditMask = "n2"
        Me.TxtPayday.Size = New System.Drawing.Size(200, 20)
        Me.TxtPayday.TabIndex = 31
        '
        'LbPayday
        '
        Me.LbPayday.AutoSize = True
        Me.LbPayday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPayday.Location = New System.Drawing.Point(8, 277)
        Me.LbPayday.Name = "LbPayday"
        Me.LbPayday.Size = New System.Drawing.Size(65, 13)
        Me.LbPayday.TabIndex = 231
        Me.LbPayday.Text = "ชำระทุกวันที่"
        '
        'ComboCheckendday
        '
        Me.ComboCheckendday.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCheckendday.FormattingEnabled = True
        Me.ComboCheckendday.Items.AddRange(New Object() {"N = ไม่มีวันหมดอายุ", "Y = มีวันหมดอายุ"})
        Me.ComboCheckendday.Location = New System.Drawing.Point(775, 248)
        Me.ComboCheckendday.Name = "ComboCheckendday"
        Me.ComboCheckendday.Size = New System.Drawing.Size(213, 21)
        Me.ComboCheckendday.TabIndex = 30
        '
        'LbCheckendday
        '
        Me.LbCheckendday.AutoSize = True
        Me.LbCheckendday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCheckendday.Location = New System.Drawing.Point(658, 251)
        Me.LbCheckendday.Name = "LbCheckendday"
        Me.LbCheckendday.Size = New System.Drawing.Size(67, 13)
        Me.LbCheckendday.TabIndex = 229
        Me.LbCheckendday.Text = "มีวันหมดอายุ"
        '
        'LbDocbirthday
        '
        Me.LbDocbirthday.AutoSize = True
        Me.LbDocbirthday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocbirthday.Location = New System.Drawing.Point(658, 224)
        Me.LbDocbirthday.Name = "LbDocbirthday"
        Me.LbDocbirthday.Size = New System.Drawing.Size(40, 13)
        Me.LbDocbirthday.TabIndex = 227
        Me.LbDocbirthday.Text = "วันเกิด"
        '
        'TxtDocbirthday
        '
        Me.TxtDocbirthday.Location = New System.Drawing.Point(775, 222)
        Me.TxtDocbirthday.Mask = "00/00/0000"
        Me.TxtDocbirthday.Name = "TxtDocbirthday"
        Me.TxtDocbirthday.Size = New System.Drawing.Size(112, 20)
        Me.TxtDocbirthday.TabIndex = 27
        Me.TxtDocbirthday.ValidatingType = GetType(Date)
        '
        'TxtDocpassport
        '
        Me.TxtDocpassport.Location = New System.Drawing.Point(448, 222)
        Me.TxtDocpassport.MaxLength = 50
        Me.TxtDocpassport.Name = "TxtDocpassport"
        Me.TxtDocpassport.Size = New System.Drawing.Size(206, 20)
        Me.TxtDocpassport.TabIndex = 26
        '
        'LbDocpassport
        '
        Me.LbDocpassport.AutoSize = True
        Me.LbDocpassport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocpassport.Location = New System.Drawing.Point(351, 224)
        Me.LbDocpassport.Name = "LbDocpassport"
        Me.LbDocpassport.Size = New System.Drawing.Size(75, 13)
        Me.LbDocpassport.TabIndex = 225
        Me.LbDocpassport.Text = "เลขที่ Passport"
        '
        'LbDocvisa
        '
        Me.LbDocvisa.AutoSize = True
        Me.LbDocvisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocvisa.Location = New System.Drawing.Point(8, 228)
        Me.LbDocvisa.Name = "LbDocvisa"
        Me.LbDocvisa.Size = New System.Drawing.Size(54, 13)
        Me.LbDocvisa.TabIndex = 223
        Me.LbDocvisa.Text = "เลขที่ Visa"
        '
        'TxtDocvisa
        '
        Me.TxtDocvisa.Location = New System.Drawing.Point(112, 222)
        Me.TxtDocvisa.MaxLength = 50
        Me.TxtDocvisa.Name = "TxtDocvisa"
        Me.TxtDocvisa.Size = New System.Drawing.Size(233, 20)
        Me.TxtDocvisa.TabIndex = 25
        '
        'TxtDocidcard
        '
        Me.TxtDocidcard.Location = New System.Drawing.Point(775, 118)
        Me.TxtDocidcard.MaxLength = 50
        Me.TxtDocidcard.Name = "TxtDocidcard"
        Me.TxtDocidcard.Size = New System.Drawing.Size(213, 20)
        Me.TxtDocidcard.TabIndex = 15
        '
        'LbDocidcard
        '
        Me.LbDocidcard.AutoSize = True
        Me.LbDocidcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocidcard.Location = New System.Drawing.Point(658, 121)
        Me.LbDocidcard.Name = "LbDocidcard"
        Me.LbDocidcard.Size = New System.Drawing.Size(111, 13)
        Me.LbDocidcard.TabIndex = 222
        Me.LbDocidcard.Text = "เลขประจำตัวผู้เสียภาษี"
        '
        'LbContractday
        '
        Me.LbContractday.AutoSize = True
        Me.LbContractday.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbContractday.Location = New System.Drawing.Point(8, 69)
        Me.LbContractday.Name = "LbContractday"
        Me.LbContractday.Size = New System.Drawing.Size(69, 13)
        Me.LbContractday.TabIndex = 219
        Me.LbContractday.Text = "วันที่ทำสัญญา"
        Me.LbContractday.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtContractday
        '
        Me.TxtContractday.EditValue = Nothing
        Me.TxtContractday.Location = New System.Drawing.Point(112, 66)
        Me.TxtContractday.Name = "TxtContractday"
        Me.TxtContractday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtContractday.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtContractday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.TxtContractday.Size = New System.Drawing.Size(167, 20)
        Me.TxtContractday.TabIndex = 7
        '
        'ComboTaxtype
        '
        Me.ComboTaxtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTaxtype.FormattingEnabled = True
        Me.ComboTaxtype.Items.AddRange(New Object() {"1 = รวมภาษี", "2 = แยกภาษี", "3 = ไม่คิดภาษี"})
        Me.ComboTaxtype.Location = New System.Drawing.Point(112, 432)
        Me.ComboTaxtype.Name = "ComboTaxtype"
        Me.ComboTaxtype.Size = New System.Drawing.Size(200, 21)
        Me.ComboTaxtype.TabIndex = 49
        '
        'LbTaxtype
        '
        Me.LbTaxtype.AutoSize = True
        Me.LbTaxtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTaxtype.Location = New System.Drawing.Point(8, 435)
        Me.LbTaxtype.Name = "LbTaxtype"
        Me.LbTaxtype.Size = New System.Drawing.Size(49, 13)
        Me.LbTaxtype.TabIndex = 217
        Me.LbTaxtype.Text = "ชนิดภาษี"
        Me.LbTaxtype.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbTaxrate
        '
        Me.LbTaxrate.AutoSize = True
        Me.LbTaxrate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTaxrate.Location = New System.Drawing.Point(351, 435)
        Me.LbTaxrate.Name = "LbTaxrate"
        Me.LbTaxrate.Size = New System.Drawing.Size(51, 13)
        Me.LbTaxrate.TabIndex = 216
        Me.LbTaxrate.Text = "อัตราภาษี"
        Me.LbTaxrate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtTaxrate
        '
        Me.TxtTaxrate.Location = New System.Drawing.Point(448, 432)
        Me.TxtTaxrate.Name = "TxtTaxrate"
        Me.TxtTaxrate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTaxrate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtTaxrate.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTaxrate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTaxrate.Properties.EditFormat.FormatString = "n2"
        Me.TxtTaxrate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTaxrate.Properties.Mask.EditMask = "n2"
        Me.TxtTaxrate.Size = New System.Drawing.Size(204, 20)
        Me.TxtTaxrate.TabIndex = 50
        '
        'TxtTimes
        '
        Me.TxtTimes.EditValue = New Date(2012, 11, 27, 0, 0, 0, 0)
        Me.TxtTimes.Location = New System.Drawing.Point(587, 66)
        Me.TxtTimes.Name = "TxtTimes"
        Me.TxtTimes.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.TxtTimes.Size = New System.Drawing.Size(67, 20)
        Me.TxtTimes.TabIndex = 9
        '
        'LbEnddaycontract
        '
        Me.LbEnddaycontract.AutoSize = True
        Me.LbEnddaycontract.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbEnddaycontract.Location = New System.Drawing.Point(351, 251)
        Me.LbEnddaycontract.Name = "LbEnddaycontract"
        Me.LbEnddaycontract.Size = New System.Drawing.Size(40, 13)
        Me.LbEnddaycontract.TabIndex = 213
        Me.LbEnddaycontract.Text = "ถึงวันที่"
        '
        'TxtEnddaycontract
        '
        Me.TxtEnddaycontract.EditValue = Nothing
        Me.TxtEnddaycontract.Location = New System.Drawing.Point(448, 248)
        Me.TxtEnddaycontract.Name = "TxtEnddaycontract"
        Me.TxtEnddaycontract.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtEnddaycontract.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtEnddaycontract.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.TxtEnddaycontract.Size = New System.Drawing.Size(206, 20)
        Me.TxtEnddaycontract.TabIndex = 29
        '
        'LbBegindaycontract
        '
        Me.LbBegindaycontract.AutoSize = True
        Me.LbBegindaycontract.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBegindaycontract.Location = New System.Drawing.Point(8, 251)
        Me.LbBegindaycontract.Name = "LbBegindaycontract"
        Me.LbBegindaycontract.Size = New System.Drawing.Size(67, 13)
        Me.LbBegindaycontract.TabIndex = 210
    End Sub

End Class
