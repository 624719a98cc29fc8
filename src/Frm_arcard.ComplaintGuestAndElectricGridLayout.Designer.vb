Partial Class Frm_arcard
    Inherits System.Windows.Forms.Form

    'หมายเหตุ: ขั้นตอนต่อไปนี้จำเป็นสำหรับ Windows Form Designer
    'สามารถแก้ไขได้โดยใช้ Windows Form Designer  
    'ห้ามแก้ไขด้วยตัวแก้ไขโค้ด
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Me.GridViewComplaint.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewComplaint.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewComplaint.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewComplaint.Appearance.Row.Options.UseBackColor = True
        Me.GridViewComplaint.Appearance.Row.Options.UseForeColor = True
        Me.GridViewComplaint.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewComplaint.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewComplaint.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewComplaint.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewComplaint.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewComplaint.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewComplaint.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewComplaint.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewComplaint.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Complaintdoc, Me.DaysComplain, Me.TimesComplaint, Me.Complaintdes1, Me.PersoncodeComplaint, Me.PersontitleComplaint, Me.PersonnameComplaint, Me.Daymanage, Me.Managecode, Me.Managetitle, Me.Managename, Me.Managedes, Me.Managestatus})
        Me.GridViewComplaint.GridControl = Me.GridControlComplaint
        Me.GridViewComplaint.Name = "GridViewComplaint"
        Me.GridViewComplaint.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewComplaint.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewComplaint.OptionsCustomization.AllowGroup = False
        Me.GridViewComplaint.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewComplaint.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewComplaint.OptionsView.ShowGroupPanel = False
        Me.GridViewComplaint.OptionsView.ShowIndicator = False
        Me.GridViewComplaint.PaintStyleName = "Office2003"
        '
        'Complaintdoc
        '
        Me.Complaintdoc.Caption = "เลขที่อ้างอิง"
        Me.Complaintdoc.FieldName = "Docno"
        Me.Complaintdoc.Name = "Complaintdoc"
        Me.Complaintdoc.OptionsColumn.AllowEdit = False
        Me.Complaintdoc.OptionsColumn.AllowFocus = False
        Me.Complaintdoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.Complaintdoc.OptionsFilter.AllowAutoFilter = False
        Me.Complaintdoc.OptionsFilter.AllowFilter = False
        Me.Complaintdoc.Visible = True
        Me.Complaintdoc.VisibleIndex = 0
        Me.Complaintdoc.Width = 90
        '
        'DaysComplain
        '
        Me.DaysComplain.Caption = "วันที่"
        Me.DaysComplain.FieldName = "Days"
        Me.DaysComplain.Name = "DaysComplain"
        Me.DaysComplain.OptionsColumn.AllowEdit = False
        Me.DaysComplain.OptionsColumn.AllowFocus = False
        Me.DaysComplain.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.DaysComplain.OptionsFilter.AllowAutoFilter = False
        Me.DaysComplain.OptionsFilter.AllowFilter = False
        Me.DaysComplain.Visible = True
        Me.DaysComplain.VisibleIndex = 1
        Me.DaysComplain.Width = 82
        '
        'TimesComplaint
        '
        Me.TimesComplaint.Caption = "เวลา"
        Me.TimesComplaint.FieldName = "Times"
        Me.TimesComplaint.Name = "TimesComplaint"
        Me.TimesComplaint.OptionsColumn.AllowEdit = False
        Me.TimesComplaint.OptionsColumn.AllowFocus = False
        Me.TimesComplaint.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.TimesComplaint.OptionsFilter.AllowAutoFilter = False
        Me.TimesComplaint.OptionsFilter.AllowFilter = False
        Me.TimesComplaint.Visible = True
        Me.TimesComplaint.VisibleIndex = 2
        Me.TimesComplaint.Width = 68
        '
        'Complaintdes1
        '
        Me.Complaintdes1.Caption = "เรื่องร้องเรียน"
        Me.Complaintdes1.FieldName = "Complaintdes1"
        Me.Complaintdes1.Name = "Complaintdes1"
        Me.Complaintdes1.OptionsColumn.AllowEdit = False
        Me.Complaintdes1.OptionsColumn.AllowFocus = False
        Me.Complaintdes1.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.Complaintdes1.OptionsFilter.AllowAutoFilter = False
        Me.Complaintdes1.OptionsFilter.AllowFilter = False
        Me.Complaintdes1.Visible = True
        Me.Complaintdes1.VisibleIndex = 3
        Me.Complaintdes1.Width = 126
        '
        'PersoncodeComplaint
        '
        Me.PersoncodeComplaint.Caption = "รหัสผู้รับเรื่อง"
        Me.PersoncodeComplaint.FieldName = "Personcode"
        Me.PersoncodeComplaint.Name = "PersoncodeComplaint"
        Me.PersoncodeComplaint.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.PersoncodeComplaint.OptionsFilter.AllowAutoFilter = False
        Me.PersoncodeComplaint.OptionsFilter.AllowFilter = False
        Me.PersoncodeComplaint.Width = 72
        '
        'PersontitleComplaint
        '
        Me.PersontitleComplaint.Caption = "คำนำหน้าชื่อ"
        Me.PersontitleComplaint.ColumnEdit = Me.RepositoryItemComboBox2
        Me.PersontitleComplaint.FieldName = "Persontitle"
        Me.PersontitleComplaint.Name = "PersontitleComplaint"
        Me.PersontitleComplaint.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.PersontitleComplaint.OptionsFilter.AllowAutoFilter = False
        Me.PersontitleComplaint.OptionsFilter.AllowFilter = False
        Me.PersontitleComplaint.Width = 74
        '
        'PersonnameComplaint
        '
        Me.PersonnameComplaint.Caption = "ชื่อผู้รับเรื่อง"
        Me.PersonnameComplaint.ColumnEdit = Me.RepositoryItemButtonEdit2
        Me.PersonnameComplaint.FieldName = "Personname"
        Me.PersonnameComplaint.Name = "PersonnameComplaint"
        Me.PersonnameComplaint.OptionsColumn.AllowEdit = False
        Me.PersonnameComplaint.OptionsColumn.AllowFocus = False
        Me.PersonnameComplaint.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.PersonnameComplaint.OptionsFilter.AllowAutoFilter = False
        Me.PersonnameComplaint.OptionsFilter.AllowFilter = False
        Me.PersonnameComplaint.Visible = True
        Me.PersonnameComplaint.VisibleIndex = 4
        Me.PersonnameComplaint.Width = 111
        '
        'Daymanage
        '
        Me.Daymanage.Caption = "วันที่ดำเนินการ"
        Me.Daymanage.FieldName = "Daymanage"
        Me.Daymanage.Name = "Daymanage"
        Me.Daymanage.OptionsColumn.AllowEdit = False
        Me.Daymanage.OptionsColumn.AllowFocus = False
        Me.Daymanage.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.Daymanage.OptionsFilter.AllowAutoFilter = False
        Me.Daymanage.OptionsFilter.AllowFilter = False
        Me.Daymanage.Visible = True
        Me.Daymanage.VisibleIndex = 5
        Me.Daymanage.Width = 102
        '
        'Managecode
        '
        Me.Managecode.Caption = "รหัสผู้ดำเนินการ"
        Me.Managecode.ColumnEdit = Me.RepositoryItemCalcEdit6
        Me.Managecode.FieldName = "Managecode"
        Me.Managecode.Name = "Managecode"
        Me.Managecode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.Managecode.OptionsFilter.AllowAutoFilter = False
        Me.Managecode.OptionsFilter.AllowFilter = False
        Me.Managecode.Width = 59
        '
        'Managetitle
        '
        Me.Managetitle.Caption = "คำนำหน้าชื่อ"
        Me.Managetitle.ColumnEdit = Me.RepositoryItemCalcEdit7
        Me.Managetitle.FieldName = "Managetitle"
        Me.Managetitle.Name = "Managetitle"
        Me.Managetitle.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.Managetitle.OptionsFilter.AllowAutoFilter = False
        Me.Managetitle.OptionsFilter.AllowFilter = False
        Me.Managetitle.Width = 63
        '
        'Managename
        '
        Me.Managename.Caption = "ชื่อผู้ดำเนินการ"
        Me.Managename.FieldName = "Managename"
        Me.Managename.Name = "Managename"
        Me.Managename.OptionsColumn.AllowEdit = False
        Me.Managename.OptionsColumn.AllowFocus = False
        Me.Managename.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.Managename.OptionsFilter.AllowAutoFilter = False
        Me.Managename.OptionsFilter.AllowFilter = False
        Me.Managename.Visible = True
        Me.Managename.VisibleIndex = 6
        Me.Managename.Width = 92
        '
        'Managedes
        '
        Me.Managedes.Caption = "รายละเอียด"
        Me.Managedes.ColumnEdit = Me.RepositoryItemComboBox4
        Me.Managedes.FieldName = "Managedes"
        Me.Managedes.Name = "Managedes"
        Me.Managedes.OptionsColumn.AllowEdit = False
        Me.Managedes.OptionsColumn.AllowFocus = False
        Me.Managedes.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.Managedes.OptionsFilter.AllowAutoFilter = False
        Me.Managedes.OptionsFilter.AllowFilter = False
        Me.Managedes.Visible = True
        Me.Managedes.VisibleIndex = 7
        Me.Managedes.Width = 117
        '
        'Managestatus
        '
        Me.Managestatus.Caption = "สถานะ"
        Me.Managestatus.ColumnEdit = Me.RepositoryItemButtonEdit3
        Me.Managestatus.FieldName = "Managestatus"
        Me.Managestatus.Name = "Managestatus"
        Me.Managestatus.OptionsColumn.AllowEdit = False
        Me.Managestatus.OptionsColumn.AllowFocus = False
        Me.Managestatus.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.Managestatus.OptionsFilter.AllowAutoFilter = False
        Me.Managestatus.OptionsFilter.AllowFilter = False
        Me.Managestatus.Visible = True
        Me.Managestatus.VisibleIndex = 8
        Me.Managestatus.Width = 59
        '
        'ReDaymanage
        '
        Me.ReDaymanage.AutoHeight = False
        Me.ReDaymanage.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ReDaymanage.Name = "ReDaymanage"
        Me.ReDaymanage.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'GridControlGuest
        '
        Me.GridControlGuest.Location = New System.Drawing.Point(8, 46)
        Me.GridControlGuest.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlGuest.MainView = Me.GridViewGuest
        Me.GridControlGuest.Name = "GridControlGuest"
        Me.GridControlGuest.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpArcode})
        Me.GridControlGuest.Size = New System.Drawing.Size(980, 210)
        Me.GridControlGuest.TabIndex = 202
        Me.GridControlGuest.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewGuest})
        '
        'GridViewGuest
        '
        Me.GridViewGuest.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewGuest.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewGuest.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewGuest.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewGuest.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewGuest.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewGuest.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewGuest.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewGuest.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewGuest.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewGuest.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewGuest.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewGuest.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewGuest.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewGuest.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewGuest.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewGuest.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewGuest.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewGuest.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewGuest.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewGuest.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewGuest.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewGuest.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewGuest.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewGuest.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewGuest.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewGuest.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewGuest.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewGuest.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewGuest.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewGuest.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewGuest.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewGuest.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewGuest.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewGuest.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewGuest.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewGuest.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewGuest.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewGuest.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewGuest.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewGuest.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewGuest.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewGuest.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewGuest.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewGuest.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewGuest.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewGuest.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewGuest.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewGuest.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewGuest.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewGuest.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewGuest.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewGuest.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewGuest.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewGuest.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewGuest.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewGuest.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewGuest.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewGuest.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewGuest.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewGuest.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewGuest.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewGuest.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewGuest.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewGuest.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewGuest.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewGuest.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewGuest.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewGuest.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewGuest.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewGuest.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewGuest.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewGuest.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewGuest.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewGuest.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewGuest.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewGuest.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewGuest.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewGuest.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewGuest.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewGuest.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewGuest.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewGuest.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewGuest.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewGuest.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewGuest.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewGuest.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewGuest.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewGuest.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewGuest.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewGuest.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewGuest.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewGuest.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewGuest.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewGuest.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewGuest.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewGuest.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewGuest.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewGuest.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewGuest.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewGuest.Appearance.Row.Options.UseBackColor = True
        Me.GridViewGuest.Appearance.Row.Options.UseForeColor = True
        Me.GridViewGuest.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewGuest.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewGuest.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewGuest.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewGuest.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewGuest.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewGuest.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewGuest.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewGuest.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Arcode, Me.Artitle, Me.Arname, Me.Artel, Me.Aremail, Me.Arnickname})
        Me.GridViewGuest.GridControl = Me.GridControlGuest
        Me.GridViewGuest.Name = "GridViewGuest"
        Me.GridViewGuest.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewGuest.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewGuest.OptionsCustomization.AllowGroup = False
        Me.GridViewGuest.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewGuest.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewGuest.OptionsView.ShowGroupPanel = False
        Me.GridViewGuest.OptionsView.ShowIndicator = False
        Me.GridViewGuest.PaintStyleName = "Office2003"
        '
        'Arcode
        '
        Me.Arcode.Caption = "รหัสผู้เข้าพัก"
        Me.Arcode.ColumnEdit = Me.RpArcode
        Me.Arcode.FieldName = "Arcode"
        Me.Arcode.Name = "Arcode"
        Me.Arcode.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.Arcode.OptionsFilter.AllowAutoFilter = False
        Me.Arcode.OptionsFilter.AllowFilter = False
        Me.Arcode.Visible = True
        Me.Arcode.VisibleIndex = 0
        Me.Arcode.Width = 100
        '
        'RpArcode
        '
        Me.RpArcode.AutoHeight = False
        Me.RpArcode.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpArcode.Name = "RpArcode"
        '
        'Artitle
        '
        Me.Artitle.Caption = "คำนำหน้าชื่อ"
        Me.Artitle.FieldName = "Artitle"
        Me.Artitle.Name = "Artitle"
        Me.Artitle.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.Artitle.OptionsFilter.AllowAutoFilter = False
        Me.Artitle.OptionsFilter.AllowFilter = False
        Me.Artitle.Visible = True
        Me.Artitle.VisibleIndex = 1
        Me.Artitle.Width = 92
        '
        'Arname
        '
        Me.Arname.Caption = "ชื่อ"
        Me.Arname.FieldName = "Arname"
        Me.Arname.Name = "Arname"
        Me.Arname.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.Arname.OptionsFilter.AllowAutoFilter = False
        Me.Arname.OptionsFilter.AllowFilter = False
        Me.Arname.Visible = True
        Me.Arname.VisibleIndex = 2
        Me.Arname.Width = 197
        '
        'Artel
        '
        Me.Artel.Caption = "เบอร์โทร"
        Me.Artel.FieldName = "Artel"
        Me.Artel.Name = "Artel"
        Me.Artel.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.Artel.OptionsFilter.AllowAutoFilter = False
        Me.Artel.OptionsFilter.AllowFilter = False
        Me.Artel.Visible = True
        Me.Artel.VisibleIndex = 3
        Me.Artel.Width = 138
        '
        'Aremail
        '
        Me.Aremail.Caption = "E-mail"
        Me.Aremail.FieldName = "Aremail"
        Me.Aremail.Name = "Aremail"
        Me.Aremail.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.Aremail.OptionsFilter.AllowAutoFilter = False
        Me.Aremail.OptionsFilter.AllowFilter = False
        Me.Aremail.Visible = True
        Me.Aremail.VisibleIndex = 4
        Me.Aremail.Width = 104
        '
        'Arnickname
        '
        Me.Arnickname.Caption = "ชื่อเล่น"
        Me.Arnickname.FieldName = "Arnickname"
        Me.Arnickname.Name = "Arnickname"
        Me.Arnickname.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.Arnickname.OptionsFilter.AllowAutoFilter = False
        Me.Arnickname.OptionsFilter.AllowFilter = False
        Me.Arnickname.Visible = True
        Me.Arnickname.VisibleIndex = 5
        Me.Arnickname.Width = 98
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage3.Controls.Add(Me.LbElectric)
        Me.TabPage3.Controls.Add(Me.LbWater)
        Me.TabPage3.Controls.Add(Me.GridControlElectric)
        Me.TabPage3.Controls.Add(Me.GridControlWater)
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(996, 518)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "ค่าน้ำ / ค่าไฟฟ้า"
        '
        'LbElectric
        '
        Me.LbElectric.AutoSize = True
        Me.LbElectric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbElectric.ForeColor = System.Drawing.Color.Red
        Me.LbElectric.Location = New System.Drawing.Point(888, 264)
        Me.LbElectric.Name = "LbElectric"
        Me.LbElectric.Size = New System.Drawing.Size(100, 13)
        Me.LbElectric.TabIndex = 211
        Me.LbElectric.Text = "รายละเอียดค่าไฟฟ้า"
        Me.LbElectric.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LbWater
        '
        Me.LbWater.AutoSize = True
        Me.LbWater.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbWater.ForeColor = System.Drawing.Color.Red
        Me.LbWater.Location = New System.Drawing.Point(902, 8)
        Me.LbWater.Name = "LbWater"
        Me.LbWater.Size = New System.Drawing.Size(86, 13)
        Me.LbWater.TabIndex = 210
        Me.LbWater.Text = "รายละเอียดค่าน้ำ"
        Me.LbWater.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GridControlElectric
        '
        Me.GridControlElectric.Location = New System.Drawing.Point(8, 288)
        Me.GridControlElectric.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlElectric.MainView = Me.GridViewElectric
        Me.GridControlElectric.Name = "GridControlElectric"
        Me.GridControlElectric.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpElectricmoney, Me.RpElectricunit, Me.RpElectricendno, Me.RpElectricbeginno, Me.RpElectricratenew})
        Me.GridControlElectric.Size = New System.Drawing.Size(980, 217)
        Me.GridControlElectric.TabIndex = 204
        Me.GridControlElectric.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewElectric})
        '
        'GridViewElectric
        '
        Me.GridViewElectric.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewElectric.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewElectric.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewElectric.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewElectric.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewElectric.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewElectric.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewElectric.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewElectric.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewElectric.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewElectric.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewElectric.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewElectric.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewElectric.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewElectric.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewElectric.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewElectric.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewElectric.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewElectric.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewElectric.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewElectric.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewElectric.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewElectric.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewElectric.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewElectric.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewElectric.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewElectric.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewElectric.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewElectric.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewElectric.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewElectric.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewElectric.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewElectric.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewElectric.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewElectric.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewElectric.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewElectric.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewElectric.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewElectric.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewElectric.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewElectric.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewElectric.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewElectric.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewElectric.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewElectric.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewElectric.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewElectric.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewElectric.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewElectric.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewElectric.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewElectric.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewElectric.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewElectric.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewElectric.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewElectric.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewElectric.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewElectric.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewElectric.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewElectric.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewElectric.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewElectric.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewElectric.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewElectric.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewElectric.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewElectric.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewElectric.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewElectric.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewElectric.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewElectric.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewElectric.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewElectric.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewElectric.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewElectric.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewElectric.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewElectric.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewElectric.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewElectric.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewElectric.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewElectric.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewElectric.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewElectric.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewElectric.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewElectric.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewElectric.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewElectric.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewElectric.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewElectric.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewElectric.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewElectric.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewElectric.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewElectric.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewElectric.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewElectric.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewElectric.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewElectric.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewElectric.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewElectric.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewElectric.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewElectric.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewElectric.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewElectric.Appearance.Row.Options.UseBackColor = True
        Me.GridViewElectric.Appearance.Row.Options.UseForeColor = True
        Me.GridViewElectric.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewElectric.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewElectric.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewElectric.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewElectric.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewElectric.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewElectric.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewElectric.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewElectric.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ItemsElectric, Me.RoomcodeElectric, Me.PayitemElectric, Me.Electricbeginno, Me.Electricendno, Me.Electricunit, Me.Electricratenew, Me.Electricmoney})
        Me.GridViewElectric.GridControl = Me.GridControlElectric
        Me.GridViewElectric.Name = "GridViewElectric"
        Me.GridViewElectric.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewElectric.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewElectric.OptionsCustomization.AllowGroup = False
        Me.GridViewElectric.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewElectric.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewElectric.OptionsView.ShowGroupPanel = False
        Me.GridViewElectric.OptionsView.ShowIndicator = False
        Me.GridViewElectric.PaintStyleName = "Office2003"
        '
        'ItemsElectric
        '
        Me.ItemsElectric.Caption = "No."
        Me.ItemsElectric.FieldName = "Items"
        Me.ItemsElectric.Name = "ItemsElectric"
        Me.ItemsElectric.Width = 41
        '
        'RoomcodeElectric
        '
        Me.RoomcodeElectric.Caption = "รหัสห้องพัก"
        Me.RoomcodeElectric.FieldName = "Roomcode"
        Me.RoomcodeElectric.Name = "RoomcodeElectric"
        Me.RoomcodeElectric.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.RoomcodeElectric.OptionsFilter.AllowAutoFilter = False
        Me.RoomcodeElectric.OptionsFilter.AllowFilter = False
        Me.RoomcodeElectric.Width = 69
        '
        'PayitemElectric
        '
        Me.PayitemElectric.Caption = "งวดการชำระ"
        Me.PayitemElectric.FieldName = "Payitem"
        Me.PayitemElectric.Name = "PayitemElectric"
        Me.PayitemElectric.OptionsColumn.AllowEdit = False
        Me.PayitemElectric.OptionsColumn.AllowFocus = False
        Me.PayitemElectric.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.PayitemElectric.OptionsFilter.AllowAutoFilter = False
        Me.PayitemElectric.OptionsFilter.AllowFilter = False
        Me.PayitemElectric.Visible = True
        Me.PayitemElectric.VisibleIndex = 0
        Me.PayitemElectric.Width = 155
        '
        'Electricbeginno
        '
        Me.Electricbeginno.Caption = "เลขมิเตอร์เริ่มต้น"
        Me.Electricbeginno.ColumnEdit = Me.RpElectricbeginno
        Me.Electricbeginno.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Electricbeginno.FieldName = "Electricbeginno"
        Me.Electricbeginno.Name = "Electricbeginno"
        Me.Electricbeginno.OptionsColumn.AllowEdit = False
        Me.Electricbeginno.OptionsColumn.AllowFocus = False
        Me.Electricbeginno.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.Electricbeginno.OptionsFilter.AllowAutoFilter = False
        Me.Electricbeginno.OptionsFilter.AllowFilter = False
        Me.Electricbeginno.Visible = True
        Me.Electricbeginno.VisibleIndex = 1
        Me.Electricbeginno.Width = 163
        '
        'RpElectricbeginno
        '
        Me.RpElectricbeginno.AutoHeight = False
        Me.RpElectricbeginno.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpElectricbeginno.DisplayFormat.FormatString = "n2"
        Me.RpElectricbeginno.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpElectricbeginno.EditFormat.FormatString = "n2"
        Me.RpElectricbeginno.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpElectricbeginno.Name = "RpElectricbeginno"
        '
        'Electricendno
        '
        Me.Electricendno.Caption = "ถึงเลขที่"
        Me.Electricendno.ColumnEdit = Me.RpElectricendno
        Me.Electricendno.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Electricendno.FieldName = "Electricendno"
        Me.Electricendno.Name = "Electricendno"
        Me.Electricendno.OptionsColumn.AllowEdit = False
        Me.Electricendno.OptionsColumn.AllowFocus = False
        Me.Electricendno.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.Electricendno.OptionsFilter.AllowAutoFilter = False
        Me.Electricendno.OptionsFilter.AllowFilter = False
        Me.Electricendno.Visible = True
        Me.Electricendno.VisibleIndex = 2
        Me.Electricendno.Width = 151
        '
        'RpElectricendno
        '
        Me.RpElectricendno.AutoHeight = False
        Me.RpElectricendno.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpElectricendno.DisplayFormat.FormatString = "n2"
        Me.RpElectricendno.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpElectricendno.EditFormat.FormatString = "n2"
        Me.RpElectricendno.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpElectricendno.Name = "RpElectricendno"
        '
        'Electricunit
        '
        Me.Electricunit.Caption = "จำนวนหน่วย"
        Me.Electricunit.ColumnEdit = Me.RpElectricunit
        Me.Electricunit.DisplayFormat.FormatString = "n2"
        Me.Electricunit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Electricunit.FieldName = "Electricunit"
        Me.Electricunit.Name = "Electricunit"
        Me.Electricunit.OptionsColumn.AllowEdit = False
        Me.Electricunit.OptionsColumn.AllowFocus = False
        Me.Electricunit.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.Electricunit.OptionsFilter.AllowAutoFilter = False
        Me.Electricunit.OptionsFilter.AllowFilter = False
        Me.Electricunit.Visible = True
        Me.Electricunit.VisibleIndex = 3
        Me.Electricunit.Width = 134
        '
        'RpElectricunit
        '
        Me.RpElectricunit.AutoHeight = False
        Me.RpElectricunit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpElectricunit.DisplayFormat.FormatString = "n2"
        Me.RpElectricunit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpElectricunit.EditFormat.FormatString = "n2"
        Me.RpElectricunit.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpElectricunit.Name = "RpElectricunit"
        '
        'Electricratenew
        '
        Me.Electricratenew.Caption = "คาไฟฟ้า/@"
        Me.Electricratenew.ColumnEdit = Me.RpElectricratenew
        Me.Electricratenew.DisplayFormat.FormatString = "n2"
        Me.Electricratenew.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Electricratenew.FieldName = "Electricrate"
        Me.Electricratenew.Name = "Electricratenew"
        Me.Electricratenew.OptionsColumn.AllowEdit = False
        Me.Electricratenew.OptionsColumn.AllowFocus = False
        Me.Electricratenew.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.Electricratenew.OptionsFilter.AllowAutoFilter = False
        Me.Electricratenew.OptionsFilter.AllowFilter = False
        Me.Electricratenew.Visible = True
        Me.Electricratenew.VisibleIndex = 4
        Me.Electricratenew.Width = 113
        '
        'RpElectricratenew
        '
        Me.RpElectricratenew.AutoHeight = False
        Me.RpElectricratenew.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpElectricratenew.DisplayFormat.FormatString = "n2"
        Me.RpElectricratenew.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpElectricratenew.EditFormat.FormatString = "n2"
        Me.RpElectricratenew.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpElectricratenew.Name = "RpElectricratenew"
        '
        'Electricmoney
        '
        Me.Electricmoney.Caption = "รวมค่าไฟฟ้า"
        Me.Electricmoney.ColumnEdit = Me.RpElectricmoney
        Me.Electricmoney.DisplayFormat.FormatString = "n2"
        Me.Electricmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Electricmoney.FieldName = "Electricmoney"
        Me.Electricmoney.Name = "Electricmoney"
        Me.Electricmoney.OptionsColumn.AllowEdit = False
        Me.Electricmoney.OptionsColumn.AllowFocus = False
        Me.Electricmoney.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[True]
        Me.Electricmoney.OptionsFilter.AllowAutoFilter = False
        Me.Electricmoney.OptionsFilter.AllowFilter = False
        Me.Electricmoney.Visible = True
        Me.Electricmoney.VisibleIndex = 5
        Me.Electricmoney.Width = 131
        '
        'RpElectricmoney
        '
        Me.RpElectricmoney.AutoHeight = False
        Me.RpElectricmoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpElectricmoney.DisplayFormat.FormatString = "n2"
        Me.RpElectricmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpElectricmoney.EditFormat.FormatString = "n2"
        Me.RpElectricmoney.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpElectricmoney.Name = "RpElectricmoney"
        '
        'GridControlWater
        '
        Me.GridControlWater.Location = New System.Drawing.Point(8, 28)
        Me.GridControlWater.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlWater.MainView = Me.GridViewWater
        Me.GridControlWater.Name = "GridControlWater"
        Me.GridControlWater.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RpWatermoney, Me.RpWaterratenew, Me.RpWaterunit, Me.RpWaterbeginno, Me.RpWaterendno})
        Me.GridControlWater.Size = New System.Drawing.Size(980, 225)
        Me.GridControlWater.TabIndex = 201
        Me.GridControlWater.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewWater})
        '
        'GridViewWater
        '
        Me.GridViewWater.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewWater.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewWater.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewWater.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewWater.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewWater.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewWater.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewWater.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewWater.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewWater.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewWater.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewWater.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewWater.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewWater.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewWater.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewWater.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewWater.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewWater.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewWater.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewWater.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewWater.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewWater.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewWater.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewWater.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewWater.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewWater.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewWater.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewWater.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewWater.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewWater.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewWater.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewWater.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewWater.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewWater.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewWater.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewWater.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewWater.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewWater.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewWater.Appearance.FocusedCell.Options.UseBackColor = True
    End Sub

End Class
