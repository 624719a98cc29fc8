Partial Class Frm_arcard
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_arcard))
        Me.RpDaypay = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.RepositoryItemComboBox7 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RpTotalall = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpTotalpaymoney = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RpTotalremain = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemButtonEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemComboBox2 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RepositoryItemButtonEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemCalcEdit9 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit6 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit7 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemComboBox3 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RepositoryItemComboBox4 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RepositoryItemButtonEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.ToolTip = New System.Windows.Forms.ToolTip()
        Me.LbDocname = New System.Windows.Forms.Label()
        Me.TxtDocname = New System.Windows.Forms.TextBox()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.LbArcarddoc = New System.Windows.Forms.Label()
        Me.TxtArcarddoc = New System.Windows.Forms.TextBox()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LbChkstatus = New System.Windows.Forms.Label()
        Me.LbStatus = New System.Windows.Forms.Label()
        Me.ComboElectrictaxcalc = New System.Windows.Forms.ComboBox()
        Me.LbElectrictaxcalc = New System.Windows.Forms.Label()
        Me.ComboWatertaxcalc = New System.Windows.Forms.ComboBox()
        Me.LbWatertaxcalc = New System.Windows.Forms.Label()
        Me.ComboRenttaxcalc = New System.Windows.Forms.ComboBox()
        Me.LbRenttaxcalc = New System.Windows.Forms.Label()
        Me.BtnGroupdoc = New System.Windows.Forms.Button()
        Me.TxtElectricbegin = New DevExpress.XtraEditors.CalcEdit()
        Me.LbElectricbegin = New System.Windows.Forms.Label()
        Me.TxtElectricrate = New DevExpress.XtraEditors.CalcEdit()
        Me.LbElectricrate = New System.Windows.Forms.Label()
        Me.TxtElectricfixrate = New DevExpress.XtraEditors.CalcEdit()
        Me.LbElectricfixrate = New System.Windows.Forms.Label()
        Me.LbElectriccondition = New System.Windows.Forms.Label()
        Me.BtnElectriccondition = New System.Windows.Forms.Button()
        Me.TxtElectriccondition = New System.Windows.Forms.TextBox()
        Me.ComboElectrictype = New System.Windows.Forms.ComboBox()
        Me.LbElectrictype = New System.Windows.Forms.Label()
        Me.TxtWaterbegin = New DevExpress.XtraEditors.CalcEdit()
        Me.LbWaterbegin = New System.Windows.Forms.Label()
        Me.TxtWaterrate = New DevExpress.XtraEditors.CalcEdit()
        Me.LbWaterrate = New System.Windows.Forms.Label()
        Me.TxtWaterfixrate = New DevExpress.XtraEditors.CalcEdit()
        Me.LbWaterfixrate = New System.Windows.Forms.Label()
        Me.LbWatercondition = New System.Windows.Forms.Label()
        Me.BtnWatercondition = New System.Windows.Forms.Button()
        Me.TxtWatercondition = New System.Windows.Forms.TextBox()
        Me.ComboWatertype = New System.Windows.Forms.ComboBox()
        Me.LbWatertype = New System.Windows.Forms.Label()
        Me.TxtRentmoney = New DevExpress.XtraEditors.CalcEdit()
        Me.LbRentmoney = New System.Windows.Forms.Label()
        Me.LbYear = New System.Windows.Forms.Label()
        Me.ComboMonth = New System.Windows.Forms.ComboBox()
        Me.LbDoccode = New System.Windows.Forms.Label()
        Me.BtnDoccode = New System.Windows.Forms.Button()
        Me.TxtDoccode = New System.Windows.Forms.TextBox()
        Me.LbBuildcode = New System.Windows.Forms.Label()
        Me.TxtBuildcode = New System.Windows.Forms.TextBox()
        Me.LbFloorcode = New System.Windows.Forms.Label()
        Me.TxtFloorcode = New System.Windows.Forms.TextBox()
        Me.LbRoomtypecode = New System.Windows.Forms.Label()
        Me.TxtRoomtypecode = New System.Windows.Forms.TextBox()
        Me.TxtRoomname = New System.Windows.Forms.TextBox()
        Me.LbRoomname = New System.Windows.Forms.Label()
        Me.LbGroupdoc = New System.Windows.Forms.Label()
        Me.ComboGroupdoc = New System.Windows.Forms.ComboBox()
        Me.TxtDocbranchcode = New System.Windows.Forms.TextBox()
        Me.LbDocbranchcode = New System.Windows.Forms.Label()
        Me.LbContractmin = New System.Windows.Forms.Label()
        Me.TxtContractmin = New DevExpress.XtraEditors.CalcEdit()
        Me.LbBeginpaytype = New System.Windows.Forms.Label()
        Me.TxtPayday = New DevExpress.XtraEditors.CalcEdit()
        Me.LbPayday = New System.Windows.Forms.Label()
        Me.ComboCheckendday = New System.Windows.Forms.ComboBox()
        Me.LbCheckendday = New System.Windows.Forms.Label()
        Me.LbDocbirthday = New System.Windows.Forms.Label()
        Me.TxtDocbirthday = New System.Windows.Forms.MaskedTextBox()
        Me.TxtDocpassport = New System.Windows.Forms.TextBox()
        Me.LbDocpassport = New System.Windows.Forms.Label()
        Me.LbDocvisa = New System.Windows.Forms.Label()
        Me.TxtDocvisa = New System.Windows.Forms.TextBox()
        Me.TxtDocidcard = New System.Windows.Forms.TextBox()
        Me.LbDocidcard = New System.Windows.Forms.Label()
        Me.LbContractday = New System.Windows.Forms.Label()
        Me.TxtContractday = New DevExpress.XtraEditors.DateEdit()
        Me.ComboTaxtype = New System.Windows.Forms.ComboBox()
        Me.LbTaxtype = New System.Windows.Forms.Label()
        Me.LbTaxrate = New System.Windows.Forms.Label()
        Me.TxtTaxrate = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtTimes = New DevExpress.XtraEditors.TimeEdit()
        Me.LbEnddaycontract = New System.Windows.Forms.Label()
        Me.TxtEnddaycontract = New DevExpress.XtraEditors.DateEdit()
        Me.LbBegindaycontract = New System.Windows.Forms.Label()
        Me.TxtBegindaycontract = New DevExpress.XtraEditors.DateEdit()
        Me.LbDays = New System.Windows.Forms.Label()
        Me.TxtDays = New DevExpress.XtraEditors.DateEdit()
        Me.LbRoomcode = New System.Windows.Forms.Label()
        Me.BtnRoomcode = New System.Windows.Forms.Button()
        Me.TxtRoomcode = New System.Windows.Forms.TextBox()
        Me.ChkPrinttype = New System.Windows.Forms.CheckBox()
        Me.LbDocwebsite = New System.Windows.Forms.Label()
        Me.TxtDocwebsite = New System.Windows.Forms.TextBox()
        Me.TxtDocemail = New System.Windows.Forms.TextBox()
        Me.LbDocemail = New System.Windows.Forms.Label()
        Me.LbDocfax = New System.Windows.Forms.Label()
        Me.TxtDocfax = New System.Windows.Forms.TextBox()
        Me.TxtDoctel = New System.Windows.Forms.TextBox()
        Me.LbDoctel = New System.Windows.Forms.Label()
        Me.LbDocaddr = New System.Windows.Forms.Label()
        Me.TxtDocaddr2 = New System.Windows.Forms.TextBox()
        Me.TxtDocaddr1 = New System.Windows.Forms.TextBox()
        Me.LbDoctitle = New System.Windows.Forms.Label()
        Me.TxtDoctitle = New System.Windows.Forms.TextBox()
        Me.BtnRefOcccode = New System.Windows.Forms.Button()
        Me.ComboOcccode = New System.Windows.Forms.ComboBox()
        Me.LbOcccode = New System.Windows.Forms.Label()
        Me.ComboCardstatus = New System.Windows.Forms.ComboBox()
        Me.LbCardstatus = New System.Windows.Forms.Label()
        Me.BtnRundoc = New System.Windows.Forms.Button()
        Me.BtnRefNationcode = New System.Windows.Forms.Button()
        Me.ComboNationcode = New System.Windows.Forms.ComboBox()
        Me.LbNationcode = New System.Windows.Forms.Label()
        Me.LbComments = New System.Windows.Forms.Label()
        Me.ComboRenttype = New System.Windows.Forms.ComboBox()
        Me.LbRenttype = New System.Windows.Forms.Label()
        Me.TxtComments = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.BtnRemoveItem = New System.Windows.Forms.Button()
        Me.BtnAddItem = New System.Windows.Forms.Button()
        Me.GridControl = New DevExpress.XtraGrid.GridControl()
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Acccode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpAcccode = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Accdes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Usecount = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Price = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpPrice = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Quan = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpQuan = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Sumprice = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpSumprice = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Taxcalc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpTaxcalc = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.Acctype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Paytype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.BtnOpenAr = New System.Windows.Forms.Button()
        Me.BtnDeleterowGuest = New System.Windows.Forms.Button()
        Me.BtnaddrowGuest = New System.Windows.Forms.Button()
        Me.LbGuest = New System.Windows.Forms.Label()
        Me.LbComplain = New System.Windows.Forms.Label()
        Me.GridControlComplaint = New DevExpress.XtraGrid.GridControl()
        Me.GridViewComplaint = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Complaintdoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DaysComplain = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TimesComplaint = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Complaintdes1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PersoncodeComplaint = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PersontitleComplaint = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PersonnameComplaint = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Daymanage = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Managecode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Managetitle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Managename = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Managedes = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Managestatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ReDaymanage = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.GridControlGuest = New DevExpress.XtraGrid.GridControl()
        Me.GridViewGuest = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Arcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpArcode = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.Artitle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Arname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Artel = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Aremail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Arnickname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.LbElectric = New System.Windows.Forms.Label()
        Me.LbWater = New System.Windows.Forms.Label()
        Me.GridControlElectric = New DevExpress.XtraGrid.GridControl()
        Me.GridViewElectric = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ItemsElectric = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RoomcodeElectric = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PayitemElectric = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Electricbeginno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpElectricbeginno = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Electricendno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpElectricendno = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Electricunit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpElectricunit = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Electricratenew = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpElectricratenew = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Electricmoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpElectricmoney = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.GridControlWater = New DevExpress.XtraGrid.GridControl()
        Me.GridViewWater = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ItemsWater = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Roomcodewater = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Payitemwater = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Waterbeginno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpWaterbeginno = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Waterendno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpWaterendno = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Waterunit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpWaterunit = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Waterratenew = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpWaterratenew = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Watermoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpWatermoney = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GridControlCarddetail = New DevExpress.XtraGrid.GridControl()
        Me.GridViewCarddetail = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ItemsDetail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RoomcodeDetail = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Payitem = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Calccarddoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Dateline = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Daypay = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Paydoc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Totalall = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Totalpaymoney = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Totalremain = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Paystatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.GridControlMaintainroom = New DevExpress.XtraGrid.GridControl()
        Me.GridViewMaintainroom = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Docno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Days = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Times = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Maintaindes1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Maintaindes2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Doccode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemComboBox18 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.Doctitle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemComboBox19 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.Personcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCalcEdit20 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Persontitle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCalcEdit21 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Personname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemComboBox20 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.Techcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemComboBox21 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.Techtitle = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Techname = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit12 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.TotalallMend = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RpTotalallMend = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.Maintainstatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemButtonEdit10 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RepositoryItemButtonEdit11 = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.RpMenddes = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit24 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemCalcEdit23 = New DevExpress.XtraEditors.Repository.RepositoryItemCalcEdit()
        Me.RepositoryItemComboBox22 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.GridControlInsure = New DevExpress.XtraGrid.GridControl()
        Me.GridViewInsure = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Daysinsure = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemDateEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.Docnoinsure = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Partinsure = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Acccodeinsure = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Accdesinsure = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Recvinsure = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Payinsure = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LbInsure = New System.Windows.Forms.Label()
        Me.LbReserve = New System.Windows.Forms.Label()
        Me.TxtTotalinsuremoney = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotalinsuremoney = New System.Windows.Forms.Label()
        Me.LbTotalpayinsure = New System.Windows.Forms.Label()
        Me.TxtTotalpayinsure = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtTotalrecvinsure = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotalrecvinsure = New System.Windows.Forms.Label()
        Me.TxtTotalreservemoney = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotalreservmoney = New System.Windows.Forms.Label()
        Me.LbTotalpayreserv = New System.Windows.Forms.Label()
        Me.TxtTotalpayreserve = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtTotalrecvreserve = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotalrecvreserv = New System.Windows.Forms.Label()
        Me.GridControlReserve = New DevExpress.XtraGrid.GridControl()
        Me.GridViewReserve = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Daysreserve = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemDateEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.Docnoreserve = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Partreserve = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Acccodereserve = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Accdesreserve = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Recvreserve = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Payreserve = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.GridControlDeposit = New DevExpress.XtraGrid.GridControl()
        Me.GridViewDeposit = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.Daysdeposit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemDateEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.Docnodeposit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Partdeposit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Acccodedeposit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Accdesdeposit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Recvdeposit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Paydeposit = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TxtTotaldepositmoney = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotaldepositmoney = New System.Windows.Forms.Label()
        Me.LbTotalpaydeposit = New System.Windows.Forms.Label()
        Me.TxtTotalpaydeposit = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtTotalrecvdeposit = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTotalrecvdeposit = New System.Windows.Forms.Label()
        Me.ImageList = New System.Windows.Forms.ImageList()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.TxtYear = New System.Windows.Forms.TextBox()
        CType(Me.RpDaypay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpDaypay.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalpaymoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalremain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtElectricbegin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtElectricrate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtElectricfixrate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtWaterbegin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtWaterrate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtWaterfixrate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtRentmoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtContractmin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPayday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtContractday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtContractday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTaxrate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTimes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEnddaycontract.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtEnddaycontract.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBegindaycontract.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBegindaycontract.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpAcccode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpQuan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpSumprice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTaxcalc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.GridControlComplaint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewComplaint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReDaymanage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReDaymanage.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlGuest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewGuest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpArcode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.GridControlElectric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewElectric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpElectricbeginno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpElectricendno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpElectricunit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpElectricratenew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpElectricmoney, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlWater, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewWater, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpWaterbeginno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpWaterendno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpWaterunit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpWaterratenew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpWatermoney, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.GridControlCarddetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewCarddetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.GridControlMaintainroom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewMaintainroom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpTotalallMend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemButtonEdit11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RpMenddes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCalcEdit23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        CType(Me.GridControlInsure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewInsure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalinsuremoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalpayinsure.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalrecvinsure.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalreservemoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalpayreserve.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalrecvreserve.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControlReserve, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewReserve, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit2.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        CType(Me.GridControlDeposit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewDeposit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit3.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotaldepositmoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalpaydeposit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTotalrecvdeposit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RpDaypay
        '
        Me.RpDaypay.AutoHeight = False
        Me.RpDaypay.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpDaypay.Name = "RpDaypay"
        Me.RpDaypay.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        '
        'RepositoryItemComboBox7
        '
        Me.RepositoryItemComboBox7.AutoHeight = False
        Me.RepositoryItemComboBox7.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox7.Name = "RepositoryItemComboBox7"
        Me.RepositoryItemComboBox7.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'RpTotalall
        '
        Me.RpTotalall.AutoHeight = False
        Me.RpTotalall.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpTotalall.DisplayFormat.FormatString = "n2"
        Me.RpTotalall.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalall.EditFormat.FormatString = "n2"
        Me.RpTotalall.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalall.Mask.EditMask = "n2"
        Me.RpTotalall.Name = "RpTotalall"
        '
        'RpTotalpaymoney
        '
        Me.RpTotalpaymoney.AutoHeight = False
        Me.RpTotalpaymoney.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpTotalpaymoney.DisplayFormat.FormatString = "n2"
        Me.RpTotalpaymoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalpaymoney.EditFormat.FormatString = "n2"
        Me.RpTotalpaymoney.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalpaymoney.Mask.EditMask = "n2"
        Me.RpTotalpaymoney.Name = "RpTotalpaymoney"
        '
        'RpTotalremain
        '
        Me.RpTotalremain.AutoHeight = False
        Me.RpTotalremain.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RpTotalremain.DisplayFormat.FormatString = "n2"
        Me.RpTotalremain.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalremain.EditFormat.FormatString = "n2"
        Me.RpTotalremain.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RpTotalremain.Mask.EditMask = "n2"
        Me.RpTotalremain.Name = "RpTotalremain"
        '
        'RepositoryItemButtonEdit1
        '
        Me.RepositoryItemButtonEdit1.AutoHeight = False
        Me.RepositoryItemButtonEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemButtonEdit1.Name = "RepositoryItemButtonEdit1"
        '
        'RepositoryItemComboBox2
        '
        Me.RepositoryItemComboBox2.AutoHeight = False
        Me.RepositoryItemComboBox2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox2.Name = "RepositoryItemComboBox2"
        Me.RepositoryItemComboBox2.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'RepositoryItemButtonEdit2
        '
        Me.RepositoryItemButtonEdit2.AutoHeight = False
        Me.RepositoryItemButtonEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemButtonEdit2.Name = "RepositoryItemButtonEdit2"
        '
        'RepositoryItemCalcEdit9
        '
        Me.RepositoryItemCalcEdit9.AutoHeight = False
        Me.RepositoryItemCalcEdit9.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit9.Name = "RepositoryItemCalcEdit9"
        '
        'RepositoryItemCalcEdit6
        '
        Me.RepositoryItemCalcEdit6.AutoHeight = False
        Me.RepositoryItemCalcEdit6.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit6.Name = "RepositoryItemCalcEdit6"
        '
        'RepositoryItemCalcEdit7
        '
        Me.RepositoryItemCalcEdit7.AutoHeight = False
        Me.RepositoryItemCalcEdit7.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemCalcEdit7.DisplayFormat.FormatString = "n0"
        Me.RepositoryItemCalcEdit7.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit7.EditFormat.FormatString = "n0"
        Me.RepositoryItemCalcEdit7.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemCalcEdit7.Mask.EditMask = "n0"
        Me.RepositoryItemCalcEdit7.Name = "RepositoryItemCalcEdit7"
        '
        'RepositoryItemComboBox3
        '
        Me.RepositoryItemComboBox3.AutoHeight = False
        Me.RepositoryItemComboBox3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox3.Name = "RepositoryItemComboBox3"
        Me.RepositoryItemComboBox3.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'RepositoryItemComboBox4
        '
        Me.RepositoryItemComboBox4.AutoHeight = False
        Me.RepositoryItemComboBox4.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox4.Name = "RepositoryItemComboBox4"
        Me.RepositoryItemComboBox4.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'RepositoryItemButtonEdit3
        '
        Me.RepositoryItemButtonEdit3.AutoHeight = False
        Me.RepositoryItemButtonEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemButtonEdit3.Name = "RepositoryItemButtonEdit3"
        '
        'LbDocname
        '
        Me.LbDocname.AutoSize = True
        Me.LbDocname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDocname.Location = New System.Drawing.Point(8, 117)
        Me.LbDocname.Name = "LbDocname"
        Me.LbDocname.Size = New System.Drawing.Size(20, 13)
        Me.LbDocname.TabIndex = 4
        Me.LbDocname.Text = "ชื่อ"
        '
        'TxtDocname
        '
        Me.TxtDocname.Location = New System.Drawing.Point(112, 118)
        Me.TxtDocname.MaxLength = 200
        Me.TxtDocname.Name = "TxtDocname"
        Me.TxtDocname.Size = New System.Drawing.Size(542, 20)
        Me.TxtDocname.TabIndex = 14
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(318, 38)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 1
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'LbArcarddoc
        '
        Me.LbArcarddoc.AutoSize = True
        Me.LbArcarddoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcarddoc.Location = New System.Drawing.Point(8, 43)
        Me.LbArcarddoc.Name = "LbArcarddoc"
        Me.LbArcarddoc.Size = New System.Drawing.Size(77, 13)
        Me.LbArcarddoc.TabIndex = 3
        Me.LbArcarddoc.Text = "เลขที่สัญญาเช่า"
        '
        'TxtArcarddoc
        '
        Me.TxtArcarddoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtArcarddoc.Location = New System.Drawing.Point(112, 40)
        Me.TxtArcarddoc.MaxLength = 30
        Me.TxtArcarddoc.Name = "TxtArcarddoc"
        Me.TxtArcarddoc.Size = New System.Drawing.Size(167, 20)
        Me.TxtArcarddoc.TabIndex = 4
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
        'ToolStripSave
        '
        Me.ToolStripSave.Image = CType(resources.GetObject("ToolStripSave.Image"), System.Drawing.Image)
        Me.ToolStripSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSave.Name = "ToolStripSave"
        Me.ToolStripSave.Size = New System.Drawing.Size(86, 28)
        Me.ToolStripSave.Text = "บันทึก (F2)"
        Me.ToolStripSave.ToolTipText = "บันทึกข้อมูล"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripDel
        '
        Me.ToolStripDel.Image = CType(resources.GetObject("ToolStripDel.Image"), System.Drawing.Image)
        Me.ToolStripDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDel.Name = "ToolStripDel"
        Me.ToolStripDel.Size = New System.Drawing.Size(93, 28)
        Me.ToolStripDel.Text = "ยกเลิก (F3)  "
        Me.ToolStripDel.ToolTipText = "ยกเลิกข้อมูล"
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripDel, Me.ToolStripSeparator1, Me.ToolStripClear, Me.ToolStripPrint, Me.ToolStripDesign, Me.ToolStripSeparator2, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1004, 31)
        Me.ToolStrip.TabIndex = 0
        Me.ToolStrip.Text = "เพิ่ม"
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
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Controls.Add(Me.TabPage5)
        Me.TabControl.Controls.Add(Me.TabPage3)
        Me.TabControl.Controls.Add(Me.TabPage4)
        Me.TabControl.Controls.Add(Me.TabPage6)
        Me.TabControl.Controls.Add(Me.TabPage7)
        Me.TabControl.Controls.Add(Me.TabPage8)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.ImageList = Me.ImageList
        Me.TabControl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1004, 545)
        Me.TabControl.TabIndex = 0
        Me.TabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.TxtYear)
        Me.TabPage1.Controls.Add(Me.LbChkstatus)
        Me.TabPage1.Controls.Add(Me.LbStatus)
        Me.TabPage1.Controls.Add(Me.ComboElectrictaxcalc)
        Me.TabPage1.Controls.Add(Me.LbElectrictaxcalc)
        Me.TabPage1.Controls.Add(Me.ComboWatertaxcalc)
        Me.TabPage1.Controls.Add(Me.LbWatertaxcalc)
        Me.TabPage1.Controls.Add(Me.ComboRenttaxcalc)
        Me.TabPage1.Controls.Add(Me.LbRenttaxcalc)
        Me.TabPage1.Controls.Add(Me.BtnGroupdoc)
        Me.TabPage1.Controls.Add(Me.TxtElectricbegin)
        Me.TabPage1.Controls.Add(Me.LbElectricbegin)
        Me.TabPage1.Controls.Add(Me.TxtElectricrate)
        Me.TabPage1.Controls.Add(Me.LbElectricrate)
        Me.TabPage1.Controls.Add(Me.TxtElectricfixrate)
        Me.TabPage1.Controls.Add(Me.LbElectricfixrate)
        Me.TabPage1.Controls.Add(Me.LbElectriccondition)
        Me.TabPage1.Controls.Add(Me.BtnElectriccondition)
        Me.TabPage1.Controls.Add(Me.TxtElectriccondition)
        Me.TabPage1.Controls.Add(Me.ComboElectrictype)
        Me.TabPage1.Controls.Add(Me.LbElectrictype)
        Me.TabPage1.Controls.Add(Me.TxtWaterbegin)
        Me.TabPage1.Controls.Add(Me.LbWaterbegin)
        Me.TabPage1.Controls.Add(Me.TxtWaterrate)
        Me.TabPage1.Controls.Add(Me.LbWaterrate)
        Me.TabPage1.Controls.Add(Me.TxtWaterfixrate)
        Me.TabPage1.Controls.Add(Me.LbWaterfixrate)
        Me.TabPage1.Controls.Add(Me.LbWatercondition)
        Me.TabPage1.Controls.Add(Me.BtnWatercondition)
        Me.TabPage1.Controls.Add(Me.TxtWatercondition)
        Me.TabPage1.Controls.Add(Me.ComboWatertype)
        Me.TabPage1.Controls.Add(Me.LbWatertype)
        Me.TabPage1.Controls.Add(Me.TxtRentmoney)
        Me.TabPage1.Controls.Add(Me.LbRentmoney)
        Me.TabPage1.Controls.Add(Me.LbYear)
        Me.TabPage1.Controls.Add(Me.ComboMonth)
        Me.TabPage1.Controls.Add(Me.LbDoccode)
        Me.TabPage1.Controls.Add(Me.BtnDoccode)
        Me.TabPage1.Controls.Add(Me.TxtDoccode)
        Me.TabPage1.Controls.Add(Me.LbBuildcode)
        Me.TabPage1.Controls.Add(Me.TxtBuildcode)
        Me.TabPage1.Controls.Add(Me.LbFloorcode)
        Me.TabPage1.Controls.Add(Me.TxtFloorcode)
        Me.TabPage1.Controls.Add(Me.LbRoomtypecode)
        Me.TabPage1.Controls.Add(Me.TxtRoomtypecode)
        Me.TabPage1.Controls.Add(Me.TxtRoomname)
        Me.TabPage1.Controls.Add(Me.LbRoomname)
        Me.TabPage1.Controls.Add(Me.LbGroupdoc)
        Me.TabPage1.Controls.Add(Me.ComboGroupdoc)
        Me.TabPage1.Controls.Add(Me.TxtDocbranchcode)
        Me.TabPage1.Controls.Add(Me.LbDocbranchcode)
        Me.TabPage1.Controls.Add(Me.LbContractmin)
        Me.TabPage1.Controls.Add(Me.TxtContractmin)
        Me.TabPage1.Controls.Add(Me.LbBeginpaytype)
        Me.TabPage1.Controls.Add(Me.TxtPayday)
        Me.TabPage1.Controls.Add(Me.LbPayday)
        Me.TabPage1.Controls.Add(Me.ComboCheckendday)
        Me.TabPage1.Controls.Add(Me.LbCheckendday)
        Me.TabPage1.Controls.Add(Me.LbDocbirthday)
        Me.TabPage1.Controls.Add(Me.TxtDocbirthday)
        Me.TabPage1.Controls.Add(Me.TxtDocpassport)
        Me.TabPage1.Controls.Add(Me.LbDocpassport)
        Me.TabPage1.Controls.Add(Me.LbDocvisa)
        Me.TabPage1.Controls.Add(Me.TxtDocvisa)
        Me.TabPage1.Controls.Add(Me.TxtDocidcard)
        Me.TabPage1.Controls.Add(Me.LbDocidcard)
        Me.TabPage1.Controls.Add(Me.LbContractday)
        Me.TabPage1.Controls.Add(Me.TxtContractday)
        Me.TabPage1.Controls.Add(Me.ComboTaxtype)
        Me.TabPage1.Controls.Add(Me.LbTaxtype)
        Me.TabPage1.Controls.Add(Me.LbTaxrate)
        Me.TabPage1.Controls.Add(Me.TxtTaxrate)
        Me.TabPage1.Controls.Add(Me.TxtTimes)
        Me.TabPage1.Controls.Add(Me.LbEnddaycontract)
        Me.TabPage1.Controls.Add(Me.TxtEnddaycontract)
        Me.TabPage1.Controls.Add(Me.LbBegindaycontract)
        Me.TabPage1.Controls.Add(Me.TxtBegindaycontract)
        Me.TabPage1.Controls.Add(Me.LbDays)
        Me.TabPage1.Controls.Add(Me.TxtDays)
        Me.TabPage1.Controls.Add(Me.LbRoomcode)
        Me.TabPage1.Controls.Add(Me.BtnRoomcode)
        Me.TabPage1.Controls.Add(Me.TxtRoomcode)
        Me.TabPage1.Controls.Add(Me.ChkPrinttype)
        Me.TabPage1.Controls.Add(Me.LbDocwebsite)
        Me.TabPage1.Controls.Add(Me.TxtDocwebsite)
        Me.TabPage1.Controls.Add(Me.TxtDocemail)
        Me.TabPage1.Controls.Add(Me.LbDocemail)
        Me.TabPage1.Controls.Add(Me.LbDocfax)
        Me.TabPage1.Controls.Add(Me.TxtDocfax)
        Me.TabPage1.Controls.Add(Me.TxtDoctel)
        Me.TabPage1.Controls.Add(Me.LbDoctel)
        Me.TabPage1.Controls.Add(Me.LbDocaddr)
        Me.TabPage1.Controls.Add(Me.TxtDocaddr2)
        Me.TabPage1.Controls.Add(Me.TxtDocaddr1)
        Me.TabPage1.Controls.Add(Me.LbDoctitle)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
    End Sub

End Class
