Partial Class Frm_main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_main))
        Me.MainRibbonControl = New DevComponents.DotNetBar.RibbonControl()
        Me.RibbonPanel1 = New DevComponents.DotNetBar.RibbonPanel()
        Me.ToolsBtnApcode = New DevComponents.DotNetBar.ButtonX()
        Me.mnuApgroupcode = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuApcode = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolsBtnArcode = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnSalecode = New DevComponents.DotNetBar.ButtonX()
        Me.mnuCondition = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuGroupdoc = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuBookcode = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuAcccode = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolsBtnBasicArcode = New DevComponents.DotNetBar.ButtonX()
        Me.mnuArgroupcode = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuNationcode = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuOcccode = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolsBtnRoomcode = New DevComponents.DotNetBar.ButtonX()
        Me.mnuRoomtypecode = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuFloorcode = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuBuildcode = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRoomcode = New DevComponents.DotNetBar.ButtonItem()
        Me.RibbonPanel7 = New DevComponents.DotNetBar.RibbonPanel()
        Me.ToolsBtnRepmoney = New DevComponents.DotNetBar.ButtonX()
        Me.mnuRepbilling = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepbillingdetail = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepbillingother = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepbillingotherdetail = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuReppay = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepaccdata = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolsBtnAccdata = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnPay = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnBillingother = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnBilling = New DevComponents.DotNetBar.ButtonX()
        Me.RibbonPanel4 = New DevComponents.DotNetBar.RibbonPanel()
        Me.ToolsBtnRepprocess = New DevComponents.DotNetBar.ButtonX()
        Me.mnuReparcardremain = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepmeter = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepotherpay = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolsBtnCardcalc = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnCalccardedit = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnOtherpay = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnElectricmeter = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnWatermeter = New DevComponents.DotNetBar.ButtonX()
        Me.RibbonPanel3 = New DevComponents.DotNetBar.RibbonPanel()
        Me.ToolsBtnReprent = New DevComponents.DotNetBar.ButtonX()
        Me.mnuReparcard = New DevComponents.DotNetBar.ButtonItem()
        Me.mnuRepreceivepayment = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolsBtnTransferroom = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnInsuremoney = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnDepositmoney = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnReservemoney = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnArcard = New DevComponents.DotNetBar.ButtonX()
        Me.RibbonPanel5 = New DevComponents.DotNetBar.RibbonPanel()
        Me.ToolsBtnBackup = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnPersoncode = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnProgramlog = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnDocno = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnCompany = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnPermit = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnConn = New DevComponents.DotNetBar.ButtonX()
        Me.RibbonPanel2 = New DevComponents.DotNetBar.RibbonPanel()
        Me.ToolsBtnRepmaintainroom = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnReparcomplain = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnArcomplain = New DevComponents.DotNetBar.ButtonX()
        Me.ToolsBtnMaintainroom = New DevComponents.DotNetBar.ButtonX()
        Me.RibbonTabItem1 = New DevComponents.DotNetBar.RibbonTabItem()
        Me.RibbonTabItem2 = New DevComponents.DotNetBar.RibbonTabItem()
        Me.RibbonTabItem3 = New DevComponents.DotNetBar.RibbonTabItem()
        Me.RibbonTabItem4 = New DevComponents.DotNetBar.RibbonTabItem()
        Me.RibbonTabItem5 = New DevComponents.DotNetBar.RibbonTabItem()
        Me.RibbonTabItem6 = New DevComponents.DotNetBar.RibbonTabItem()
        Me.StartButton = New DevComponents.DotNetBar.Office2007StartButton()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer3 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonItemConn = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemLogin = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemCal = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemHelp = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemAbout = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemColor = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemUnregis = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemWeb = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItemExit = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlBtnAbout = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlBtnHelp = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlBtnLang = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlBtnCal = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlBtnHide = New DevComponents.DotNetBar.ButtonItem()
        Me.ControlBtnExit = New DevComponents.DotNetBar.ButtonItem()
        Me.MainStatus = New System.Windows.Forms.StatusStrip()
        Me.LangStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DataStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.UserStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ExplorerBar = New DevComponents.DotNetBar.ExplorerBar()
        Me.MainGroup = New DevComponents.DotNetBar.ExplorerBarGroupItem()
        Me.BtnQ1 = New DevComponents.DotNetBar.ButtonItem()
        Me.BtnQ2 = New DevComponents.DotNetBar.ButtonItem()
        Me.BtnQ3 = New DevComponents.DotNetBar.ButtonItem()
        Me.BtnQ4 = New DevComponents.DotNetBar.ButtonItem()
        Me.BtnQ5 = New DevComponents.DotNetBar.ButtonItem()
        Me.UtilityGroup = New DevComponents.DotNetBar.ExplorerBarGroupItem()
        Me.BtnQConnect = New DevComponents.DotNetBar.ButtonItem()
        Me.BtnQLogin = New DevComponents.DotNetBar.ButtonItem()
        Me.BtnQWeb = New DevComponents.DotNetBar.ButtonItem()
        Me.TimerLogin = New System.Windows.Forms.Timer(Me.components)
        Me.TimerClose = New System.Windows.Forms.Timer(Me.components)
        Me.TimerShowLang = New System.Windows.Forms.Timer(Me.components)
        Me.DefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.WebBrowser = New System.Windows.Forms.WebBrowser()
        Me.StyleManager = New DevComponents.DotNetBar.StyleManager(Me.components)
        Me.ButtonItem4 = New DevComponents.DotNetBar.ButtonItem()
        Me.MainRibbonControl.SuspendLayout()
        Me.RibbonPanel1.SuspendLayout()
        Me.RibbonPanel7.SuspendLayout()
        Me.RibbonPanel4.SuspendLayout()
        Me.RibbonPanel3.SuspendLayout()
        Me.RibbonPanel5.SuspendLayout()
        Me.RibbonPanel2.SuspendLayout()
        Me.MainStatus.SuspendLayout()
        CType(Me.ExplorerBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainRibbonControl
        '
        Me.MainRibbonControl.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MainRibbonControl.CaptionVisible = True
        Me.MainRibbonControl.Controls.Add(Me.RibbonPanel1)
        Me.MainRibbonControl.Controls.Add(Me.RibbonPanel3)
        Me.MainRibbonControl.Controls.Add(Me.RibbonPanel7)
        Me.MainRibbonControl.Controls.Add(Me.RibbonPanel4)
        Me.MainRibbonControl.Controls.Add(Me.RibbonPanel5)
        Me.MainRibbonControl.Controls.Add(Me.RibbonPanel2)
        Me.MainRibbonControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.MainRibbonControl.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        '
        '
        '
        Me.MainRibbonControl.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.RibbonTabItem1, Me.RibbonTabItem2, Me.RibbonTabItem3, Me.RibbonTabItem4, Me.RibbonTabItem5, Me.RibbonTabItem6})
        Me.MainRibbonControl.KeyTipsFont = New System.Drawing.Font("Tahoma", 7.0!)
        Me.MainRibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.MainRibbonControl.Name = "MainRibbonControl"
        Me.MainRibbonControl.Padding = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.MainRibbonControl.QuickToolbarItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.StartButton, Me.ControlBtnAbout, Me.ControlBtnHelp, Me.ControlBtnLang, Me.ControlBtnCal, Me.ControlBtnHide, Me.ControlBtnExit})
        Me.MainRibbonControl.Size = New System.Drawing.Size(1194, 99)
        Me.MainRibbonControl.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.MainRibbonControl.SystemText.MaximizeRibbonText = "&Maximize the Ribbon"
        Me.MainRibbonControl.SystemText.MinimizeRibbonText = "Mi&nimize the Ribbon"
        Me.MainRibbonControl.SystemText.QatAddItemText = "&Add to Quick Access Toolbar"
        Me.MainRibbonControl.SystemText.QatCustomizeMenuLabel = "<b>Customize Quick Access Toolbar</b>"
        Me.MainRibbonControl.SystemText.QatCustomizeText = "&Customize Quick Access Toolbar..."
        Me.MainRibbonControl.SystemText.QatDialogAddButton = "&Add >>"
        Me.MainRibbonControl.SystemText.QatDialogCancelButton = "Cancel"
        Me.MainRibbonControl.SystemText.QatDialogCaption = "Customize Quick Access Toolbar"
        Me.MainRibbonControl.SystemText.QatDialogCategoriesLabel = "&Choose commands from:"
        Me.MainRibbonControl.SystemText.QatDialogOkButton = "OK"
        Me.MainRibbonControl.SystemText.QatDialogPlacementCheckbox = "&Place Quick Access Toolbar below the Ribbon"
        Me.MainRibbonControl.SystemText.QatDialogRemoveButton = "&Remove"
        Me.MainRibbonControl.SystemText.QatPlaceAboveRibbonText = "&Place Quick Access Toolbar above the Ribbon"
        Me.MainRibbonControl.SystemText.QatPlaceBelowRibbonText = "&Place Quick Access Toolbar below the Ribbon"
        Me.MainRibbonControl.SystemText.QatRemoveItemText = "&Remove from Quick Access Toolbar"
        Me.MainRibbonControl.TabGroupHeight = 14
        Me.MainRibbonControl.TabIndex = 7
        Me.MainRibbonControl.UseCustomizeDialog = False
        '
        'RibbonPanel1
        '
        Me.RibbonPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonPanel1.Controls.Add(Me.ToolsBtnApcode)
        Me.RibbonPanel1.Controls.Add(Me.ToolsBtnArcode)
        Me.RibbonPanel1.Controls.Add(Me.ToolsBtnSalecode)
        Me.RibbonPanel1.Controls.Add(Me.ToolsBtnBasicArcode)
        Me.RibbonPanel1.Controls.Add(Me.ToolsBtnRoomcode)
        Me.RibbonPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel1.Location = New System.Drawing.Point(0, 56)
        Me.RibbonPanel1.Name = "RibbonPanel1"
        Me.RibbonPanel1.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel1.Size = New System.Drawing.Size(1194, 41)
        '
        '
        '
        Me.RibbonPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel1.TabIndex = 1
        '
        'ToolsBtnApcode
        '
        Me.ToolsBtnApcode.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnApcode.AutoExpandOnClick = True
        Me.ToolsBtnApcode.Cursor = System.Windows.Forms.Cursors.Default
        Me.ToolsBtnApcode.Image = CType(resources.GetObject("ToolsBtnApcode.Image"), System.Drawing.Image)
        Me.ToolsBtnApcode.Location = New System.Drawing.Point(685, 1)
        Me.ToolsBtnApcode.Name = "ToolsBtnApcode"
        Me.ToolsBtnApcode.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnApcode.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuApgroupcode, Me.mnuApcode})
        Me.ToolsBtnApcode.TabIndex = 26
        Me.ToolsBtnApcode.Text = "รหัสพื้นฐานผู้จำหน่าย"
        '
        'mnuApgroupcode
        '
        Me.mnuApgroupcode.GlobalItem = False
        Me.mnuApgroupcode.Name = "mnuApgroupcode"
        Me.mnuApgroupcode.Text = "บันทึกรหัสกลุ่มผู้จำหน่าย"
        '
        'mnuApcode
        '
        Me.mnuApcode.GlobalItem = False
        Me.mnuApcode.Name = "mnuApcode"
        Me.mnuApcode.Text = "บันทึกรหัสผู้จำหน่าย"
        '
        'ToolsBtnArcode
        '
        Me.ToolsBtnArcode.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnArcode.AutoExpandOnClick = True
        Me.ToolsBtnArcode.Image = CType(resources.GetObject("ToolsBtnArcode.Image"), System.Drawing.Image)
        Me.ToolsBtnArcode.Location = New System.Drawing.Point(516, 1)
        Me.ToolsBtnArcode.Name = "ToolsBtnArcode"
        Me.ToolsBtnArcode.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnArcode.TabIndex = 25
        Me.ToolsBtnArcode.Text = "บันทึกรหัสลูกค้า"
        '
        'ToolsBtnSalecode
        '
        Me.ToolsBtnSalecode.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnSalecode.AutoExpandOnClick = True
        Me.ToolsBtnSalecode.Cursor = System.Windows.Forms.Cursors.Default
        Me.ToolsBtnSalecode.Image = CType(resources.GetObject("ToolsBtnSalecode.Image"), System.Drawing.Image)
        Me.ToolsBtnSalecode.Location = New System.Drawing.Point(178, 1)
        Me.ToolsBtnSalecode.Name = "ToolsBtnSalecode"
        Me.ToolsBtnSalecode.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnSalecode.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuCondition, Me.mnuGroupdoc, Me.mnuBookcode, Me.mnuAcccode})
        Me.ToolsBtnSalecode.TabIndex = 5
        Me.ToolsBtnSalecode.Text = "รหัสพื้นฐานการทำงาน"
        '
        'mnuCondition
        '
        Me.mnuCondition.GlobalItem = False
        Me.mnuCondition.Name = "mnuCondition"
        Me.mnuCondition.Text = "บันทึกรหัสเงื่อนไขการคิดค่าน้ำค่าไฟ"
        '
        'mnuGroupdoc
        '
        Me.mnuGroupdoc.GlobalItem = False
        Me.mnuGroupdoc.Name = "mnuGroupdoc"
        Me.mnuGroupdoc.Text = "บันทึกรหัสกลุ่มเอกสาร"
        '
        'mnuBookcode
        '
        Me.mnuBookcode.GlobalItem = False
        Me.mnuBookcode.Name = "mnuBookcode"
        Me.mnuBookcode.Text = "บันทึกรหัสสมุดธนาคาร/เงินสด"
        '
        'mnuAcccode
        '
        Me.mnuAcccode.GlobalItem = False
        Me.mnuAcccode.Name = "mnuAcccode"
        Me.mnuAcccode.Text = "บันทึกรหัสบัญชี"
        '
        'ToolsBtnBasicArcode
        '
        Me.ToolsBtnBasicArcode.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnBasicArcode.AutoExpandOnClick = True
        Me.ToolsBtnBasicArcode.Cursor = System.Windows.Forms.Cursors.Default
        Me.ToolsBtnBasicArcode.Image = CType(resources.GetObject("ToolsBtnBasicArcode.Image"), System.Drawing.Image)
        Me.ToolsBtnBasicArcode.Location = New System.Drawing.Point(347, 1)
        Me.ToolsBtnBasicArcode.Name = "ToolsBtnBasicArcode"
        Me.ToolsBtnBasicArcode.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnBasicArcode.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuArgroupcode, Me.mnuNationcode, Me.mnuOcccode})
        Me.ToolsBtnBasicArcode.TabIndex = 2
        Me.ToolsBtnBasicArcode.Text = "รหัสพื้นฐานลูกค้า"
        '
        'mnuArgroupcode
        '
        Me.mnuArgroupcode.GlobalItem = False
        Me.mnuArgroupcode.Name = "mnuArgroupcode"
        Me.mnuArgroupcode.Text = "บันทึกรหัสกลุ่มลูกค้า"
        '
        'mnuNationcode
        '
        Me.mnuNationcode.GlobalItem = False
        Me.mnuNationcode.Name = "mnuNationcode"
        Me.mnuNationcode.Text = "บันทึกรหัสสัญชาติ"
        '
        'mnuOcccode
        '
        Me.mnuOcccode.GlobalItem = False
        Me.mnuOcccode.Name = "mnuOcccode"
        Me.mnuOcccode.Text = "บันทึกรหัสอาชีพ"
        '
        'ToolsBtnRoomcode
        '
        Me.ToolsBtnRoomcode.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnRoomcode.AutoExpandOnClick = True
        Me.ToolsBtnRoomcode.Cursor = System.Windows.Forms.Cursors.Default
        Me.ToolsBtnRoomcode.Image = CType(resources.GetObject("ToolsBtnRoomcode.Image"), System.Drawing.Image)
        Me.ToolsBtnRoomcode.Location = New System.Drawing.Point(9, 1)
        Me.ToolsBtnRoomcode.Name = "ToolsBtnRoomcode"
        Me.ToolsBtnRoomcode.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnRoomcode.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuRoomtypecode, Me.mnuFloorcode, Me.mnuBuildcode, Me.mnuRoomcode})
        Me.ToolsBtnRoomcode.TabIndex = 1
        Me.ToolsBtnRoomcode.Text = "รหัสพื้นฐานห้องพัก"
        '
        'mnuRoomtypecode
        '
        Me.mnuRoomtypecode.GlobalItem = False
        Me.mnuRoomtypecode.Name = "mnuRoomtypecode"
        Me.mnuRoomtypecode.Text = "บันทึกรหัสประเภทห้องพัก"
        '
        'mnuFloorcode
        '
        Me.mnuFloorcode.GlobalItem = False
        Me.mnuFloorcode.Name = "mnuFloorcode"
        Me.mnuFloorcode.Text = "บันทึกรหัสชั้นห้องพัก"
        '
        'mnuBuildcode
        '
        Me.mnuBuildcode.GlobalItem = False
        Me.mnuBuildcode.Name = "mnuBuildcode"
        Me.mnuBuildcode.Text = "บันทึกรหัสอาคาร"
        '
        'mnuRoomcode
        '
        Me.mnuRoomcode.GlobalItem = False
        Me.mnuRoomcode.Name = "mnuRoomcode"
        Me.mnuRoomcode.Text = "บันทึกรหัสห้องพัก"
        '
        'RibbonPanel7
        '
        Me.RibbonPanel7.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonPanel7.Controls.Add(Me.ToolsBtnRepmoney)
        Me.RibbonPanel7.Controls.Add(Me.ToolsBtnAccdata)
        Me.RibbonPanel7.Controls.Add(Me.ToolsBtnPay)
        Me.RibbonPanel7.Controls.Add(Me.ToolsBtnBillingother)
        Me.RibbonPanel7.Controls.Add(Me.ToolsBtnBilling)
        Me.RibbonPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel7.Location = New System.Drawing.Point(0, 56)
        Me.RibbonPanel7.Name = "RibbonPanel7"
        Me.RibbonPanel7.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel7.Size = New System.Drawing.Size(1194, 41)
        '
        '
        '
        Me.RibbonPanel7.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonPanel7.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonPanel7.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel7.TabIndex = 11
        Me.RibbonPanel7.Visible = False
        '
        'ToolsBtnRepmoney
        '
        Me.ToolsBtnRepmoney.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnRepmoney.AutoExpandOnClick = True
        Me.ToolsBtnRepmoney.Image = CType(resources.GetObject("ToolsBtnRepmoney.Image"), System.Drawing.Image)
        Me.ToolsBtnRepmoney.Location = New System.Drawing.Point(685, 1)
        Me.ToolsBtnRepmoney.Name = "ToolsBtnRepmoney"
        Me.ToolsBtnRepmoney.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnRepmoney.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuRepbilling, Me.mnuRepbillingdetail, Me.mnuRepbillingother, Me.mnuRepbillingotherdetail, Me.mnuReppay, Me.mnuRepaccdata})
        Me.ToolsBtnRepmoney.TabIndex = 32
        Me.ToolsBtnRepmoney.Text = "รายงานระบบการเงิน"
        '
        'mnuRepbilling
        '
        Me.mnuRepbilling.GlobalItem = False
        Me.mnuRepbilling.Name = "mnuRepbilling"
        Me.mnuRepbilling.Text = "รายงานสรุปการรับชำระเงินค่าเช่าห้องพัก"
        '
        'mnuRepbillingdetail
        '
        Me.mnuRepbillingdetail.GlobalItem = False
        Me.mnuRepbillingdetail.Name = "mnuRepbillingdetail"
        Me.mnuRepbillingdetail.Text = "รายงานรายละเอียดการรับชำระค่าเช่าห้องพัก"
        '
        'mnuRepbillingother
        '
        Me.mnuRepbillingother.GlobalItem = False
        Me.mnuRepbillingother.Name = "mnuRepbillingother"
        Me.mnuRepbillingother.Text = "รายงานสรุปการรับชำระค่าใช้จ่ายอื่นๆ"
        '
        'mnuRepbillingotherdetail
        '
        Me.mnuRepbillingotherdetail.GlobalItem = False
        Me.mnuRepbillingotherdetail.Name = "mnuRepbillingotherdetail"
        Me.mnuRepbillingotherdetail.Text = "รายงานรายละเอียดการรับชำระค่าใช้จ่ายอื่นๆ"
        '
        'mnuReppay
        '
        Me.mnuReppay.GlobalItem = False
        Me.mnuReppay.Name = "mnuReppay"
        Me.mnuReppay.Text = "รายงานบันทึกการจ่ายอื่นๆ"
        '
        'mnuRepaccdata
        '
        Me.mnuRepaccdata.GlobalItem = False
        Me.mnuRepaccdata.Name = "mnuRepaccdata"
        Me.mnuRepaccdata.Text = "รายงานบันทึกรายการบัญชี"
        '
        'ToolsBtnAccdata
        '
        Me.ToolsBtnAccdata.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnAccdata.AutoExpandOnClick = True
        Me.ToolsBtnAccdata.Image = CType(resources.GetObject("ToolsBtnAccdata.Image"), System.Drawing.Image)
        Me.ToolsBtnAccdata.Location = New System.Drawing.Point(516, 1)
        Me.ToolsBtnAccdata.Name = "ToolsBtnAccdata"
        Me.ToolsBtnAccdata.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnAccdata.TabIndex = 31
        Me.ToolsBtnAccdata.Text = "บันทึกรายการบัญชี"
        '
        'ToolsBtnPay
        '
        Me.ToolsBtnPay.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnPay.AutoExpandOnClick = True
        Me.ToolsBtnPay.Image = CType(resources.GetObject("ToolsBtnPay.Image"), System.Drawing.Image)
        Me.ToolsBtnPay.Location = New System.Drawing.Point(347, 1)
        Me.ToolsBtnPay.Name = "ToolsBtnPay"
        Me.ToolsBtnPay.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnPay.TabIndex = 30
        Me.ToolsBtnPay.Text = "บันทึกรายจ่าย"
        '
        'ToolsBtnBillingother
        '
        Me.ToolsBtnBillingother.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnBillingother.AutoExpandOnClick = True
        Me.ToolsBtnBillingother.Image = CType(resources.GetObject("ToolsBtnBillingother.Image"), System.Drawing.Image)
        Me.ToolsBtnBillingother.Location = New System.Drawing.Point(178, 1)
        Me.ToolsBtnBillingother.Name = "ToolsBtnBillingother"
        Me.ToolsBtnBillingother.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnBillingother.TabIndex = 29
        Me.ToolsBtnBillingother.Text = "บันทึกรับชำระเงินอื่นๆ"
        '
        'ToolsBtnBilling
        '
        Me.ToolsBtnBilling.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnBilling.AutoExpandOnClick = True
        Me.ToolsBtnBilling.Image = CType(resources.GetObject("ToolsBtnBilling.Image"), System.Drawing.Image)
        Me.ToolsBtnBilling.Location = New System.Drawing.Point(9, 1)
        Me.ToolsBtnBilling.Name = "ToolsBtnBilling"
        Me.ToolsBtnBilling.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnBilling.TabIndex = 28
        Me.ToolsBtnBilling.Text = "บันทึกรับชำระค่าเช่า"
        '
        'RibbonPanel4
        '
        Me.RibbonPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonPanel4.Controls.Add(Me.ToolsBtnRepprocess)
        Me.RibbonPanel4.Controls.Add(Me.ToolsBtnCardcalc)
        Me.RibbonPanel4.Controls.Add(Me.ToolsBtnCalccardedit)
        Me.RibbonPanel4.Controls.Add(Me.ToolsBtnOtherpay)
        Me.RibbonPanel4.Controls.Add(Me.ToolsBtnElectricmeter)
        Me.RibbonPanel4.Controls.Add(Me.ToolsBtnWatermeter)
        Me.RibbonPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel4.Location = New System.Drawing.Point(0, 56)
        Me.RibbonPanel4.Name = "RibbonPanel4"
        Me.RibbonPanel4.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel4.Size = New System.Drawing.Size(1194, 41)
        '
        '
        '
        Me.RibbonPanel4.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonPanel4.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonPanel4.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel4.TabIndex = 10
        Me.RibbonPanel4.Visible = False
        '
        'ToolsBtnRepprocess
        '
        Me.ToolsBtnRepprocess.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnRepprocess.AutoExpandOnClick = True
        Me.ToolsBtnRepprocess.Image = CType(resources.GetObject("ToolsBtnRepprocess.Image"), System.Drawing.Image)
        Me.ToolsBtnRepprocess.Location = New System.Drawing.Point(857, 1)
        Me.ToolsBtnRepprocess.Name = "ToolsBtnRepprocess"
        Me.ToolsBtnRepprocess.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnRepprocess.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuReparcardremain, Me.mnuRepmeter, Me.mnuRepotherpay})
        Me.ToolsBtnRepprocess.TabIndex = 27
        Me.ToolsBtnRepprocess.Text = "รายงานระบบประมวลผล"
        '
        'mnuReparcardremain
        '
        Me.mnuReparcardremain.GlobalItem = False
        Me.mnuReparcardremain.Name = "mnuReparcardremain"
        Me.mnuReparcardremain.Text = "รายงานการค้างชำระค่าเช่า"
        '
        'mnuRepmeter
        '
        Me.mnuRepmeter.GlobalItem = False
        Me.mnuRepmeter.Name = "mnuRepmeter"
        Me.mnuRepmeter.Text = "รายงานการบันทึกมิเตอร์น้ำ/มิเตอร์ไฟฟ้า"
        '
        'mnuRepotherpay
        '
        Me.mnuRepotherpay.GlobalItem = False
        Me.mnuRepotherpay.Name = "mnuRepotherpay"
        Me.mnuRepotherpay.Text = "รายงานสรุปบันทึกค่าใช้จ่ายประจำงวด"
        '
        'ToolsBtnCardcalc
        '
        Me.ToolsBtnCardcalc.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnCardcalc.AutoExpandOnClick = True
        Me.ToolsBtnCardcalc.Image = CType(resources.GetObject("ToolsBtnCardcalc.Image"), System.Drawing.Image)
        Me.ToolsBtnCardcalc.Location = New System.Drawing.Point(516, 1)
        Me.ToolsBtnCardcalc.Name = "ToolsBtnCardcalc"
        Me.ToolsBtnCardcalc.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnCardcalc.TabIndex = 26
        Me.ToolsBtnCardcalc.Text = "ประมวลผลค่าเช่าห้องพัก"
        '
        'ToolsBtnCalccardedit
        '
        Me.ToolsBtnCalccardedit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnCalccardedit.AutoExpandOnClick = True
        Me.ToolsBtnCalccardedit.Image = CType(resources.GetObject("ToolsBtnCalccardedit.Image"), System.Drawing.Image)
        Me.ToolsBtnCalccardedit.Location = New System.Drawing.Point(685, 1)
        Me.ToolsBtnCalccardedit.Name = "ToolsBtnCalccardedit"
        Me.ToolsBtnCalccardedit.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnCalccardedit.TabIndex = 25
        Me.ToolsBtnCalccardedit.Text = "ปรับปรุงใบแจ้งหนี้"
        '
        'ToolsBtnOtherpay
        '
        Me.ToolsBtnOtherpay.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnOtherpay.AutoExpandOnClick = True
        Me.ToolsBtnOtherpay.Image = CType(resources.GetObject("ToolsBtnOtherpay.Image"), System.Drawing.Image)
        Me.ToolsBtnOtherpay.Location = New System.Drawing.Point(347, 1)
        Me.ToolsBtnOtherpay.Name = "ToolsBtnOtherpay"
        Me.ToolsBtnOtherpay.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnOtherpay.TabIndex = 24
        Me.ToolsBtnOtherpay.Text = "บันทึกค่าใช้จ่ายประจำงวด"
        '
        'ToolsBtnElectricmeter
        '
        Me.ToolsBtnElectricmeter.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnElectricmeter.AutoExpandOnClick = True
        Me.ToolsBtnElectricmeter.Image = CType(resources.GetObject("ToolsBtnElectricmeter.Image"), System.Drawing.Image)
        Me.ToolsBtnElectricmeter.Location = New System.Drawing.Point(9, 1)
        Me.ToolsBtnElectricmeter.Name = "ToolsBtnElectricmeter"
        Me.ToolsBtnElectricmeter.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnElectricmeter.TabIndex = 23
        Me.ToolsBtnElectricmeter.Text = "บันทึกมิเตอร์ไฟฟ้า"
        '
        'ToolsBtnWatermeter
        '
        Me.ToolsBtnWatermeter.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnWatermeter.AutoExpandOnClick = True
        Me.ToolsBtnWatermeter.Image = CType(resources.GetObject("ToolsBtnWatermeter.Image"), System.Drawing.Image)
        Me.ToolsBtnWatermeter.Location = New System.Drawing.Point(178, 1)
        Me.ToolsBtnWatermeter.Name = "ToolsBtnWatermeter"
        Me.ToolsBtnWatermeter.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnWatermeter.TabIndex = 22
        Me.ToolsBtnWatermeter.Text = "บันทึกมิเตอร์น้ำ"
        '
        'RibbonPanel3
        '
        Me.RibbonPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonPanel3.Controls.Add(Me.ToolsBtnReprent)
        Me.RibbonPanel3.Controls.Add(Me.ToolsBtnTransferroom)
        Me.RibbonPanel3.Controls.Add(Me.ToolsBtnInsuremoney)
        Me.RibbonPanel3.Controls.Add(Me.ToolsBtnDepositmoney)
        Me.RibbonPanel3.Controls.Add(Me.ToolsBtnReservemoney)
        Me.RibbonPanel3.Controls.Add(Me.ToolsBtnArcard)
        Me.RibbonPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel3.Location = New System.Drawing.Point(0, 56)
        Me.RibbonPanel3.Name = "RibbonPanel3"
        Me.RibbonPanel3.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel3.Size = New System.Drawing.Size(1194, 41)
        '
        '
        '
        Me.RibbonPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonPanel3.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonPanel3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel3.TabIndex = 7
        Me.RibbonPanel3.Visible = False
        '
        'ToolsBtnReprent
        '
        Me.ToolsBtnReprent.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnReprent.AutoExpandOnClick = True
        Me.ToolsBtnReprent.Image = CType(resources.GetObject("ToolsBtnReprent.Image"), System.Drawing.Image)
        Me.ToolsBtnReprent.Location = New System.Drawing.Point(854, 1)
        Me.ToolsBtnReprent.Name = "ToolsBtnReprent"
        Me.ToolsBtnReprent.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnReprent.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.mnuReparcard, Me.mnuRepreceivepayment})
        Me.ToolsBtnReprent.TabIndex = 25
        Me.ToolsBtnReprent.Text = "รายงานการเช่าห้องพัก"
        '
        'mnuReparcard
        '
        Me.mnuReparcard.GlobalItem = False
        Me.mnuReparcard.Name = "mnuReparcard"
        Me.mnuReparcard.Text = "รายงานการ์ดสัญญาเช่า"
        '
        'mnuRepreceivepayment
        '
        Me.mnuRepreceivepayment.GlobalItem = False
        Me.mnuRepreceivepayment.Name = "mnuRepreceivepayment"
        Me.mnuRepreceivepayment.Text = "รายงานการรับ/จ่าย เงินจอง,เงินประกัน,เงินค่าเช่าล่วงหน้า"
        '
        'ToolsBtnTransferroom
        '
        Me.ToolsBtnTransferroom.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnTransferroom.AutoExpandOnClick = True
        Me.ToolsBtnTransferroom.Image = CType(resources.GetObject("ToolsBtnTransferroom.Image"), System.Drawing.Image)
        Me.ToolsBtnTransferroom.Location = New System.Drawing.Point(685, 1)
        Me.ToolsBtnTransferroom.Name = "ToolsBtnTransferroom"
        Me.ToolsBtnTransferroom.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnTransferroom.TabIndex = 24
        Me.ToolsBtnTransferroom.Text = "บันทึกการย้ายห้องพัก"
        '
        'ToolsBtnInsuremoney
        '
        Me.ToolsBtnInsuremoney.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnInsuremoney.AutoExpandOnClick = True
        Me.ToolsBtnInsuremoney.Image = CType(resources.GetObject("ToolsBtnInsuremoney.Image"), System.Drawing.Image)
        Me.ToolsBtnInsuremoney.Location = New System.Drawing.Point(516, 1)
        Me.ToolsBtnInsuremoney.Name = "ToolsBtnInsuremoney"
        Me.ToolsBtnInsuremoney.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnInsuremoney.TabIndex = 23
        Me.ToolsBtnInsuremoney.Text = "บันทึกเงินประกันห้องพัก"
        '
        'ToolsBtnDepositmoney
        '
        Me.ToolsBtnDepositmoney.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnDepositmoney.AutoExpandOnClick = True
        Me.ToolsBtnDepositmoney.Image = CType(resources.GetObject("ToolsBtnDepositmoney.Image"), System.Drawing.Image)
        Me.ToolsBtnDepositmoney.Location = New System.Drawing.Point(347, 1)
        Me.ToolsBtnDepositmoney.Name = "ToolsBtnDepositmoney"
        Me.ToolsBtnDepositmoney.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnDepositmoney.TabIndex = 22
        Me.ToolsBtnDepositmoney.Text = "บันทึกค่าเช่าล่วงหน้า"
        '
        'ToolsBtnReservemoney
        '
        Me.ToolsBtnReservemoney.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnReservemoney.AutoExpandOnClick = True
        Me.ToolsBtnReservemoney.Image = CType(resources.GetObject("ToolsBtnReservemoney.Image"), System.Drawing.Image)
        Me.ToolsBtnReservemoney.Location = New System.Drawing.Point(178, 1)
        Me.ToolsBtnReservemoney.Name = "ToolsBtnReservemoney"
        Me.ToolsBtnReservemoney.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnReservemoney.TabIndex = 20
        Me.ToolsBtnReservemoney.Text = "บันทึกเงินจองห้องพัก"
        '
        'ToolsBtnArcard
        '
        Me.ToolsBtnArcard.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnArcard.AutoExpandOnClick = True
        Me.ToolsBtnArcard.Image = CType(resources.GetObject("ToolsBtnArcard.Image"), System.Drawing.Image)
        Me.ToolsBtnArcard.Location = New System.Drawing.Point(9, 1)
        Me.ToolsBtnArcard.Name = "ToolsBtnArcard"
        Me.ToolsBtnArcard.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnArcard.TabIndex = 10
        Me.ToolsBtnArcard.Text = "บันทึกการ์ดสัญญาเช่า"
        '
        'RibbonPanel5
        '
        Me.RibbonPanel5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonPanel5.Controls.Add(Me.ToolsBtnBackup)
        Me.RibbonPanel5.Controls.Add(Me.ToolsBtnPersoncode)
        Me.RibbonPanel5.Controls.Add(Me.ToolsBtnProgramlog)
        Me.RibbonPanel5.Controls.Add(Me.ToolsBtnDocno)
        Me.RibbonPanel5.Controls.Add(Me.ToolsBtnCompany)
        Me.RibbonPanel5.Controls.Add(Me.ToolsBtnPermit)
        Me.RibbonPanel5.Controls.Add(Me.ToolsBtnConn)
        Me.RibbonPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel5.Location = New System.Drawing.Point(0, 56)
        Me.RibbonPanel5.Name = "RibbonPanel5"
        Me.RibbonPanel5.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel5.Size = New System.Drawing.Size(1194, 41)
        '
        '
        '
        Me.RibbonPanel5.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonPanel5.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonPanel5.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel5.TabIndex = 5
        Me.RibbonPanel5.Visible = False
        '
        'ToolsBtnBackup
        '
        Me.ToolsBtnBackup.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnBackup.AutoExpandOnClick = True
        Me.ToolsBtnBackup.Image = CType(resources.GetObject("ToolsBtnBackup.Image"), System.Drawing.Image)
        Me.ToolsBtnBackup.Location = New System.Drawing.Point(1022, 1)
        Me.ToolsBtnBackup.Name = "ToolsBtnBackup"
        Me.ToolsBtnBackup.Size = New System.Drawing.Size(162, 37)
        Me.ToolsBtnBackup.TabIndex = 12
        Me.ToolsBtnBackup.Text = "Backup Data"
        '
        'ToolsBtnPersoncode
        '
        Me.ToolsBtnPersoncode.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnPersoncode.AutoExpandOnClick = True
        Me.ToolsBtnPersoncode.Image = CType(resources.GetObject("ToolsBtnPersoncode.Image"), System.Drawing.Image)
        Me.ToolsBtnPersoncode.Location = New System.Drawing.Point(516, 1)
        Me.ToolsBtnPersoncode.Name = "ToolsBtnPersoncode"
        Me.ToolsBtnPersoncode.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnPersoncode.TabIndex = 11
        Me.ToolsBtnPersoncode.Text = "บันทึกรหัสพนักงาน"
        '
        'ToolsBtnProgramlog
        '
        Me.ToolsBtnProgramlog.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnProgramlog.AutoExpandOnClick = True
        Me.ToolsBtnProgramlog.Image = CType(resources.GetObject("ToolsBtnProgramlog.Image"), System.Drawing.Image)
        Me.ToolsBtnProgramlog.Location = New System.Drawing.Point(854, 1)
        Me.ToolsBtnProgramlog.Name = "ToolsBtnProgramlog"
        Me.ToolsBtnProgramlog.Size = New System.Drawing.Size(162, 37)
        Me.ToolsBtnProgramlog.TabIndex = 8
        Me.ToolsBtnProgramlog.Text = "Program Log"
        '
        'ToolsBtnDocno
        '
        Me.ToolsBtnDocno.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnDocno.AutoExpandOnClick = True
        Me.ToolsBtnDocno.Image = CType(resources.GetObject("ToolsBtnDocno.Image"), System.Drawing.Image)
        Me.ToolsBtnDocno.Location = New System.Drawing.Point(347, 1)
        Me.ToolsBtnDocno.Name = "ToolsBtnDocno"
        Me.ToolsBtnDocno.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnDocno.TabIndex = 7
        Me.ToolsBtnDocno.Text = "ตั้งเลขที่เอกสาร"
        '
        'ToolsBtnCompany
        '
        Me.ToolsBtnCompany.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnCompany.AutoExpandOnClick = True
        Me.ToolsBtnCompany.Image = CType(resources.GetObject("ToolsBtnCompany.Image"), System.Drawing.Image)
        Me.ToolsBtnCompany.Location = New System.Drawing.Point(178, 1)
        Me.ToolsBtnCompany.Name = "ToolsBtnCompany"
        Me.ToolsBtnCompany.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnCompany.TabIndex = 6
        Me.ToolsBtnCompany.Text = "ค่าเริ่มต้นระบบ"
        '
        'ToolsBtnPermit
        '
        Me.ToolsBtnPermit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnPermit.AutoExpandOnClick = True
        Me.ToolsBtnPermit.Image = CType(resources.GetObject("ToolsBtnPermit.Image"), System.Drawing.Image)
        Me.ToolsBtnPermit.Location = New System.Drawing.Point(685, 1)
        Me.ToolsBtnPermit.Name = "ToolsBtnPermit"
        Me.ToolsBtnPermit.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnPermit.TabIndex = 5
        Me.ToolsBtnPermit.Text = "กำหนดสิทธิ์"
        '
        'ToolsBtnConn
        '
        Me.ToolsBtnConn.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnConn.AutoExpandOnClick = True
        Me.ToolsBtnConn.Image = CType(resources.GetObject("ToolsBtnConn.Image"), System.Drawing.Image)
        Me.ToolsBtnConn.Location = New System.Drawing.Point(9, 1)
        Me.ToolsBtnConn.Name = "ToolsBtnConn"
        Me.ToolsBtnConn.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnConn.TabIndex = 3
        Me.ToolsBtnConn.Text = "Connect Database"
        '
        'RibbonPanel2
        '
        Me.RibbonPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.RibbonPanel2.Controls.Add(Me.ToolsBtnRepmaintainroom)
        Me.RibbonPanel2.Controls.Add(Me.ToolsBtnReparcomplain)
        Me.RibbonPanel2.Controls.Add(Me.ToolsBtnArcomplain)
        Me.RibbonPanel2.Controls.Add(Me.ToolsBtnMaintainroom)
        Me.RibbonPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RibbonPanel2.Location = New System.Drawing.Point(0, 56)
        Me.RibbonPanel2.Name = "RibbonPanel2"
        Me.RibbonPanel2.Padding = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.RibbonPanel2.Size = New System.Drawing.Size(1194, 41)
        '
        '
        '
        Me.RibbonPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.RibbonPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RibbonPanel2.TabIndex = 6
        Me.RibbonPanel2.Visible = False
        '
        'ToolsBtnRepmaintainroom
        '
        Me.ToolsBtnRepmaintainroom.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnRepmaintainroom.AutoExpandOnClick = True
        Me.ToolsBtnRepmaintainroom.Image = CType(resources.GetObject("ToolsBtnRepmaintainroom.Image"), System.Drawing.Image)
        Me.ToolsBtnRepmaintainroom.Location = New System.Drawing.Point(347, 1)
        Me.ToolsBtnRepmaintainroom.Name = "ToolsBtnRepmaintainroom"
        Me.ToolsBtnRepmaintainroom.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnRepmaintainroom.TabIndex = 23
        Me.ToolsBtnRepmaintainroom.Text = "รายงานซ่อมบำรุงห้องพัก"
        '
        'ToolsBtnReparcomplain
        '
        Me.ToolsBtnReparcomplain.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnReparcomplain.AutoExpandOnClick = True
        Me.ToolsBtnReparcomplain.Image = CType(resources.GetObject("ToolsBtnReparcomplain.Image"), System.Drawing.Image)
        Me.ToolsBtnReparcomplain.Location = New System.Drawing.Point(516, 1)
        Me.ToolsBtnReparcomplain.Name = "ToolsBtnReparcomplain"
        Me.ToolsBtnReparcomplain.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnReparcomplain.TabIndex = 22
        Me.ToolsBtnReparcomplain.Text = "รายงานเรื่องร้องเรียน"
        '
        'ToolsBtnArcomplain
        '
        Me.ToolsBtnArcomplain.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnArcomplain.AutoExpandOnClick = True
        Me.ToolsBtnArcomplain.Image = CType(resources.GetObject("ToolsBtnArcomplain.Image"), System.Drawing.Image)
        Me.ToolsBtnArcomplain.Location = New System.Drawing.Point(178, 1)
        Me.ToolsBtnArcomplain.Name = "ToolsBtnArcomplain"
        Me.ToolsBtnArcomplain.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnArcomplain.TabIndex = 12
        Me.ToolsBtnArcomplain.Text = "บันทึกเรื่องร้องเรียน"
        '
        'ToolsBtnMaintainroom
        '
        Me.ToolsBtnMaintainroom.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ToolsBtnMaintainroom.AutoExpandOnClick = True
        Me.ToolsBtnMaintainroom.Image = CType(resources.GetObject("ToolsBtnMaintainroom.Image"), System.Drawing.Image)
        Me.ToolsBtnMaintainroom.Location = New System.Drawing.Point(9, 1)
        Me.ToolsBtnMaintainroom.Name = "ToolsBtnMaintainroom"
        Me.ToolsBtnMaintainroom.Size = New System.Drawing.Size(163, 37)
        Me.ToolsBtnMaintainroom.TabIndex = 11
        Me.ToolsBtnMaintainroom.Text = "บันทึกซ่อมบำรุงห้องพัก"
        '
        'RibbonTabItem1
        '
        Me.RibbonTabItem1.Checked = True
        Me.RibbonTabItem1.Name = "RibbonTabItem1"
        Me.RibbonTabItem1.Panel = Me.RibbonPanel1
        Me.RibbonTabItem1.Text = "ระบบการตั้งรหัส"
        '
        'RibbonTabItem2
        '
        Me.RibbonTabItem2.Name = "RibbonTabItem2"
        Me.RibbonTabItem2.Panel = Me.RibbonPanel3
        Me.RibbonTabItem2.Text = "ระบบการเช่าห้องพัก"
        '
        'RibbonTabItem3
        '
        Me.RibbonTabItem3.Name = "RibbonTabItem3"
        Me.RibbonTabItem3.Panel = Me.RibbonPanel4
        Me.RibbonTabItem3.Text = "ระบบประมวลผลรายเดือน"
        '
        'RibbonTabItem4
        '
        Me.RibbonTabItem4.Name = "RibbonTabItem4"
        Me.RibbonTabItem4.Panel = Me.RibbonPanel7
        Me.RibbonTabItem4.Text = "ระบบการเงินและบัญชี"
        '
        'RibbonTabItem5
        '
        Me.RibbonTabItem5.Name = "RibbonTabItem5"
        Me.RibbonTabItem5.Panel = Me.RibbonPanel2
        Me.RibbonTabItem5.Text = "ระบบบำรุงรักษาห้องพัก"
        '
        'RibbonTabItem6
        '
        Me.RibbonTabItem6.Name = "RibbonTabItem6"
        Me.RibbonTabItem6.Panel = Me.RibbonPanel5
        Me.RibbonTabItem6.Text = "อรรถประโยชน์"
        '
        'StartButton
        '
        Me.StartButton.AutoExpandOnClick = True
        Me.StartButton.CanCustomize = False
        Me.StartButton.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.StartButton.Image = CType(resources.GetObject("StartButton.Image"), System.Drawing.Image)
        Me.StartButton.ImagePaddingHorizontal = 2
        Me.StartButton.ImagePaddingVertical = 2
        Me.StartButton.Name = "StartButton"
        Me.StartButton.ShowSubItems = False
        Me.StartButton.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer1})
        Me.StartButton.Text = "&File"
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.Class = "RibbonFileMenuContainer"
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer2})
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BackgroundStyle.Class = "RibbonFileMenuTwoColumnContainer"
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.ItemSpacing = 0
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainer3, Me.ButtonItemExit})
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ItemContainer3
        '
        Me.ItemContainer3.BackgroundStyle.Class = "RibbonFileMenuColumnOneContainer"
        Me.ItemContainer3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer3.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.ItemContainer3.MinimumSize = New System.Drawing.Size(120, 0)
        Me.ItemContainer3.Name = "ItemContainer3"
        Me.ItemContainer3.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItemConn, Me.ButtonItemLogin, Me.ButtonItemCal, Me.ButtonItemHelp, Me.ButtonItemAbout, Me.ButtonItemColor, Me.ButtonItemUnregis, Me.ButtonItemWeb})
        Me.ItemContainer3.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ButtonItemConn
        '
        Me.ButtonItemConn.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItemConn.Icon = CType(resources.GetObject("ButtonItemConn.Icon"), System.Drawing.Icon)
        Me.ButtonItemConn.Name = "ButtonItemConn"
        Me.ButtonItemConn.SubItemsExpandWidth = 24
        Me.ButtonItemConn.Text = "Connect Database"
        '
        'ButtonItemLogin
        '
        Me.ButtonItemLogin.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItemLogin.Icon = CType(resources.GetObject("ButtonItemLogin.Icon"), System.Drawing.Icon)
        Me.ButtonItemLogin.Name = "ButtonItemLogin"
        Me.ButtonItemLogin.SubItemsExpandWidth = 24
        Me.ButtonItemLogin.Text = "User Log in"
        '
        'ButtonItemCal
        '
        Me.ButtonItemCal.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItemCal.Icon = CType(resources.GetObject("ButtonItemCal.Icon"), System.Drawing.Icon)
        Me.ButtonItemCal.Name = "ButtonItemCal"
        Me.ButtonItemCal.SubItemsExpandWidth = 24
        Me.ButtonItemCal.Text = "Calculator"
        '
        'ButtonItemHelp
        '
        Me.ButtonItemHelp.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItemHelp.Icon = CType(resources.GetObject("ButtonItemHelp.Icon"), System.Drawing.Icon)
        Me.ButtonItemHelp.Name = "ButtonItemHelp"
        Me.ButtonItemHelp.Text = "Help program"
        '
        'ButtonItemAbout
        '
        Me.ButtonItemAbout.BeginGroup = True
        Me.ButtonItemAbout.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItemAbout.Icon = CType(resources.GetObject("ButtonItemAbout.Icon"), System.Drawing.Icon)
        Me.ButtonItemAbout.Name = "ButtonItemAbout"
        Me.ButtonItemAbout.SubItemsExpandWidth = 24
        Me.ButtonItemAbout.Text = "About"
        '
        'ButtonItemColor
        '
        Me.ButtonItemColor.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItemColor.Icon = CType(resources.GetObject("ButtonItemColor.Icon"), System.Drawing.Icon)
        Me.ButtonItemColor.Name = "ButtonItemColor"
        Me.ButtonItemColor.Text = "Change Color"
        '
        'ButtonItemUnregis
        '
        Me.ButtonItemUnregis.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItemUnregis.Image = CType(resources.GetObject("ButtonItemUnregis.Image"), System.Drawing.Image)
        Me.ButtonItemUnregis.Name = "ButtonItemUnregis"
        Me.ButtonItemUnregis.Text = "Unregister Software"
        '
        'ButtonItemWeb
        '
        Me.ButtonItemWeb.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItemWeb.Icon = CType(resources.GetObject("ButtonItemWeb.Icon"), System.Drawing.Icon)
        Me.ButtonItemWeb.Name = "ButtonItemWeb"
        Me.ButtonItemWeb.SubItemsExpandWidth = 24
        Me.ButtonItemWeb.Text = "Visit Website : http://www.vendor.example"
        '
        'ButtonItemExit
        '
        Me.ButtonItemExit.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ButtonItemExit.ForeColor = System.Drawing.Color.Cornsilk
        Me.ButtonItemExit.Image = CType(resources.GetObject("ButtonItemExit.Image"), System.Drawing.Image)
        Me.ButtonItemExit.ImagePaddingHorizontal = 28
        Me.ButtonItemExit.Name = "ButtonItemExit"
        '
        'ControlBtnAbout
        '
        Me.ControlBtnAbout.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ControlBtnAbout.Icon = CType(resources.GetObject("ControlBtnAbout.Icon"), System.Drawing.Icon)
        Me.ControlBtnAbout.Name = "ControlBtnAbout"
        Me.ControlBtnAbout.Text = "About  "
        '
        'ControlBtnHelp
        '
        Me.ControlBtnHelp.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ControlBtnHelp.Icon = CType(resources.GetObject("ControlBtnHelp.Icon"), System.Drawing.Icon)
        Me.ControlBtnHelp.Name = "ControlBtnHelp"
        Me.ControlBtnHelp.Text = "Help   "
        '
        'ControlBtnLang
        '
        Me.ControlBtnLang.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ControlBtnLang.Image = CType(resources.GetObject("ControlBtnLang.Image"), System.Drawing.Image)
        Me.ControlBtnLang.Name = "ControlBtnLang"
        Me.ControlBtnLang.Text = "Language   "
        '
        'ControlBtnCal
        '
        Me.ControlBtnCal.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ControlBtnCal.Icon = CType(resources.GetObject("ControlBtnCal.Icon"), System.Drawing.Icon)
        Me.ControlBtnCal.Name = "ControlBtnCal"
        Me.ControlBtnCal.Text = "Calculator"
        '
        'ControlBtnHide
        '
        Me.ControlBtnHide.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ControlBtnHide.Icon = CType(resources.GetObject("ControlBtnHide.Icon"), System.Drawing.Icon)
        Me.ControlBtnHide.Name = "ControlBtnHide"
        Me.ControlBtnHide.Text = "Hide "
        '
        'ControlBtnExit
        '
        Me.ControlBtnExit.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.ControlBtnExit.Icon = CType(resources.GetObject("ControlBtnExit.Icon"), System.Drawing.Icon)
        Me.ControlBtnExit.Name = "ControlBtnExit"
        Me.ControlBtnExit.Text = "Exit"
        '
        'MainStatus
        '
        Me.MainStatus.BackgroundImage = CType(resources.GetObject("MainStatus.BackgroundImage"), System.Drawing.Image)
        Me.MainStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LangStatus, Me.DataStatus, Me.UserStatus})
        Me.MainStatus.Location = New System.Drawing.Point(0, 731)
        Me.MainStatus.Name = "MainStatus"
        Me.MainStatus.Size = New System.Drawing.Size(1194, 22)
        Me.MainStatus.TabIndex = 9
        Me.MainStatus.Text = "StatusStrip1"
        '
        'LangStatus
        '
        Me.LangStatus.BackColor = System.Drawing.Color.Blue
        Me.LangStatus.ForeColor = System.Drawing.Color.White
        Me.LangStatus.Name = "LangStatus"
        Me.LangStatus.Size = New System.Drawing.Size(22, 17)
        Me.LangStatus.Text = "EN"
        '
        'DataStatus
        '
        Me.DataStatus.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.DataStatus.BackgroundImage = CType(resources.GetObject("DataStatus.BackgroundImage"), System.Drawing.Image)
        Me.DataStatus.ForeColor = System.Drawing.Color.Red
        Me.DataStatus.Image = CType(resources.GetObject("DataStatus.Image"), System.Drawing.Image)
        Me.DataStatus.ImageTransparentColor = System.Drawing.Color.White
        Me.DataStatus.Name = "DataStatus"
        Me.DataStatus.Size = New System.Drawing.Size(210, 17)
        Me.DataStatus.Text = "N-Database Status : No Connection"
        '
        'UserStatus
        '
        Me.UserStatus.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.UserStatus.BackgroundImage = CType(resources.GetObject("UserStatus.BackgroundImage"), System.Drawing.Image)
        Me.UserStatus.ForeColor = System.Drawing.Color.Green
        Me.UserStatus.Name = "UserStatus"
        Me.UserStatus.Size = New System.Drawing.Size(71, 17)
        Me.UserStatus.Text = "User Name :"
        '
        'ExplorerBar
        '
        Me.ExplorerBar.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.ExplorerBar.BackColor = System.Drawing.SystemColors.Control
        '
        '
        '
        Me.ExplorerBar.BackStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.ExplorerBar.BackStyle.BackColorGradientAngle = 90
        Me.ExplorerBar.BackStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExplorerBar.BackStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ExplorerBar.Cursor = System.Windows.Forms.Cursors.Default
        Me.ExplorerBar.Dock = System.Windows.Forms.DockStyle.Left
        Me.ExplorerBar.GroupImages = Nothing
        '
        '
        '
        Me.ExplorerBar.Groups.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.MainGroup, Me.UtilityGroup})
        Me.ExplorerBar.Images = Nothing
        Me.ExplorerBar.Location = New System.Drawing.Point(0, 99)
        Me.ExplorerBar.Name = "ExplorerBar"
        Me.ExplorerBar.Size = New System.Drawing.Size(132, 632)
        Me.ExplorerBar.StockStyle = DevComponents.DotNetBar.eExplorerBarStockStyle.Custom
        Me.ExplorerBar.TabIndex = 10
        '
        'MainGroup
        '
        Me.MainGroup.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.MainGroup.BackStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.MainGroup.BackStyle.BorderBottomWidth = 1
        Me.MainGroup.BackStyle.BorderColor = System.Drawing.Color.White
        Me.MainGroup.BackStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.MainGroup.BackStyle.BorderLeftWidth = 1
        Me.MainGroup.BackStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.MainGroup.BackStyle.BorderRightWidth = 1
        Me.MainGroup.BackStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MainGroup.Cursor = System.Windows.Forms.Cursors.Default
        Me.MainGroup.Expanded = True
        Me.MainGroup.Name = "MainGroup"
        Me.MainGroup.StockStyle = DevComponents.DotNetBar.eExplorerBarStockStyle.Custom
        Me.MainGroup.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.BtnQ1, Me.BtnQ2, Me.BtnQ3, Me.BtnQ4, Me.BtnQ5})
        Me.MainGroup.Text = "Quick Menu"
        Me.MainGroup.TitleHotStyle.BackColor = System.Drawing.Color.White
        Me.MainGroup.TitleHotStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.MainGroup.TitleHotStyle.CornerDiameter = 3
        Me.MainGroup.TitleHotStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MainGroup.TitleHotStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.MainGroup.TitleHotStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.MainGroup.TitleHotStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MainGroup.TitleStyle.BackColor = System.Drawing.Color.White
        Me.MainGroup.TitleStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.MainGroup.TitleStyle.CornerDiameter = 3
        Me.MainGroup.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MainGroup.TitleStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.MainGroup.TitleStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.MainGroup.TitleStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        '
        'BtnQ1
        '
        Me.BtnQ1.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BtnQ1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnQ1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.BtnQ1.HotFontUnderline = True
        Me.BtnQ1.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BtnQ1.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.BtnQ1.Image = CType(resources.GetObject("BtnQ1.Image"), System.Drawing.Image)
        Me.BtnQ1.ImageIndex = 6
        Me.BtnQ1.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnQ1.Name = "BtnQ1"
        Me.BtnQ1.Text = "การ์ดสัญญาเช่า"
        '
        'BtnQ2
        '
        Me.BtnQ2.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BtnQ2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnQ2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.BtnQ2.HotFontUnderline = True
        Me.BtnQ2.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BtnQ2.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.BtnQ2.Image = CType(resources.GetObject("BtnQ2.Image"), System.Drawing.Image)
        Me.BtnQ2.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnQ2.Name = "BtnQ2"
        Me.BtnQ2.Text = "ประมวลผลค่าเช่า"
        '
        'BtnQ3
        '
        Me.BtnQ3.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BtnQ3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnQ3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.BtnQ3.HotFontUnderline = True
        Me.BtnQ3.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BtnQ3.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.BtnQ3.Image = CType(resources.GetObject("BtnQ3.Image"), System.Drawing.Image)
        Me.BtnQ3.ImageIndex = 5
        Me.BtnQ3.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnQ3.Name = "BtnQ3"
        Me.BtnQ3.Text = "รับชำระค่าเช่า"
        '
        'BtnQ4
        '
        Me.BtnQ4.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BtnQ4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnQ4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.BtnQ4.HotFontUnderline = True
        Me.BtnQ4.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BtnQ4.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.BtnQ4.Image = CType(resources.GetObject("BtnQ4.Image"), System.Drawing.Image)
        Me.BtnQ4.ImageIndex = 4
        Me.BtnQ4.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnQ4.Name = "BtnQ4"
        Me.BtnQ4.Text = "รายการบัญชี"
        '
        'BtnQ5
        '
        Me.BtnQ5.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BtnQ5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnQ5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.BtnQ5.HotFontUnderline = True
        Me.BtnQ5.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BtnQ5.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.BtnQ5.Image = CType(resources.GetObject("BtnQ5.Image"), System.Drawing.Image)
        Me.BtnQ5.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnQ5.Name = "BtnQ5"
        Me.BtnQ5.Text = "ข้อมูลเชิงวิเคราะห์"
        '
        'UtilityGroup
        '
        Me.UtilityGroup.BackStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(214, Byte), Integer), CType(CType(223, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.UtilityGroup.BackStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.UtilityGroup.BackStyle.BorderBottomWidth = 1
        Me.UtilityGroup.BackStyle.BorderColor = System.Drawing.Color.White
        Me.UtilityGroup.BackStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.UtilityGroup.BackStyle.BorderLeftWidth = 1
        Me.UtilityGroup.BackStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.UtilityGroup.BackStyle.BorderRightWidth = 1
        Me.UtilityGroup.BackStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.UtilityGroup.Cursor = System.Windows.Forms.Cursors.Default
        Me.UtilityGroup.Expanded = True
        Me.UtilityGroup.Name = "UtilityGroup"
        Me.UtilityGroup.StockStyle = DevComponents.DotNetBar.eExplorerBarStockStyle.Custom
        Me.UtilityGroup.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.BtnQConnect, Me.BtnQLogin, Me.BtnQWeb})
        Me.UtilityGroup.Text = "Utilitys"
        Me.UtilityGroup.TitleHotStyle.BackColor = System.Drawing.Color.White
        Me.UtilityGroup.TitleHotStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.UtilityGroup.TitleHotStyle.CornerDiameter = 3
        Me.UtilityGroup.TitleHotStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.UtilityGroup.TitleHotStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.UtilityGroup.TitleHotStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.UtilityGroup.TitleHotStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.UtilityGroup.TitleStyle.BackColor = System.Drawing.Color.White
        Me.UtilityGroup.TitleStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(199, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.UtilityGroup.TitleStyle.CornerDiameter = 3
        Me.UtilityGroup.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.UtilityGroup.TitleStyle.CornerTypeTopLeft = DevComponents.DotNetBar.eCornerType.Rounded
        Me.UtilityGroup.TitleStyle.CornerTypeTopRight = DevComponents.DotNetBar.eCornerType.Rounded
        Me.UtilityGroup.TitleStyle.TextColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        '
        'BtnQConnect
        '
        Me.BtnQConnect.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BtnQConnect.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnQConnect.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.BtnQConnect.HotFontUnderline = True
        Me.BtnQConnect.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BtnQConnect.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.BtnQConnect.Image = CType(resources.GetObject("BtnQConnect.Image"), System.Drawing.Image)
        Me.BtnQConnect.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnQConnect.Name = "BtnQConnect"
        Me.BtnQConnect.Text = "Connect Database"
        '
        'BtnQLogin
        '
        Me.BtnQLogin.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BtnQLogin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnQLogin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.BtnQLogin.HotFontUnderline = True
        Me.BtnQLogin.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BtnQLogin.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.BtnQLogin.Image = CType(resources.GetObject("BtnQLogin.Image"), System.Drawing.Image)
        Me.BtnQLogin.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnQLogin.Name = "BtnQLogin"
        Me.BtnQLogin.Text = "User Log in"
        '
        'BtnQWeb
        '
        Me.BtnQWeb.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BtnQWeb.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnQWeb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(33, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.BtnQWeb.HotFontUnderline = True
        Me.BtnQWeb.HotForeColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(142, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BtnQWeb.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.BtnQWeb.Image = CType(resources.GetObject("BtnQWeb.Image"), System.Drawing.Image)
        Me.BtnQWeb.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.BtnQWeb.Name = "BtnQWeb"
        Me.BtnQWeb.Text = "Visit Website"
        '
        'TimerLogin
        '
        Me.TimerLogin.Interval = 2000
        '
        'TimerClose
        '
        Me.TimerClose.Interval = 2000
        '
        'TimerShowLang
        '
        Me.TimerShowLang.Enabled = True
        Me.TimerShowLang.Interval = 1500
        '
        'DefaultLookAndFeel
        '
        Me.DefaultLookAndFeel.LookAndFeel.UseWindowsXPTheme = True
        '
        'WebBrowser
        '
        Me.WebBrowser.Location = New System.Drawing.Point(158, 123)
        Me.WebBrowser.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser.Name = "WebBrowser"
        Me.WebBrowser.Size = New System.Drawing.Size(96, 76)
        Me.WebBrowser.TabIndex = 12
        Me.WebBrowser.Visible = False
        '
        'StyleManager
        '
        Me.StyleManager.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2007Blue
        Me.StyleManager.MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer)))
        '
        'ButtonItem4
        '
        Me.ButtonItem4.GlobalItem = False
        Me.ButtonItem4.Name = "ButtonItem4"
        Me.ButtonItem4.Text = "บันทึกค่าเช่าล่วงหน้า"
        '
        'Frm_main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1194, 753)
        Me.ControlBox = False
        Me.Controls.Add(Me.WebBrowser)
        Me.Controls.Add(Me.ExplorerBar)
        Me.Controls.Add(Me.MainStatus)
        Me.Controls.Add(Me.MainRibbonControl)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.Name = "Frm_main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Prisarix Apartment.NET 7.0"
        Me.MainRibbonControl.ResumeLayout(False)
        Me.MainRibbonControl.PerformLayout()
        Me.RibbonPanel1.ResumeLayout(False)
        Me.RibbonPanel7.ResumeLayout(False)
        Me.RibbonPanel4.ResumeLayout(False)
        Me.RibbonPanel3.ResumeLayout(False)
        Me.RibbonPanel5.ResumeLayout(False)
        Me.RibbonPanel2.ResumeLayout(False)
        Me.MainStatus.ResumeLayout(False)
        Me.MainStatus.PerformLayout()
        CType(Me.ExplorerBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
