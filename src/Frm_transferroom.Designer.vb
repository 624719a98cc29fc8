<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_transferroom
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If Disposing AndAlso components IsNot Nothing Then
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_transferroom))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabDes = New System.Windows.Forms.TabPage()
        Me.TxtRoomnametr = New System.Windows.Forms.Label()
        Me.TxtArcarddoc = New System.Windows.Forms.Label()
        Me.TxtDocname = New System.Windows.Forms.Label()
        Me.TxtRoomnamesr = New System.Windows.Forms.Label()
        Me.LbDocname = New System.Windows.Forms.Label()
        Me.LbRoomnametr = New System.Windows.Forms.Label()
        Me.TxtRoomcodetr = New System.Windows.Forms.TextBox()
        Me.LbRoomcodetr = New System.Windows.Forms.Label()
        Me.BtnSeektr = New System.Windows.Forms.Button()
        Me.LbArcarddoc = New System.Windows.Forms.Label()
        Me.LbRoomnamesr = New System.Windows.Forms.Label()
        Me.TxtRoomcodesr = New System.Windows.Forms.TextBox()
        Me.LbRoomcodesr = New System.Windows.Forms.Label()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabDes.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripSeparator1, Me.ToolStripClear, Me.ToolStripSeparator2, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1004, 31)
        Me.ToolStrip.TabIndex = 2
        Me.ToolStrip.Text = "เพิ่ม"
        '
        'ToolStripSave
        '
        Me.ToolStripSave.Image = CType(resources.GetObject("ToolStripSave.Image"), System.Drawing.Image)
        Me.ToolStripSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSave.Name = "ToolStripSave"
        Me.ToolStripSave.Size = New System.Drawing.Size(108, 28)
        Me.ToolStripSave.Text = "ย้ายห้องพัก (F2)"
        Me.ToolStripSave.ToolTipText = "บันทึกข้อมูล"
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
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabDes)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1004, 545)
        Me.TabControl.TabIndex = 0
        Me.TabControl.TabStop = False
        '
        'TabDes
        '
        Me.TabDes.BackColor = System.Drawing.SystemColors.Control
        Me.TabDes.Controls.Add(Me.TxtRoomnametr)
        Me.TabDes.Controls.Add(Me.TxtArcarddoc)
        Me.TabDes.Controls.Add(Me.TxtDocname)
        Me.TabDes.Controls.Add(Me.TxtRoomnamesr)
        Me.TabDes.Controls.Add(Me.LbDocname)
        Me.TabDes.Controls.Add(Me.LbRoomnametr)
        Me.TabDes.Controls.Add(Me.TxtRoomcodetr)
        Me.TabDes.Controls.Add(Me.LbRoomcodetr)
        Me.TabDes.Controls.Add(Me.BtnSeektr)
        Me.TabDes.Controls.Add(Me.LbArcarddoc)
        Me.TabDes.Controls.Add(Me.LbRoomnamesr)
        Me.TabDes.Controls.Add(Me.TxtRoomcodesr)
        Me.TabDes.Controls.Add(Me.LbRoomcodesr)
        Me.TabDes.Controls.Add(Me.BtnSeek)
        Me.TabDes.Controls.Add(Me.ShapeContainer1)
        Me.TabDes.ImageIndex = 0
        Me.TabDes.Location = New System.Drawing.Point(4, 23)
        Me.TabDes.Name = "TabDes"
        Me.TabDes.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDes.Size = New System.Drawing.Size(996, 518)
        Me.TabDes.TabIndex = 0
        Me.TabDes.Text = "ข้อมูลการย้ายห้องพัก"
        '
        'TxtRoomnametr
        '
        Me.TxtRoomnametr.AutoSize = True
        Me.TxtRoomnametr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtRoomnametr.ForeColor = System.Drawing.SystemColors.Highlight
        Me.TxtRoomnametr.Location = New System.Drawing.Point(159, 287)
        Me.TxtRoomnametr.Name = "TxtRoomnametr"
        Me.TxtRoomnametr.Size = New System.Drawing.Size(98, 13)
        Me.TxtRoomnametr.TabIndex = 87
        Me.TxtRoomnametr.Text = "XXXXXXXXXXXXX"
        '
        'TxtArcarddoc
        '
        Me.TxtArcarddoc.AutoSize = True
        Me.TxtArcarddoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtArcarddoc.ForeColor = System.Drawing.SystemColors.Highlight
        Me.TxtArcarddoc.Location = New System.Drawing.Point(524, 59)
        Me.TxtArcarddoc.Name = "TxtArcarddoc"
        Me.TxtArcarddoc.Size = New System.Drawing.Size(98, 13)
        Me.TxtArcarddoc.TabIndex = 84
        Me.TxtArcarddoc.Text = "XXXXXXXXXXXXX"
        '
        'TxtDocname
        '
        Me.TxtDocname.AutoSize = True
        Me.TxtDocname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtDocname.ForeColor = System.Drawing.SystemColors.Highlight
        Me.TxtDocname.Location = New System.Drawing.Point(159, 120)
        Me.TxtDocname.Name = "TxtDocname"
        Me.TxtDocname.Size = New System.Drawing.Size(98, 13)
        Me.TxtDocname.TabIndex = 83
        Me.TxtDocname.Text = "XXXXXXXXXXXXX"
        '
        'TxtRoomnamesr
        '
        Me.TxtRoomnamesr.AutoSize = True
        Me.TxtRoomnamesr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.TxtRoomnamesr.ForeColor = System.Drawing.SystemColors.Highlight
        Me.TxtRoomnamesr.Location = New System.Drawing.Point(159, 91)
        Me.TxtRoomnamesr.Name = "TxtRoomnamesr"
        Me.TxtRoomnamesr.Size = New System.Drawing.Size(98, 13)
        Me.TxtRoomnamesr.TabIndex = 82
        Me.TxtRoomnamesr.Text = "XXXXXXXXXXXXX"
        '
        'LbDocname
        '
        Me.LbDocname.AutoSize = True
        Me.LbDocname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocname.Location = New System.Drawing.Point(44, 120)
        Me.LbDocname.Name = "LbDocname"
        Me.LbDocname.Size = New System.Drawing.Size(20, 13)
        Me.LbDocname.TabIndex = 81
        Me.LbDocname.Text = "ชื่อ"
        '
        'LbRoomnametr
        '
        Me.LbRoomnametr.AutoSize = True
        Me.LbRoomnametr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoomnametr.Location = New System.Drawing.Point(43, 287)
        Me.LbRoomnametr.Name = "LbRoomnametr"
        Me.LbRoomnametr.Size = New System.Drawing.Size(61, 13)
        Me.LbRoomnametr.TabIndex = 78
        Me.LbRoomnametr.Text = "รายละเอียด"
        '
        'TxtRoomcodetr
        '
        Me.TxtRoomcodetr.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRoomcodetr.Location = New System.Drawing.Point(162, 253)
        Me.TxtRoomcodetr.MaxLength = 30
        Me.TxtRoomcodetr.Name = "TxtRoomcodetr"
        Me.TxtRoomcodetr.Size = New System.Drawing.Size(183, 20)
        Me.TxtRoomcodetr.TabIndex = 1
        '
        'LbRoomcodetr
        '
        Me.LbRoomcodetr.AutoSize = True
        Me.LbRoomcodetr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoomcodetr.Location = New System.Drawing.Point(43, 256)
        Me.LbRoomcodetr.Name = "LbRoomcodetr"
        Me.LbRoomcodetr.Size = New System.Drawing.Size(101, 13)
        Me.LbRoomcodetr.TabIndex = 77
        Me.LbRoomcodetr.Text = "รหัสห้องพักปลายทาง"
        '
        'BtnSeektr
        '
        Me.BtnSeektr.Image = CType(resources.GetObject("BtnSeektr.Image"), System.Drawing.Image)
        Me.BtnSeektr.Location = New System.Drawing.Point(351, 251)
        Me.BtnSeektr.Name = "BtnSeektr"
        Me.BtnSeektr.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeektr.TabIndex = 76
        Me.BtnSeektr.TabStop = False
        Me.BtnSeektr.UseVisualStyleBackColor = True
        '
        'LbArcarddoc
        '
        Me.LbArcarddoc.AutoSize = True
        Me.LbArcarddoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcarddoc.Location = New System.Drawing.Point(444, 59)
        Me.LbArcarddoc.Name = "LbArcarddoc"
        Me.LbArcarddoc.Size = New System.Drawing.Size(60, 13)
        Me.LbArcarddoc.TabIndex = 73
        Me.LbArcarddoc.Text = "เลขที่สัญญา"
        '
        'LbRoomnamesr
        '
        Me.LbRoomnamesr.AutoSize = True
        Me.LbRoomnamesr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoomnamesr.Location = New System.Drawing.Point(43, 91)
        Me.LbRoomnamesr.Name = "LbRoomnamesr"
        Me.LbRoomnamesr.Size = New System.Drawing.Size(61, 13)
        Me.LbRoomnamesr.TabIndex = 71
        Me.LbRoomnamesr.Text = "รายละเอียด"
        '
        'TxtRoomcodesr
        '
        Me.TxtRoomcodesr.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRoomcodesr.Location = New System.Drawing.Point(162, 56)
        Me.TxtRoomcodesr.MaxLength = 30
        Me.TxtRoomcodesr.Name = "TxtRoomcodesr"
        Me.TxtRoomcodesr.Size = New System.Drawing.Size(183, 20)
        Me.TxtRoomcodesr.TabIndex = 0
        '
        'LbRoomcodesr
        '
        Me.LbRoomcodesr.AutoSize = True
        Me.LbRoomcodesr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbRoomcodesr.Location = New System.Drawing.Point(43, 59)
        Me.LbRoomcodesr.Name = "LbRoomcodesr"
        Me.LbRoomcodesr.Size = New System.Drawing.Size(91, 13)
        Me.LbRoomcodesr.TabIndex = 69
        Me.LbRoomcodesr.Text = "รหัสห้องพักต้นทาง"
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(351, 54)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 3
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'RectangleShape1
        '
        Me.RectangleShape1.BorderColor = System.Drawing.Color.Silver
        Me.RectangleShape1.FillGradientColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RectangleShape1.Location = New System.Drawing.Point(18, 21)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(950, 152)
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(3, 3)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape2, Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(990, 512)
        Me.ShapeContainer1.TabIndex = 88
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape2
        '
        Me.RectangleShape2.BorderColor = System.Drawing.Color.Silver
        Me.RectangleShape2.FillGradientColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RectangleShape2.Location = New System.Drawing.Point(16, 206)
        Me.RectangleShape2.Name = "RectangleShape2"
        Me.RectangleShape2.Size = New System.Drawing.Size(954, 152)
        '
        'Frm_transferroom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_transferroom"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกการย้ายห้องพัก"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabDes.ResumeLayout(False)
        Me.TabDes.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabDes As System.Windows.Forms.TabPage
    Friend WithEvents LbRoomnamesr As System.Windows.Forms.Label
    Friend WithEvents TxtRoomcodesr As System.Windows.Forms.TextBox
    Friend WithEvents LbRoomcodesr As System.Windows.Forms.Label
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents LbRoomnametr As System.Windows.Forms.Label
    Friend WithEvents TxtRoomcodetr As System.Windows.Forms.TextBox
    Friend WithEvents LbRoomcodetr As System.Windows.Forms.Label
    Friend WithEvents BtnSeektr As System.Windows.Forms.Button
    Friend WithEvents LbArcarddoc As System.Windows.Forms.Label
    Friend WithEvents TxtArcarddoc As System.Windows.Forms.Label
    Friend WithEvents TxtDocname As System.Windows.Forms.Label
    Friend WithEvents TxtRoomnamesr As System.Windows.Forms.Label
    Friend WithEvents LbDocname As System.Windows.Forms.Label
    Friend WithEvents TxtRoomnametr As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
End Class
