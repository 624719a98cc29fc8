<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_acccode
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_acccode))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LabelPaytype = New System.Windows.Forms.Label()
        Me.LbOldacccode = New System.Windows.Forms.Label()
        Me.ComboPaytype2 = New System.Windows.Forms.ComboBox()
        Me.TxtPaymoney = New DevExpress.XtraEditors.CalcEdit()
        Me.ComboTaxcalc = New System.Windows.Forms.ComboBox()
        Me.LbTaxcalc = New System.Windows.Forms.Label()
        Me.LbPaymonay = New System.Windows.Forms.Label()
        Me.LbUsecount = New System.Windows.Forms.Label()
        Me.TxtUsecount = New System.Windows.Forms.TextBox()
        Me.ComboPaytype1 = New System.Windows.Forms.ComboBox()
        Me.LbPaytype = New System.Windows.Forms.Label()
        Me.ComboAcctype = New System.Windows.Forms.ComboBox()
        Me.LbAcctype = New System.Windows.Forms.Label()
        Me.LbAccdes = New System.Windows.Forms.Label()
        Me.TxtAccdes = New System.Windows.Forms.TextBox()
        Me.TxtAcccode = New System.Windows.Forms.TextBox()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.LbAcccode = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStrip.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtPaymoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ToolStrip.TabIndex = 1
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.ImageList = Me.ImageList
        Me.TabControl1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TabControl1.Location = New System.Drawing.Point(0, 31)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1004, 545)
        Me.TabControl1.TabIndex = 0
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.LabelPaytype)
        Me.TabPage1.Controls.Add(Me.LbOldacccode)
        Me.TabPage1.Controls.Add(Me.ComboPaytype2)
        Me.TabPage1.Controls.Add(Me.TxtPaymoney)
        Me.TabPage1.Controls.Add(Me.ComboTaxcalc)
        Me.TabPage1.Controls.Add(Me.LbTaxcalc)
        Me.TabPage1.Controls.Add(Me.LbPaymonay)
        Me.TabPage1.Controls.Add(Me.LbUsecount)
        Me.TabPage1.Controls.Add(Me.TxtUsecount)
        Me.TabPage1.Controls.Add(Me.ComboPaytype1)
        Me.TabPage1.Controls.Add(Me.LbPaytype)
        Me.TabPage1.Controls.Add(Me.ComboAcctype)
        Me.TabPage1.Controls.Add(Me.LbAcctype)
        Me.TabPage1.Controls.Add(Me.LbAccdes)
        Me.TabPage1.Controls.Add(Me.TxtAccdes)
        Me.TabPage1.Controls.Add(Me.TxtAcccode)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.LbAcccode)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 519)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ข้อมูลรหัสบัญชี"
        '
        'LabelPaytype
        '
        Me.LabelPaytype.AutoSize = True
        Me.LabelPaytype.Location = New System.Drawing.Point(324, 97)
        Me.LabelPaytype.Name = "LabelPaytype"
        Me.LabelPaytype.Size = New System.Drawing.Size(45, 13)
        Me.LabelPaytype.TabIndex = 202
        Me.LabelPaytype.Text = "Paytype"
        Me.LabelPaytype.Visible = False
        '
        'LbOldacccode
        '
        Me.LbOldacccode.AutoSize = True
        Me.LbOldacccode.Location = New System.Drawing.Point(324, 18)
        Me.LbOldacccode.Name = "LbOldacccode"
        Me.LbOldacccode.Size = New System.Drawing.Size(36, 13)
        Me.LbOldacccode.TabIndex = 201
        Me.LbOldacccode.Text = "Empty"
        Me.LbOldacccode.Visible = False
        '
        'ComboPaytype2
        '
        Me.ComboPaytype2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPaytype2.FormattingEnabled = True
        Me.ComboPaytype2.Items.AddRange(New Object() {"20 = จ่ายอื่นๆ", "21 = จ่ายเงินจอง", "22 = จ่ายเงินประกัน", "23 = จ่ายค่าเช่าล่วงหน้า"})
        Me.ComboPaytype2.Location = New System.Drawing.Point(122, 94)
        Me.ComboPaytype2.Name = "ComboPaytype2"
        Me.ComboPaytype2.Size = New System.Drawing.Size(196, 21)
        Me.ComboPaytype2.TabIndex = 3
        '
        'TxtPaymoney
        '
        Me.TxtPaymoney.Location = New System.Drawing.Point(121, 147)
        Me.TxtPaymoney.Name = "TxtPaymoney"
        Me.TxtPaymoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtPaymoney.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtPaymoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtPaymoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPaymoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtPaymoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPaymoney.Size = New System.Drawing.Size(196, 20)
        Me.TxtPaymoney.TabIndex = 5
        '
        'ComboTaxcalc
        '
        Me.ComboTaxcalc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTaxcalc.FormattingEnabled = True
        Me.ComboTaxcalc.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboTaxcalc.Location = New System.Drawing.Point(121, 173)
        Me.ComboTaxcalc.Name = "ComboTaxcalc"
        Me.ComboTaxcalc.Size = New System.Drawing.Size(196, 21)
        Me.ComboTaxcalc.TabIndex = 6
        '
        'LbTaxcalc
        '
        Me.LbTaxcalc.AutoSize = True
        Me.LbTaxcalc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTaxcalc.Location = New System.Drawing.Point(7, 176)
        Me.LbTaxcalc.Name = "LbTaxcalc"
        Me.LbTaxcalc.Size = New System.Drawing.Size(107, 13)
        Me.LbTaxcalc.TabIndex = 198
        Me.LbTaxcalc.Text = "คำนวณภาษีมูลค่าเพิ่ม"
        '
        'LbPaymonay
        '
        Me.LbPaymonay.AutoSize = True
        Me.LbPaymonay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPaymonay.Location = New System.Drawing.Point(7, 152)
        Me.LbPaymonay.Name = "LbPaymonay"
        Me.LbPaymonay.Size = New System.Drawing.Size(46, 13)
        Me.LbPaymonay.TabIndex = 196
        Me.LbPaymonay.Text = "ราคา/@"
        '
        'LbUsecount
        '
        Me.LbUsecount.AutoSize = True
        Me.LbUsecount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbUsecount.Location = New System.Drawing.Point(7, 124)
        Me.LbUsecount.Name = "LbUsecount"
        Me.LbUsecount.Size = New System.Drawing.Size(50, 13)
        Me.LbUsecount.TabIndex = 194
        Me.LbUsecount.Text = "หน่วยนับ"
        '
        'TxtUsecount
        '
        Me.TxtUsecount.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUsecount.Location = New System.Drawing.Point(121, 121)
        Me.TxtUsecount.MaxLength = 50
        Me.TxtUsecount.Name = "TxtUsecount"
        Me.TxtUsecount.Size = New System.Drawing.Size(195, 20)
        Me.TxtUsecount.TabIndex = 4
        '
        'ComboPaytype1
        '
        Me.ComboPaytype1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPaytype1.FormattingEnabled = True
        Me.ComboPaytype1.Items.AddRange(New Object() {"10 = รับอื่นๆ", "11 = ค่าเช่า-ส่วนกลาง ", "12 = ค่าน้ำ ", "13 = ค่าไฟฟ้า", "14 = รับเงินจอง", "15 = รับเงินประกัน", "16 = รับค่าเช่าล่วงหน้า "})
        Me.ComboPaytype1.Location = New System.Drawing.Point(121, 94)
        Me.ComboPaytype1.Name = "ComboPaytype1"
        Me.ComboPaytype1.Size = New System.Drawing.Size(196, 21)
        Me.ComboPaytype1.TabIndex = 3
        '
        'LbPaytype
        '
        Me.LbPaytype.AutoSize = True
        Me.LbPaytype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPaytype.Location = New System.Drawing.Point(8, 97)
        Me.LbPaytype.Name = "LbPaytype"
        Me.LbPaytype.Size = New System.Drawing.Size(55, 13)
        Me.LbPaytype.TabIndex = 191
        Me.LbPaytype.Text = "ชนิดบัญชี "
        '
        'ComboAcctype
        '
        Me.ComboAcctype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboAcctype.FormattingEnabled = True
        Me.ComboAcctype.Items.AddRange(New Object() {"1 = รายรับ", "2 = รายจ่าย"})
        Me.ComboAcctype.Location = New System.Drawing.Point(122, 67)
        Me.ComboAcctype.Name = "ComboAcctype"
        Me.ComboAcctype.Size = New System.Drawing.Size(196, 21)
        Me.ComboAcctype.TabIndex = 2
        '
        'LbAcctype
        '
        Me.LbAcctype.AutoSize = True
        Me.LbAcctype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAcctype.Location = New System.Drawing.Point(8, 70)
        Me.LbAcctype.Name = "LbAcctype"
        Me.LbAcctype.Size = New System.Drawing.Size(67, 13)
        Me.LbAcctype.TabIndex = 189
        Me.LbAcctype.Text = "ประเภทบัญชี"
        '
        'LbAccdes
        '
        Me.LbAccdes.AutoSize = True
        Me.LbAccdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAccdes.Location = New System.Drawing.Point(8, 44)
        Me.LbAccdes.Name = "LbAccdes"
        Me.LbAccdes.Size = New System.Drawing.Size(61, 13)
        Me.LbAccdes.TabIndex = 188
        Me.LbAccdes.Text = "รายละเอียด"
        '
        'TxtAccdes
        '
        Me.TxtAccdes.Location = New System.Drawing.Point(122, 41)
        Me.TxtAccdes.MaxLength = 200
        Me.TxtAccdes.Name = "TxtAccdes"
        Me.TxtAccdes.Size = New System.Drawing.Size(624, 20)
        Me.TxtAccdes.TabIndex = 1
        '
        'TxtAcccode
        '
        Me.TxtAcccode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtAcccode.Location = New System.Drawing.Point(122, 15)
        Me.TxtAcccode.MaxLength = 30
        Me.TxtAcccode.Name = "TxtAcccode"
        Me.TxtAcccode.Size = New System.Drawing.Size(163, 20)
        Me.TxtAcccode.TabIndex = 0
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(291, 13)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 1
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'LbAcccode
        '
        Me.LbAcccode.AutoSize = True
        Me.LbAcccode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAcccode.Location = New System.Drawing.Point(8, 18)
        Me.LbAcccode.Name = "LbAcccode"
        Me.LbAcccode.Size = New System.Drawing.Size(49, 13)
        Me.LbAcccode.TabIndex = 3
        Me.LbAcccode.Text = "รหัสบัญชี"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'Frm_acccode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_acccode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกรหัสบัญชี"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtPaymoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ComboAcctype As System.Windows.Forms.ComboBox
    Friend WithEvents LbAcctype As System.Windows.Forms.Label
    Friend WithEvents LbAccdes As System.Windows.Forms.Label
    Friend WithEvents TxtAccdes As System.Windows.Forms.TextBox
    Friend WithEvents TxtAcccode As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents LbAcccode As System.Windows.Forms.Label
    Friend WithEvents ComboTaxcalc As System.Windows.Forms.ComboBox
    Friend WithEvents LbTaxcalc As System.Windows.Forms.Label
    Friend WithEvents LbPaymonay As System.Windows.Forms.Label
    Friend WithEvents LbUsecount As System.Windows.Forms.Label
    Friend WithEvents TxtUsecount As System.Windows.Forms.TextBox
    Friend WithEvents ComboPaytype1 As System.Windows.Forms.ComboBox
    Friend WithEvents LbPaytype As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents TxtPaymoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents ComboPaytype2 As System.Windows.Forms.ComboBox
    Friend WithEvents LbOldacccode As System.Windows.Forms.Label
    Friend WithEvents LabelPaytype As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
End Class
