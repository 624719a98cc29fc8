<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_docno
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_docno))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.LbArcode = New System.Windows.Forms.Label()
        Me.LbBilling = New System.Windows.Forms.Label()
        Me.LbCalccard = New System.Windows.Forms.Label()
        Me.TabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.LbOtherpay = New System.Windows.Forms.Label()
        Me.TxtOtherpaydocrun = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtOtherpaydocref = New System.Windows.Forms.TextBox()
        Me.LbAccdata = New System.Windows.Forms.Label()
        Me.LbPay = New System.Windows.Forms.Label()
        Me.TxtAccdatadocrun = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtAccdatadocref = New System.Windows.Forms.TextBox()
        Me.TxtPaydocrun = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtPaydocref = New System.Windows.Forms.TextBox()
        Me.LbTax = New System.Windows.Forms.Label()
        Me.TxtTaxdocrun = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtTaxdocref = New System.Windows.Forms.TextBox()
        Me.TxtTempdocrun = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtTempdocref = New System.Windows.Forms.TextBox()
        Me.TxtDepositdocrun = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtDepositdocref = New System.Windows.Forms.TextBox()
        Me.TxtInsuredocrun = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtInsuredocref = New System.Windows.Forms.TextBox()
        Me.TxtReservedocrun = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtReservedocref = New System.Windows.Forms.TextBox()
        Me.TxtArcomplaindocrun = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtArcomplaindocref = New System.Windows.Forms.TextBox()
        Me.TxtMaintaindocrun = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtMaintaindocref = New System.Windows.Forms.TextBox()
        Me.TxtBillingdocrun = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtBillingdocref = New System.Windows.Forms.TextBox()
        Me.TxtCalccarddocrun = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtCalccarddocref = New System.Windows.Forms.TextBox()
        Me.TxtArcarddocrun = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtArcarddocref = New System.Windows.Forms.TextBox()
        Me.TxtApcoderun = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtApcoderef = New System.Windows.Forms.TextBox()
        Me.TxtArcoderun = New DevExpress.XtraEditors.CalcEdit()
        Me.LbTemp = New System.Windows.Forms.Label()
        Me.LbDeposit = New System.Windows.Forms.Label()
        Me.LbApcode = New System.Windows.Forms.Label()
        Me.LbMaintain = New System.Windows.Forms.Label()
        Me.LbArcomplain = New System.Windows.Forms.Label()
        Me.TxtArcoderef = New System.Windows.Forms.TextBox()
        Me.LbArcard = New System.Windows.Forms.Label()
        Me.LbInsure = New System.Windows.Forms.Label()
        Me.LbReserve = New System.Windows.Forms.Label()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ToolStrip.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.TxtOtherpaydocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtAccdatadocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPaydocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTaxdocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTempdocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDepositdocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtInsuredocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtReservedocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtArcomplaindocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtMaintaindocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBillingdocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCalccarddocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtArcarddocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtApcoderun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtArcoderun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1004, 31)
        Me.ToolStrip.TabIndex = 0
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
        'ToolStripExit
        '
        Me.ToolStripExit.Image = CType(resources.GetObject("ToolStripExit.Image"), System.Drawing.Image)
        Me.ToolStripExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExit.Name = "ToolStripExit"
        Me.ToolStripExit.Size = New System.Drawing.Size(80, 28)
        Me.ToolStripExit.Text = "ออก (F9) "
        Me.ToolStripExit.ToolTipText = "กลับสู่โปรแกรมหลัก"
        '
        'LbArcode
        '
        Me.LbArcode.AutoSize = True
        Me.LbArcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcode.Location = New System.Drawing.Point(21, 25)
        Me.LbArcode.Name = "LbArcode"
        Me.LbArcode.Size = New System.Drawing.Size(75, 13)
        Me.LbArcode.TabIndex = 69
        Me.LbArcode.Text = "เลขที่รหัสลูกค้า"
        '
        'LbBilling
        '
        Me.LbBilling.AutoSize = True
        Me.LbBilling.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbBilling.Location = New System.Drawing.Point(21, 129)
        Me.LbBilling.Name = "LbBilling"
        Me.LbBilling.Size = New System.Drawing.Size(115, 13)
        Me.LbBilling.TabIndex = 71
        Me.LbBilling.Text = "เลขที่เอกสารการรับเงิน"
        '
        'LbCalccard
        '
        Me.LbCalccard.AutoSize = True
        Me.LbCalccard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbCalccard.Location = New System.Drawing.Point(21, 103)
        Me.LbCalccard.Name = "LbCalccard"
        Me.LbCalccard.Size = New System.Drawing.Size(78, 13)
        Me.LbCalccard.TabIndex = 80
        Me.LbCalccard.Text = "เลขที่ใบแจ้งหนี้"
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.ImageList = Me.ImageList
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
        Me.TabPage1.Controls.Add(Me.LbOtherpay)
        Me.TabPage1.Controls.Add(Me.TxtOtherpaydocrun)
        Me.TabPage1.Controls.Add(Me.TxtOtherpaydocref)
        Me.TabPage1.Controls.Add(Me.LbAccdata)
        Me.TabPage1.Controls.Add(Me.LbPay)
        Me.TabPage1.Controls.Add(Me.TxtAccdatadocrun)
        Me.TabPage1.Controls.Add(Me.TxtAccdatadocref)
        Me.TabPage1.Controls.Add(Me.TxtPaydocrun)
        Me.TabPage1.Controls.Add(Me.TxtPaydocref)
        Me.TabPage1.Controls.Add(Me.LbTax)
        Me.TabPage1.Controls.Add(Me.TxtTaxdocrun)
        Me.TabPage1.Controls.Add(Me.TxtTaxdocref)
        Me.TabPage1.Controls.Add(Me.TxtTempdocrun)
        Me.TabPage1.Controls.Add(Me.TxtTempdocref)
        Me.TabPage1.Controls.Add(Me.TxtDepositdocrun)
        Me.TabPage1.Controls.Add(Me.TxtDepositdocref)
        Me.TabPage1.Controls.Add(Me.TxtInsuredocrun)
        Me.TabPage1.Controls.Add(Me.TxtInsuredocref)
        Me.TabPage1.Controls.Add(Me.TxtReservedocrun)
        Me.TabPage1.Controls.Add(Me.TxtReservedocref)
        Me.TabPage1.Controls.Add(Me.TxtArcomplaindocrun)
        Me.TabPage1.Controls.Add(Me.TxtArcomplaindocref)
        Me.TabPage1.Controls.Add(Me.TxtMaintaindocrun)
        Me.TabPage1.Controls.Add(Me.TxtMaintaindocref)
        Me.TabPage1.Controls.Add(Me.TxtBillingdocrun)
        Me.TabPage1.Controls.Add(Me.TxtBillingdocref)
        Me.TabPage1.Controls.Add(Me.TxtCalccarddocrun)
        Me.TabPage1.Controls.Add(Me.TxtCalccarddocref)
        Me.TabPage1.Controls.Add(Me.TxtArcarddocrun)
        Me.TabPage1.Controls.Add(Me.TxtArcarddocref)
        Me.TabPage1.Controls.Add(Me.TxtApcoderun)
        Me.TabPage1.Controls.Add(Me.TxtApcoderef)
        Me.TabPage1.Controls.Add(Me.TxtArcoderun)
        Me.TabPage1.Controls.Add(Me.LbTemp)
        Me.TabPage1.Controls.Add(Me.LbDeposit)
        Me.TabPage1.Controls.Add(Me.LbApcode)
        Me.TabPage1.Controls.Add(Me.LbMaintain)
        Me.TabPage1.Controls.Add(Me.LbArcomplain)
        Me.TabPage1.Controls.Add(Me.TxtArcoderef)
        Me.TabPage1.Controls.Add(Me.LbArcard)
        Me.TabPage1.Controls.Add(Me.LbInsure)
        Me.TabPage1.Controls.Add(Me.LbReserve)
        Me.TabPage1.Controls.Add(Me.LbArcode)
        Me.TabPage1.Controls.Add(Me.LbBilling)
        Me.TabPage1.Controls.Add(Me.LbCalccard)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(996, 518)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "รายละเอียดเลขที่เอกสาร"
        '
        'LbOtherpay
        '
        Me.LbOtherpay.AutoSize = True
        Me.LbOtherpay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbOtherpay.Location = New System.Drawing.Point(498, 25)
        Me.LbOtherpay.Name = "LbOtherpay"
        Me.LbOtherpay.Size = New System.Drawing.Size(156, 13)
        Me.LbOtherpay.TabIndex = 313
        Me.LbOtherpay.Text = "เลขที่เอกสารค่าใช้จ่ายประจำงวด"
        '
        'TxtOtherpaydocrun
        '
        Me.TxtOtherpaydocrun.Location = New System.Drawing.Point(813, 22)
        Me.TxtOtherpaydocrun.Name = "TxtOtherpaydocrun"
        Me.TxtOtherpaydocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtOtherpaydocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtOtherpaydocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtOtherpaydocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtOtherpaydocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtOtherpaydocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtOtherpaydocrun.Properties.Mask.EditMask = "n2"
        Me.TxtOtherpaydocrun.Size = New System.Drawing.Size(122, 20)
        Me.TxtOtherpaydocrun.TabIndex = 25
        '
        'TxtOtherpaydocref
        '
        Me.TxtOtherpaydocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtOtherpaydocref.Location = New System.Drawing.Point(685, 22)
        Me.TxtOtherpaydocref.MaxLength = 20
        Me.TxtOtherpaydocref.Name = "TxtOtherpaydocref"
        Me.TxtOtherpaydocref.Size = New System.Drawing.Size(122, 20)
        Me.TxtOtherpaydocref.TabIndex = 24
        '
        'LbAccdata
        '
        Me.LbAccdata.AutoSize = True
        Me.LbAccdata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbAccdata.Location = New System.Drawing.Point(498, 76)
        Me.LbAccdata.Name = "LbAccdata"
        Me.LbAccdata.Size = New System.Drawing.Size(118, 13)
        Me.LbAccdata.TabIndex = 299
        Me.LbAccdata.Text = "เลขที่เอกสารบันทึกบัญชี"
        '
        'LbPay
        '
        Me.LbPay.AutoSize = True
        Me.LbPay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbPay.Location = New System.Drawing.Point(498, 51)
        Me.LbPay.Name = "LbPay"
        Me.LbPay.Size = New System.Drawing.Size(140, 13)
        Me.LbPay.TabIndex = 298
        Me.LbPay.Text = "เลขที่เอกสารการจ่ายเงินอื่นๆ"
        '
        'TxtAccdatadocrun
        '
        Me.TxtAccdatadocrun.Location = New System.Drawing.Point(813, 74)
        Me.TxtAccdatadocrun.Name = "TxtAccdatadocrun"
        Me.TxtAccdatadocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtAccdatadocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtAccdatadocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtAccdatadocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtAccdatadocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtAccdatadocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtAccdatadocrun.Properties.Mask.EditMask = "n2"
        Me.TxtAccdatadocrun.Size = New System.Drawing.Size(122, 20)
        Me.TxtAccdatadocrun.TabIndex = 29
        '
        'TxtAccdatadocref
        '
        Me.TxtAccdatadocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtAccdatadocref.Location = New System.Drawing.Point(685, 74)
        Me.TxtAccdatadocref.MaxLength = 20
        Me.TxtAccdatadocref.Name = "TxtAccdatadocref"
        Me.TxtAccdatadocref.Size = New System.Drawing.Size(122, 20)
        Me.TxtAccdatadocref.TabIndex = 28
        '
        'TxtPaydocrun
        '
        Me.TxtPaydocrun.Location = New System.Drawing.Point(813, 48)
        Me.TxtPaydocrun.Name = "TxtPaydocrun"
        Me.TxtPaydocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtPaydocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtPaydocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtPaydocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPaydocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtPaydocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPaydocrun.Properties.Mask.EditMask = "n2"
        Me.TxtPaydocrun.Size = New System.Drawing.Size(122, 20)
        Me.TxtPaydocrun.TabIndex = 27
        '
        'TxtPaydocref
        '
        Me.TxtPaydocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPaydocref.Location = New System.Drawing.Point(685, 48)
        Me.TxtPaydocref.MaxLength = 20
        Me.TxtPaydocref.Name = "TxtPaydocref"
        Me.TxtPaydocref.Size = New System.Drawing.Size(122, 20)
        Me.TxtPaydocref.TabIndex = 26
        '
        'LbTax
        '
        Me.LbTax.AutoSize = True
        Me.LbTax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTax.Location = New System.Drawing.Point(21, 181)
        Me.LbTax.Name = "LbTax"
        Me.LbTax.Size = New System.Drawing.Size(90, 13)
        Me.LbTax.TabIndex = 238
        Me.LbTax.Text = "เลขที่ใบกำกับภาษี"
        '
        'TxtTaxdocrun
        '
        Me.TxtTaxdocrun.Location = New System.Drawing.Point(334, 178)
        Me.TxtTaxdocrun.Name = "TxtTaxdocrun"
        Me.TxtTaxdocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtTaxdocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTaxdocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTaxdocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTaxdocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtTaxdocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTaxdocrun.Properties.Mask.EditMask = "n2"
        Me.TxtTaxdocrun.Size = New System.Drawing.Size(122, 20)
        Me.TxtTaxdocrun.TabIndex = 13
        '
        'TxtTaxdocref
        '
        Me.TxtTaxdocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTaxdocref.Location = New System.Drawing.Point(206, 178)
        Me.TxtTaxdocref.MaxLength = 20
        Me.TxtTaxdocref.Name = "TxtTaxdocref"
        Me.TxtTaxdocref.Size = New System.Drawing.Size(122, 20)
        Me.TxtTaxdocref.TabIndex = 12
        '
        'TxtTempdocrun
        '
        Me.TxtTempdocrun.Location = New System.Drawing.Point(334, 152)
        Me.TxtTempdocrun.Name = "TxtTempdocrun"
        Me.TxtTempdocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtTempdocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTempdocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTempdocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTempdocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtTempdocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTempdocrun.Properties.Mask.EditMask = "n2"
        Me.TxtTempdocrun.Size = New System.Drawing.Size(122, 20)
        Me.TxtTempdocrun.TabIndex = 11
        '
        'TxtTempdocref
        '
        Me.TxtTempdocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTempdocref.Location = New System.Drawing.Point(206, 152)
        Me.TxtTempdocref.MaxLength = 20
        Me.TxtTempdocref.Name = "TxtTempdocref"
        Me.TxtTempdocref.Size = New System.Drawing.Size(122, 20)
        Me.TxtTempdocref.TabIndex = 10
        '
        'TxtDepositdocrun
        '
        Me.TxtDepositdocrun.Location = New System.Drawing.Point(334, 308)
        Me.TxtDepositdocrun.Name = "TxtDepositdocrun"
        Me.TxtDepositdocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtDepositdocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDepositdocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtDepositdocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtDepositdocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtDepositdocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtDepositdocrun.Properties.Mask.EditMask = "n2"
        Me.TxtDepositdocrun.Size = New System.Drawing.Size(122, 20)
        Me.TxtDepositdocrun.TabIndex = 23
        '
        'TxtDepositdocref
        '
        Me.TxtDepositdocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDepositdocref.Location = New System.Drawing.Point(206, 308)
        Me.TxtDepositdocref.MaxLength = 20
        Me.TxtDepositdocref.Name = "TxtDepositdocref"
        Me.TxtDepositdocref.Size = New System.Drawing.Size(122, 20)
        Me.TxtDepositdocref.TabIndex = 22
        '
        'TxtInsuredocrun
        '
        Me.TxtInsuredocrun.Location = New System.Drawing.Point(334, 282)
        Me.TxtInsuredocrun.Name = "TxtInsuredocrun"
        Me.TxtInsuredocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtInsuredocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtInsuredocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtInsuredocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtInsuredocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtInsuredocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtInsuredocrun.Properties.Mask.EditMask = "n2"
        Me.TxtInsuredocrun.Size = New System.Drawing.Size(122, 20)
        Me.TxtInsuredocrun.TabIndex = 21
        '
        'TxtInsuredocref
        '
        Me.TxtInsuredocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtInsuredocref.Location = New System.Drawing.Point(206, 282)
        Me.TxtInsuredocref.MaxLength = 20
        Me.TxtInsuredocref.Name = "TxtInsuredocref"
        Me.TxtInsuredocref.Size = New System.Drawing.Size(122, 20)
        Me.TxtInsuredocref.TabIndex = 20
        '
        'TxtReservedocrun
        '
        Me.TxtReservedocrun.Location = New System.Drawing.Point(334, 256)
        Me.TxtReservedocrun.Name = "TxtReservedocrun"
        Me.TxtReservedocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtReservedocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtReservedocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtReservedocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtReservedocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtReservedocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtReservedocrun.Properties.Mask.EditMask = "n2"
        Me.TxtReservedocrun.Size = New System.Drawing.Size(122, 20)
        Me.TxtReservedocrun.TabIndex = 19
        '
        'TxtReservedocref
        '
        Me.TxtReservedocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtReservedocref.Location = New System.Drawing.Point(206, 256)
        Me.TxtReservedocref.MaxLength = 20
        Me.TxtReservedocref.Name = "TxtReservedocref"
        Me.TxtReservedocref.Size = New System.Drawing.Size(122, 20)
        Me.TxtReservedocref.TabIndex = 18
        '
        'TxtArcomplaindocrun
        '
        Me.TxtArcomplaindocrun.Location = New System.Drawing.Point(334, 230)
        Me.TxtArcomplaindocrun.Name = "TxtArcomplaindocrun"
        Me.TxtArcomplaindocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtArcomplaindocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtArcomplaindocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtArcomplaindocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtArcomplaindocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtArcomplaindocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtArcomplaindocrun.Properties.Mask.EditMask = "n2"
        Me.TxtArcomplaindocrun.Size = New System.Drawing.Size(122, 20)
        Me.TxtArcomplaindocrun.TabIndex = 17
        '
        'TxtArcomplaindocref
        '
        Me.TxtArcomplaindocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtArcomplaindocref.Location = New System.Drawing.Point(206, 230)
        Me.TxtArcomplaindocref.MaxLength = 20
        Me.TxtArcomplaindocref.Name = "TxtArcomplaindocref"
        Me.TxtArcomplaindocref.Size = New System.Drawing.Size(122, 20)
        Me.TxtArcomplaindocref.TabIndex = 16
        '
        'TxtMaintaindocrun
        '
        Me.TxtMaintaindocrun.Location = New System.Drawing.Point(334, 204)
        Me.TxtMaintaindocrun.Name = "TxtMaintaindocrun"
        Me.TxtMaintaindocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtMaintaindocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtMaintaindocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtMaintaindocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMaintaindocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtMaintaindocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMaintaindocrun.Properties.Mask.EditMask = "n2"
        Me.TxtMaintaindocrun.Size = New System.Drawing.Size(122, 20)
        Me.TxtMaintaindocrun.TabIndex = 15
        '
        'TxtMaintaindocref
        '
        Me.TxtMaintaindocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtMaintaindocref.Location = New System.Drawing.Point(206, 204)
        Me.TxtMaintaindocref.MaxLength = 20
        Me.TxtMaintaindocref.Name = "TxtMaintaindocref"
        Me.TxtMaintaindocref.Size = New System.Drawing.Size(122, 20)
        Me.TxtMaintaindocref.TabIndex = 14
        '
        'TxtBillingdocrun
        '
        Me.TxtBillingdocrun.Location = New System.Drawing.Point(334, 126)
        Me.TxtBillingdocrun.Name = "TxtBillingdocrun"
        Me.TxtBillingdocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtBillingdocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtBillingdocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtBillingdocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtBillingdocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtBillingdocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtBillingdocrun.Properties.Mask.EditMask = "n2"
        Me.TxtBillingdocrun.Size = New System.Drawing.Size(122, 20)
        Me.TxtBillingdocrun.TabIndex = 9
        '
        'TxtBillingdocref
        '
        Me.TxtBillingdocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBillingdocref.Location = New System.Drawing.Point(206, 126)
        Me.TxtBillingdocref.MaxLength = 20
        Me.TxtBillingdocref.Name = "TxtBillingdocref"
        Me.TxtBillingdocref.Size = New System.Drawing.Size(122, 20)
        Me.TxtBillingdocref.TabIndex = 8
        '
        'TxtCalccarddocrun
        '
        Me.TxtCalccarddocrun.Location = New System.Drawing.Point(334, 100)
        Me.TxtCalccarddocrun.Name = "TxtCalccarddocrun"
        Me.TxtCalccarddocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtCalccarddocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtCalccarddocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtCalccarddocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtCalccarddocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtCalccarddocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtCalccarddocrun.Properties.Mask.EditMask = "n2"
        Me.TxtCalccarddocrun.Size = New System.Drawing.Size(122, 20)
        Me.TxtCalccarddocrun.TabIndex = 7
        '
        'TxtCalccarddocref
        '
        Me.TxtCalccarddocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtCalccarddocref.Location = New System.Drawing.Point(206, 100)
        Me.TxtCalccarddocref.MaxLength = 20
        Me.TxtCalccarddocref.Name = "TxtCalccarddocref"
        Me.TxtCalccarddocref.Size = New System.Drawing.Size(122, 20)
        Me.TxtCalccarddocref.TabIndex = 6
        '
        'TxtArcarddocrun
        '
        Me.TxtArcarddocrun.Location = New System.Drawing.Point(334, 74)
        Me.TxtArcarddocrun.Name = "TxtArcarddocrun"
        Me.TxtArcarddocrun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtArcarddocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtArcarddocrun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtArcarddocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtArcarddocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtArcarddocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtArcarddocrun.Properties.Mask.EditMask = "n2"
        Me.TxtArcarddocrun.Size = New System.Drawing.Size(122, 20)
        Me.TxtArcarddocrun.TabIndex = 5
        '
        'TxtArcarddocref
        '
        Me.TxtArcarddocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtArcarddocref.Location = New System.Drawing.Point(206, 74)
        Me.TxtArcarddocref.MaxLength = 20
        Me.TxtArcarddocref.Name = "TxtArcarddocref"
        Me.TxtArcarddocref.Size = New System.Drawing.Size(122, 20)
        Me.TxtArcarddocref.TabIndex = 4
        '
        'TxtApcoderun
        '
        Me.TxtApcoderun.Location = New System.Drawing.Point(334, 48)
        Me.TxtApcoderun.Name = "TxtApcoderun"
        Me.TxtApcoderun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtApcoderun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtApcoderun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtApcoderun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtApcoderun.Properties.EditFormat.FormatString = "n2"
        Me.TxtApcoderun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtApcoderun.Properties.Mask.EditMask = "n2"
        Me.TxtApcoderun.Size = New System.Drawing.Size(122, 20)
        Me.TxtApcoderun.TabIndex = 3
        '
        'TxtApcoderef
        '
        Me.TxtApcoderef.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtApcoderef.Location = New System.Drawing.Point(206, 48)
        Me.TxtApcoderef.MaxLength = 20
        Me.TxtApcoderef.Name = "TxtApcoderef"
        Me.TxtApcoderef.Size = New System.Drawing.Size(122, 20)
        Me.TxtApcoderef.TabIndex = 2
        '
        'TxtArcoderun
        '
        Me.TxtArcoderun.Location = New System.Drawing.Point(334, 22)
        Me.TxtArcoderun.Name = "TxtArcoderun"
        Me.TxtArcoderun.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.TxtArcoderun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtArcoderun.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtArcoderun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtArcoderun.Properties.EditFormat.FormatString = "n2"
        Me.TxtArcoderun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtArcoderun.Properties.Mask.EditMask = "n2"
        Me.TxtArcoderun.Size = New System.Drawing.Size(122, 20)
        Me.TxtArcoderun.TabIndex = 1
        '
        'LbTemp
        '
        Me.LbTemp.AutoSize = True
        Me.LbTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbTemp.Location = New System.Drawing.Point(21, 155)
        Me.LbTemp.Name = "LbTemp"
        Me.LbTemp.Size = New System.Drawing.Size(104, 13)
        Me.LbTemp.TabIndex = 203
        Me.LbTemp.Text = "เลขที่ใบเสร็จชั่วคราว"
        '
        'LbDeposit
        '
        Me.LbDeposit.AutoSize = True
        Me.LbDeposit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbDeposit.Location = New System.Drawing.Point(21, 311)
        Me.LbDeposit.Name = "LbDeposit"
        Me.LbDeposit.Size = New System.Drawing.Size(163, 13)
        Me.LbDeposit.TabIndex = 202
        Me.LbDeposit.Text = "เลขที่เอกสารรับจ่ายค่าเช่าล่วงหน้า"
        '
        'LbApcode
        '
        Me.LbApcode.AutoSize = True
        Me.LbApcode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbApcode.Location = New System.Drawing.Point(21, 51)
        Me.LbApcode.Name = "LbApcode"
        Me.LbApcode.Size = New System.Drawing.Size(95, 13)
        Me.LbApcode.TabIndex = 192
        Me.LbApcode.Text = "เลขที่รหัสผู้จำหน่าย"
        '
        'LbMaintain
        '
        Me.LbMaintain.AutoSize = True
        Me.LbMaintain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbMaintain.Location = New System.Drawing.Point(21, 207)
        Me.LbMaintain.Name = "LbMaintain"
        Me.LbMaintain.Size = New System.Drawing.Size(105, 13)
        Me.LbMaintain.TabIndex = 191
        Me.LbMaintain.Text = "เลขที่เอกสารแจ้งซ่อม"
        '
        'LbArcomplain
        '
        Me.LbArcomplain.AutoSize = True
        Me.LbArcomplain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcomplain.Location = New System.Drawing.Point(21, 233)
        Me.LbArcomplain.Name = "LbArcomplain"
        Me.LbArcomplain.Size = New System.Drawing.Size(144, 13)
        Me.LbArcomplain.TabIndex = 190
        Me.LbArcomplain.Text = "เลขที่เอกสารรับเรื่องร้องเรียน"
        '
        'TxtArcoderef
        '
        Me.TxtArcoderef.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtArcoderef.Location = New System.Drawing.Point(206, 22)
        Me.TxtArcoderef.MaxLength = 20
        Me.TxtArcoderef.Name = "TxtArcoderef"
        Me.TxtArcoderef.Size = New System.Drawing.Size(122, 20)
        Me.TxtArcoderef.TabIndex = 0
        '
        'LbArcard
        '
        Me.LbArcard.AutoSize = True
        Me.LbArcard.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbArcard.Location = New System.Drawing.Point(21, 77)
        Me.LbArcard.Name = "LbArcard"
        Me.LbArcard.Size = New System.Drawing.Size(77, 13)
        Me.LbArcard.TabIndex = 187
        Me.LbArcard.Text = "เลขที่สัญญาเช่า"
        '
        'LbInsure
        '
        Me.LbInsure.AutoSize = True
        Me.LbInsure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbInsure.Location = New System.Drawing.Point(21, 285)
        Me.LbInsure.Name = "LbInsure"
        Me.LbInsure.Size = New System.Drawing.Size(148, 13)
        Me.LbInsure.TabIndex = 182
        Me.LbInsure.Text = "เลขที่เอกสารรับจ่ายเงินประกัน"
        '
        'LbReserve
        '
        Me.LbReserve.AutoSize = True
        Me.LbReserve.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.LbReserve.Location = New System.Drawing.Point(21, 259)
        Me.LbReserve.Name = "LbReserve"
        Me.LbReserve.Size = New System.Drawing.Size(132, 13)
        Me.LbReserve.TabIndex = 143
        Me.LbReserve.Text = "เลขที่เอกสารรับจ่ายเงินจอง"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "pin_blue.png")
        '
        'Frm_docno
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1004, 576)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_docno"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ตั้งค่าเลขที่เอกสาร"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.TxtOtherpaydocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtAccdatadocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPaydocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTaxdocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTempdocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDepositdocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtInsuredocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtReservedocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtArcomplaindocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtMaintaindocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBillingdocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCalccarddocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtArcarddocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtApcoderun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtArcoderun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents LbArcode As System.Windows.Forms.Label
    Friend WithEvents LbBilling As System.Windows.Forms.Label
    Friend WithEvents LbCalccard As System.Windows.Forms.Label
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents LbReserve As System.Windows.Forms.Label
    Friend WithEvents LbInsure As System.Windows.Forms.Label
    Friend WithEvents LbArcomplain As System.Windows.Forms.Label
    Friend WithEvents TxtArcoderef As System.Windows.Forms.TextBox
    Friend WithEvents LbArcard As System.Windows.Forms.Label
    Friend WithEvents LbApcode As System.Windows.Forms.Label
    Friend WithEvents LbMaintain As System.Windows.Forms.Label
    Friend WithEvents LbTemp As System.Windows.Forms.Label
    Friend WithEvents LbDeposit As System.Windows.Forms.Label
    Friend WithEvents TxtArcoderun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TxtTaxdocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtTaxdocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtTempdocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtTempdocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtDepositdocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtDepositdocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtInsuredocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtInsuredocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtReservedocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtReservedocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtArcomplaindocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtArcomplaindocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtMaintaindocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtMaintaindocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtBillingdocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtBillingdocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtCalccarddocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtCalccarddocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtArcarddocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtArcarddocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtApcoderun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtApcoderef As System.Windows.Forms.TextBox
    Friend WithEvents LbTax As System.Windows.Forms.Label
    Friend WithEvents LbAccdata As System.Windows.Forms.Label
    Friend WithEvents LbPay As System.Windows.Forms.Label
    Friend WithEvents TxtAccdatadocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtAccdatadocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtPaydocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtPaydocref As System.Windows.Forms.TextBox
    Friend WithEvents LbOtherpay As System.Windows.Forms.Label
    Friend WithEvents TxtOtherpaydocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtOtherpaydocref As System.Windows.Forms.TextBox
End Class
