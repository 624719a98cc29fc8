<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_showanalysis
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_showanalysis))
        Dim XyDiagram1 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram()
        Dim Series1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim PointSeriesLabel1 As DevExpress.XtraCharts.PointSeriesLabel = New DevExpress.XtraCharts.PointSeriesLabel()
        Dim PointOptions1 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim LineSeriesView1 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView()
        Dim SideBySideBarSeriesLabel1 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions2 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim Diagram1 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram()
        Dim Series3 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series()
        Dim SideBySideBarSeriesLabel2 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions3 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Dim SideBySideBarSeriesLabel3 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel()
        Dim PointOptions4 As DevExpress.XtraCharts.PointOptions = New DevExpress.XtraCharts.PointOptions()
        Me.RpOutstock = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpOutcost = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpOutsumcost = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.BtnPrintSaleyear = New System.Windows.Forms.Button()
        Me.BtnGenSaleyear = New System.Windows.Forms.Button()
        Me.TxtSaleyear = New System.Windows.Forms.TextBox()
        Me.LbSaleyear = New System.Windows.Forms.Label()
        Me.LbTotalSaleyear = New System.Windows.Forms.Label()
        Me.ChartSaleYear = New DevExpress.XtraCharts.ChartControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.LbALL = New System.Windows.Forms.Label()
        Me.LbRSV = New System.Windows.Forms.Label()
        Me.LbNUS = New System.Windows.Forms.Label()
        Me.LbEMP = New System.Windows.Forms.Label()
        Me.LbOCC = New System.Windows.Forms.Label()
        Me.LbShowALL = New System.Windows.Forms.Label()
        Me.LbShowRSV = New System.Windows.Forms.Label()
        Me.LbShowNUS = New System.Windows.Forms.Label()
        Me.LbShowEMP = New System.Windows.Forms.Label()
        Me.LbShowOCC = New System.Windows.Forms.Label()
        Me.ComboRoomstatus = New System.Windows.Forms.ComboBox()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Roomcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Roomname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Floorcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Buildcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Refdoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Roomstatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BtnPrintRoom = New System.Windows.Forms.Button()
        Me.BtnGenRoom = New System.Windows.Forms.Button()
        Me.LbRoomStatus = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.BtnPrintprofit = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LbTotalall = New System.Windows.Forms.Label()
        Me.LbTotalprofit = New System.Windows.Forms.Label()
        Me.LbTotalcost = New System.Windows.Forms.Label()
        Me.GridControlProfit = New DevExpress.XtraGrid.GridControl()
        Me.GridViewProfit = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Months = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Totalrecvmoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Totalpaymoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Profits = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemTextEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.BtnGenprofit = New System.Windows.Forms.Button()
        Me.TxtYearprofit = New System.Windows.Forms.TextBox()
        Me.LbYearprofit = New System.Windows.Forms.Label()
        Me.LbProfit = New System.Windows.Forms.Label()
        Me.ChartProfit = New DevExpress.XtraCharts.ChartControl()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintForm = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        CType(Me.RpOutstock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpOutcost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpOutsumcost, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.ChartSaleYear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PointSeriesLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.GridControlProfit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewProfit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChartProfit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Diagram1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout
        '
        'RpOutstock
        '
        Me.RpOutstock.AutoHeight = false
        Me.RpOutstock.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpOutstock.CloseUpKey = New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1))
        Me.RpOutstock.DisplayFormat.FormatString = "n2"
        Me.RpOutstock.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpOutstock.EditFormat.FormatString = "n2"
        Me.RpOutstock.Mask.EditMask = "n2"
        Me.RpOutstock.Name = "RpOutstock"
        '
        'RpOutcost
        '
        Me.RpOutcost.AutoHeight = false
        Me.RpOutcost.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpOutcost.CloseUpKey = New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1))
        Me.RpOutcost.DisplayFormat.FormatString = "n2"
        Me.RpOutcost.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpOutcost.EditFormat.FormatString = "n2"
        Me.RpOutcost.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpOutcost.Mask.EditMask = "n2"
        Me.RpOutcost.Name = "RpOutcost"
        '
        'RpOutsumcost
        '
        Me.RpOutsumcost.AutoHeight = false
        Me.RpOutsumcost.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpOutsumcost.CloseUpKey = New DevExpress.Utils.KeyShortcut((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1))
        Me.RpOutsumcost.DisplayFormat.FormatString = "n2"
        Me.RpOutsumcost.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpOutsumcost.EditFormat.FormatString = "n2"
        Me.RpOutsumcost.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpOutsumcost.Mask.EditMask = "n2"
        Me.RpOutsumcost.Name = "RpOutsumcost"
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Controls.Add(Me.TabPage4)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.Location = New System.Drawing.Point(0, 0)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1004, 576)
        Me.TabControl.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.BtnPrintSaleyear)
        Me.TabPage1.Controls.Add(Me.BtnGenSaleyear)
        Me.TabPage1.Controls.Add(Me.TxtSaleyear)
        Me.TabPage1.Controls.Add(Me.LbSaleyear)
        Me.TabPage1.Controls.Add(Me.LbTotalSaleyear)
        Me.TabPage1.Controls.Add(Me.ChartSaleYear)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 31)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 541)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ยอดรายได้ประจำปี"
        '
        'BtnPrintSaleyear
        '
        Me.BtnPrintSaleyear.Image = CType(resources.GetObject("BtnPrintSaleyear.Image"),System.Drawing.Image)
        Me.BtnPrintSaleyear.Location = New System.Drawing.Point(309, 13)
        Me.BtnPrintSaleyear.Name = "BtnPrintSaleyear"
        Me.BtnPrintSaleyear.Size = New System.Drawing.Size(38, 28)
        Me.BtnPrintSaleyear.TabIndex = 2
        Me.BtnPrintSaleyear.Tag = ""
        Me.BtnPrintSaleyear.UseVisualStyleBackColor = true
        '
        'BtnGenSaleyear
        '
        Me.BtnGenSaleyear.Image = CType(resources.GetObject("BtnGenSaleyear.Image"),System.Drawing.Image)
        Me.BtnGenSaleyear.Location = New System.Drawing.Point(265, 13)
        Me.BtnGenSaleyear.Name = "BtnGenSaleyear"
        Me.BtnGenSaleyear.Size = New System.Drawing.Size(38, 28)
        Me.BtnGenSaleyear.TabIndex = 1
        Me.BtnGenSaleyear.Tag = ""
        Me.BtnGenSaleyear.UseVisualStyleBackColor = true
        '
        'TxtSaleyear
        '
        Me.TxtSaleyear.Location = New System.Drawing.Point(92, 18)
        Me.TxtSaleyear.Name = "TxtSaleyear"
        Me.TxtSaleyear.Size = New System.Drawing.Size(167, 20)
        Me.TxtSaleyear.TabIndex = 0
        '
        'LbSaleyear
        '
        Me.LbSaleyear.AutoSize = true
        Me.LbSaleyear.Location = New System.Drawing.Point(15, 21)
        Me.LbSaleyear.Name = "LbSaleyear"
        Me.LbSaleyear.Size = New System.Drawing.Size(68, 13)
        Me.LbSaleyear.TabIndex = 292
        Me.LbSaleyear.Text = "ข้อมูลประจำปี"
        '
        'LbTotalSaleyear
        '
        Me.LbTotalSaleyear.AutoSize = true
        Me.LbTotalSaleyear.ForeColor = System.Drawing.Color.Blue
        Me.LbTotalSaleyear.Location = New System.Drawing.Point(15, 508)
        Me.LbTotalSaleyear.Name = "LbTotalSaleyear"
        Me.LbTotalSaleyear.Size = New System.Drawing.Size(92, 13)
        Me.LbTotalSaleyear.TabIndex = 291
        Me.LbTotalSaleyear.Text = "รวมรายได้ทั้งสิ้น : "
        '
        'ChartSaleYear
        '
        Me.ChartSaleYear.CrosshairEnabled = DevExpress.Utils.DefaultBoolean.[False]
        Me.ChartSaleYear.CrosshairOptions.ArgumentLineColor = System.Drawing.Color.FromArgb(CType(CType(222,Byte),Integer), CType(CType(57,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.ChartSaleYear.CrosshairOptions.ValueLineColor = System.Drawing.Color.FromArgb(CType(CType(222,Byte),Integer), CType(CType(57,Byte),Integer), CType(CType(205,Byte),Integer))
        XyDiagram1.AxisX.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        XyDiagram1.AxisX.Range.ScrollingRange.SideMarginsEnabled = true
        XyDiagram1.AxisX.Range.SideMarginsEnabled = true
        XyDiagram1.AxisX.VisibleInPanesSerializable = "-1"
        XyDiagram1.AxisY.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        XyDiagram1.AxisY.Range.ScrollingRange.SideMarginsEnabled = true
        XyDiagram1.AxisY.Range.SideMarginsEnabled = true
        XyDiagram1.AxisY.VisibleInPanesSerializable = "-1"
        Me.ChartSaleYear.Diagram = XyDiagram1
        Me.ChartSaleYear.Location = New System.Drawing.Point(17, 47)
        Me.ChartSaleYear.Name = "ChartSaleYear"
        Me.ChartSaleYear.PaletteName = "Equity"
        PointSeriesLabel1.LineVisible = true
        PointOptions1.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions1.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointSeriesLabel1.PointOptions = PointOptions1
        Series1.Label = PointSeriesLabel1
        Series1.LabelsVisibility = DevExpress.Utils.DefaultBoolean.[False]
        Series1.Name = "Income"
        LineSeriesView1.Color = System.Drawing.Color.FromArgb(CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(192,Byte),Integer))
        LineSeriesView1.LineMarkerOptions.Size = 5
        LineSeriesView1.LineMarkerOptions.Visible = false
        LineSeriesView1.MarkerVisibility = DevExpress.Utils.DefaultBoolean.[False]
        Series1.View = LineSeriesView1
        Me.ChartSaleYear.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series1}
        SideBySideBarSeriesLabel1.LineVisible = true
        PointOptions2.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions2.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel1.PointOptions = PointOptions2
        Me.ChartSaleYear.SeriesTemplate.Label = SideBySideBarSeriesLabel1
        Me.ChartSaleYear.Size = New System.Drawing.Size(971, 449)
        Me.ChartSaleYear.TabIndex = 3
        Me.ChartSaleYear.ToolTipEnabled = DevExpress.Utils.DefaultBoolean.[False]
        Me.ChartSaleYear.ToolTipOptions.ShowForPoints = false
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.LbALL)
        Me.TabPage2.Controls.Add(Me.LbRSV)
        Me.TabPage2.Controls.Add(Me.LbNUS)
        Me.TabPage2.Controls.Add(Me.LbEMP)
        Me.TabPage2.Controls.Add(Me.LbOCC)
        Me.TabPage2.Controls.Add(Me.LbShowALL)
        Me.TabPage2.Controls.Add(Me.LbShowRSV)
        Me.TabPage2.Controls.Add(Me.LbShowNUS)
        Me.TabPage2.Controls.Add(Me.LbShowEMP)
        Me.TabPage2.Controls.Add(Me.LbShowOCC)
        Me.TabPage2.Controls.Add(Me.ComboRoomstatus)
        Me.TabPage2.Controls.Add(Me.GridControl)
        Me.TabPage2.Controls.Add(Me.BtnPrintRoom)
        Me.TabPage2.Controls.Add(Me.BtnGenRoom)
        Me.TabPage2.Controls.Add(Me.LbRoomStatus)
        Me.TabPage2.ImageIndex = 1
        Me.TabPage2.Location = New System.Drawing.Point(4, 31)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(996, 541)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "สถานะการใช้ห้องพัก"
        '
        'LbALL
        '
        Me.LbALL.AutoSize = true
        Me.LbALL.ForeColor = System.Drawing.Color.Black
        Me.LbALL.Location = New System.Drawing.Point(682, 508)
        Me.LbALL.Name = "LbALL"
        Me.LbALL.Size = New System.Drawing.Size(28, 13)
        Me.LbALL.TabIndex = 309
        Me.LbALL.Text = "0.00"
        '
        'LbRSV
        '
        Me.LbRSV.AutoSize = true
        Me.LbRSV.ForeColor = System.Drawing.Color.Green
        Me.LbRSV.Location = New System.Drawing.Point(538, 508)
        Me.LbRSV.Name = "LbRSV"
        Me.LbRSV.Size = New System.Drawing.Size(28, 13)
        Me.LbRSV.TabIndex = 308
        Me.LbRSV.Text = "0.00"
        '
        'LbNUS
        '
        Me.LbNUS.AutoSize = true
        Me.LbNUS.ForeColor = System.Drawing.Color.Maroon
        Me.LbNUS.Location = New System.Drawing.Point(394, 508)
        Me.LbNUS.Name = "LbNUS"
        Me.LbNUS.Size = New System.Drawing.Size(28, 13)
        Me.LbNUS.TabIndex = 306
        Me.LbNUS.Text = "0.00"
        '
        'LbEMP
        '
        Me.LbEMP.AutoSize = true
        Me.LbEMP.ForeColor = System.Drawing.Color.Red
        Me.LbEMP.Location = New System.Drawing.Point(250, 508)
        Me.LbEMP.Name = "LbEMP"
        Me.LbEMP.Size = New System.Drawing.Size(28, 13)
        Me.LbEMP.TabIndex = 305
        Me.LbEMP.Text = "0.00"
        '
        'LbOCC
        '
        Me.LbOCC.AutoSize = true
        Me.LbOCC.ForeColor = System.Drawing.Color.Blue
        Me.LbOCC.Location = New System.Drawing.Point(96, 508)
        Me.LbOCC.Name = "LbOCC"
        Me.LbOCC.Size = New System.Drawing.Size(28, 13)
        Me.LbOCC.TabIndex = 304
        Me.LbOCC.Text = "0.00"
        '
        'LbShowALL
        '
        Me.LbShowALL.AutoSize = true
        Me.LbShowALL.ForeColor = System.Drawing.Color.Black
        Me.LbShowALL.Location = New System.Drawing.Point(624, 508)
        Me.LbShowALL.Name = "LbShowALL"
        Me.LbShowALL.Size = New System.Drawing.Size(58, 13)
        Me.LbShowALL.TabIndex = 303
        Me.LbShowALL.Text = "รวมทั้งสิ้น :"
        '
        'LbShowRSV
        '
        Me.LbShowRSV.AutoSize = true
        Me.LbShowRSV.ForeColor = System.Drawing.Color.Green
        Me.LbShowRSV.Location = New System.Drawing.Point(489, 508)
        Me.LbShowRSV.Name = "LbShowRSV"
        Me.LbShowRSV.Size = New System.Drawing.Size(49, 13)
        Me.LbShowRSV.TabIndex = 302
        Me.LbShowRSV.Text = "รวมจอง :"
        '
        'LbShowNUS
        '
        Me.LbShowNUS.AutoSize = true
        Me.LbShowNUS.ForeColor = System.Drawing.Color.Maroon
        Me.LbShowNUS.Location = New System.Drawing.Point(338, 508)
        Me.LbShowNUS.Name = "LbShowNUS"
        Me.LbShowNUS.Size = New System.Drawing.Size(56, 13)
        Me.LbShowNUS.TabIndex = 301
        Me.LbShowNUS.Text = "งดใช้งาน :"
        '
        'LbShowEMP
        '
        Me.LbShowEMP.AutoSize = true
        Me.LbShowEMP.ForeColor = System.Drawing.Color.Red
        Me.LbShowEMP.Location = New System.Drawing.Point(184, 508)
        Me.LbShowEMP.Name = "LbShowEMP"
        Me.LbShowEMP.Size = New System.Drawing.Size(66, 13)
        Me.LbShowEMP.TabIndex = 300
        Me.LbShowEMP.Text = "รวมห้องว่าง :"
        '
        'LbShowOCC
        '
        Me.LbShowOCC.AutoSize = true
        Me.LbShowOCC.ForeColor = System.Drawing.Color.Blue
        Me.LbShowOCC.Location = New System.Drawing.Point(15, 508)
        Me.LbShowOCC.Name = "LbShowOCC"
        Me.LbShowOCC.Size = New System.Drawing.Size(81, 13)
        Me.LbShowOCC.TabIndex = 299
        Me.LbShowOCC.Text = "รวมห้องใช้งาน :"
        '
        'ComboRoomstatus
        '
        Me.ComboRoomstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboRoomstatus.FormattingEnabled = true
        Me.ComboRoomstatus.Items.AddRange(New Object() {"ALL = ทั้งหมด", "EMP = ห้องว่าง", "OCC = มีผู้เข้าพัก", "RSV = ห้องพักจอง", "VAC = ทำความสะอาด", "NUS = งดใช้งาน"})
        Me.ComboRoomstatus.Location = New System.Drawing.Point(92, 18)
        Me.ComboRoomstatus.Name = "ComboRoomstatus"
        Me.ComboRoomstatus.Size = New System.Drawing.Size(167, 21)
        Me.ComboRoomstatus.TabIndex = 298
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(17, 47)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.Size = New System.Drawing.Size(971, 449)
        Me.GridControl.TabIndex = 297
        Me.GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView})
        '
        'GridView
        '
        Me.GridView.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.GridView.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132,Byte),Integer), CType(CType(171,Byte),Integer), CType(CType(228,Byte),Integer))
        Me.GridView.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.GridView.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView.Appearance.ColumnFilterButton.Options.UseBackColor = true
        Me.GridView.Appearance.ColumnFilterButton.Options.UseBorderColor = true
        Me.GridView.Appearance.ColumnFilterButton.Options.UseForeColor = true
        Me.GridView.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247,Byte),Integer), CType(CType(251,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.GridView.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154,Byte),Integer), CType(CType(190,Byte),Integer), CType(CType(243,Byte),Integer))
        Me.GridView.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247,Byte),Integer), CType(CType(251,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.GridView.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView.Appearance.ColumnFilterButtonActive.Options.UseBackColor = true
        Me.GridView.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = true
        Me.GridView.Appearance.ColumnFilterButtonActive.Options.UseForeColor = true
        Me.GridView.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridView.Appearance.Empty.Options.UseBackColor = true
        Me.GridView.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(215,Byte),Integer))
        Me.GridView.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.EvenRow.Options.UseBackColor = true
        Me.GridView.Appearance.EvenRow.Options.UseForeColor = true
        Me.GridView.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.GridView.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132,Byte),Integer), CType(CType(171,Byte),Integer), CType(CType(228,Byte),Integer))
        Me.GridView.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.GridView.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView.Appearance.FilterCloseButton.Options.UseBackColor = true
        Me.GridView.Appearance.FilterCloseButton.Options.UseBorderColor = true
        Me.GridView.Appearance.FilterCloseButton.Options.UseForeColor = true
        Me.GridView.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62,Byte),Integer), CType(CType(109,Byte),Integer), CType(CType(185,Byte),Integer))
        Me.GridView.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridView.Appearance.FilterPanel.Options.UseBackColor = true
        Me.GridView.Appearance.FilterPanel.Options.UseForeColor = true
        Me.GridView.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59,Byte),Integer), CType(CType(97,Byte),Integer), CType(CType(156,Byte),Integer))
        Me.GridView.Appearance.FixedLine.Options.UseBackColor = true
        Me.GridView.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridView.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.FocusedCell.Options.UseBackColor = true
        Me.GridView.Appearance.FocusedCell.Options.UseForeColor = true
        Me.GridView.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49,Byte),Integer), CType(CType(106,Byte),Integer), CType(CType(197,Byte),Integer))
        Me.GridView.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridView.Appearance.FocusedRow.Options.UseBackColor = true
        Me.GridView.Appearance.FocusedRow.Options.UseForeColor = true
        Me.GridView.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.GridView.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132,Byte),Integer), CType(CType(171,Byte),Integer), CType(CType(228,Byte),Integer))
        Me.GridView.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.GridView.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView.Appearance.FooterPanel.Options.UseBackColor = true
        Me.GridView.Appearance.FooterPanel.Options.UseBorderColor = true
        Me.GridView.Appearance.FooterPanel.Options.UseForeColor = true
        Me.GridView.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193,Byte),Integer), CType(CType(216,Byte),Integer), CType(CType(247,Byte),Integer))
        Me.GridView.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193,Byte),Integer), CType(CType(216,Byte),Integer), CType(CType(247,Byte),Integer))
        Me.GridView.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.GroupButton.Options.UseBackColor = true
        Me.GridView.Appearance.GroupButton.Options.UseBorderColor = true
        Me.GridView.Appearance.GroupButton.Options.UseForeColor = true
        Me.GridView.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193,Byte),Integer), CType(CType(216,Byte),Integer), CType(CType(247,Byte),Integer))
        Me.GridView.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193,Byte),Integer), CType(CType(216,Byte),Integer), CType(CType(247,Byte),Integer))
        Me.GridView.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.GroupFooter.Options.UseBackColor = true
        Me.GridView.Appearance.GroupFooter.Options.UseBorderColor = true
        Me.GridView.Appearance.GroupFooter.Options.UseForeColor = true
        Me.GridView.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62,Byte),Integer), CType(CType(109,Byte),Integer), CType(CType(185,Byte),Integer))
        Me.GridView.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.GridView.Appearance.GroupPanel.Options.UseBackColor = true
        Me.GridView.Appearance.GroupPanel.Options.UseForeColor = true
        Me.GridView.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193,Byte),Integer), CType(CType(216,Byte),Integer), CType(CType(247,Byte),Integer))
        Me.GridView.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193,Byte),Integer), CType(CType(216,Byte),Integer), CType(CType(247,Byte),Integer))
        Me.GridView.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8!, System.Drawing.FontStyle.Bold)
        Me.GridView.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.GroupRow.Options.UseBackColor = true
        Me.GridView.Appearance.GroupRow.Options.UseBorderColor = true
        Me.GridView.Appearance.GroupRow.Options.UseFont = true
        Me.GridView.Appearance.GroupRow.Options.UseForeColor = true
        Me.GridView.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.GridView.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132,Byte),Integer), CType(CType(171,Byte),Integer), CType(CType(228,Byte),Integer))
        Me.GridView.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.GridView.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView.Appearance.HeaderPanel.Options.UseBackColor = true
        Me.GridView.Appearance.HeaderPanel.Options.UseBorderColor = true
        Me.GridView.Appearance.HeaderPanel.Options.UseForeColor = true
        Me.GridView.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106,Byte),Integer), CType(CType(153,Byte),Integer), CType(CType(228,Byte),Integer))
        Me.GridView.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridView.Appearance.HideSelectionRow.Options.UseBackColor = true
        Me.GridView.Appearance.HideSelectionRow.Options.UseForeColor = true
        Me.GridView.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99,Byte),Integer), CType(CType(127,Byte),Integer), CType(CType(196,Byte),Integer))
        Me.GridView.Appearance.HorzLine.Options.UseBackColor = true
        Me.GridView.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridView.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.OddRow.Options.UseBackColor = true
        Me.GridView.Appearance.OddRow.Options.UseForeColor = true
        Me.GridView.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249,Byte),Integer), CType(CType(252,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.GridView.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88,Byte),Integer), CType(CType(129,Byte),Integer), CType(CType(185,Byte),Integer))
        Me.GridView.Appearance.Preview.Options.UseBackColor = true
        Me.GridView.Appearance.Preview.Options.UseForeColor = true
        Me.GridView.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridView.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.Row.Options.UseBackColor = true
        Me.GridView.Appearance.Row.Options.UseForeColor = true
        Me.GridView.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridView.Appearance.RowSeparator.Options.UseBackColor = true
        Me.GridView.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69,Byte),Integer), CType(CType(126,Byte),Integer), CType(CType(217,Byte),Integer))
        Me.GridView.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridView.Appearance.SelectedRow.Options.UseBackColor = true
        Me.GridView.Appearance.SelectedRow.Options.UseForeColor = true
        Me.GridView.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99,Byte),Integer), CType(CType(127,Byte),Integer), CType(CType(196,Byte),Integer))
        Me.GridView.Appearance.VertLine.Options.UseBackColor = true
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Roomcode, Me.Roomname, Me.Floorcode, Me.Buildcode, Me.Refdoc, Me.Roomstatus})
        Me.GridView.GridControl = Me.GridControl
        Me.GridView.Name = "GridView"
        Me.GridView.OptionsBehavior.AutoPopulateColumns = false
        Me.GridView.OptionsCustomization.AllowColumnMoving = false
        Me.GridView.OptionsCustomization.AllowGroup = false
        Me.GridView.OptionsView.EnableAppearanceEvenRow = true
        Me.GridView.OptionsView.EnableAppearanceOddRow = true
        Me.GridView.OptionsView.ShowGroupPanel = false
        Me.GridView.PaintStyleName = "Office2003"
        '
        'Roomcode
        '
        Me.Roomcode.Caption = "รหัสห้องพัก"
        Me.Roomcode.FieldName = "Roomcode"
        Me.Roomcode.Name = "Roomcode"
        Me.Roomcode.OptionsColumn.AllowEdit = false
        Me.Roomcode.OptionsColumn.AllowFocus = false
        Me.Roomcode.Visible = true
        Me.Roomcode.VisibleIndex = 0
        Me.Roomcode.Width = 149
        '
        'Roomname
        '
        Me.Roomname.Caption = "รายละเอียด"
        Me.Roomname.FieldName = "Roomname"
        Me.Roomname.Name = "Roomname"
        Me.Roomname.OptionsColumn.AllowEdit = false
        Me.Roomname.OptionsColumn.AllowFocus = false
        Me.Roomname.Visible = true
        Me.Roomname.VisibleIndex = 1
        Me.Roomname.Width = 322
        '
        'Floorcode
        '
        Me.Floorcode.Caption = "ชั้น"
        Me.Floorcode.FieldName = "Floorcode"
        Me.Floorcode.Name = "Floorcode"
        Me.Floorcode.OptionsColumn.AllowEdit = false
        Me.Floorcode.OptionsColumn.AllowFocus = false
        Me.Floorcode.Visible = true
        Me.Floorcode.VisibleIndex = 2
        Me.Floorcode.Width = 113
        '
        'Buildcode
        '
        Me.Buildcode.Caption = "อาคาร"
        Me.Buildcode.FieldName = "Buildcode"
        Me.Buildcode.Name = "Buildcode"
        Me.Buildcode.OptionsColumn.AllowEdit = false
        Me.Buildcode.OptionsColumn.AllowFocus = false
        Me.Buildcode.Visible = true
        Me.Buildcode.VisibleIndex = 3
        Me.Buildcode.Width = 120
        '
        'Refdoc
        '
        Me.Refdoc.Caption = "เลขสัญญา"
        Me.Refdoc.FieldName = "Refdoc"
        Me.Refdoc.Name = "Refdoc"
        Me.Refdoc.OptionsColumn.AllowEdit = false
        Me.Refdoc.OptionsColumn.AllowFocus = false
        Me.Refdoc.Visible = true
        Me.Refdoc.VisibleIndex = 4
        Me.Refdoc.Width = 128
        '
        'Roomstatus
        '
        Me.Roomstatus.Caption = "สถานะ"
        Me.Roomstatus.FieldName = "Roomstatus"
        Me.Roomstatus.Name = "Roomstatus"
        Me.Roomstatus.OptionsColumn.AllowEdit = false
        Me.Roomstatus.OptionsColumn.AllowFocus = false
        Me.Roomstatus.Visible = true
        Me.Roomstatus.VisibleIndex = 5
        '
        'BtnPrintRoom
        '
        Me.BtnPrintRoom.Image = CType(resources.GetObject("BtnPrintRoom.Image"),System.Drawing.Image)
        Me.BtnPrintRoom.Location = New System.Drawing.Point(309, 13)
        Me.BtnPrintRoom.Name = "BtnPrintRoom"
        Me.BtnPrintRoom.Size = New System.Drawing.Size(38, 28)
        Me.BtnPrintRoom.TabIndex = 296
        Me.BtnPrintRoom.Tag = ""
        Me.BtnPrintRoom.UseVisualStyleBackColor = true
        '
        'BtnGenRoom
        '
        Me.BtnGenRoom.Image = CType(resources.GetObject("BtnGenRoom.Image"),System.Drawing.Image)
        Me.BtnGenRoom.Location = New System.Drawing.Point(265, 13)
        Me.BtnGenRoom.Name = "BtnGenRoom"
        Me.BtnGenRoom.Size = New System.Drawing.Size(38, 28)
        Me.BtnGenRoom.TabIndex = 295
        Me.BtnGenRoom.Tag = ""
        Me.BtnGenRoom.UseVisualStyleBackColor = true
        '
        'LbRoomStatus
        '
        Me.LbRoomStatus.AutoSize = true
        Me.LbRoomStatus.Location = New System.Drawing.Point(15, 21)
        Me.LbRoomStatus.Name = "LbRoomStatus"
        Me.LbRoomStatus.Size = New System.Drawing.Size(71, 13)
        Me.LbRoomStatus.TabIndex = 293
        Me.LbRoomStatus.Text = "สถานะห้องพัก"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage4.Controls.Add(Me.BtnPrintprofit)
        Me.TabPage4.Controls.Add(Me.GroupBox3)
        Me.TabPage4.Controls.Add(Me.GridControlProfit)
        Me.TabPage4.Controls.Add(Me.BtnGenprofit)
        Me.TabPage4.Controls.Add(Me.TxtYearprofit)
        Me.TabPage4.Controls.Add(Me.LbYearprofit)
        Me.TabPage4.Controls.Add(Me.LbProfit)
        Me.TabPage4.Controls.Add(Me.ChartProfit)
        Me.TabPage4.ImageIndex = 2
        Me.TabPage4.Location = New System.Drawing.Point(4, 31)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(996, 541)
        Me.TabPage4.TabIndex = 4
        Me.TabPage4.Text = "กำไรขาดทุนเบื้องต้น"
        '
        'BtnPrintprofit
        '
        Me.BtnPrintprofit.Image = CType(resources.GetObject("BtnPrintprofit.Image"),System.Drawing.Image)
        Me.BtnPrintprofit.Location = New System.Drawing.Point(309, 13)
        Me.BtnPrintprofit.Name = "BtnPrintprofit"
        Me.BtnPrintprofit.Size = New System.Drawing.Size(38, 28)
        Me.BtnPrintprofit.TabIndex = 2
        Me.BtnPrintprofit.Tag = ""
        Me.BtnPrintprofit.UseVisualStyleBackColor = true
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LbTotalall)
        Me.GroupBox3.Controls.Add(Me.LbTotalprofit)
        Me.GroupBox3.Controls.Add(Me.LbTotalcost)
        Me.GroupBox3.Location = New System.Drawing.Point(555, 420)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(433, 85)
        Me.GroupBox3.TabIndex = 299
        Me.GroupBox3.TabStop = false
        '
        'LbTotalall
        '
        Me.LbTotalall.AutoSize = true
        Me.LbTotalall.ForeColor = System.Drawing.Color.Blue
        Me.LbTotalall.Location = New System.Drawing.Point(11, 22)
        Me.LbTotalall.Name = "LbTotalall"
        Me.LbTotalall.Size = New System.Drawing.Size(50, 13)
        Me.LbTotalall.TabIndex = 290
        Me.LbTotalall.Text = "รวมขาย :"
        '
        'LbTotalprofit
        '
        Me.LbTotalprofit.AutoSize = true
        Me.LbTotalprofit.ForeColor = System.Drawing.Color.Green
        Me.LbTotalprofit.Location = New System.Drawing.Point(173, 53)
        Me.LbTotalprofit.Name = "LbTotalprofit"
        Me.LbTotalprofit.Size = New System.Drawing.Size(75, 13)
        Me.LbTotalprofit.TabIndex = 292
        Me.LbTotalprofit.Text = "กำไร/ขาดทุน :"
        '
        'LbTotalcost
        '
        Me.LbTotalcost.AutoSize = true
        Me.LbTotalcost.ForeColor = System.Drawing.Color.Red
        Me.LbTotalcost.Location = New System.Drawing.Point(11, 53)
        Me.LbTotalcost.Name = "LbTotalcost"
        Me.LbTotalcost.Size = New System.Drawing.Size(47, 13)
        Me.LbTotalcost.TabIndex = 291
        Me.LbTotalcost.Text = "รวมทุน :"
        '
        'GridControlProfit
        '
        Me.GridControlProfit.Location = New System.Drawing.Point(555, 47)
        Me.GridControlProfit.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlProfit.MainView = Me.GridViewProfit
        Me.GridControlProfit.Name = "GridControlProfit"
        Me.GridControlProfit.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit3})
        Me.GridControlProfit.Size = New System.Drawing.Size(433, 367)
        Me.GridControlProfit.TabIndex = 4
        Me.GridControlProfit.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewProfit, Me.GridView1})
        '
        'GridViewProfit
        '
        Me.GridViewProfit.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.GridViewProfit.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132,Byte),Integer), CType(CType(171,Byte),Integer), CType(CType(228,Byte),Integer))
        Me.GridViewProfit.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.GridViewProfit.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewProfit.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewProfit.Appearance.ColumnFilterButton.Options.UseBackColor = true
        Me.GridViewProfit.Appearance.ColumnFilterButton.Options.UseBorderColor = true
        Me.GridViewProfit.Appearance.ColumnFilterButton.Options.UseForeColor = true
        Me.GridViewProfit.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247,Byte),Integer), CType(CType(251,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.GridViewProfit.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154,Byte),Integer), CType(CType(190,Byte),Integer), CType(CType(243,Byte),Integer))
        Me.GridViewProfit.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247,Byte),Integer), CType(CType(251,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.GridViewProfit.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewProfit.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewProfit.Appearance.ColumnFilterButtonActive.Options.UseBackColor = true
        Me.GridViewProfit.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = true
        Me.GridViewProfit.Appearance.ColumnFilterButtonActive.Options.UseForeColor = true
        Me.GridViewProfit.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewProfit.Appearance.Empty.Options.UseBackColor = true
        Me.GridViewProfit.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(255,Byte),Integer), CType(CType(215,Byte),Integer))
        Me.GridViewProfit.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewProfit.Appearance.EvenRow.Options.UseBackColor = true
        Me.GridViewProfit.Appearance.EvenRow.Options.UseForeColor = true
        Me.GridViewProfit.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.GridViewProfit.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132,Byte),Integer), CType(CType(171,Byte),Integer), CType(CType(228,Byte),Integer))
        Me.GridViewProfit.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.GridViewProfit.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewProfit.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewProfit.Appearance.FilterCloseButton.Options.UseBackColor = true
        Me.GridViewProfit.Appearance.FilterCloseButton.Options.UseBorderColor = true
        Me.GridViewProfit.Appearance.FilterCloseButton.Options.UseForeColor = true
        Me.GridViewProfit.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62,Byte),Integer), CType(CType(109,Byte),Integer), CType(CType(185,Byte),Integer))
        Me.GridViewProfit.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewProfit.Appearance.FilterPanel.Options.UseBackColor = true
        Me.GridViewProfit.Appearance.FilterPanel.Options.UseForeColor = true
        Me.GridViewProfit.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59,Byte),Integer), CType(CType(97,Byte),Integer), CType(CType(156,Byte),Integer))
        Me.GridViewProfit.Appearance.FixedLine.Options.UseBackColor = true
        Me.GridViewProfit.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewProfit.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewProfit.Appearance.FocusedCell.Options.UseBackColor = true
        Me.GridViewProfit.Appearance.FocusedCell.Options.UseForeColor = true
        Me.GridViewProfit.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49,Byte),Integer), CType(CType(106,Byte),Integer), CType(CType(197,Byte),Integer))
        Me.GridViewProfit.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewProfit.Appearance.FocusedRow.Options.UseBackColor = true
        Me.GridViewProfit.Appearance.FocusedRow.Options.UseForeColor = true
        Me.GridViewProfit.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.GridViewProfit.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132,Byte),Integer), CType(CType(171,Byte),Integer), CType(CType(228,Byte),Integer))
        Me.GridViewProfit.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.GridViewProfit.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewProfit.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewProfit.Appearance.FooterPanel.Options.UseBackColor = true
        Me.GridViewProfit.Appearance.FooterPanel.Options.UseBorderColor = true
        Me.GridViewProfit.Appearance.FooterPanel.Options.UseForeColor = true
        Me.GridViewProfit.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193,Byte),Integer), CType(CType(216,Byte),Integer), CType(CType(247,Byte),Integer))
        Me.GridViewProfit.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193,Byte),Integer), CType(CType(216,Byte),Integer), CType(CType(247,Byte),Integer))
        Me.GridViewProfit.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewProfit.Appearance.GroupButton.Options.UseBackColor = true
        Me.GridViewProfit.Appearance.GroupButton.Options.UseBorderColor = true
        Me.GridViewProfit.Appearance.GroupButton.Options.UseForeColor = true
        Me.GridViewProfit.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193,Byte),Integer), CType(CType(216,Byte),Integer), CType(CType(247,Byte),Integer))
        Me.GridViewProfit.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193,Byte),Integer), CType(CType(216,Byte),Integer), CType(CType(247,Byte),Integer))
        Me.GridViewProfit.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewProfit.Appearance.GroupFooter.Options.UseBackColor = true
        Me.GridViewProfit.Appearance.GroupFooter.Options.UseBorderColor = true
        Me.GridViewProfit.Appearance.GroupFooter.Options.UseForeColor = true
        Me.GridViewProfit.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62,Byte),Integer), CType(CType(109,Byte),Integer), CType(CType(185,Byte),Integer))
        Me.GridViewProfit.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.GridViewProfit.Appearance.GroupPanel.Options.UseBackColor = true
        Me.GridViewProfit.Appearance.GroupPanel.Options.UseForeColor = true
        Me.GridViewProfit.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193,Byte),Integer), CType(CType(216,Byte),Integer), CType(CType(247,Byte),Integer))
        Me.GridViewProfit.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193,Byte),Integer), CType(CType(216,Byte),Integer), CType(CType(247,Byte),Integer))
        Me.GridViewProfit.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8!, System.Drawing.FontStyle.Bold)
        Me.GridViewProfit.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewProfit.Appearance.GroupRow.Options.UseBackColor = true
        Me.GridViewProfit.Appearance.GroupRow.Options.UseBorderColor = true
        Me.GridViewProfit.Appearance.GroupRow.Options.UseFont = true
        Me.GridViewProfit.Appearance.GroupRow.Options.UseForeColor = true
        Me.GridViewProfit.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.GridViewProfit.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132,Byte),Integer), CType(CType(171,Byte),Integer), CType(CType(228,Byte),Integer))
        Me.GridViewProfit.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(254,Byte),Integer))
        Me.GridViewProfit.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GridViewProfit.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewProfit.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewProfit.Appearance.HeaderPanel.Options.UseBackColor = true
        Me.GridViewProfit.Appearance.HeaderPanel.Options.UseBorderColor = true
        Me.GridViewProfit.Appearance.HeaderPanel.Options.UseFont = true
        Me.GridViewProfit.Appearance.HeaderPanel.Options.UseForeColor = true
        Me.GridViewProfit.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106,Byte),Integer), CType(CType(153,Byte),Integer), CType(CType(228,Byte),Integer))
        Me.GridViewProfit.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewProfit.Appearance.HideSelectionRow.Options.UseBackColor = true
        Me.GridViewProfit.Appearance.HideSelectionRow.Options.UseForeColor = true
        Me.GridViewProfit.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99,Byte),Integer), CType(CType(127,Byte),Integer), CType(CType(196,Byte),Integer))
        Me.GridViewProfit.Appearance.HorzLine.Options.UseBackColor = true
        Me.GridViewProfit.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewProfit.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewProfit.Appearance.OddRow.Options.UseBackColor = true
        Me.GridViewProfit.Appearance.OddRow.Options.UseForeColor = true
        Me.GridViewProfit.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249,Byte),Integer), CType(CType(252,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.GridViewProfit.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88,Byte),Integer), CType(CType(129,Byte),Integer), CType(CType(185,Byte),Integer))
        Me.GridViewProfit.Appearance.Preview.Options.UseBackColor = true
        Me.GridViewProfit.Appearance.Preview.Options.UseForeColor = true
        Me.GridViewProfit.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewProfit.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewProfit.Appearance.Row.Options.UseBackColor = true
        Me.GridViewProfit.Appearance.Row.Options.UseForeColor = true
        Me.GridViewProfit.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewProfit.Appearance.RowSeparator.Options.UseBackColor = true
        Me.GridViewProfit.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69,Byte),Integer), CType(CType(126,Byte),Integer), CType(CType(217,Byte),Integer))
        Me.GridViewProfit.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewProfit.Appearance.SelectedRow.Options.UseBackColor = true
        Me.GridViewProfit.Appearance.SelectedRow.Options.UseForeColor = true
        Me.GridViewProfit.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99,Byte),Integer), CType(CType(127,Byte),Integer), CType(CType(196,Byte),Integer))
        Me.GridViewProfit.Appearance.VertLine.Options.UseBackColor = true
        Me.GridViewProfit.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Months, Me.Totalrecvmoney, Me.Totalpaymoney, Me.Profits})
        Me.GridViewProfit.GridControl = Me.GridControlProfit
        Me.GridViewProfit.Name = "GridViewProfit"
        Me.GridViewProfit.OptionsBehavior.AutoPopulateColumns = false
        Me.GridViewProfit.OptionsCustomization.AllowColumnMoving = false
        Me.GridViewProfit.OptionsCustomization.AllowFilter = false
        Me.GridViewProfit.OptionsCustomization.AllowGroup = false
        Me.GridViewProfit.OptionsView.EnableAppearanceEvenRow = true
        Me.GridViewProfit.OptionsView.EnableAppearanceOddRow = true
        Me.GridViewProfit.OptionsView.ShowDetailButtons = false
        Me.GridViewProfit.OptionsView.ShowGroupPanel = false
        Me.GridViewProfit.OptionsView.ShowIndicator = false
        Me.GridViewProfit.PaintStyleName = "Office2003"
        '
        'Months
        '
        Me.Months.Caption = "เดือน"
        Me.Months.FieldName = "Months"
        Me.Months.Name = "Months"
        Me.Months.OptionsColumn.AllowEdit = false
        Me.Months.OptionsColumn.AllowFocus = false
        Me.Months.Visible = true
        Me.Months.VisibleIndex = 0
        Me.Months.Width = 50
        '
        'Totalrecvmoney
        '
        Me.Totalrecvmoney.Caption = "รวมรับเงิน"
        Me.Totalrecvmoney.DisplayFormat.FormatString = "n2"
        Me.Totalrecvmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totalrecvmoney.FieldName = "Totalrecvmoney"
        Me.Totalrecvmoney.Name = "Totalrecvmoney"
        Me.Totalrecvmoney.OptionsColumn.AllowEdit = false
        Me.Totalrecvmoney.OptionsColumn.AllowFocus = false
        Me.Totalrecvmoney.Visible = true
        Me.Totalrecvmoney.VisibleIndex = 1
        Me.Totalrecvmoney.Width = 95
        '
        'Totalpaymoney
        '
        Me.Totalpaymoney.Caption = "รวมจ่ายเงิน"
        Me.Totalpaymoney.DisplayFormat.FormatString = "n2"
        Me.Totalpaymoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Totalpaymoney.FieldName = "Totalpaymoney"
        Me.Totalpaymoney.Name = "Totalpaymoney"
        Me.Totalpaymoney.OptionsColumn.AllowEdit = false
        Me.Totalpaymoney.OptionsColumn.AllowFocus = false
        Me.Totalpaymoney.Visible = true
        Me.Totalpaymoney.VisibleIndex = 2
        Me.Totalpaymoney.Width = 95
        '
        'Profits
        '
        Me.Profits.Caption = "กำไร/ขาดทุน"
        Me.Profits.DisplayFormat.FormatString = "n2"
        Me.Profits.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Profits.FieldName = "Profits"
        Me.Profits.Name = "Profits"
        Me.Profits.OptionsColumn.AllowEdit = false
        Me.Profits.OptionsColumn.AllowFocus = false
        Me.Profits.Visible = true
        Me.Profits.VisibleIndex = 3
        Me.Profits.Width = 96
        '
        'RepositoryItemTextEdit3
        '
        Me.RepositoryItemTextEdit3.AutoHeight = false
        Me.RepositoryItemTextEdit3.DisplayFormat.FormatString = "N2"
        Me.RepositoryItemTextEdit3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit3.Name = "RepositoryItemTextEdit3"
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.GridControlProfit
        Me.GridView1.Name = "GridView1"
        '
        'BtnGenprofit
        '
        Me.BtnGenprofit.Image = CType(resources.GetObject("BtnGenprofit.Image"),System.Drawing.Image)
        Me.BtnGenprofit.Location = New System.Drawing.Point(265, 13)
        Me.BtnGenprofit.Name = "BtnGenprofit"
        Me.BtnGenprofit.Size = New System.Drawing.Size(38, 28)
        Me.BtnGenprofit.TabIndex = 1
        Me.BtnGenprofit.Tag = ""
        Me.BtnGenprofit.UseVisualStyleBackColor = true
        '
        'TxtYearprofit
        '
        Me.TxtYearprofit.Location = New System.Drawing.Point(92, 18)
        Me.TxtYearprofit.Name = "TxtYearprofit"
        Me.TxtYearprofit.Size = New System.Drawing.Size(167, 20)
        Me.TxtYearprofit.TabIndex = 0
        '
        'LbYearprofit
        '
        Me.LbYearprofit.AutoSize = true
        Me.LbYearprofit.Location = New System.Drawing.Point(15, 21)
        Me.LbYearprofit.Name = "LbYearprofit"
        Me.LbYearprofit.Size = New System.Drawing.Size(68, 13)
        Me.LbYearprofit.TabIndex = 295
        Me.LbYearprofit.Text = "ข้อมูลประจำปี"
        '
        'LbProfit
        '
        Me.LbProfit.AutoSize = true
        Me.LbProfit.Location = New System.Drawing.Point(196, 515)
        Me.LbProfit.Name = "LbProfit"
        Me.LbProfit.Size = New System.Drawing.Size(121, 13)
        Me.LbProfit.TabIndex = 294
        Me.LbProfit.Text = "กราฟแสดงกำไร/ขาดทุน"
        '
        'ChartProfit
        '
        Me.ChartProfit.CrosshairEnabled = DevExpress.Utils.DefaultBoolean.[False]
        Me.ChartProfit.CrosshairOptions.ArgumentLineColor = System.Drawing.Color.FromArgb(CType(CType(222,Byte),Integer), CType(CType(57,Byte),Integer), CType(CType(205,Byte),Integer))
        Me.ChartProfit.CrosshairOptions.ValueLineColor = System.Drawing.Color.FromArgb(CType(CType(222,Byte),Integer), CType(CType(57,Byte),Integer), CType(CType(205,Byte),Integer))
        Diagram1.AxisX.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        Diagram1.AxisX.Range.ScrollingRange.SideMarginsEnabled = true
        Diagram1.AxisX.Range.SideMarginsEnabled = true
        Diagram1.AxisX.VisibleInPanesSerializable = "-1"
        Diagram1.AxisY.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        Diagram1.AxisY.Range.ScrollingRange.SideMarginsEnabled = true
        Diagram1.AxisY.Range.SideMarginsEnabled = true
        Diagram1.AxisY.VisibleInPanesSerializable = "-1"
        Me.ChartProfit.Diagram = Diagram1
        Me.ChartProfit.Location = New System.Drawing.Point(17, 47)
        Me.ChartProfit.Name = "ChartProfit"
        Me.ChartProfit.PaletteName = "Metro"
        SideBySideBarSeriesLabel2.LineVisible = true
        PointOptions3.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions3.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel2.PointOptions = PointOptions3
        Series3.Label = SideBySideBarSeriesLabel2
        Series3.LabelsVisibility = DevExpress.Utils.DefaultBoolean.[False]
        Series3.Name = "Series 1"
        Series3.ShowInLegend = false
        Me.ChartProfit.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series3}
        SideBySideBarSeriesLabel3.LineVisible = true
        PointOptions4.ArgumentNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        PointOptions4.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.General
        SideBySideBarSeriesLabel3.PointOptions = PointOptions4
        Me.ChartProfit.SeriesTemplate.Label = SideBySideBarSeriesLabel3
        Me.ChartProfit.Size = New System.Drawing.Size(532, 458)
        Me.ChartProfit.TabIndex = 3
        Me.ChartProfit.ToolTipOptions.ShowForPoints = false
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"),System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "currency_dollar.png")
        Me.ImageList.Images.SetKeyName(1, "note_edit.png")
        Me.ImageList.Images.SetKeyName(2, "money2.png")
        '
        'PrintForm
        '
        Me.PrintForm.DocumentName = "document"
        Me.PrintForm.Form = Me
        Me.PrintForm.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm.PrinterSettings = CType(resources.GetObject("PrintForm.PrinterSettings"),System.Drawing.Printing.PrinterSettings)
        Me.PrintForm.PrintFileName = Nothing
        '
        'Frm_showanalysis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.KeyPreview = true
        Me.MaximizeBox = false
        Me.Name = "Frm_showanalysis"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Prisarix Apartment.NET Dash board"
        CType(Me.RpOutstock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpOutcost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpOutsumcost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(false)
        Me.TabPage1.ResumeLayout(false)
        Me.TabPage1.PerformLayout
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PointSeriesLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartSaleYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(false)
        Me.TabPage2.PerformLayout
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(false)
        Me.TabPage4.PerformLayout
        Me.GroupBox3.ResumeLayout(false)
        Me.GroupBox3.PerformLayout
        CType(Me.GridControlProfit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewProfit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Diagram1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(SideBySideBarSeriesLabel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartProfit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ChartSaleYear As DevExpress.XtraCharts.ChartControl
    Friend WithEvents BtnPrintSaleyear As System.Windows.Forms.Button
    Friend WithEvents BtnGenSaleyear As System.Windows.Forms.Button
    Friend WithEvents TxtSaleyear As System.Windows.Forms.TextBox
    Friend WithEvents LbSaleyear As System.Windows.Forms.Label
    Friend WithEvents LbTotalSaleyear As System.Windows.Forms.Label
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents PrintForm As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Friend WithEvents RpOutstock As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpOutcost As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RpOutsumcost As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents ChartProfit As DevExpress.XtraCharts.ChartControl
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents LbTotalall As System.Windows.Forms.Label
    Friend WithEvents LbTotalprofit As System.Windows.Forms.Label
    Friend WithEvents LbTotalcost As System.Windows.Forms.Label
    Friend WithEvents GridControlProfit As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewProfit As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Months As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totalrecvmoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Totalpaymoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Profits As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemTextEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents BtnGenprofit As System.Windows.Forms.Button
    Friend WithEvents TxtYearprofit As System.Windows.Forms.TextBox
    Friend WithEvents LbYearprofit As System.Windows.Forms.Label
    Friend WithEvents LbProfit As System.Windows.Forms.Label
    Friend WithEvents BtnPrintprofit As System.Windows.Forms.Button
    Friend WithEvents LbRoomStatus As System.Windows.Forms.Label
    Friend WithEvents BtnPrintRoom As System.Windows.Forms.Button
    Friend WithEvents BtnGenRoom As System.Windows.Forms.Button
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Roomcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Roomname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Refdoc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Floorcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Buildcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ComboRoomstatus As System.Windows.Forms.ComboBox
    Friend WithEvents Roomstatus As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LbShowALL As System.Windows.Forms.Label
    Friend WithEvents LbShowRSV As System.Windows.Forms.Label
    Friend WithEvents LbShowNUS As System.Windows.Forms.Label
    Friend WithEvents LbShowEMP As System.Windows.Forms.Label
    Friend WithEvents LbShowOCC As System.Windows.Forms.Label
    Friend WithEvents LbALL As System.Windows.Forms.Label
    Friend WithEvents LbRSV As System.Windows.Forms.Label
    Friend WithEvents LbNUS As System.Windows.Forms.Label
    Friend WithEvents LbEMP As System.Windows.Forms.Label
    Friend WithEvents LbOCC As System.Windows.Forms.Label
End Class
