Partial Class Frm_arcard
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_arcard))
        Me.GridViewReserve.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewReserve.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewReserve.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewReserve.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewReserve.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewReserve.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewReserve.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewReserve.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewReserve.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewReserve.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewReserve.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewReserve.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewReserve.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewReserve.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewReserve.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewReserve.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewReserve.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewReserve.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewReserve.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewReserve.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewReserve.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewReserve.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewReserve.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewReserve.Appearance.Row.Options.UseBackColor = True
        Me.GridViewReserve.Appearance.Row.Options.UseForeColor = True
        Me.GridViewReserve.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewReserve.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewReserve.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewReserve.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewReserve.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewReserve.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewReserve.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewReserve.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewReserve.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Daysreserve, Me.Docnoreserve, Me.Partreserve, Me.Acccodereserve, Me.Accdesreserve, Me.Recvreserve, Me.Payreserve})
        Me.GridViewReserve.GridControl = Me.GridControlReserve
        Me.GridViewReserve.Name = "GridViewReserve"
        Me.GridViewReserve.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewReserve.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewReserve.OptionsCustomization.AllowGroup = False
        Me.GridViewReserve.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewReserve.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewReserve.OptionsView.ShowGroupPanel = False
        Me.GridViewReserve.OptionsView.ShowIndicator = False
        Me.GridViewReserve.PaintStyleName = "Office2003"
        '
        'Daysreserve
        '
        Me.Daysreserve.Caption = "วันที่"
        Me.Daysreserve.ColumnEdit = Me.RepositoryItemDateEdit2
        Me.Daysreserve.DisplayFormat.FormatString = "d"
        Me.Daysreserve.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.Daysreserve.FieldName = "Days"
        Me.Daysreserve.Name = "Daysreserve"
        Me.Daysreserve.OptionsColumn.AllowEdit = False
        Me.Daysreserve.OptionsColumn.AllowFocus = False
        Me.Daysreserve.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Daysreserve.OptionsFilter.AllowAutoFilter = False
        Me.Daysreserve.OptionsFilter.AllowFilter = False
        Me.Daysreserve.Visible = True
        Me.Daysreserve.VisibleIndex = 0
        Me.Daysreserve.Width = 95
        '
        'RepositoryItemDateEdit2
        '
        Me.RepositoryItemDateEdit2.AutoHeight = False
        Me.RepositoryItemDateEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit2.Name = "RepositoryItemDateEdit2"
        Me.RepositoryItemDateEdit2.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'Docnoreserve
        '
        Me.Docnoreserve.Caption = "เลขที่เอกสาร"
        Me.Docnoreserve.FieldName = "Docno"
        Me.Docnoreserve.Name = "Docnoreserve"
        Me.Docnoreserve.OptionsColumn.AllowEdit = False
        Me.Docnoreserve.OptionsColumn.AllowFocus = False
        Me.Docnoreserve.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Docnoreserve.OptionsFilter.AllowAutoFilter = False
        Me.Docnoreserve.OptionsFilter.AllowFilter = False
        Me.Docnoreserve.Visible = True
        Me.Docnoreserve.VisibleIndex = 1
        Me.Docnoreserve.Width = 115
        '
        'Partreserve
        '
        Me.Partreserve.Caption = "รายการ"
        Me.Partreserve.FieldName = "Part"
        Me.Partreserve.Name = "Partreserve"
        Me.Partreserve.OptionsColumn.AllowEdit = False
        Me.Partreserve.OptionsColumn.AllowFocus = False
        Me.Partreserve.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Partreserve.OptionsFilter.AllowAutoFilter = False
        Me.Partreserve.OptionsFilter.AllowFilter = False
        Me.Partreserve.Visible = True
        Me.Partreserve.VisibleIndex = 2
        Me.Partreserve.Width = 207
        '
        'Acccodereserve
        '
        Me.Acccodereserve.Caption = "รหัสบัญชี"
        Me.Acccodereserve.FieldName = "Acccode"
        Me.Acccodereserve.Name = "Acccodereserve"
        Me.Acccodereserve.OptionsColumn.AllowEdit = False
        Me.Acccodereserve.OptionsColumn.AllowFocus = False
        Me.Acccodereserve.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Acccodereserve.OptionsFilter.AllowAutoFilter = False
        Me.Acccodereserve.OptionsFilter.AllowFilter = False
        Me.Acccodereserve.Visible = True
        Me.Acccodereserve.VisibleIndex = 3
        Me.Acccodereserve.Width = 103
        '
        'Accdesreserve
        '
        Me.Accdesreserve.Caption = "รายละเอียด"
        Me.Accdesreserve.FieldName = "Accdes"
        Me.Accdesreserve.Name = "Accdesreserve"
        Me.Accdesreserve.OptionsColumn.AllowEdit = False
        Me.Accdesreserve.OptionsColumn.AllowFocus = False
        Me.Accdesreserve.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Accdesreserve.OptionsFilter.AllowAutoFilter = False
        Me.Accdesreserve.OptionsFilter.AllowFilter = False
        Me.Accdesreserve.Visible = True
        Me.Accdesreserve.VisibleIndex = 4
        Me.Accdesreserve.Width = 228
        '
        'Recvreserve
        '
        Me.Recvreserve.AppearanceCell.Options.UseTextOptions = True
        Me.Recvreserve.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Recvreserve.Caption = "รับเงินจอง"
        Me.Recvreserve.DisplayFormat.FormatString = "n2"
        Me.Recvreserve.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Recvreserve.FieldName = "Recvreserve"
        Me.Recvreserve.Name = "Recvreserve"
        Me.Recvreserve.OptionsColumn.AllowEdit = False
        Me.Recvreserve.OptionsColumn.AllowFocus = False
        Me.Recvreserve.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Recvreserve.OptionsFilter.AllowAutoFilter = False
        Me.Recvreserve.OptionsFilter.AllowFilter = False
        Me.Recvreserve.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Recvreserve", "n2")})
        Me.Recvreserve.Visible = True
        Me.Recvreserve.VisibleIndex = 5
        Me.Recvreserve.Width = 118
        '
        'Payreserve
        '
        Me.Payreserve.AppearanceCell.Options.UseTextOptions = True
        Me.Payreserve.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Payreserve.Caption = "หักเงินจอง"
        Me.Payreserve.DisplayFormat.FormatString = "n2"
        Me.Payreserve.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Payreserve.FieldName = "Payreserve"
        Me.Payreserve.Name = "Payreserve"
        Me.Payreserve.OptionsColumn.AllowEdit = False
        Me.Payreserve.OptionsColumn.AllowFocus = False
        Me.Payreserve.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Payreserve.OptionsFilter.AllowAutoFilter = False
        Me.Payreserve.OptionsFilter.AllowFilter = False
        Me.Payreserve.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Payreserve", "n2")})
        Me.Payreserve.Visible = True
        Me.Payreserve.VisibleIndex = 6
        Me.Payreserve.Width = 114
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage8.Controls.Add(Me.GridControlDeposit)
        Me.TabPage8.Controls.Add(Me.TxtTotaldepositmoney)
        Me.TabPage8.Controls.Add(Me.LbTotaldepositmoney)
        Me.TabPage8.Controls.Add(Me.LbTotalpaydeposit)
        Me.TabPage8.Controls.Add(Me.TxtTotalpaydeposit)
        Me.TabPage8.Controls.Add(Me.TxtTotalrecvdeposit)
        Me.TabPage8.Controls.Add(Me.LbTotalrecvdeposit)
        Me.TabPage8.Location = New System.Drawing.Point(4, 23)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(996, 518)
        Me.TabPage8.TabIndex = 8
        Me.TabPage8.Text = "ค่าเช่าล่วงหน้า"
        '
        'GridControlDeposit
        '
        Me.GridControlDeposit.Location = New System.Drawing.Point(7, 6)
        Me.GridControlDeposit.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlDeposit.MainView = Me.GridViewDeposit
        Me.GridControlDeposit.Name = "GridControlDeposit"
        Me.GridControlDeposit.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemDateEdit3})
        Me.GridControlDeposit.Size = New System.Drawing.Size(982, 472)
        Me.GridControlDeposit.TabIndex = 339
        Me.GridControlDeposit.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewDeposit})
        '
        'GridViewDeposit
        '
        Me.GridViewDeposit.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDeposit.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewDeposit.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDeposit.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewDeposit.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewDeposit.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewDeposit.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewDeposit.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewDeposit.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewDeposit.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewDeposit.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewDeposit.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewDeposit.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewDeposit.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewDeposit.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewDeposit.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewDeposit.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewDeposit.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewDeposit.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewDeposit.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewDeposit.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewDeposit.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewDeposit.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDeposit.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewDeposit.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDeposit.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewDeposit.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewDeposit.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewDeposit.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewDeposit.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewDeposit.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewDeposit.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewDeposit.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewDeposit.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewDeposit.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewDeposit.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewDeposit.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewDeposit.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewDeposit.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewDeposit.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewDeposit.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewDeposit.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewDeposit.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewDeposit.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewDeposit.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDeposit.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewDeposit.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDeposit.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewDeposit.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewDeposit.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewDeposit.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewDeposit.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewDeposit.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDeposit.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDeposit.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewDeposit.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewDeposit.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewDeposit.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewDeposit.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDeposit.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDeposit.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewDeposit.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewDeposit.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewDeposit.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewDeposit.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewDeposit.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDeposit.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewDeposit.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewDeposit.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDeposit.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewDeposit.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewDeposit.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewDeposit.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewDeposit.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewDeposit.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewDeposit.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewDeposit.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDeposit.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewDeposit.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewDeposit.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewDeposit.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewDeposit.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewDeposit.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewDeposit.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewDeposit.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewDeposit.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewDeposit.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewDeposit.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewDeposit.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewDeposit.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewDeposit.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewDeposit.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewDeposit.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewDeposit.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewDeposit.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewDeposit.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewDeposit.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewDeposit.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewDeposit.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewDeposit.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewDeposit.Appearance.Row.Options.UseBackColor = True
        Me.GridViewDeposit.Appearance.Row.Options.UseForeColor = True
        Me.GridViewDeposit.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewDeposit.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewDeposit.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewDeposit.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewDeposit.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewDeposit.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewDeposit.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewDeposit.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewDeposit.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Daysdeposit, Me.Docnodeposit, Me.Partdeposit, Me.Acccodedeposit, Me.Accdesdeposit, Me.Recvdeposit, Me.Paydeposit})
        Me.GridViewDeposit.GridControl = Me.GridControlDeposit
        Me.GridViewDeposit.Name = "GridViewDeposit"
        Me.GridViewDeposit.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewDeposit.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewDeposit.OptionsCustomization.AllowGroup = False
        Me.GridViewDeposit.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewDeposit.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewDeposit.OptionsView.ShowGroupPanel = False
        Me.GridViewDeposit.OptionsView.ShowIndicator = False
        Me.GridViewDeposit.PaintStyleName = "Office2003"
        '
        'Daysdeposit
        '
        Me.Daysdeposit.Caption = "วันที่"
        Me.Daysdeposit.ColumnEdit = Me.RepositoryItemDateEdit3
        Me.Daysdeposit.DisplayFormat.FormatString = "d"
        Me.Daysdeposit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.Daysdeposit.FieldName = "Days"
        Me.Daysdeposit.Name = "Daysdeposit"
        Me.Daysdeposit.OptionsColumn.AllowEdit = False
        Me.Daysdeposit.OptionsColumn.AllowFocus = False
        Me.Daysdeposit.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Daysdeposit.OptionsFilter.AllowAutoFilter = False
        Me.Daysdeposit.OptionsFilter.AllowFilter = False
        Me.Daysdeposit.Visible = True
        Me.Daysdeposit.VisibleIndex = 0
        Me.Daysdeposit.Width = 95
        '
        'RepositoryItemDateEdit3
        '
        Me.RepositoryItemDateEdit3.AutoHeight = False
        Me.RepositoryItemDateEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit3.Name = "RepositoryItemDateEdit3"
        Me.RepositoryItemDateEdit3.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'Docnodeposit
        '
        Me.Docnodeposit.Caption = "เลขที่เอกสาร"
        Me.Docnodeposit.FieldName = "Docno"
        Me.Docnodeposit.Name = "Docnodeposit"
        Me.Docnodeposit.OptionsColumn.AllowEdit = False
        Me.Docnodeposit.OptionsColumn.AllowFocus = False
        Me.Docnodeposit.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Docnodeposit.OptionsFilter.AllowAutoFilter = False
        Me.Docnodeposit.OptionsFilter.AllowFilter = False
        Me.Docnodeposit.Visible = True
        Me.Docnodeposit.VisibleIndex = 1
        Me.Docnodeposit.Width = 115
        '
        'Partdeposit
        '
        Me.Partdeposit.Caption = "รายการ"
        Me.Partdeposit.FieldName = "Part"
        Me.Partdeposit.Name = "Partdeposit"
        Me.Partdeposit.OptionsColumn.AllowEdit = False
        Me.Partdeposit.OptionsColumn.AllowFocus = False
        Me.Partdeposit.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Partdeposit.OptionsFilter.AllowAutoFilter = False
        Me.Partdeposit.OptionsFilter.AllowFilter = False
        Me.Partdeposit.Visible = True
        Me.Partdeposit.VisibleIndex = 2
        Me.Partdeposit.Width = 207
        '
        'Acccodedeposit
        '
        Me.Acccodedeposit.Caption = "รหัสบัญชี"
        Me.Acccodedeposit.FieldName = "Acccode"
        Me.Acccodedeposit.Name = "Acccodedeposit"
        Me.Acccodedeposit.OptionsColumn.AllowEdit = False
        Me.Acccodedeposit.OptionsColumn.AllowFocus = False
        Me.Acccodedeposit.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Acccodedeposit.OptionsFilter.AllowAutoFilter = False
        Me.Acccodedeposit.OptionsFilter.AllowFilter = False
        Me.Acccodedeposit.Visible = True
        Me.Acccodedeposit.VisibleIndex = 3
        Me.Acccodedeposit.Width = 103
        '
        'Accdesdeposit
        '
        Me.Accdesdeposit.Caption = "รายละเอียด"
        Me.Accdesdeposit.FieldName = "Accdes"
        Me.Accdesdeposit.Name = "Accdesdeposit"
        Me.Accdesdeposit.OptionsColumn.AllowEdit = False
        Me.Accdesdeposit.OptionsColumn.AllowFocus = False
        Me.Accdesdeposit.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Accdesdeposit.OptionsFilter.AllowAutoFilter = False
        Me.Accdesdeposit.OptionsFilter.AllowFilter = False
        Me.Accdesdeposit.Visible = True
        Me.Accdesdeposit.VisibleIndex = 4
        Me.Accdesdeposit.Width = 228
        '
        'Recvdeposit
        '
        Me.Recvdeposit.AppearanceCell.Options.UseTextOptions = True
        Me.Recvdeposit.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Recvdeposit.Caption = "รับเงินค่าเช่าล่วงหน้า"
        Me.Recvdeposit.DisplayFormat.FormatString = "n2"
        Me.Recvdeposit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Recvdeposit.FieldName = "Recvdeposit"
        Me.Recvdeposit.Name = "Recvdeposit"
        Me.Recvdeposit.OptionsColumn.AllowEdit = False
        Me.Recvdeposit.OptionsColumn.AllowFocus = False
        Me.Recvdeposit.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Recvdeposit.OptionsFilter.AllowAutoFilter = False
        Me.Recvdeposit.OptionsFilter.AllowFilter = False
        Me.Recvdeposit.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Recvdeposit", "n2")})
        Me.Recvdeposit.Visible = True
        Me.Recvdeposit.VisibleIndex = 5
        Me.Recvdeposit.Width = 118
        '
        'Paydeposit
        '
        Me.Paydeposit.AppearanceCell.Options.UseTextOptions = True
        Me.Paydeposit.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.Paydeposit.Caption = "หักเงินค่าเช่าล่วงหน้า"
        Me.Paydeposit.DisplayFormat.FormatString = "n2"
        Me.Paydeposit.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Paydeposit.FieldName = "Paydeposit"
        Me.Paydeposit.Name = "Paydeposit"
        Me.Paydeposit.OptionsColumn.AllowEdit = False
        Me.Paydeposit.OptionsColumn.AllowFocus = False
        Me.Paydeposit.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Paydeposit.OptionsFilter.AllowAutoFilter = False
        Me.Paydeposit.OptionsFilter.AllowFilter = False
        Me.Paydeposit.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Sum, "Paydeposit", "n2")})
        Me.Paydeposit.Visible = True
        Me.Paydeposit.VisibleIndex = 6
        Me.Paydeposit.Width = 114
        '
        'TxtTotaldepositmoney
        '
        Me.TxtTotaldepositmoney.Enabled = False
        Me.TxtTotaldepositmoney.Location = New System.Drawing.Point(776, 485)
        Me.TxtTotaldepositmoney.Name = "TxtTotaldepositmoney"
        Me.TxtTotaldepositmoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotaldepositmoney.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtTotaldepositmoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotaldepositmoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaldepositmoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotaldepositmoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotaldepositmoney.Size = New System.Drawing.Size(213, 20)
        Me.TxtTotaldepositmoney.TabIndex = 333
        '
        'LbTotaldepositmoney
        '
        Me.LbTotaldepositmoney.AutoSize = True
        Me.LbTotaldepositmoney.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotaldepositmoney.Location = New System.Drawing.Point(659, 488)
        Me.LbTotaldepositmoney.Name = "LbTotaldepositmoney"
        Me.LbTotaldepositmoney.Size = New System.Drawing.Size(109, 13)
        Me.LbTotaldepositmoney.TabIndex = 336
        Me.LbTotaldepositmoney.Text = "ค่าเช่าล่วงหน้าคงเหลือ"
        '
        'LbTotalpaydeposit
        '
        Me.LbTotalpaydeposit.AutoSize = True
        Me.LbTotalpaydeposit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalpaydeposit.Location = New System.Drawing.Point(352, 487)
        Me.LbTotalpaydeposit.Name = "LbTotalpaydeposit"
        Me.LbTotalpaydeposit.Size = New System.Drawing.Size(87, 13)
        Me.LbTotalpaydeposit.TabIndex = 335
        Me.LbTotalpaydeposit.Text = "หักค่าเช่าล่วงหน้า"
        Me.LbTotalpaydeposit.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtTotalpaydeposit
        '
        Me.TxtTotalpaydeposit.Enabled = False
        Me.TxtTotalpaydeposit.Location = New System.Drawing.Point(449, 484)
        Me.TxtTotalpaydeposit.Name = "TxtTotalpaydeposit"
        Me.TxtTotalpaydeposit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalpaydeposit.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtTotalpaydeposit.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalpaydeposit.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalpaydeposit.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalpaydeposit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalpaydeposit.Size = New System.Drawing.Size(204, 20)
        Me.TxtTotalpaydeposit.TabIndex = 332
        '
        'TxtTotalrecvdeposit
        '
        Me.TxtTotalrecvdeposit.Enabled = False
        Me.TxtTotalrecvdeposit.Location = New System.Drawing.Point(113, 485)
        Me.TxtTotalrecvdeposit.Name = "TxtTotalrecvdeposit"
        Me.TxtTotalrecvdeposit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTotalrecvdeposit.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F1 Or System.Windows.Forms.Keys.Shift)
        Me.TxtTotalrecvdeposit.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTotalrecvdeposit.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalrecvdeposit.Properties.EditFormat.FormatString = "n2"
        Me.TxtTotalrecvdeposit.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTotalrecvdeposit.Size = New System.Drawing.Size(200, 20)
        Me.TxtTotalrecvdeposit.TabIndex = 331
        '
        'LbTotalrecvdeposit
        '
        Me.LbTotalrecvdeposit.AutoSize = True
        Me.LbTotalrecvdeposit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTotalrecvdeposit.Location = New System.Drawing.Point(9, 488)
        Me.LbTotalrecvdeposit.Name = "LbTotalrecvdeposit"
        Me.LbTotalrecvdeposit.Size = New System.Drawing.Size(73, 13)
        Me.LbTotalrecvdeposit.TabIndex = 334
        Me.LbTotalrecvdeposit.Text = "ค่าเช่าล่วงหน้า"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'RepositoryItemComboBox1
        '
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        Me.RepositoryItemComboBox1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'TxtYear
        '
        Me.TxtYear.Location = New System.Drawing.Point(911, 275)
        Me.TxtYear.MaxLength = 4
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(77, 20)
        Me.TxtYear.TabIndex = 34
        '
        'Frm_arcard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_arcard"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกการ์ดสัญญาเช่า"
        CType(Me.RpDaypay.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpDaypay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalpaymoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalremain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtElectricbegin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtElectricrate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtElectricfixrate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtWaterbegin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtWaterrate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtWaterfixrate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtRentmoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtContractmin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPayday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtContractday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtContractday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTaxrate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTimes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEnddaycontract.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtEnddaycontract.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBegindaycontract.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBegindaycontract.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpAcccode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpQuan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpSumprice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTaxcalc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.GridControlComplaint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewComplaint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReDaymanage.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReDaymanage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlGuest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewGuest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpArcode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.GridControlElectric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewElectric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpElectricbeginno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpElectricendno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpElectricunit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpElectricratenew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpElectricmoney, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlWater, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewWater, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpWaterbeginno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpWaterendno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpWaterunit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpWaterratenew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpWatermoney, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.GridControlCarddetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewCarddetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        CType(Me.GridControlMaintainroom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewMaintainroom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpTotalallMend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpMenddes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox22, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        CType(Me.GridControlInsure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewInsure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalinsuremoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalpayinsure.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalrecvinsure.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalreservemoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalpayreserve.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalrecvreserve.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControlReserve, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewReserve, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit2.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        CType(Me.GridControlDeposit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewDeposit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit3.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotaldepositmoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalpaydeposit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTotalrecvdeposit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
