Partial Class Frm_arcard
    Inherits System.Windows.Forms.Form

    'หมายเหตุ: ขั้นตอนต่อไปนี้จำเป็นสำหรับ Windows Form Designer
    'สามารถแก้ไขได้โดยใช้ Windows Form Designer  
    'ห้ามแก้ด้วย Editor ของโค้ด

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.GridViewWater.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewWater.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewWater.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewWater.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewWater.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewWater.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewWater.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewWater.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewWater.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewWater.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewWater.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewWater.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewWater.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewWater.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewWater.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewWater.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewWater.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewWater.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewWater.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewWater.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewWater.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewWater.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewWater.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewWater.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewWater.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewWater.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewWater.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewWater.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewWater.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewWater.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewWater.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewWater.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewWater.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewWater.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewWater.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewWater.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewWater.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewWater.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewWater.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewWater.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewWater.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewWater.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewWater.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewWater.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewWater.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewWater.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewWater.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewWater.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewWater.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewWater.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewWater.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewWater.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewWater.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewWater.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewWater.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewWater.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewWater.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewWater.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewWater.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewWater.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewWater.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewWater.Appearance.Row.Options.UseBackColor = True
        Me.GridViewWater.Appearance.Row.Options.UseForeColor = True
        Me.GridViewWater.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewWater.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewWater.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewWater.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewWater.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewWater.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewWater.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewWater.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewWater.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ItemsWater, Me.Roomcodewater, Me.Payitemwater, Me.Waterbeginno, Me.Waterendno, Me.Waterunit, Me.Waterratenew, Me.Watermoney})
        Me.GridViewWater.GridControl = Me.GridControlWater
        Me.GridViewWater.Name = "GridViewWater"
        Me.GridViewWater.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewWater.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewWater.OptionsCustomization.AllowGroup = False
        Me.GridViewWater.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewWater.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewWater.OptionsView.ShowGroupPanel = False
        Me.GridViewWater.OptionsView.ShowIndicator = False
        Me.GridViewWater.PaintStyleName = "Office2003"
        '
        'ItemsWater
        '
        Me.ItemsWater.Caption = "No."
        Me.ItemsWater.FieldName = "Items"
        Me.ItemsWater.Name = "ItemsWater"
        Me.ItemsWater.Width = 41
        '
        'Roomcodewater
        '
        Me.Roomcodewater.Caption = "รหัสห้องพัก"
        Me.Roomcodewater.FieldName = "Roomcode"
        Me.Roomcodewater.Name = "Roomcodewater"
        Me.Roomcodewater.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Roomcodewater.OptionsFilter.AllowAutoFilter = False
        Me.Roomcodewater.OptionsFilter.AllowFilter = False
        Me.Roomcodewater.Width = 69
        '
        'Payitemwater
        '
        Me.Payitemwater.Caption = "งวดการชำระ"
        Me.Payitemwater.FieldName = "Payitem"
        Me.Payitemwater.Name = "Payitemwater"
        Me.Payitemwater.OptionsColumn.AllowEdit = False
        Me.Payitemwater.OptionsColumn.AllowFocus = False
        Me.Payitemwater.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Payitemwater.OptionsFilter.AllowAutoFilter = False
        Me.Payitemwater.OptionsFilter.AllowFilter = False
        Me.Payitemwater.Visible = True
        Me.Payitemwater.VisibleIndex = 0
        Me.Payitemwater.Width = 158
        '
        'Waterbeginno
        '
        Me.Waterbeginno.Caption = "เลขมิเตอร์เริ่มต้น"
        Me.Waterbeginno.ColumnEdit = Me.RpWaterbeginno
        Me.Waterbeginno.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Waterbeginno.FieldName = "Waterbeginno"
        Me.Waterbeginno.Name = "Waterbeginno"
        Me.Waterbeginno.OptionsColumn.AllowEdit = False
        Me.Waterbeginno.OptionsColumn.AllowFocus = False
        Me.Waterbeginno.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Waterbeginno.OptionsFilter.AllowAutoFilter = False
        Me.Waterbeginno.OptionsFilter.AllowFilter = False
        Me.Waterbeginno.Visible = True
        Me.Waterbeginno.VisibleIndex = 1
        Me.Waterbeginno.Width = 161
        '
        'RpWaterbeginno
        '
        Me.RpWaterbeginno.AutoHeight = False
        Me.RpWaterbeginno.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpWaterbeginno.DisplayFormat.FormatString = "n2"
        Me.RpWaterbeginno.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpWaterbeginno.EditFormat.FormatString = "n2"
        Me.RpWaterbeginno.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpWaterbeginno.Name = "RpWaterbeginno"
        '
        'Waterendno
        '
        Me.Waterendno.Caption = "ถึงเลขที่"
        Me.Waterendno.ColumnEdit = Me.RpWaterendno
        Me.Waterendno.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Waterendno.FieldName = "Waterendno"
        Me.Waterendno.Name = "Waterendno"
        Me.Waterendno.OptionsColumn.AllowEdit = False
        Me.Waterendno.OptionsColumn.AllowFocus = False
        Me.Waterendno.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Waterendno.OptionsFilter.AllowAutoFilter = False
        Me.Waterendno.OptionsFilter.AllowFilter = False
        Me.Waterendno.Visible = True
        Me.Waterendno.VisibleIndex = 2
        Me.Waterendno.Width = 147
        '
        'RpWaterendno
        '
        Me.RpWaterendno.AutoHeight = False
        Me.RpWaterendno.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpWaterendno.DisplayFormat.FormatString = "n2"
        Me.RpWaterendno.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpWaterendno.EditFormat.FormatString = "n2"
        Me.RpWaterendno.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpWaterendno.Name = "RpWaterendno"
        '
        'Waterunit
        '
        Me.Waterunit.Caption = "จำนวนหน่วย"
        Me.Waterunit.ColumnEdit = Me.RpWaterunit
        Me.Waterunit.DisplayFormat.FormatString = "n2"
        Me.Waterunit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Waterunit.FieldName = "Waterunit"
        Me.Waterunit.Name = "Waterunit"
        Me.Waterunit.OptionsColumn.AllowEdit = False
        Me.Waterunit.OptionsColumn.AllowFocus = False
        Me.Waterunit.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Waterunit.OptionsFilter.AllowAutoFilter = False
        Me.Waterunit.OptionsFilter.AllowFilter = False
        Me.Waterunit.Visible = True
        Me.Waterunit.VisibleIndex = 3
        Me.Waterunit.Width = 133
        '
        'RpWaterunit
        '
        Me.RpWaterunit.AutoHeight = False
        Me.RpWaterunit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpWaterunit.DisplayFormat.FormatString = "n2"
        Me.RpWaterunit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpWaterunit.EditFormat.FormatString = "n2"
        Me.RpWaterunit.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpWaterunit.Name = "RpWaterunit"
        '
        'Waterratenew
        '
        Me.Waterratenew.Caption = "ค่าน้ำ/@"
        Me.Waterratenew.ColumnEdit = Me.RpWaterratenew
        Me.Waterratenew.DisplayFormat.FormatString = "n2"
        Me.Waterratenew.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Waterratenew.FieldName = "Waterrate"
        Me.Waterratenew.Name = "Waterratenew"
        Me.Waterratenew.OptionsColumn.AllowEdit = False
        Me.Waterratenew.OptionsColumn.AllowFocus = False
        Me.Waterratenew.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Waterratenew.OptionsFilter.AllowAutoFilter = False
        Me.Waterratenew.OptionsFilter.AllowFilter = False
        Me.Waterratenew.Visible = True
        Me.Waterratenew.VisibleIndex = 4
        Me.Waterratenew.Width = 116
        '
        'RpWaterratenew
        '
        Me.RpWaterratenew.AutoHeight = False
        Me.RpWaterratenew.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpWaterratenew.DisplayFormat.FormatString = "n2"
        Me.RpWaterratenew.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpWaterratenew.EditFormat.FormatString = "n2"
        Me.RpWaterratenew.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpWaterratenew.Name = "RpWaterratenew"
        '
        'Watermoney
        '
        Me.Watermoney.Caption = "รวมค่าน้ำ"
        Me.Watermoney.ColumnEdit = Me.RpWatermoney
        Me.Watermoney.DisplayFormat.FormatString = "n2"
        Me.Watermoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Watermoney.FieldName = "Watermoney"
        Me.Watermoney.Name = "Watermoney"
        Me.Watermoney.OptionsColumn.AllowEdit = False
        Me.Watermoney.OptionsColumn.AllowFocus = False
        Me.Watermoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Watermoney.OptionsFilter.AllowAutoFilter = False
        Me.Watermoney.OptionsFilter.AllowFilter = False
        Me.Watermoney.Visible = True
        Me.Watermoney.VisibleIndex = 5
        Me.Watermoney.Width = 132
        '
        'RpWatermoney
        '
        Me.RpWatermoney.AutoHeight = False
        Me.RpWatermoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpWatermoney.DisplayFormat.FormatString = "n2"
        Me.RpWatermoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpWatermoney.EditFormat.FormatString = "n2"
        Me.RpWatermoney.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpWatermoney.Name = "RpWatermoney"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.GridControlCarddetail)
        Me.TabPage4.Location = New System.Drawing.Point(4, 23)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(996, 518)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "สถานะการ์ดชำระค่าเช่า  "
        '
        'GridControlCarddetail
        '
        Me.GridControlCarddetail.Location = New System.Drawing.Point(8, 6)
        Me.GridControlCarddetail.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlCarddetail.MainView = Me.GridViewCarddetail
        Me.GridControlCarddetail.Name = "GridControlCarddetail"
        Me.GridControlCarddetail.Size = New System.Drawing.Size(980, 504)
        Me.GridControlCarddetail.TabIndex = 246
        Me.GridControlCarddetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewCarddetail})
        '
        'GridViewCarddetail
        '
        Me.GridViewCarddetail.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCarddetail.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewCarddetail.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCarddetail.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewCarddetail.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewCarddetail.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewCarddetail.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewCarddetail.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewCarddetail.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewCarddetail.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewCarddetail.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewCarddetail.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewCarddetail.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewCarddetail.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewCarddetail.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewCarddetail.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewCarddetail.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewCarddetail.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewCarddetail.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewCarddetail.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewCarddetail.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewCarddetail.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewCarddetail.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCarddetail.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewCarddetail.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCarddetail.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewCarddetail.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewCarddetail.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewCarddetail.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewCarddetail.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewCarddetail.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewCarddetail.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewCarddetail.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewCarddetail.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewCarddetail.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewCarddetail.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewCarddetail.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewCarddetail.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewCarddetail.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewCarddetail.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewCarddetail.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewCarddetail.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewCarddetail.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewCarddetail.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewCarddetail.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCarddetail.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewCarddetail.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCarddetail.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewCarddetail.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewCarddetail.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewCarddetail.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewCarddetail.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewCarddetail.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewCarddetail.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewCarddetail.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewCarddetail.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewCarddetail.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewCarddetail.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewCarddetail.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewCarddetail.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewCarddetail.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewCarddetail.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewCarddetail.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewCarddetail.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewCarddetail.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewCarddetail.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCarddetail.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewCarddetail.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewCarddetail.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewCarddetail.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewCarddetail.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewCarddetail.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewCarddetail.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewCarddetail.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewCarddetail.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewCarddetail.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewCarddetail.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCarddetail.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewCarddetail.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewCarddetail.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewCarddetail.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewCarddetail.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewCarddetail.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewCarddetail.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewCarddetail.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewCarddetail.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewCarddetail.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewCarddetail.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewCarddetail.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewCarddetail.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewCarddetail.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewCarddetail.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewCarddetail.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewCarddetail.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewCarddetail.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewCarddetail.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewCarddetail.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewCarddetail.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewCarddetail.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewCarddetail.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewCarddetail.Appearance.Row.Options.UseBackColor = True
        Me.GridViewCarddetail.Appearance.Row.Options.UseForeColor = True
        Me.GridViewCarddetail.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewCarddetail.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewCarddetail.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewCarddetail.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewCarddetail.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewCarddetail.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewCarddetail.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewCarddetail.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewCarddetail.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ItemsDetail, Me.RoomcodeDetail, Me.Payitem, Me.Calccarddoc, Me.Dateline, Me.Daypay, Me.Paydoc, Me.Totalall, Me.Totalpaymoney, Me.Totalremain, Me.Paystatus})
        Me.GridViewCarddetail.GridControl = Me.GridControlCarddetail
        Me.GridViewCarddetail.Name = "GridViewCarddetail"
        Me.GridViewCarddetail.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewCarddetail.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewCarddetail.OptionsCustomization.AllowGroup = False
        Me.GridViewCarddetail.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewCarddetail.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewCarddetail.OptionsView.ShowGroupPanel = False
        Me.GridViewCarddetail.OptionsView.ShowIndicator = False
        Me.GridViewCarddetail.PaintStyleName = "Office2003"
        '
        'ItemsDetail
        '
        Me.ItemsDetail.Caption = "No."
        Me.ItemsDetail.FieldName = "Items"
        Me.ItemsDetail.Name = "ItemsDetail"
        Me.ItemsDetail.Width = 41
        '
        'RoomcodeDetail
        '
        Me.RoomcodeDetail.Caption = "รหัสห้องพัก"
        Me.RoomcodeDetail.FieldName = "Roomcode"
        Me.RoomcodeDetail.Name = "RoomcodeDetail"
        Me.RoomcodeDetail.OptionsColumn.AllowEdit = False
        Me.RoomcodeDetail.OptionsColumn.AllowFocus = False
        Me.RoomcodeDetail.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.RoomcodeDetail.OptionsFilter.AllowAutoFilter = False
        Me.RoomcodeDetail.OptionsFilter.AllowFilter = False
        Me.RoomcodeDetail.Width = 97
        '
        'Payitem
        '
        Me.Payitem.Caption = "งวดการชำระ"
        Me.Payitem.FieldName = "Payitem"
        Me.Payitem.Name = "Payitem"
        Me.Payitem.OptionsColumn.AllowEdit = False
        Me.Payitem.OptionsColumn.AllowFocus = False
        Me.Payitem.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Payitem.OptionsFilter.AllowAutoFilter = False
        Me.Payitem.OptionsFilter.AllowFilter = False
        Me.Payitem.Visible = True
        Me.Payitem.VisibleIndex = 0
        Me.Payitem.Width = 124
        '
        'Calccarddoc
        '
        Me.Calccarddoc.Caption = "เลขเอกสารแจ้ง"
        Me.Calccarddoc.FieldName = "Calccarddoc"
        Me.Calccarddoc.Name = "Calccarddoc"
        Me.Calccarddoc.OptionsColumn.AllowEdit = False
        Me.Calccarddoc.OptionsColumn.AllowFocus = False
        Me.Calccarddoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Calccarddoc.OptionsFilter.AllowAutoFilter = False
        Me.Calccarddoc.OptionsFilter.AllowFilter = False
        Me.Calccarddoc.Visible = True
        Me.Calccarddoc.VisibleIndex = 2
        Me.Calccarddoc.Width = 124
        '
        'Dateline
        '
        Me.Dateline.Caption = "วันที่ครบกำหนด"
        Me.Dateline.FieldName = "Dateline"
        Me.Dateline.Name = "Dateline"
        Me.Dateline.OptionsColumn.AllowEdit = False
        Me.Dateline.OptionsColumn.AllowFocus = False
        Me.Dateline.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Dateline.OptionsFilter.AllowAutoFilter = False
        Me.Dateline.OptionsFilter.AllowFilter = False
        Me.Dateline.Visible = True
        Me.Dateline.VisibleIndex = 1
        Me.Dateline.Width = 108
        '
        'Daypay
        '
        Me.Daypay.Caption = "วันที่ชำระ"
        Me.Daypay.ColumnEdit = Me.RpDaypay
        Me.Daypay.FieldName = "Daypay"
        Me.Daypay.Name = "Daypay"
        Me.Daypay.OptionsColumn.AllowEdit = False
        Me.Daypay.OptionsColumn.AllowFocus = False
        Me.Daypay.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Daypay.OptionsFilter.AllowAutoFilter = False
        Me.Daypay.OptionsFilter.AllowFilter = False
        Me.Daypay.Visible = True
        Me.Daypay.VisibleIndex = 3
        Me.Daypay.Width = 111
        '
        'Paydoc
        '
        Me.Paydoc.Caption = "เอกสารอ้างอิง"
        Me.Paydoc.ColumnEdit = Me.RepositoryItemComboBox7
        Me.Paydoc.FieldName = "Paydoc"
        Me.Paydoc.Name = "Paydoc"
        Me.Paydoc.OptionsColumn.AllowEdit = False
        Me.Paydoc.OptionsColumn.AllowFocus = False
        Me.Paydoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Paydoc.OptionsFilter.AllowAutoFilter = False
        Me.Paydoc.OptionsFilter.AllowFilter = False
        Me.Paydoc.Visible = True
        Me.Paydoc.VisibleIndex = 4
        Me.Paydoc.Width = 125
        '
        'Totalall
        '
        Me.Totalall.Caption = "รวมทั้งสิ้น"
        Me.Totalall.ColumnEdit = Me.RpTotalall
        Me.Totalall.DisplayFormat.FormatString = "n2"
        Me.Totalall.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totalall.FieldName = "Totalall"
        Me.Totalall.Name = "Totalall"
        Me.Totalall.OptionsColumn.AllowEdit = False
        Me.Totalall.OptionsColumn.AllowFocus = False
        Me.Totalall.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Totalall.OptionsFilter.AllowAutoFilter = False
        Me.Totalall.OptionsFilter.AllowFilter = False
        Me.Totalall.Visible = True
        Me.Totalall.VisibleIndex = 5
        Me.Totalall.Width = 112
        '
        'Totalpaymoney
        '
        Me.Totalpaymoney.Caption = "เงินที่ชำระ"
        Me.Totalpaymoney.ColumnEdit = Me.RpTotalpaymoney
        Me.Totalpaymoney.DisplayFormat.FormatString = "n2"
        Me.Totalpaymoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totalpaymoney.FieldName = "Totalpaymoney"
        Me.Totalpaymoney.Name = "Totalpaymoney"
        Me.Totalpaymoney.OptionsColumn.AllowEdit = False
        Me.Totalpaymoney.OptionsColumn.AllowFocus = False
        Me.Totalpaymoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Totalpaymoney.OptionsFilter.AllowAutoFilter = False
        Me.Totalpaymoney.OptionsFilter.AllowFilter = False
        Me.Totalpaymoney.Visible = True
        Me.Totalpaymoney.VisibleIndex = 6
        Me.Totalpaymoney.Width = 98
        '
        'Totalremain
        '
        Me.Totalremain.Caption = "คงค้าง"
        Me.Totalremain.ColumnEdit = Me.RpTotalremain
        Me.Totalremain.DisplayFormat.FormatString = "n2"
        Me.Totalremain.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totalremain.FieldName = "Totalremain"
        Me.Totalremain.Name = "Totalremain"
        Me.Totalremain.OptionsColumn.AllowEdit = False
        Me.Totalremain.OptionsColumn.AllowFocus = False
        Me.Totalremain.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Totalremain.OptionsFilter.AllowAutoFilter = False
        Me.Totalremain.OptionsFilter.AllowFilter = False
        Me.Totalremain.Visible = True
        Me.Totalremain.VisibleIndex = 7
        Me.Totalremain.Width = 125
        '
        'Paystatus
        '
        Me.Paystatus.Caption = "สถานะ"
        Me.Paystatus.FieldName = "Paystatus"
        Me.Paystatus.Name = "Paystatus"
        Me.Paystatus.OptionsColumn.AllowEdit = False
        Me.Paystatus.OptionsColumn.AllowFocus = False
        Me.Paystatus.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Paystatus.OptionsFilter.AllowAutoFilter = False
        Me.Paystatus.OptionsFilter.AllowFilter = False
        Me.Paystatus.Visible = True
        Me.Paystatus.VisibleIndex = 8
        Me.Paystatus.Width = 51
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage6.Controls.Add(Me.GridControlMaintainroom)
        Me.TabPage6.Location = New System.Drawing.Point(4, 23)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(996, 518)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "ข้อมูลการซ่อมบำรุงห้องพัก   "
        '
        'GridControlMaintainroom
        '
        Me.GridControlMaintainroom.Location = New System.Drawing.Point(8, 6)
        Me.GridControlMaintainroom.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlMaintainroom.MainView = Me.GridViewMaintainroom
        Me.GridControlMaintainroom.Name = "GridControlMaintainroom"
        Me.GridControlMaintainroom.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemButtonEdit10, Me.RepositoryItemComboBox18, Me.RepositoryItemComboBox19, Me.RepositoryItemButtonEdit11, Me.RpMenddes, Me.RepositoryItemCalcEdit21, Me.RepositoryItemCalcEdit20, Me.RepositoryItemComboBox20, Me.RepositoryItemComboBox21, Me.RepositoryItemButtonEdit12, Me.RpTotalallMend, Me.RepositoryItemCalcEdit24, Me.RepositoryItemCalcEdit23, Me.RepositoryItemComboBox22})
        Me.GridControlMaintainroom.Size = New System.Drawing.Size(980, 504)
        Me.GridControlMaintainroom.TabIndex = 202
        Me.GridControlMaintainroom.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewMaintainroom})
        '
        'GridViewMaintainroom
        '
        Me.GridViewMaintainroom.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewMaintainroom.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewMaintainroom.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewMaintainroom.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewMaintainroom.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewMaintainroom.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewMaintainroom.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewMaintainroom.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewMaintainroom.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewMaintainroom.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewMaintainroom.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewMaintainroom.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewMaintainroom.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewMaintainroom.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewMaintainroom.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewMaintainroom.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewMaintainroom.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewMaintainroom.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewMaintainroom.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewMaintainroom.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewMaintainroom.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewMaintainroom.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewMaintainroom.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewMaintainroom.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewMaintainroom.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewMaintainroom.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewMaintainroom.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewMaintainroom.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewMaintainroom.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewMaintainroom.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewMaintainroom.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewMaintainroom.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewMaintainroom.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewMaintainroom.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewMaintainroom.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewMaintainroom.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewMaintainroom.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewMaintainroom.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewMaintainroom.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewMaintainroom.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewMaintainroom.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewMaintainroom.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewMaintainroom.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewMaintainroom.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewMaintainroom.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewMaintainroom.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewMaintainroom.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewMaintainroom.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewMaintainroom.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewMaintainroom.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewMaintainroom.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewMaintainroom.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewMaintainroom.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewMaintainroom.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewMaintainroom.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewMaintainroom.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewMaintainroom.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewMaintainroom.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewMaintainroom.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewMaintainroom.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewMaintainroom.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewMaintainroom.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewMaintainroom.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewMaintainroom.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewMaintainroom.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewMaintainroom.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewMaintainroom.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewMaintainroom.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewMaintainroom.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewMaintainroom.Appearance.Row.Options.UseBackColor = True
        Me.GridViewMaintainroom.Appearance.Row.Options.UseForeColor = True
        Me.GridViewMaintainroom.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewMaintainroom.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewMaintainroom.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewMaintainroom.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewMaintainroom.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewMaintainroom.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewMaintainroom.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewMaintainroom.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Docno, Me.Days, Me.Times, Me.Maintaindes1, Me.Maintaindes2, Me.Doccode, Me.Doctitle, Me.Personcode, Me.Persontitle, Me.Personname, Me.Techcode, Me.Techtitle, Me.Techname, Me.TotalallMend, Me.Maintainstatus})
        Me.GridViewMaintainroom.GridControl = Me.GridControlMaintainroom
        Me.GridViewMaintainroom.Name = "GridViewMaintainroom"
        Me.GridViewMaintainroom.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewMaintainroom.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewMaintainroom.OptionsCustomization.AllowGroup = False
        Me.GridViewMaintainroom.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewMaintainroom.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewMaintainroom.OptionsView.ShowGroupPanel = False
        Me.GridViewMaintainroom.OptionsView.ShowIndicator = False
        Me.GridViewMaintainroom.PaintStyleName = "Office2003"
        '
        'Docno
        '
        Me.Docno.Caption = "เลขที่การซ่อม"
        Me.Docno.FieldName = "Docno"
        Me.Docno.Name = "Docno"
        Me.Docno.OptionsColumn.AllowEdit = False
        Me.Docno.OptionsColumn.AllowFocus = False
        Me.Docno.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Docno.OptionsFilter.AllowAutoFilter = False
        Me.Docno.OptionsFilter.AllowFilter = False
        Me.Docno.Visible = True
        Me.Docno.VisibleIndex = 0
        Me.Docno.Width = 120
        '
        'Days
        '
        Me.Days.Caption = "วันที่"
        Me.Days.FieldName = "Days"
        Me.Days.Name = "Days"
        Me.Days.OptionsColumn.AllowEdit = False
        Me.Days.OptionsColumn.AllowFocus = False
        Me.Days.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Days.OptionsFilter.AllowAutoFilter = False
        Me.Days.OptionsFilter.AllowFilter = False
        Me.Days.Visible = True
        Me.Days.VisibleIndex = 1
        Me.Days.Width = 107
        '
        'Times
        '
        Me.Times.Caption = "เวลา"
        Me.Times.FieldName = "Times"
        Me.Times.Name = "Times"
        Me.Times.OptionsColumn.AllowEdit = False
        Me.Times.OptionsColumn.AllowFocus = False
        Me.Times.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Times.OptionsFilter.AllowAutoFilter = False
        Me.Times.OptionsFilter.AllowFilter = False
        Me.Times.Visible = True
        Me.Times.VisibleIndex = 2
        Me.Times.Width = 80
        '
        'Maintaindes1
        '
        Me.Maintaindes1.Caption = "รายละเอียด"
        Me.Maintaindes1.FieldName = "Maintaindes1"
        Me.Maintaindes1.Name = "Maintaindes1"
        Me.Maintaindes1.OptionsColumn.AllowEdit = False
        Me.Maintaindes1.OptionsColumn.AllowFocus = False
        Me.Maintaindes1.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Maintaindes1.OptionsFilter.AllowAutoFilter = False
        Me.Maintaindes1.OptionsFilter.AllowFilter = False
        Me.Maintaindes1.Visible = True
        Me.Maintaindes1.VisibleIndex = 3
        Me.Maintaindes1.Width = 167
        '
        'Maintaindes2
        '
        Me.Maintaindes2.Caption = " "
        Me.Maintaindes2.FieldName = "Maintaindes2"
        Me.Maintaindes2.Name = "Maintaindes2"
        Me.Maintaindes2.OptionsColumn.AllowEdit = False
        Me.Maintaindes2.OptionsColumn.AllowFocus = False
        Me.Maintaindes2.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Maintaindes2.OptionsFilter.AllowAutoFilter = False
        Me.Maintaindes2.OptionsFilter.AllowFilter = False
        Me.Maintaindes2.Visible = True
        Me.Maintaindes2.VisibleIndex = 4
        Me.Maintaindes2.Width = 183
        '
        'Doccode
        '
        Me.Doccode.Caption = "รหัสผู้แจ้งซ่อม"
        Me.Doccode.ColumnEdit = Me.RepositoryItemComboBox18
        Me.Doccode.FieldName = "Doccode"
        Me.Doccode.Name = "Doccode"
        Me.Doccode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Doccode.OptionsFilter.AllowAutoFilter = False
        Me.Doccode.OptionsFilter.AllowFilter = False
        Me.Doccode.Width = 74
        '
        'RepositoryItemComboBox18
        '
        Me.RepositoryItemComboBox18.AutoHeight = False
        Me.RepositoryItemComboBox18.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox18.Name = "RepositoryItemComboBox18"
        Me.RepositoryItemComboBox18.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'Doctitle
        '
        Me.Doctitle.Caption = "คำนำหน้าชื่อ"
        Me.Doctitle.ColumnEdit = Me.RepositoryItemComboBox19
        Me.Doctitle.FieldName = "Doctitle"
        Me.Doctitle.Name = "Doctitle"
        Me.Doctitle.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Doctitle.OptionsFilter.AllowAutoFilter = False
        Me.Doctitle.OptionsFilter.AllowFilter = False
        '
        'RepositoryItemComboBox19
        '
        Me.RepositoryItemComboBox19.AutoHeight = False
        Me.RepositoryItemComboBox19.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox19.Name = "RepositoryItemComboBox19"
        Me.RepositoryItemComboBox19.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'Personcode
        '
        Me.Personcode.Caption = "รหัสผู้รับเรื่อง"
        Me.Personcode.ColumnEdit = Me.RepositoryItemCalcEdit20
        Me.Personcode.FieldName = "Personcode"
        Me.Personcode.Name = "Personcode"
        Me.Personcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.Personcode.OptionsFilter.AllowAutoFilter = False
        Me.Personcode.OptionsFilter.AllowFilter = False
        Me.Personcode.Width = 59
    End Sub

End Class
