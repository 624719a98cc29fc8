<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_permission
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_permission))
        Me.BtnAddAuto = New System.Windows.Forms.Button()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.CheckBoxDesignall = New System.Windows.Forms.CheckBox()
        Me.BtnRemoveItem = New System.Windows.Forms.Button()
        Me.CheckBoxPrintall = New System.Windows.Forms.CheckBox()
        Me.BtnAddItem = New System.Windows.Forms.Button()
        Me.CheckBoxDeleteall = New System.Windows.Forms.CheckBox()
        Me.CheckBoxEditall = New System.Windows.Forms.CheckBox()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Formname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpFormname = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Formtext = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Canopen = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpCheckOpen = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.Canadd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpCheckAdd = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.Canedit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.Candelete = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpCheckDelete = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.Canprint = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpCheckPrint = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.Candesign = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpCheckDesign = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCalcEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RepositoryItemCalcEdit6 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit12 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit7 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit8 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit9 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit10 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit11 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RepositoryItemButtonEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemCalcEdit13 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.CheckBoxAddall = New System.Windows.Forms.CheckBox()
        Me.CheckBoxOpenall = New System.Windows.Forms.CheckBox()
        Me.LbUsercode = New System.Windows.Forms.Label()
        Me.TxtUsercode = New System.Windows.Forms.TextBox()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpFormname, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpCheckOpen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpCheckAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpCheckEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpCheckDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpCheckPrint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpCheckDesign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'BtnAddAuto
        '
        Me.BtnAddAuto.Image = CType(resources.GetObject("BtnAddAuto.Image"), System.Drawing.Image)
        Me.BtnAddAuto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnAddAuto.Location = New System.Drawing.Point(299, 6)
        Me.BtnAddAuto.Name = "BtnAddAuto"
        Me.BtnAddAuto.Size = New System.Drawing.Size(104, 41)
        Me.BtnAddAuto.TabIndex = 333
        Me.BtnAddAuto.TabStop = False
        Me.BtnAddAuto.Text = "Get All Form"
        Me.BtnAddAuto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnAddAuto.UseVisualStyleBackColor = True
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(261, 16)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 40
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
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
        Me.TabPage1.Controls.Add(Me.CheckBoxDesignall)
        Me.TabPage1.Controls.Add(Me.BtnRemoveItem)
        Me.TabPage1.Controls.Add(Me.BtnAddAuto)
        Me.TabPage1.Controls.Add(Me.CheckBoxPrintall)
        Me.TabPage1.Controls.Add(Me.BtnAddItem)
        Me.TabPage1.Controls.Add(Me.CheckBoxDeleteall)
        Me.TabPage1.Controls.Add(Me.CheckBoxEditall)
        Me.TabPage1.Controls.Add(Me.GridControl)
        Me.TabPage1.Controls.Add(Me.CheckBoxAddall)
        Me.TabPage1.Controls.Add(Me.BtnSeek)
        Me.TabPage1.Controls.Add(Me.CheckBoxOpenall)
        Me.TabPage1.Controls.Add(Me.LbUsercode)
        Me.TabPage1.Controls.Add(Me.TxtUsercode)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 518)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "สิทธิ์การใช้งานโปรแกรม"
        '
        'CheckBoxDesignall
        '
        Me.CheckBoxDesignall.AutoSize = True
        Me.CheckBoxDesignall.Location = New System.Drawing.Point(913, 21)
        Me.CheckBoxDesignall.Name = "CheckBoxDesignall"
        Me.CheckBoxDesignall.Size = New System.Drawing.Size(73, 17)
        Me.CheckBoxDesignall.TabIndex = 6
        Me.CheckBoxDesignall.Text = "Design All"
        Me.CheckBoxDesignall.UseVisualStyleBackColor = True
        '
        'BtnRemoveItem
        '
        Me.BtnRemoveItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnRemoveItem.ForeColor = System.Drawing.Color.Red
        Me.BtnRemoveItem.Location = New System.Drawing.Point(39, 482)
        Me.BtnRemoveItem.Name = "BtnRemoveItem"
        Me.BtnRemoveItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnRemoveItem.TabIndex = 340
        Me.BtnRemoveItem.TabStop = False
        Me.BtnRemoveItem.Text = "-"
        Me.BtnRemoveItem.UseVisualStyleBackColor = True
        '
        'CheckBoxPrintall
        '
        Me.CheckBoxPrintall.AutoSize = True
        Me.CheckBoxPrintall.Location = New System.Drawing.Point(846, 22)
        Me.CheckBoxPrintall.Name = "CheckBoxPrintall"
        Me.CheckBoxPrintall.Size = New System.Drawing.Size(61, 17)
        Me.CheckBoxPrintall.TabIndex = 5
        Me.CheckBoxPrintall.Text = "Print All"
        Me.CheckBoxPrintall.UseVisualStyleBackColor = True
        '
        'BtnAddItem
        '
        Me.BtnAddItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAddItem.ForeColor = System.Drawing.Color.Blue
        Me.BtnAddItem.Location = New System.Drawing.Point(6, 482)
        Me.BtnAddItem.Name = "BtnAddItem"
        Me.BtnAddItem.Size = New System.Drawing.Size(27, 23)
        Me.BtnAddItem.TabIndex = 339
        Me.BtnAddItem.TabStop = False
        Me.BtnAddItem.Text = "+"
        Me.BtnAddItem.UseVisualStyleBackColor = True
        '
        'CheckBoxDeleteall
        '
        Me.CheckBoxDeleteall.AutoSize = True
        Me.CheckBoxDeleteall.Location = New System.Drawing.Point(769, 22)
        Me.CheckBoxDeleteall.Name = "CheckBoxDeleteall"
        Me.CheckBoxDeleteall.Size = New System.Drawing.Size(71, 17)
        Me.CheckBoxDeleteall.TabIndex = 4
        Me.CheckBoxDeleteall.Text = "Delete All"
        Me.CheckBoxDeleteall.UseVisualStyleBackColor = True
        '
        'CheckBoxEditall
        '
        Me.CheckBoxEditall.AutoSize = True
        Me.CheckBoxEditall.Location = New System.Drawing.Point(705, 22)
        Me.CheckBoxEditall.Name = "CheckBoxEditall"
        Me.CheckBoxEditall.Size = New System.Drawing.Size(58, 17)
        Me.CheckBoxEditall.TabIndex = 3
        Me.CheckBoxEditall.Text = "Edit All"
        Me.CheckBoxEditall.UseVisualStyleBackColor = True
        '
        'GridControl
        '
        Me.GridControl.Location = New System.Drawing.Point(8, 53)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCalcEdit1, Me.RepositoryItemCalcEdit2, Me.RepositoryItemCalcEdit3, Me.RpFormname, Me.RepositoryItemComboBox, Me.RepositoryItemCalcEdit6, Me.RepositoryItemCalcEdit5, Me.RepositoryItemCalcEdit12, Me.RepositoryItemCalcEdit7, Me.RepositoryItemCalcEdit8, Me.RepositoryItemCalcEdit9, Me.RepositoryItemCalcEdit10, Me.RepositoryItemCalcEdit11, Me.RepositoryItemComboBox1, Me.RepositoryItemButtonEdit2, Me.RepositoryItemCalcEdit13, Me.RpCheckOpen, Me.RpCheckAdd, Me.RpCheckEdit, Me.RpCheckDelete, Me.RpCheckPrint, Me.RpCheckDesign})
        Me.GridControl.Size = New System.Drawing.Size(980, 423)
        Me.GridControl.TabIndex = 335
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
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Formname, Me.Formtext, Me.Canopen, Me.Canadd, Me.Canedit, Me.Candelete, Me.Canprint, Me.Candesign})
        Me.GridView.GridControl = Me.GridControl
        Me.GridView.Name = "GridView"
        Me.GridView.OptionsBehavior.AutoPopulateColumns = False
        Me.GridView.OptionsCustomization.AllowColumnMoving = False
        Me.GridView.OptionsCustomization.AllowGroup = False
        Me.GridView.OptionsNavigation.AutoFocusNewRow = True
        Me.GridView.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView.OptionsView.EnableAppearanceOddRow = True
        Me.GridView.OptionsView.ShowGroupPanel = False
        Me.GridView.OptionsView.ShowIndicator = False
        Me.GridView.PaintStyleName = "Office2003"
        '
        'Formname
        '
        Me.Formname.Caption = "ชื่อฟอร์ม"
        Me.Formname.ColumnEdit = Me.RpFormname
        Me.Formname.FieldName = "Formname"
        Me.Formname.Name = "Formname"
        Me.Formname.Visible = True
        Me.Formname.VisibleIndex = 0
        Me.Formname.Width = 160
        '
        'RpFormname
        '
        Me.RpFormname.AutoHeight = False
        Me.RpFormname.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RpFormname.Name = "RpFormname"
        Me.RpFormname.ValidateOnEnterKey = True
        '
        'Formtext
        '
        Me.Formtext.Caption = "รายละเอียด"
        Me.Formtext.FieldName = "Formtext"
        Me.Formtext.Name = "Formtext"
        Me.Formtext.Visible = True
        Me.Formtext.VisibleIndex = 1
        Me.Formtext.Width = 249
        '
        'Canopen
        '
        Me.Canopen.Caption = "Open"
        Me.Canopen.ColumnEdit = Me.RpCheckOpen
        Me.Canopen.FieldName = "Canopen"
        Me.Canopen.Name = "Canopen"
        Me.Canopen.OptionsFilter.AllowAutoFilter = False
        Me.Canopen.OptionsFilter.AllowFilter = False
        Me.Canopen.Visible = True
        Me.Canopen.VisibleIndex = 2
        Me.Canopen.Width = 69
        '
        'RpCheckOpen
        '
        Me.RpCheckOpen.AutoHeight = False
        Me.RpCheckOpen.Name = "RpCheckOpen"
        Me.RpCheckOpen.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.RpCheckOpen.ValueChecked = CType("1", Object)
        Me.RpCheckOpen.ValueUnchecked = CType("0", Object)
        '
        'Canadd
        '
        Me.Canadd.Caption = "Add"
        Me.Canadd.ColumnEdit = Me.RpCheckAdd
        Me.Canadd.FieldName = "Canadd"
        Me.Canadd.Name = "Canadd"
        Me.Canadd.OptionsFilter.AllowAutoFilter = False
        Me.Canadd.OptionsFilter.AllowFilter = False
        Me.Canadd.Visible = True
        Me.Canadd.VisibleIndex = 3
        Me.Canadd.Width = 70
        '
        'RpCheckAdd
        '
        Me.RpCheckAdd.AutoHeight = False
        Me.RpCheckAdd.Name = "RpCheckAdd"
        Me.RpCheckAdd.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.RpCheckAdd.ValueChecked = CType("1", Object)
        Me.RpCheckAdd.ValueUnchecked = CType("0", Object)
        '
        'Canedit
        '
        Me.Canedit.Caption = "Edit"
        Me.Canedit.ColumnEdit = Me.RpCheckEdit
        Me.Canedit.FieldName = "Canedit"
        Me.Canedit.Name = "Canedit"
        Me.Canedit.OptionsFilter.AllowAutoFilter = False
        Me.Canedit.OptionsFilter.AllowFilter = False
        Me.Canedit.Visible = True
        Me.Canedit.VisibleIndex = 4
        Me.Canedit.Width = 63
        '
        'RpCheckEdit
        '
        Me.RpCheckEdit.AutoHeight = False
        Me.RpCheckEdit.Name = "RpCheckEdit"
        Me.RpCheckEdit.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.RpCheckEdit.ValueChecked = CType("1", Object)
        Me.RpCheckEdit.ValueUnchecked = CType("0", Object)
        '
        'Candelete
        '
        Me.Candelete.Caption = "Delete"
        Me.Candelete.ColumnEdit = Me.RpCheckDelete
        Me.Candelete.FieldName = "Candelete"
        Me.Candelete.Name = "Candelete"
        Me.Candelete.OptionsFilter.AllowAutoFilter = False
        Me.Candelete.OptionsFilter.AllowFilter = False
        Me.Candelete.Visible = True
        Me.Candelete.VisibleIndex = 5
        Me.Candelete.Width = 70
        '
        'RpCheckDelete
        '
        Me.RpCheckDelete.AutoHeight = False
        Me.RpCheckDelete.Name = "RpCheckDelete"
        Me.RpCheckDelete.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.RpCheckDelete.ValueChecked = CType("1", Object)
        Me.RpCheckDelete.ValueUnchecked = CType("0", Object)
        '
        'Canprint
        '
        Me.Canprint.Caption = "Print"
        Me.Canprint.ColumnEdit = Me.RpCheckPrint
        Me.Canprint.FieldName = "Canprint"
        Me.Canprint.Name = "Canprint"
        Me.Canprint.OptionsFilter.AllowAutoFilter = False
        Me.Canprint.OptionsFilter.AllowFilter = False
        Me.Canprint.Visible = True
        Me.Canprint.VisibleIndex = 6
        Me.Canprint.Width = 58
        '
        'RpCheckPrint
        '
        Me.RpCheckPrint.AutoHeight = False
        Me.RpCheckPrint.Name = "RpCheckPrint"
        Me.RpCheckPrint.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.RpCheckPrint.ValueChecked = CType("1", Object)
        Me.RpCheckPrint.ValueUnchecked = CType("0", Object)
        '
        'Candesign
        '
        Me.Candesign.Caption = "Design"
        Me.Candesign.ColumnEdit = Me.RpCheckDesign
        Me.Candesign.FieldName = "Candesign"
        Me.Candesign.Name = "Candesign"
        Me.Candesign.Visible = True
        Me.Candesign.VisibleIndex = 7
        Me.Candesign.Width = 77
        '
        'RpCheckDesign
        '
        Me.RpCheckDesign.AutoHeight = False
        Me.RpCheckDesign.Name = "RpCheckDesign"
        Me.RpCheckDesign.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.RpCheckDesign.ValueChecked = CType("1", Object)
        Me.RpCheckDesign.ValueUnchecked = CType("0", Object)
        '
        'RepositoryItemCalcEdit1
        '
        Me.RepositoryItemCalcEdit1.AutoHeight = False
        Me.RepositoryItemCalcEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit1.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.RepositoryItemCalcEdit1.Name = "RepositoryItemCalcEdit1"
        '
        'RepositoryItemCalcEdit2
        '
        Me.RepositoryItemCalcEdit2.AutoHeight = False
        Me.RepositoryItemCalcEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit2.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.RepositoryItemCalcEdit2.Name = "RepositoryItemCalcEdit2"
        '
        'RepositoryItemCalcEdit3
        '
        Me.RepositoryItemCalcEdit3.AutoHeight = False
        Me.RepositoryItemCalcEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit3.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.RepositoryItemCalcEdit3.Name = "RepositoryItemCalcEdit3"
        '
        'RepositoryItemComboBox
        '
        Me.RepositoryItemComboBox.AutoHeight = False
        Me.RepositoryItemComboBox.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox.Items.AddRange(New Object() {"1 = มือถือ", "2 = ที่บ้าน", "3 = ที่ทำงาน", "4 = แฟกซ์", "5 = อื่นๆ"})
        Me.RepositoryItemComboBox.Name = "RepositoryItemComboBox"
        '
        'RepositoryItemCalcEdit6
        '
        Me.RepositoryItemCalcEdit6.AutoHeight = False
        Me.RepositoryItemCalcEdit6.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit6.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.RepositoryItemCalcEdit6.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit6.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit6.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit6.Name = "RepositoryItemCalcEdit6"
        '
        'RepositoryItemCalcEdit5
        '
        Me.RepositoryItemCalcEdit5.AutoHeight = False
        Me.RepositoryItemCalcEdit5.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit5.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.RepositoryItemCalcEdit5.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit5.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit5.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit5.Name = "RepositoryItemCalcEdit5"
        '
        'RepositoryItemCalcEdit12
        '
        Me.RepositoryItemCalcEdit12.AutoHeight = False
        Me.RepositoryItemCalcEdit12.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit12.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.RepositoryItemCalcEdit12.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit12.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit12.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit12.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit12.Name = "RepositoryItemCalcEdit12"
        '
        'RepositoryItemCalcEdit7
        '
        Me.RepositoryItemCalcEdit7.AutoHeight = False
        Me.RepositoryItemCalcEdit7.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit7.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.RepositoryItemCalcEdit7.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit7.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit7.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit7.Name = "RepositoryItemCalcEdit7"
        '
        'RepositoryItemCalcEdit8
        '
        Me.RepositoryItemCalcEdit8.AutoHeight = False
        Me.RepositoryItemCalcEdit8.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit8.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.RepositoryItemCalcEdit8.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit8.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit8.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit8.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit8.Name = "RepositoryItemCalcEdit8"
        '
        'RepositoryItemCalcEdit9
        '
        Me.RepositoryItemCalcEdit9.AutoHeight = False
        Me.RepositoryItemCalcEdit9.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit9.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.RepositoryItemCalcEdit9.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit9.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit9.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit9.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit9.Name = "RepositoryItemCalcEdit9"
        '
        'RepositoryItemCalcEdit10
        '
        Me.RepositoryItemCalcEdit10.AutoHeight = False
        Me.RepositoryItemCalcEdit10.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit10.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.RepositoryItemCalcEdit10.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit10.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit10.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit10.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit10.Name = "RepositoryItemCalcEdit10"
        '
        'RepositoryItemCalcEdit11
        '
        Me.RepositoryItemCalcEdit11.AutoHeight = False
        Me.RepositoryItemCalcEdit11.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit11.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.RepositoryItemCalcEdit11.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit11.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit11.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit11.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit11.Name = "RepositoryItemCalcEdit11"
        '
        'RepositoryItemComboBox1
        '
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.RepositoryItemComboBox1.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.RepositoryItemComboBox1.Items.AddRange(New Object() {"Y", "N"})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        '
        'RepositoryItemButtonEdit2
        '
        Me.RepositoryItemButtonEdit2.AutoHeight = False
        Me.RepositoryItemButtonEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemButtonEdit2.Name = "RepositoryItemButtonEdit2"
        '
        'RepositoryItemCalcEdit13
        '
        Me.RepositoryItemCalcEdit13.AutoHeight = False
        Me.RepositoryItemCalcEdit13.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit13.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.RepositoryItemCalcEdit13.DisplayFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit13.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit13.EditFormat.FormatString = "n2"
        Me.RepositoryItemCalcEdit13.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit13.Name = "RepositoryItemCalcEdit13"
        '
        'CheckBoxAddall
        '
        Me.CheckBoxAddall.AutoSize = True
        Me.CheckBoxAddall.Location = New System.Drawing.Point(640, 21)
        Me.CheckBoxAddall.Name = "CheckBoxAddall"
        Me.CheckBoxAddall.Size = New System.Drawing.Size(59, 17)
        Me.CheckBoxAddall.TabIndex = 2
        Me.CheckBoxAddall.Text = "Add All"
        Me.CheckBoxAddall.UseVisualStyleBackColor = True
        '
        'CheckBoxOpenall
        '
        Me.CheckBoxOpenall.AutoSize = True
        Me.CheckBoxOpenall.Location = New System.Drawing.Point(568, 21)
        Me.CheckBoxOpenall.Name = "CheckBoxOpenall"
        Me.CheckBoxOpenall.Size = New System.Drawing.Size(66, 17)
        Me.CheckBoxOpenall.TabIndex = 1
        Me.CheckBoxOpenall.Text = "Open All"
        Me.CheckBoxOpenall.UseVisualStyleBackColor = True
        '
        'LbUsercode
        '
        Me.LbUsercode.AutoSize = True
        Me.LbUsercode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbUsercode.Location = New System.Drawing.Point(5, 22)
        Me.LbUsercode.Name = "LbUsercode"
        Me.LbUsercode.Size = New System.Drawing.Size(64, 13)
        Me.LbUsercode.TabIndex = 41
        Me.LbUsercode.Text = "รหัสผู้ใช้งาน"
        '
        'TxtUsercode
        '
        Me.TxtUsercode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtUsercode.Location = New System.Drawing.Point(85, 18)
        Me.TxtUsercode.MaxLength = 15
        Me.TxtUsercode.Name = "TxtUsercode"
        Me.TxtUsercode.Size = New System.Drawing.Size(170, 20)
        Me.TxtUsercode.TabIndex = 0
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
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
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripClear, Me.ToolStripSeparator2, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1004, 31)
        Me.ToolStrip.TabIndex = 0
        Me.ToolStrip.Text = "เพิ่ม"
        '
        'Frm_permission
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_permission"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "กำหนดสิทธิ์ใช้งานโปรแกรม"
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpFormname, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpCheckOpen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpCheckAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpCheckEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpCheckDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpCheckPrint, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RpCheckDesign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCalcEdit13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents CheckBoxDesignall As System.Windows.Forms.CheckBox
    Friend WithEvents BtnAddAuto As System.Windows.Forms.Button
    Friend WithEvents CheckBoxPrintall As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxDeleteall As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxEditall As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxAddall As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxOpenall As System.Windows.Forms.CheckBox
    Friend WithEvents TxtUsercode As System.Windows.Forms.TextBox
    Friend WithEvents LbUsercode As System.Windows.Forms.Label
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Formname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpFormname As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Formtext As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Canopen As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpCheckOpen As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents Canadd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpCheckAdd As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents Canedit As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpCheckEdit As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents Candelete As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpCheckDelete As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents Canprint As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpCheckPrint As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents Candesign As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RpCheckDesign As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemCalcEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemComboBox As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RepositoryItemCalcEdit6 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit5 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit12 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit7 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit8 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit9 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit10 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemCalcEdit11 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents RepositoryItemButtonEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents RepositoryItemCalcEdit13 As DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents BtnRemoveItem As System.Windows.Forms.Button
    Friend WithEvents BtnAddItem As System.Windows.Forms.Button
End Class
