Partial Class frmMiSuNap
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim pnlMisuAccount3 As DevComponents.DotNetBar.PanelEx
        Dim EnhancedFocusIndicatorRenderer1 As FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer = New FarPoint.Win.Spread.EnhancedFocusIndicatorRenderer()
        Dim EnhancedScrollBarRenderer1 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType2 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType3 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType4 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim EnhancedScrollBarRenderer2 As FarPoint.Win.Spread.EnhancedScrollBarRenderer = New FarPoint.Win.Spread.EnhancedScrollBarRenderer()
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType34 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType35 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMiSuNap))
        Me.pnlMisuAccount1 = New DevComponents.DotNetBar.PanelEx()
        Me.lblChart = New DevComponents.DotNetBar.LabelX()
        Me.lblTitle = New DevComponents.DotNetBar.LabelX()
        Me.pnlMisuAccount2 = New DevComponents.DotNetBar.PanelEx()
        Me.lblKey = New DevComponents.DotNetBar.LabelX()
        Me.txtMisuKumak = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtCashYongKumak = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtCashKumak = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.txtCardKumak = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.dtpYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.txtVat = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.txtAmount = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtDamdang = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.cmbMagamgu = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.txtDcKumak = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.txtSunapKumak = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.cmbSaup = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.optWe = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optIb = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.cmdPrint = New DevComponents.DotNetBar.ButtonX()
        Me.cmdSave = New DevComponents.DotNetBar.ButtonX()
        Me.cmdCashCardAuth = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel4 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.txtChamgo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.chkBank = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.txtPerson = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cmbBank = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.dtpBankDate = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.grpCashAuth = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.chkChange = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.grpCashAuth3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.optCashGubun2_2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optCashGubun2_1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.grpCashAuth2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.optCashGubun1_2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optCashGubun1_1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txtCheckNO = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.pnlMisuAccount4 = New DevComponents.DotNetBar.PanelEx()
        Me.sprMisu = New FarPoint.Win.Spread.FpSpread()
        Me.sprMisu_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlMisuAccount6 = New DevComponents.DotNetBar.PanelEx()
        Me.sprSunap = New FarPoint.Win.Spread.FpSpread()
        Me.sprSunap_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.pnlMisuAccount5 = New DevComponents.DotNetBar.PanelEx()
        pnlMisuAccount3 = New DevComponents.DotNetBar.PanelEx()
        Me.pnlMisuAccount1.SuspendLayout()
        Me.pnlMisuAccount2.SuspendLayout()
        CType(Me.dtpYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel2.SuspendLayout()
        Me.GroupPanel4.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        CType(Me.dtpBankDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCashAuth.SuspendLayout()
        Me.grpCashAuth3.SuspendLayout()
        Me.grpCashAuth2.SuspendLayout()
        Me.pnlMisuAccount4.SuspendLayout()
        CType(Me.sprMisu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprMisu_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMisuAccount6.SuspendLayout()
        CType(Me.sprSunap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprSunap_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'pnlMisuAccount3
        pnlMisuAccount3.CanvasColor = System.Drawing.SystemColors.Control
        pnlMisuAccount3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        pnlMisuAccount3.DisabledBackColor = System.Drawing.Color.Empty
        pnlMisuAccount3.Dock = System.Windows.Forms.DockStyle.Top
        pnlMisuAccount3.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        pnlMisuAccount3.Location = New System.Drawing.Point(0, 330)
        pnlMisuAccount3.Name = "pnlMisuAccount3"
        pnlMisuAccount3.Size = New System.Drawing.Size(798, 20)
        pnlMisuAccount3.Style.Alignment = System.Drawing.StringAlignment.Center
        pnlMisuAccount3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        pnlMisuAccount3.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        pnlMisuAccount3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        pnlMisuAccount3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        pnlMisuAccount3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        pnlMisuAccount3.Style.GradientAngle = 90
        pnlMisuAccount3.TabIndex = 11
        pnlMisuAccount3.Text = "미 수 발 생 내 역"
        'pnlMisuAccount1
        Me.pnlMisuAccount1.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlMisuAccount1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlMisuAccount1.Controls.Add(Me.lblChart)
        Me.pnlMisuAccount1.Controls.Add(Me.lblTitle)
        Me.pnlMisuAccount1.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlMisuAccount1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMisuAccount1.Location = New System.Drawing.Point(0, 0)
        Me.pnlMisuAccount1.Name = "pnlMisuAccount1"
        Me.pnlMisuAccount1.Size = New System.Drawing.Size(798, 42)
        Me.pnlMisuAccount1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlMisuAccount1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlMisuAccount1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlMisuAccount1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlMisuAccount1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlMisuAccount1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.pnlMisuAccount1.Style.GradientAngle = 90
        Me.pnlMisuAccount1.TabIndex = 0
        'lblChart
        Me.lblChart.BackColor = System.Drawing.Color.Transparent
        Me.lblChart.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblChart.Font = New System.Drawing.Font("굴림", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblChart.ForeColor = System.Drawing.Color.MediumBlue
        Me.lblChart.Location = New System.Drawing.Point(149, 10)
        Me.lblChart.Name = "lblChart"
        Me.lblChart.Size = New System.Drawing.Size(634, 23)
        Me.lblChart.TabIndex = 10
        'lblTitle
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTitle.Font = New System.Drawing.Font("굴림", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(7, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(134, 23)
        Me.lblTitle.TabIndex = 9
        Me.lblTitle.Text = "미수수납"
        'pnlMisuAccount2
        Me.pnlMisuAccount2.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlMisuAccount2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlMisuAccount2.Controls.Add(Me.lblKey)
        Me.pnlMisuAccount2.Controls.Add(Me.txtMisuKumak)
        Me.pnlMisuAccount2.Controls.Add(Me.txtCashYongKumak)
        Me.pnlMisuAccount2.Controls.Add(Me.txtCashKumak)
        Me.pnlMisuAccount2.Controls.Add(Me.LabelX11)
        Me.pnlMisuAccount2.Controls.Add(Me.txtCardKumak)
        Me.pnlMisuAccount2.Controls.Add(Me.LabelX12)
        Me.pnlMisuAccount2.Controls.Add(Me.LabelX13)
        Me.pnlMisuAccount2.Controls.Add(Me.LabelX9)
        Me.pnlMisuAccount2.Controls.Add(Me.LabelX6)
        Me.pnlMisuAccount2.Controls.Add(Me.dtpYmd)
        Me.pnlMisuAccount2.Controls.Add(Me.LabelX8)
        Me.pnlMisuAccount2.Controls.Add(Me.LabelX15)
        Me.pnlMisuAccount2.Controls.Add(Me.txtVat)
        Me.pnlMisuAccount2.Controls.Add(Me.LabelX5)
        Me.pnlMisuAccount2.Controls.Add(Me.txtAmount)
        Me.pnlMisuAccount2.Controls.Add(Me.txtDamdang)
        Me.pnlMisuAccount2.Controls.Add(Me.LabelX3)
        Me.pnlMisuAccount2.Controls.Add(Me.cmbMagamgu)
        Me.pnlMisuAccount2.Controls.Add(Me.LabelX10)
        Me.pnlMisuAccount2.Controls.Add(Me.txtDcKumak)
        Me.pnlMisuAccount2.Controls.Add(Me.LabelX2)
        Me.pnlMisuAccount2.Controls.Add(Me.txtSunapKumak)
        Me.pnlMisuAccount2.Controls.Add(Me.LabelX4)
        Me.pnlMisuAccount2.Controls.Add(Me.LabelX1)
        Me.pnlMisuAccount2.Controls.Add(Me.cmbSaup)
        Me.pnlMisuAccount2.Controls.Add(Me.LabelX7)
        Me.pnlMisuAccount2.Controls.Add(Me.GroupPanel2)
        Me.pnlMisuAccount2.Controls.Add(Me.LabelX14)
        Me.pnlMisuAccount2.Controls.Add(Me.cmdExit)
        Me.pnlMisuAccount2.Controls.Add(Me.cmdPrint)
        Me.pnlMisuAccount2.Controls.Add(Me.cmdSave)
        Me.pnlMisuAccount2.Controls.Add(Me.cmdCashCardAuth)
        Me.pnlMisuAccount2.Controls.Add(Me.GroupPanel4)
        Me.pnlMisuAccount2.Controls.Add(Me.GroupPanel1)
        Me.pnlMisuAccount2.Controls.Add(Me.grpCashAuth)
        Me.pnlMisuAccount2.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlMisuAccount2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMisuAccount2.Location = New System.Drawing.Point(0, 42)
        Me.pnlMisuAccount2.Name = "pnlMisuAccount2"
        Me.pnlMisuAccount2.Size = New System.Drawing.Size(798, 288)
        Me.pnlMisuAccount2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlMisuAccount2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlMisuAccount2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlMisuAccount2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlMisuAccount2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlMisuAccount2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.pnlMisuAccount2.Style.GradientAngle = 90
        Me.pnlMisuAccount2.TabIndex = 4
        'lblKey
        Me.lblKey.BackColor = System.Drawing.Color.Transparent
        Me.lblKey.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblKey.ForeColor = System.Drawing.Color.Blue
        Me.lblKey.Location = New System.Drawing.Point(496, 245)
        Me.lblKey.Name = "lblKey"
        Me.lblKey.Size = New System.Drawing.Size(296, 39)
        Me.lblKey.TabIndex = 440
        Me.lblKey.Text = "※단축키 - Alt+1:현금수납   Alt+2:현금영수증"
        Me.lblKey.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.lblKey.WordWrap = True
        'txtMisuKumak
        Me.txtMisuKumak.BackColor = System.Drawing.Color.NavajoWhite
        Me.txtMisuKumak.Border.Class = "TextBoxBorder"
        Me.txtMisuKumak.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtMisuKumak.DisabledBackColor = System.Drawing.Color.White
        Me.txtMisuKumak.Location = New System.Drawing.Point(89, 38)
        Me.txtMisuKumak.Name = "txtMisuKumak"
        Me.txtMisuKumak.PreventEnterBeep = True
        Me.txtMisuKumak.ReadOnly = True
        Me.txtMisuKumak.Size = New System.Drawing.Size(99, 21)
        Me.txtMisuKumak.TabIndex = 439
        Me.txtMisuKumak.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'txtCashYongKumak
        Me.txtCashYongKumak.Border.Class = "TextBoxBorder"
        Me.txtCashYongKumak.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtCashYongKumak.DisabledBackColor = System.Drawing.Color.White
        Me.txtCashYongKumak.Location = New System.Drawing.Point(89, 88)
        Me.txtCashYongKumak.Name = "txtCashYongKumak"
        Me.txtCashYongKumak.PreventEnterBeep = True
        Me.txtCashYongKumak.ReadOnly = True
        Me.txtCashYongKumak.Size = New System.Drawing.Size(99, 21)
        Me.txtCashYongKumak.TabIndex = 434
        Me.txtCashYongKumak.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'txtCashKumak
        Me.txtCashKumak.BackColor = System.Drawing.SystemColors.Control
        Me.txtCashKumak.Border.Class = "TextBoxBorder"
        Me.txtCashKumak.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtCashKumak.DisabledBackColor = System.Drawing.Color.White
        Me.txtCashKumak.Location = New System.Drawing.Point(89, 63)
        Me.txtCashKumak.Name = "txtCashKumak"
        Me.txtCashKumak.PreventEnterBeep = True
        Me.txtCashKumak.ReadOnly = True
        Me.txtCashKumak.Size = New System.Drawing.Size(99, 21)
        Me.txtCashKumak.TabIndex = 433
        Me.txtCashKumak.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'LabelX11
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Location = New System.Drawing.Point(18, 113)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(69, 18)
        Me.LabelX11.TabIndex = 438
        Me.LabelX11.Text = "카드금액"
        Me.LabelX11.TextAlignment = System.Drawing.StringAlignment.Far
        'txtCardKumak
        Me.txtCardKumak.Border.Class = "TextBoxBorder"
        Me.txtCardKumak.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtCardKumak.DisabledBackColor = System.Drawing.Color.White
        Me.txtCardKumak.Location = New System.Drawing.Point(89, 113)
        Me.txtCardKumak.Name = "txtCardKumak"
        Me.txtCardKumak.PreventEnterBeep = True
        Me.txtCardKumak.ReadOnly = True
        Me.txtCardKumak.Size = New System.Drawing.Size(99, 21)
        Me.txtCardKumak.TabIndex = 435
        Me.txtCardKumak.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'LabelX12
        Me.LabelX12.BackColor = System.Drawing.Color.Transparent
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.Location = New System.Drawing.Point(18, 88)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(69, 18)
        Me.LabelX12.TabIndex = 437
        Me.LabelX12.Text = "현금영수증"
        Me.LabelX12.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX13
        Me.LabelX13.BackColor = System.Drawing.Color.Transparent
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.Location = New System.Drawing.Point(18, 63)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(69, 18)
        Me.LabelX13.TabIndex = 436
        Me.LabelX13.Text = "현금금액"
        Me.LabelX13.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX9
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.ForeColor = System.Drawing.Color.Blue
        Me.LabelX9.Location = New System.Drawing.Point(34, 263)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(475, 18)
        Me.LabelX9.TabIndex = 432
        Me.LabelX9.Text = "※ 통장수납일 경우 현금수납란에 금액을 입력하고 상단의 통장수납을 체크 해주세요"
        'LabelX6
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.ForeColor = System.Drawing.Color.Blue
        Me.LabelX6.Location = New System.Drawing.Point(35, 246)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(464, 18)
        Me.LabelX6.TabIndex = 431
        Me.LabelX6.Text = "※ 아래에 수납할 미수를 체크하고 수납금액을 입력한 다음 엔터키를 누르세요."
        'dtpYmd
        Me.dtpYmd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpYmd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYmd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpYmd.ButtonDropDown.Visible = True
        Me.dtpYmd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.dtpYmd.IsPopupCalendarOpen = False
        Me.dtpYmd.Location = New System.Drawing.Point(289, 38)
        Me.dtpYmd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYmd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpYmd.MonthCalendar.ClearButtonVisible = True
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpYmd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYmd.MonthCalendar.DisplayMonth = New Date(2017, 6, 1, 0, 0, 0, 0)
        Me.dtpYmd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpYmd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpYmd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpYmd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYmd.MonthCalendar.TodayButtonVisible = True
        Me.dtpYmd.Name = "dtpYmd"
        Me.dtpYmd.Size = New System.Drawing.Size(110, 21)
        Me.dtpYmd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpYmd.TabIndex = 430
        'LabelX8
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Location = New System.Drawing.Point(232, 38)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(56, 18)
        Me.LabelX8.TabIndex = 429
        Me.LabelX8.Text = "수납일자"
        Me.LabelX8.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX15
        Me.LabelX15.BackColor = System.Drawing.Color.Transparent
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX15.Location = New System.Drawing.Point(18, 217)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(69, 18)
        Me.LabelX15.TabIndex = 428
        Me.LabelX15.Text = "부가세액"
        Me.LabelX15.TextAlignment = System.Drawing.StringAlignment.Far
        'txtVat
        Me.txtVat.Border.Class = "TextBoxBorder"
        Me.txtVat.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtVat.DisabledBackColor = System.Drawing.Color.White
        Me.txtVat.Enabled = False
        Me.txtVat.Location = New System.Drawing.Point(88, 217)
        Me.txtVat.Name = "txtVat"
        Me.txtVat.PreventEnterBeep = True
        Me.txtVat.ReadOnly = True
        Me.txtVat.Size = New System.Drawing.Size(99, 21)
        Me.txtVat.TabIndex = 426
        Me.txtVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'LabelX5
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Location = New System.Drawing.Point(18, 193)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(69, 18)
        Me.LabelX5.TabIndex = 427
        Me.LabelX5.Text = "공급가액"
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        'txtAmount
        Me.txtAmount.Border.Class = "TextBoxBorder"
        Me.txtAmount.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtAmount.DisabledBackColor = System.Drawing.Color.White
        Me.txtAmount.Enabled = False
        Me.txtAmount.Location = New System.Drawing.Point(88, 193)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.PreventEnterBeep = True
        Me.txtAmount.ReadOnly = True
        Me.txtAmount.Size = New System.Drawing.Size(99, 21)
        Me.txtAmount.TabIndex = 425
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'txtDamdang
        Me.txtDamdang.Border.Class = "TextBoxBorder"
        Me.txtDamdang.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtDamdang.DisabledBackColor = System.Drawing.Color.White
        Me.txtDamdang.Location = New System.Drawing.Point(289, 90)
        Me.txtDamdang.Name = "txtDamdang"
        Me.txtDamdang.PreventEnterBeep = True
        Me.txtDamdang.Size = New System.Drawing.Size(95, 21)
        Me.txtDamdang.TabIndex = 422
        'LabelX3
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Location = New System.Drawing.Point(219, 93)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(69, 18)
        Me.LabelX3.TabIndex = 424
        Me.LabelX3.Text = "담당자"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        'cmbMagamgu
        Me.cmbMagamgu.DisplayMember = "Text"
        Me.cmbMagamgu.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbMagamgu.FormattingEnabled = True
        Me.cmbMagamgu.ItemHeight = 15
        Me.cmbMagamgu.Location = New System.Drawing.Point(289, 66)
        Me.cmbMagamgu.Name = "cmbMagamgu"
        Me.cmbMagamgu.Size = New System.Drawing.Size(95, 21)
        Me.cmbMagamgu.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbMagamgu.TabIndex = 421
        'LabelX10
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Location = New System.Drawing.Point(219, 66)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(69, 18)
        Me.LabelX10.TabIndex = 423
        Me.LabelX10.Text = "마감구분"
        Me.LabelX10.TextAlignment = System.Drawing.StringAlignment.Far
        'txtDcKumak
        Me.txtDcKumak.Border.Class = "TextBoxBorder"
        Me.txtDcKumak.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtDcKumak.DisabledBackColor = System.Drawing.Color.White
        Me.txtDcKumak.Location = New System.Drawing.Point(88, 168)
        Me.txtDcKumak.Name = "txtDcKumak"
        Me.txtDcKumak.PreventEnterBeep = True
        Me.txtDcKumak.ReadOnly = True
        Me.txtDcKumak.Size = New System.Drawing.Size(99, 21)
        Me.txtDcKumak.TabIndex = 419
        Me.txtDcKumak.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'LabelX2
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Location = New System.Drawing.Point(18, 168)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(69, 18)
        Me.LabelX2.TabIndex = 420
        Me.LabelX2.Text = "할인금액"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        'txtSunapKumak
        Me.txtSunapKumak.BackColor = System.Drawing.Color.NavajoWhite
        Me.txtSunapKumak.Border.Class = "TextBoxBorder"
        Me.txtSunapKumak.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSunapKumak.DisabledBackColor = System.Drawing.Color.White
        Me.txtSunapKumak.Location = New System.Drawing.Point(88, 139)
        Me.txtSunapKumak.Name = "txtSunapKumak"
        Me.txtSunapKumak.PreventEnterBeep = True
        Me.txtSunapKumak.ReadOnly = True
        Me.txtSunapKumak.Size = New System.Drawing.Size(99, 21)
        Me.txtSunapKumak.TabIndex = 417
        Me.txtSunapKumak.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'LabelX4
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Location = New System.Drawing.Point(18, 139)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(69, 18)
        Me.LabelX4.TabIndex = 418
        Me.LabelX4.Text = "수납금액"
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX1
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(18, 38)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(69, 18)
        Me.LabelX1.TabIndex = 416
        Me.LabelX1.Text = "미수금총액"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        'cmbSaup
        Me.cmbSaup.DisplayMember = "Text"
        Me.cmbSaup.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSaup.FormattingEnabled = True
        Me.cmbSaup.ItemHeight = 16
        Me.cmbSaup.Location = New System.Drawing.Point(289, 8)
        Me.cmbSaup.Name = "cmbSaup"
        Me.cmbSaup.Size = New System.Drawing.Size(88, 22)
        Me.cmbSaup.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.cmbSaup.TabIndex = 403
        'LabelX7
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Location = New System.Drawing.Point(232, 10)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(56, 18)
        Me.LabelX7.TabIndex = 402
        Me.LabelX7.Text = "사업자"
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Far
        'GroupPanel2
        Me.GroupPanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel2.Controls.Add(Me.optWe)
        Me.GroupPanel2.Controls.Add(Me.optIb)
        Me.GroupPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel2.Location = New System.Drawing.Point(88, 8)
        Me.GroupPanel2.Name = "GroupPanel2"
        Me.GroupPanel2.Size = New System.Drawing.Size(119, 25)
        Me.GroupPanel2.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel2.Style.BackColorGradientAngle = 90
        Me.GroupPanel2.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderBottomWidth = 1
        Me.GroupPanel2.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderLeftWidth = 1
        Me.GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderRightWidth = 1
        Me.GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderTopWidth = 1
        Me.GroupPanel2.Style.CornerDiameter = 4
        Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel2.TabIndex = 401
        'optWe
        Me.optWe.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optWe.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optWe.Checked = True
        Me.optWe.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optWe.CheckValue = "Y"
        Me.optWe.Location = New System.Drawing.Point(58, 0)
        Me.optWe.Name = "optWe"
        Me.optWe.Size = New System.Drawing.Size(61, 19)
        Me.optWe.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optWe.TabIndex = 43
        Me.optWe.Text = "외래"
        'optIb
        Me.optIb.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optIb.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optIb.Location = New System.Drawing.Point(4, 0)
        Me.optIb.Name = "optIb"
        Me.optIb.Size = New System.Drawing.Size(55, 19)
        Me.optIb.TabIndex = 42
        Me.optIb.Text = "입원"
        'LabelX14
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX14.Location = New System.Drawing.Point(31, 10)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(56, 18)
        Me.LabelX14.TabIndex = 400
        Me.LabelX14.Text = "진료구분"
        Me.LabelX14.TextAlignment = System.Drawing.StringAlignment.Far
        'cmdExit
        Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdExit.Location = New System.Drawing.Point(722, 6)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(69, 30)
        Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdExit.Symbol = ChrW(&HF011)
        Me.cmdExit.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdExit.TabIndex = 399
        Me.cmdExit.Text = "종료"
        Me.cmdExit.TextColor = System.Drawing.Color.Navy
        'cmdPrint
        Me.cmdPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdPrint.Location = New System.Drawing.Point(651, 6)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(69, 30)
        Me.cmdPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdPrint.Symbol = ChrW(&HF02F)
        Me.cmdPrint.SymbolColor = System.Drawing.Color.DarkGreen
        Me.cmdPrint.TabIndex = 398
        Me.cmdPrint.Text = "출력"
        Me.cmdPrint.TextColor = System.Drawing.Color.Navy
        'cmdSave
        Me.cmdSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdSave.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdSave.Location = New System.Drawing.Point(580, 6)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(69, 30)
        Me.cmdSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdSave.Symbol = ChrW(&HF0C7)
        Me.cmdSave.SymbolColor = System.Drawing.Color.DarkGreen
        Me.cmdSave.TabIndex = 396
        Me.cmdSave.Text = "저장"
        Me.cmdSave.TextColor = System.Drawing.Color.Navy
        'cmdCashCardAuth
        Me.cmdCashCardAuth.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdCashCardAuth.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdCashCardAuth.Location = New System.Drawing.Point(481, 6)
        Me.cmdCashCardAuth.Name = "cmdCashCardAuth"
        Me.cmdCashCardAuth.Size = New System.Drawing.Size(97, 30)
        Me.cmdCashCardAuth.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdCashCardAuth.Symbol = ChrW(&HF00C)
        Me.cmdCashCardAuth.SymbolColor = System.Drawing.Color.DarkGreen
        Me.cmdCashCardAuth.TabIndex = 397
        Me.cmdCashCardAuth.Text = "현금/카드승인"
        Me.cmdCashCardAuth.TextColor = System.Drawing.Color.Navy
        'GroupPanel4
        Me.GroupPanel4.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel4.Controls.Add(Me.txtChamgo)
        Me.GroupPanel4.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupPanel4.Location = New System.Drawing.Point(493, 161)
        Me.GroupPanel4.Name = "GroupPanel4"
        Me.GroupPanel4.Size = New System.Drawing.Size(300, 80)
        Me.GroupPanel4.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel4.Style.BackColorGradientAngle = 90
        Me.GroupPanel4.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GroupPanel4.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderBottomWidth = 1
        Me.GroupPanel4.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel4.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderLeftWidth = 1
        Me.GroupPanel4.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderRightWidth = 1
        Me.GroupPanel4.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderTopWidth = 1
        Me.GroupPanel4.Style.CornerDiameter = 4
        Me.GroupPanel4.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel4.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.GroupPanel4.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel4.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel4.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel4.TabIndex = 390
        Me.GroupPanel4.Text = "비고"
        'txtChamgo
        Me.txtChamgo.Border.Class = "TextBoxBorder"
        Me.txtChamgo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChamgo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtChamgo.Location = New System.Drawing.Point(0, 0)
        Me.txtChamgo.Multiline = True
        Me.txtChamgo.Name = "txtChamgo"
        Me.txtChamgo.PreventEnterBeep = True
        Me.txtChamgo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtChamgo.Size = New System.Drawing.Size(294, 56)
        Me.txtChamgo.TabIndex = 5
        'GroupPanel1
        Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel1.Controls.Add(Me.chkBank)
        Me.GroupPanel1.Controls.Add(Me.LabelX18)
        Me.GroupPanel1.Controls.Add(Me.LabelX19)
        Me.GroupPanel1.Controls.Add(Me.LabelX20)
        Me.GroupPanel1.Controls.Add(Me.txtPerson)
        Me.GroupPanel1.Controls.Add(Me.cmbBank)
        Me.GroupPanel1.Controls.Add(Me.dtpBankDate)
        Me.GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel1.Location = New System.Drawing.Point(493, 46)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(300, 111)
        Me.GroupPanel1.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel1.Style.BackColorGradientAngle = 90
        Me.GroupPanel1.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.GroupPanel1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderBottomWidth = 1
        Me.GroupPanel1.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderLeftWidth = 1
        Me.GroupPanel1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderRightWidth = 1
        Me.GroupPanel1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderTopWidth = 1
        Me.GroupPanel1.Style.CornerDiameter = 4
        Me.GroupPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel1.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel1.TabIndex = 389
        Me.GroupPanel1.Text = "통장수납"
        'chkBank
        Me.chkBank.BackColor = System.Drawing.Color.Transparent
        Me.chkBank.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkBank.Location = New System.Drawing.Point(81, -5)
        Me.chkBank.Name = "chkBank"
        Me.chkBank.Size = New System.Drawing.Size(100, 23)
        Me.chkBank.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkBank.TabIndex = 25
        Me.chkBank.Text = "통장수납"
        'LabelX18
        Me.LabelX18.BackColor = System.Drawing.Color.Transparent
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX18.Location = New System.Drawing.Point(20, 23)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(56, 18)
        Me.LabelX18.TabIndex = 19
        Me.LabelX18.Text = "통장선택"
        'LabelX19
        Me.LabelX19.BackColor = System.Drawing.Color.Transparent
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX19.Location = New System.Drawing.Point(20, 44)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(56, 18)
        Me.LabelX19.TabIndex = 20
        Me.LabelX19.Text = "입금입자"
        'LabelX20
        Me.LabelX20.BackColor = System.Drawing.Color.Transparent
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX20.Location = New System.Drawing.Point(20, 66)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(56, 18)
        Me.LabelX20.TabIndex = 21
        Me.LabelX20.Text = "입금자명"
        'txtPerson
        Me.txtPerson.Border.Class = "TextBoxBorder"
        Me.txtPerson.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtPerson.DisabledBackColor = System.Drawing.Color.White
        Me.txtPerson.Location = New System.Drawing.Point(82, 64)
        Me.txtPerson.Name = "txtPerson"
        Me.txtPerson.PreventEnterBeep = True
        Me.txtPerson.Size = New System.Drawing.Size(112, 21)
        Me.txtPerson.TabIndex = 24
        'cmbBank
        Me.cmbBank.DisplayMember = "Text"
        Me.cmbBank.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbBank.DropDownWidth = 250
        Me.cmbBank.Enabled = False
        Me.cmbBank.FormattingEnabled = True
        Me.cmbBank.ItemHeight = 15
        Me.cmbBank.Location = New System.Drawing.Point(82, 20)
        Me.cmbBank.Name = "cmbBank"
        Me.cmbBank.Size = New System.Drawing.Size(205, 21)
        Me.cmbBank.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbBank.TabIndex = 22
        'dtpBankDate
        Me.dtpBankDate.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpBankDate.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpBankDate.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpBankDate.ButtonDropDown.Visible = True
        Me.dtpBankDate.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Center
        Me.dtpBankDate.IsPopupCalendarOpen = False
        Me.dtpBankDate.Location = New System.Drawing.Point(82, 42)
        Me.dtpBankDate.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpBankDate.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpBankDate.MonthCalendar.ClearButtonVisible = True
        Me.dtpBankDate.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpBankDate.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpBankDate.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpBankDate.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpBankDate.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpBankDate.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpBankDate.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpBankDate.MonthCalendar.DaySize = New System.Drawing.Size(29, 18)
        Me.dtpBankDate.MonthCalendar.DisplayMonth = New Date(2017, 6, 1, 0, 0, 0, 0)
        Me.dtpBankDate.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpBankDate.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpBankDate.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpBankDate.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpBankDate.MonthCalendar.TodayButtonVisible = True
        Me.dtpBankDate.Name = "dtpBankDate"
        Me.dtpBankDate.Size = New System.Drawing.Size(112, 21)
        Me.dtpBankDate.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpBankDate.TabIndex = 23
        Me.dtpBankDate.WatermarkAlignment = DevComponents.Editors.eTextAlignment.Center
        'grpCashAuth
        Me.grpCashAuth.CanvasColor = System.Drawing.SystemColors.Control
        Me.grpCashAuth.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.grpCashAuth.Controls.Add(Me.chkChange)
        Me.grpCashAuth.Controls.Add(Me.grpCashAuth3)
        Me.grpCashAuth.Controls.Add(Me.grpCashAuth2)
        Me.grpCashAuth.Controls.Add(Me.txtCheckNO)
        Me.grpCashAuth.Controls.Add(Me.LabelX23)
        Me.grpCashAuth.Controls.Add(Me.LabelX21)
        Me.grpCashAuth.DisabledBackColor = System.Drawing.Color.Empty
        Me.grpCashAuth.Location = New System.Drawing.Point(201, 142)
        Me.grpCashAuth.Name = "grpCashAuth"
        Me.grpCashAuth.Size = New System.Drawing.Size(286, 96)
        Me.grpCashAuth.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.grpCashAuth.Style.BackColorGradientAngle = 90
        Me.grpCashAuth.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.grpCashAuth.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpCashAuth.Style.BorderBottomWidth = 1
        Me.grpCashAuth.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.grpCashAuth.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpCashAuth.Style.BorderLeftWidth = 1
        Me.grpCashAuth.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpCashAuth.Style.BorderRightWidth = 1
        Me.grpCashAuth.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpCashAuth.Style.BorderTopWidth = 1
        Me.grpCashAuth.Style.CornerDiameter = 4
        Me.grpCashAuth.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.grpCashAuth.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.grpCashAuth.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.grpCashAuth.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grpCashAuth.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grpCashAuth.TabIndex = 388
        Me.grpCashAuth.Text = "현금영수증"
        'chkChange
        Me.chkChange.BackColor = System.Drawing.Color.Transparent
        Me.chkChange.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkChange.Location = New System.Drawing.Point(229, 44)
        Me.chkChange.Name = "chkChange"
        Me.chkChange.Size = New System.Drawing.Size(48, 23)
        Me.chkChange.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkChange.TabIndex = 393
        Me.chkChange.Text = "변경"
        'grpCashAuth3
        Me.grpCashAuth3.CanvasColor = System.Drawing.SystemColors.Control
        Me.grpCashAuth3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.grpCashAuth3.Controls.Add(Me.optCashGubun2_2)
        Me.grpCashAuth3.Controls.Add(Me.optCashGubun2_1)
        Me.grpCashAuth3.DisabledBackColor = System.Drawing.Color.Empty
        Me.grpCashAuth3.Location = New System.Drawing.Point(215, 0)
        Me.grpCashAuth3.Name = "grpCashAuth3"
        Me.grpCashAuth3.Size = New System.Drawing.Size(62, 40)
        Me.grpCashAuth3.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.grpCashAuth3.Style.BackColorGradientAngle = 90
        Me.grpCashAuth3.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.grpCashAuth3.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpCashAuth3.Style.BorderBottomWidth = 1
        Me.grpCashAuth3.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.grpCashAuth3.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpCashAuth3.Style.BorderLeftWidth = 1
        Me.grpCashAuth3.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpCashAuth3.Style.BorderRightWidth = 1
        Me.grpCashAuth3.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpCashAuth3.Style.BorderTopWidth = 1
        Me.grpCashAuth3.Style.CornerDiameter = 4
        Me.grpCashAuth3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.grpCashAuth3.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.grpCashAuth3.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.grpCashAuth3.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.grpCashAuth3.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grpCashAuth3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grpCashAuth3.TabIndex = 392
        'optCashGubun2_2
        Me.optCashGubun2_2.BackColor = System.Drawing.Color.Transparent
        Me.optCashGubun2_2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optCashGubun2_2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optCashGubun2_2.Location = New System.Drawing.Point(3, 16)
        Me.optCashGubun2_2.Name = "optCashGubun2_2"
        Me.optCashGubun2_2.Size = New System.Drawing.Size(49, 17)
        Me.optCashGubun2_2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optCashGubun2_2.TabIndex = 1
        Me.optCashGubun2_2.Text = "카드"
        'optCashGubun2_1
        Me.optCashGubun2_1.BackColor = System.Drawing.Color.Transparent
        Me.optCashGubun2_1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optCashGubun2_1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optCashGubun2_1.Checked = True
        Me.optCashGubun2_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optCashGubun2_1.CheckValue = "Y"
        Me.optCashGubun2_1.Location = New System.Drawing.Point(3, 0)
        Me.optCashGubun2_1.Name = "optCashGubun2_1"
        Me.optCashGubun2_1.Size = New System.Drawing.Size(53, 18)
        Me.optCashGubun2_1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optCashGubun2_1.TabIndex = 0
        Me.optCashGubun2_1.Text = "일반"
        'grpCashAuth2
        Me.grpCashAuth2.CanvasColor = System.Drawing.SystemColors.Control
        Me.grpCashAuth2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.grpCashAuth2.Controls.Add(Me.optCashGubun1_2)
        Me.grpCashAuth2.Controls.Add(Me.optCashGubun1_1)
        Me.grpCashAuth2.DisabledBackColor = System.Drawing.Color.Empty
        Me.grpCashAuth2.Location = New System.Drawing.Point(85, 0)
        Me.grpCashAuth2.Name = "grpCashAuth2"
        Me.grpCashAuth2.Size = New System.Drawing.Size(124, 41)
        Me.grpCashAuth2.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.grpCashAuth2.Style.BackColorGradientAngle = 90
        Me.grpCashAuth2.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.grpCashAuth2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpCashAuth2.Style.BorderBottomWidth = 1
        Me.grpCashAuth2.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.grpCashAuth2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpCashAuth2.Style.BorderLeftWidth = 1
        Me.grpCashAuth2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpCashAuth2.Style.BorderRightWidth = 1
        Me.grpCashAuth2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpCashAuth2.Style.BorderTopWidth = 1
        Me.grpCashAuth2.Style.CornerDiameter = 4
        Me.grpCashAuth2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.grpCashAuth2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.grpCashAuth2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.grpCashAuth2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.grpCashAuth2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grpCashAuth2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grpCashAuth2.TabIndex = 391
        'optCashGubun1_2
        Me.optCashGubun1_2.BackColor = System.Drawing.Color.Transparent
        Me.optCashGubun1_2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optCashGubun1_2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optCashGubun1_2.Location = New System.Drawing.Point(6, 16)
        Me.optCashGubun1_2.Name = "optCashGubun1_2"
        Me.optCashGubun1_2.Size = New System.Drawing.Size(113, 18)
        Me.optCashGubun1_2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optCashGubun1_2.TabIndex = 0
        Me.optCashGubun1_2.Text = "사업자 지출증빙"
        'optCashGubun1_1
        Me.optCashGubun1_1.BackColor = System.Drawing.Color.Transparent
        Me.optCashGubun1_1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optCashGubun1_1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optCashGubun1_1.Checked = True
        Me.optCashGubun1_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optCashGubun1_1.CheckValue = "Y"
        Me.optCashGubun1_1.Location = New System.Drawing.Point(6, 0)
        Me.optCashGubun1_1.Name = "optCashGubun1_1"
        Me.optCashGubun1_1.Size = New System.Drawing.Size(110, 18)
        Me.optCashGubun1_1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optCashGubun1_1.TabIndex = 0
        Me.optCashGubun1_1.Text = "개인소득공제"
        'txtCheckNO
        Me.txtCheckNO.Border.Class = "TextBoxBorder"
        Me.txtCheckNO.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtCheckNO.DisabledBackColor = System.Drawing.Color.White
        Me.txtCheckNO.Location = New System.Drawing.Point(85, 45)
        Me.txtCheckNO.Name = "txtCheckNO"
        Me.txtCheckNO.PreventEnterBeep = True
        Me.txtCheckNO.Size = New System.Drawing.Size(138, 21)
        Me.txtCheckNO.TabIndex = 390
        'LabelX23
        Me.LabelX23.BackColor = System.Drawing.Color.Transparent
        Me.LabelX23.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX23.Location = New System.Drawing.Point(-8, 46)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Size = New System.Drawing.Size(92, 18)
        Me.LabelX23.TabIndex = 389
        Me.LabelX23.Text = "신분확인번호"
        Me.LabelX23.TextAlignment = System.Drawing.StringAlignment.Far
        'LabelX21
        Me.LabelX21.BackColor = System.Drawing.Color.Transparent
        Me.LabelX21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX21.Location = New System.Drawing.Point(28, 3)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(56, 18)
        Me.LabelX21.TabIndex = 387
        Me.LabelX21.Text = "승인구분"
        Me.LabelX21.TextAlignment = System.Drawing.StringAlignment.Far
        'pnlMisuAccount4
        Me.pnlMisuAccount4.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlMisuAccount4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlMisuAccount4.Controls.Add(Me.sprMisu)
        Me.pnlMisuAccount4.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlMisuAccount4.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMisuAccount4.Location = New System.Drawing.Point(0, 350)
        Me.pnlMisuAccount4.Name = "pnlMisuAccount4"
        Me.pnlMisuAccount4.Size = New System.Drawing.Size(798, 188)
        Me.pnlMisuAccount4.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlMisuAccount4.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlMisuAccount4.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlMisuAccount4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlMisuAccount4.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlMisuAccount4.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.pnlMisuAccount4.Style.GradientAngle = 90
        Me.pnlMisuAccount4.TabIndex = 15
        'sprMisu
        Me.sprMisu.AccessibleDescription = "sprMisu, Sheet1, Row 0, Column 0"
        Me.sprMisu.BackColor = System.Drawing.Color.White
        Me.sprMisu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprMisu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprMisu.EditModeReplace = True
        Me.sprMisu.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprMisu.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprMisu.HorizontalScrollBar.Name = ""
        Me.sprMisu.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer1
        Me.sprMisu.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprMisu.Location = New System.Drawing.Point(0, 0)
        Me.sprMisu.Name = "sprMisu"
        Me.sprMisu.PaintSelectionBorder = False
        Me.sprMisu.PaintSelectionHeader = False
        Me.sprMisu.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprMisu_Sheet1})
        Me.sprMisu.Size = New System.Drawing.Size(798, 188)
        Me.sprMisu.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprMisu.TabIndex = 49
        'sprMisu_Sheet1
        Me.sprMisu_Sheet1.Reset()
        Me.sprMisu_Sheet1.SheetName = "Sheet1"
        Me.sprMisu_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprMisu_Sheet1.ColumnCount = 28
        Me.sprMisu_Sheet1.RowCount = 10
        Me.sprMisu_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprMisu_Sheet1.Cells.Get(0, 27).Value = ""
        Me.sprMisu_Sheet1.Cells.Get(1, 27).Value = ""
        Me.sprMisu_Sheet1.Cells.Get(2, 27).Value = ""
        Me.sprMisu_Sheet1.Cells.Get(3, 27).Value = ""
        Me.sprMisu_Sheet1.Cells.Get(4, 27).Value = ""
        Me.sprMisu_Sheet1.Cells.Get(5, 27).Value = ""
        Me.sprMisu_Sheet1.Cells.Get(6, 27).Value = ""
        Me.sprMisu_Sheet1.Cells.Get(7, 27).Value = ""
        Me.sprMisu_Sheet1.Cells.Get(8, 27).Value = ""
        Me.sprMisu_Sheet1.Cells.Get(9, 27).Value = ""
        Me.sprMisu_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMisu_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMisu_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMisu_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMisu_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprMisu_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprMisu_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMisu_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMisu_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMisu_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMisu_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMisu_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMisu_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprMisu_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprMisu_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMisu_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "선택"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "외/입"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "미수일자"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "미수금액"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "현금수납"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "현금영수증"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "카드수납"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "할인금액"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "미납금액"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "미수사유"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "사업"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "진찰"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 12).Value = "유형"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 13).Value = "Snymd"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 14).Value = "snAuto"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 15).Value = "msGu"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 16).Value = "prevYmd"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 17).Value = "prevAuto"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 18).Value = "sn_Fymd"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 19).Value = "sn_Lymd"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 20).Value = "Duty"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 21).Value = "Jymd"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 22).Value = "jAuto"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 23).Value = "총금액"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 24).Value = "청구액"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 25).Value = "본인부담"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 26).Value = "비급여액"
        Me.sprMisu_Sheet1.ColumnHeader.Cells.Get(0, 27).Value = "병실"
        Me.sprMisu_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMisu_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMisu_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMisu_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMisu_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprMisu_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprMisu_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMisu_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMisu_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMisu_Sheet1.ColumnHeader.Rows.Get(0).Height = 21.0!
        Me.sprMisu_Sheet1.Columns.Get(0).CellType = CheckBoxCellType1
        Me.sprMisu_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(0).Label = "선택"
        Me.sprMisu_Sheet1.Columns.Get(0).Locked = False
        Me.sprMisu_Sheet1.Columns.Get(0).Tag = "선택"
        Me.sprMisu_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMisu_Sheet1.Columns.Get(0).Width = 33.0!
        TextCellType1.ReadOnly = True
        Me.sprMisu_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprMisu_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(1).Label = "외/입"
        Me.sprMisu_Sheet1.Columns.Get(1).Locked = True
        Me.sprMisu_Sheet1.Columns.Get(1).Tag = "외/입"
        Me.sprMisu_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(1).Width = 38.0!
        TextCellType2.ReadOnly = True
        Me.sprMisu_Sheet1.Columns.Get(2).CellType = TextCellType2
        Me.sprMisu_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(2).Label = "미수일자"
        Me.sprMisu_Sheet1.Columns.Get(2).Tag = "미수일자"
        Me.sprMisu_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(2).Width = 75.0!
        TextCellType3.ReadOnly = True
        Me.sprMisu_Sheet1.Columns.Get(3).CellType = TextCellType3
        Me.sprMisu_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprMisu_Sheet1.Columns.Get(3).Label = "미수금액"
        Me.sprMisu_Sheet1.Columns.Get(3).Tag = "미수금액"
        Me.sprMisu_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(3).Width = 80.0!
        Me.sprMisu_Sheet1.Columns.Get(4).BackColor = System.Drawing.Color.PaleTurquoise
        NumberCellType1.DecimalPlaces = 0
        NumberCellType1.MaximumValue = 1000000000.0R
        NumberCellType1.MinimumValue = -1000000000.0R
        NumberCellType1.Separator = ","
        NumberCellType1.ShowSeparator = True
        Me.sprMisu_Sheet1.Columns.Get(4).CellType = NumberCellType1
        Me.sprMisu_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprMisu_Sheet1.Columns.Get(4).Label = "현금수납"
        Me.sprMisu_Sheet1.Columns.Get(4).Locked = True
        Me.sprMisu_Sheet1.Columns.Get(4).Tag = "현금수납"
        Me.sprMisu_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(4).Width = 72.0!
        Me.sprMisu_Sheet1.Columns.Get(5).BackColor = System.Drawing.Color.PaleTurquoise
        NumberCellType2.DecimalPlaces = 0
        NumberCellType2.MaximumValue = 1000000000.0R
        NumberCellType2.MinimumValue = -1000000000.0R
        NumberCellType2.Separator = ","
        NumberCellType2.ShowSeparator = True
        Me.sprMisu_Sheet1.Columns.Get(5).CellType = NumberCellType2
        Me.sprMisu_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprMisu_Sheet1.Columns.Get(5).Label = "현금영수증"
        Me.sprMisu_Sheet1.Columns.Get(5).Locked = True
        Me.sprMisu_Sheet1.Columns.Get(5).Tag = "현금영수증"
        Me.sprMisu_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(5).Width = 72.0!
        Me.sprMisu_Sheet1.Columns.Get(6).BackColor = System.Drawing.Color.PaleTurquoise
        NumberCellType3.DecimalPlaces = 0
        NumberCellType3.MaximumValue = 1000000000.0R
        NumberCellType3.MinimumValue = -1000000000.0R
        NumberCellType3.Separator = ","
        NumberCellType3.ShowSeparator = True
        Me.sprMisu_Sheet1.Columns.Get(6).CellType = NumberCellType3
        Me.sprMisu_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprMisu_Sheet1.Columns.Get(6).Label = "카드수납"
        Me.sprMisu_Sheet1.Columns.Get(6).Locked = True
        Me.sprMisu_Sheet1.Columns.Get(6).Tag = "카드수납"
        Me.sprMisu_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(6).Width = 72.0!
        Me.sprMisu_Sheet1.Columns.Get(7).BackColor = System.Drawing.Color.PaleTurquoise
        NumberCellType4.DecimalPlaces = 0
        NumberCellType4.MaximumValue = 1000000000.0R
        NumberCellType4.MinimumValue = -1000000000.0R
        NumberCellType4.Separator = ","
        NumberCellType4.ShowSeparator = True
        Me.sprMisu_Sheet1.Columns.Get(7).CellType = NumberCellType4
        Me.sprMisu_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprMisu_Sheet1.Columns.Get(7).Label = "할인금액"
        Me.sprMisu_Sheet1.Columns.Get(7).Locked = True
        Me.sprMisu_Sheet1.Columns.Get(7).Tag = "할인금액"
        Me.sprMisu_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(7).Width = 72.0!
        Me.sprMisu_Sheet1.Columns.Get(8).BackColor = System.Drawing.Color.Wheat
        NumberCellType5.DecimalPlaces = 0
        NumberCellType5.MaximumValue = 1000000000.0R
        NumberCellType5.MinimumValue = -1000000000.0R
        NumberCellType5.Separator = ","
        NumberCellType5.ShowSeparator = True
        Me.sprMisu_Sheet1.Columns.Get(8).CellType = NumberCellType5
        Me.sprMisu_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprMisu_Sheet1.Columns.Get(8).Label = "미납금액"
        Me.sprMisu_Sheet1.Columns.Get(8).Locked = True
        Me.sprMisu_Sheet1.Columns.Get(8).Tag = "미납금액"
        Me.sprMisu_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(8).Width = 72.0!
        Me.sprMisu_Sheet1.Columns.Get(9).CellType = TextCellType4
        Me.sprMisu_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprMisu_Sheet1.Columns.Get(9).Label = "미수사유"
        Me.sprMisu_Sheet1.Columns.Get(9).Locked = False
        Me.sprMisu_Sheet1.Columns.Get(9).Tag = "미수사유"
        Me.sprMisu_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(9).Width = 147.0!
        Me.sprMisu_Sheet1.Columns.Get(10).CellType = TextCellType5
        Me.sprMisu_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(10).Label = "사업"
        Me.sprMisu_Sheet1.Columns.Get(10).Locked = True
        Me.sprMisu_Sheet1.Columns.Get(10).Tag = "사업"
        Me.sprMisu_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(10).Width = 35.0!
        Me.sprMisu_Sheet1.Columns.Get(11).CellType = TextCellType6
        Me.sprMisu_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(11).Label = "진찰"
        Me.sprMisu_Sheet1.Columns.Get(11).Locked = True
        Me.sprMisu_Sheet1.Columns.Get(11).Tag = "진찰"
        Me.sprMisu_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(11).Width = 35.0!
        Me.sprMisu_Sheet1.Columns.Get(12).CellType = TextCellType7
        Me.sprMisu_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(12).Label = "유형"
        Me.sprMisu_Sheet1.Columns.Get(12).Locked = True
        Me.sprMisu_Sheet1.Columns.Get(12).Tag = "유형"
        Me.sprMisu_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(12).Width = 35.0!
        Me.sprMisu_Sheet1.Columns.Get(13).CellType = TextCellType8
        Me.sprMisu_Sheet1.Columns.Get(13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(13).Label = "Snymd"
        Me.sprMisu_Sheet1.Columns.Get(13).Locked = True
        Me.sprMisu_Sheet1.Columns.Get(13).Tag = "Snymd"
        Me.sprMisu_Sheet1.Columns.Get(13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(13).Width = 61.0!
        Me.sprMisu_Sheet1.Columns.Get(14).CellType = TextCellType9
        Me.sprMisu_Sheet1.Columns.Get(14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(14).Label = "snAuto"
        Me.sprMisu_Sheet1.Columns.Get(14).Locked = True
        Me.sprMisu_Sheet1.Columns.Get(14).Tag = "snAuto"
        Me.sprMisu_Sheet1.Columns.Get(14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(14).Width = 61.0!
        Me.sprMisu_Sheet1.Columns.Get(15).CellType = TextCellType10
        Me.sprMisu_Sheet1.Columns.Get(15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(15).Label = "msGu"
        Me.sprMisu_Sheet1.Columns.Get(15).Locked = True
        Me.sprMisu_Sheet1.Columns.Get(15).Tag = "msGu"
        Me.sprMisu_Sheet1.Columns.Get(15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(15).Width = 61.0!
        Me.sprMisu_Sheet1.Columns.Get(16).CellType = TextCellType11
        Me.sprMisu_Sheet1.Columns.Get(16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(16).Label = "prevYmd"
        Me.sprMisu_Sheet1.Columns.Get(16).Locked = True
        Me.sprMisu_Sheet1.Columns.Get(16).Tag = "prevYmd"
        Me.sprMisu_Sheet1.Columns.Get(16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(16).Width = 67.0!
        Me.sprMisu_Sheet1.Columns.Get(17).CellType = TextCellType12
        Me.sprMisu_Sheet1.Columns.Get(17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(17).Label = "prevAuto"
        Me.sprMisu_Sheet1.Columns.Get(17).Locked = True
        Me.sprMisu_Sheet1.Columns.Get(17).Tag = "prevAuto"
        Me.sprMisu_Sheet1.Columns.Get(17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(18).CellType = TextCellType13
        Me.sprMisu_Sheet1.Columns.Get(18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(18).Label = "sn_Fymd"
        Me.sprMisu_Sheet1.Columns.Get(18).Locked = True
        Me.sprMisu_Sheet1.Columns.Get(18).Tag = "sn_Fymd"
        Me.sprMisu_Sheet1.Columns.Get(18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(19).CellType = TextCellType14
        Me.sprMisu_Sheet1.Columns.Get(19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(19).Label = "sn_Lymd"
        Me.sprMisu_Sheet1.Columns.Get(19).Locked = True
        Me.sprMisu_Sheet1.Columns.Get(19).Tag = "sn_Lymd"
        Me.sprMisu_Sheet1.Columns.Get(19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(19).Width = 70.0!
        Me.sprMisu_Sheet1.Columns.Get(20).CellType = TextCellType15
        Me.sprMisu_Sheet1.Columns.Get(20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(20).Label = "Duty"
        Me.sprMisu_Sheet1.Columns.Get(20).Locked = True
        Me.sprMisu_Sheet1.Columns.Get(20).Tag = "Duty"
        Me.sprMisu_Sheet1.Columns.Get(20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(20).Width = 70.0!
        Me.sprMisu_Sheet1.Columns.Get(21).CellType = TextCellType16
        Me.sprMisu_Sheet1.Columns.Get(21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(21).Label = "Jymd"
        Me.sprMisu_Sheet1.Columns.Get(21).Locked = True
        Me.sprMisu_Sheet1.Columns.Get(21).Tag = "Jymd"
        Me.sprMisu_Sheet1.Columns.Get(21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(22).CellType = TextCellType17
        Me.sprMisu_Sheet1.Columns.Get(22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(22).Label = "jAuto"
        Me.sprMisu_Sheet1.Columns.Get(22).Locked = True
        Me.sprMisu_Sheet1.Columns.Get(22).Tag = "jAuto"
        Me.sprMisu_Sheet1.Columns.Get(22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(22).Width = 67.0!
        TextCellType18.ReadOnly = True
        Me.sprMisu_Sheet1.Columns.Get(23).CellType = TextCellType18
        Me.sprMisu_Sheet1.Columns.Get(23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprMisu_Sheet1.Columns.Get(23).Label = "총금액"
        Me.sprMisu_Sheet1.Columns.Get(23).Tag = "총금액"
        Me.sprMisu_Sheet1.Columns.Get(23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(23).Width = 80.0!
        TextCellType19.ReadOnly = True
        Me.sprMisu_Sheet1.Columns.Get(24).CellType = TextCellType19
        Me.sprMisu_Sheet1.Columns.Get(24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprMisu_Sheet1.Columns.Get(24).Label = "청구액"
        Me.sprMisu_Sheet1.Columns.Get(24).Tag = "청구액"
        Me.sprMisu_Sheet1.Columns.Get(24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(24).Width = 80.0!
        TextCellType20.ReadOnly = True
        Me.sprMisu_Sheet1.Columns.Get(25).CellType = TextCellType20
        Me.sprMisu_Sheet1.Columns.Get(25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprMisu_Sheet1.Columns.Get(25).Label = "본인부담"
        Me.sprMisu_Sheet1.Columns.Get(25).TabStop = True
        Me.sprMisu_Sheet1.Columns.Get(25).Tag = "본인부담"
        Me.sprMisu_Sheet1.Columns.Get(25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(25).Width = 80.0!
        TextCellType21.ReadOnly = True
        Me.sprMisu_Sheet1.Columns.Get(26).CellType = TextCellType21
        Me.sprMisu_Sheet1.Columns.Get(26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprMisu_Sheet1.Columns.Get(26).Label = "비급여액"
        Me.sprMisu_Sheet1.Columns.Get(26).Tag = "비급여액"
        Me.sprMisu_Sheet1.Columns.Get(26).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(26).Width = 80.0!
        Me.sprMisu_Sheet1.Columns.Get(27).CellType = TextCellType22
        Me.sprMisu_Sheet1.Columns.Get(27).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(27).Label = "병실"
        Me.sprMisu_Sheet1.Columns.Get(27).Locked = True
        Me.sprMisu_Sheet1.Columns.Get(27).Tag = "병실"
        Me.sprMisu_Sheet1.Columns.Get(27).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprMisu_Sheet1.Columns.Get(27).Width = 88.0!
        Me.sprMisu_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMisu_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMisu_Sheet1.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMisu_Sheet1.DefaultStyle.Locked = True
        Me.sprMisu_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprMisu_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMisu_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMisu_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMisu_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMisu_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprMisu_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprMisu_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMisu_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMisu_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMisu_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMisu_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMisu_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprMisu_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprMisu_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMisu_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMisu_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprMisu_Sheet1.Protect = True
        Me.sprMisu_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprMisu_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMisu_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMisu_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMisu_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMisu_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprMisu_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprMisu_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMisu_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMisu_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMisu_Sheet1.RowHeader.Visible = False
        Me.sprMisu_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprMisu_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprMisu_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprMisu_Sheet1.SheetCornerStyle.Locked = False
        Me.sprMisu_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprMisu_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprMisu_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprMisu_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'pnlMisuAccount6
        Me.pnlMisuAccount6.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlMisuAccount6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlMisuAccount6.Controls.Add(Me.sprSunap)
        Me.pnlMisuAccount6.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlMisuAccount6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlMisuAccount6.Location = New System.Drawing.Point(0, 569)
        Me.pnlMisuAccount6.Name = "pnlMisuAccount6"
        Me.pnlMisuAccount6.Size = New System.Drawing.Size(798, 127)
        Me.pnlMisuAccount6.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlMisuAccount6.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlMisuAccount6.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlMisuAccount6.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlMisuAccount6.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlMisuAccount6.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.pnlMisuAccount6.Style.GradientAngle = 90
        Me.pnlMisuAccount6.TabIndex = 23
        'sprSunap
        Me.sprSunap.AccessibleDescription = "spr_Saerch, Sheet1, Row 0, Column 0, "
        Me.sprSunap.BackColor = System.Drawing.Color.White
        Me.sprSunap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprSunap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprSunap.FocusRenderer = EnhancedFocusIndicatorRenderer1
        Me.sprSunap.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprSunap.HorizontalScrollBar.Name = ""
        Me.sprSunap.HorizontalScrollBar.Renderer = EnhancedScrollBarRenderer2
        Me.sprSunap.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprSunap.Location = New System.Drawing.Point(0, 0)
        Me.sprSunap.Name = "sprSunap"
        Me.sprSunap.PaintSelectionBorder = False
        Me.sprSunap.PaintSelectionHeader = False
        Me.sprSunap.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSunap_Sheet1})
        Me.sprSunap.Size = New System.Drawing.Size(798, 127)
        Me.sprSunap.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2007
        Me.sprSunap.TabIndex = 30
        Me.sprSunap.SetActiveViewport(0, 1, 0)
        'sprSunap_Sheet1
        Me.sprSunap_Sheet1.Reset()
        Me.sprSunap_Sheet1.SheetName = "Sheet1"
        Me.sprSunap_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprSunap_Sheet1.ColumnCount = 12
        Me.sprSunap_Sheet1.RowCount = 0
        Me.sprSunap_Sheet1.ActiveColumnIndex = -1
        Me.sprSunap_Sheet1.ActiveRowIndex = -1
        Me.sprSunap_Sheet1.ActiveSkin = FarPoint.Win.Spread.DefaultSkins.Default
        Me.sprSunap_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprSunap_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSunap_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSunap_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSunap_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprSunap_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.sprSunap_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSunap_Sheet1.ColumnFooter.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprSunap_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprSunap_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSunap_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSunap_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSunap_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprSunap_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprSunap_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSunap_Sheet1.ColumnFooterSheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprSunap_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "수납일자"
        Me.sprSunap_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "현금수납"
        Me.sprSunap_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "현금영수증"
        Me.sprSunap_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "카드수납"
        Me.sprSunap_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "할인금액"
        Me.sprSunap_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "통장입금"
        Me.sprSunap_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "미수발생일"
        Me.sprSunap_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "미수금"
        Me.sprSunap_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "사업"
        Me.sprSunap_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "외/입"
        Me.sprSunap_Sheet1.ColumnHeader.Cells.Get(0, 10).Value = "진찰"
        Me.sprSunap_Sheet1.ColumnHeader.Cells.Get(0, 11).Value = "유형"
        Me.sprSunap_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprSunap_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSunap_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSunap_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSunap_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprSunap_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderEnhanced"
        Me.sprSunap_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSunap_Sheet1.ColumnHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprSunap_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprSunap_Sheet1.ColumnHeader.Rows.Get(0).Height = 21.0!
        Me.sprSunap_Sheet1.Columns.Get(0).CellType = TextCellType23
        Me.sprSunap_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSunap_Sheet1.Columns.Get(0).Label = "수납일자"
        Me.sprSunap_Sheet1.Columns.Get(0).Locked = True
        Me.sprSunap_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_Sheet1.Columns.Get(0).Width = 86.0!
        Me.sprSunap_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.NavajoWhite
        Me.sprSunap_Sheet1.Columns.Get(1).CellType = TextCellType24
        Me.sprSunap_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_Sheet1.Columns.Get(1).Label = "현금수납"
        Me.sprSunap_Sheet1.Columns.Get(1).Locked = True
        Me.sprSunap_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_Sheet1.Columns.Get(1).Width = 88.0!
        Me.sprSunap_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.NavajoWhite
        Me.sprSunap_Sheet1.Columns.Get(2).CellType = TextCellType25
        Me.sprSunap_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_Sheet1.Columns.Get(2).Label = "현금영수증"
        Me.sprSunap_Sheet1.Columns.Get(2).Locked = True
        Me.sprSunap_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_Sheet1.Columns.Get(2).Width = 88.0!
        Me.sprSunap_Sheet1.Columns.Get(3).BackColor = System.Drawing.Color.NavajoWhite
        Me.sprSunap_Sheet1.Columns.Get(3).CellType = TextCellType26
        Me.sprSunap_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_Sheet1.Columns.Get(3).Label = "카드수납"
        Me.sprSunap_Sheet1.Columns.Get(3).Locked = True
        Me.sprSunap_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_Sheet1.Columns.Get(3).Width = 88.0!
        Me.sprSunap_Sheet1.Columns.Get(4).BackColor = System.Drawing.Color.NavajoWhite
        Me.sprSunap_Sheet1.Columns.Get(4).CellType = TextCellType27
        Me.sprSunap_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_Sheet1.Columns.Get(4).Label = "할인금액"
        Me.sprSunap_Sheet1.Columns.Get(4).Locked = True
        Me.sprSunap_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_Sheet1.Columns.Get(4).Width = 88.0!
        Me.sprSunap_Sheet1.Columns.Get(5).BackColor = System.Drawing.Color.NavajoWhite
        Me.sprSunap_Sheet1.Columns.Get(5).CellType = TextCellType28
        Me.sprSunap_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_Sheet1.Columns.Get(5).Label = "통장입금"
        Me.sprSunap_Sheet1.Columns.Get(5).Locked = True
        Me.sprSunap_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_Sheet1.Columns.Get(5).Width = 88.0!
        Me.sprSunap_Sheet1.Columns.Get(6).CellType = TextCellType29
        Me.sprSunap_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSunap_Sheet1.Columns.Get(6).Label = "미수발생일"
        Me.sprSunap_Sheet1.Columns.Get(6).Locked = True
        Me.sprSunap_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_Sheet1.Columns.Get(6).Width = 86.0!
        Me.sprSunap_Sheet1.Columns.Get(7).CellType = TextCellType30
        Me.sprSunap_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSunap_Sheet1.Columns.Get(7).Label = "미수금"
        Me.sprSunap_Sheet1.Columns.Get(7).Locked = True
        Me.sprSunap_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_Sheet1.Columns.Get(7).Width = 88.0!
        Me.sprSunap_Sheet1.Columns.Get(8).CellType = TextCellType31
        Me.sprSunap_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSunap_Sheet1.Columns.Get(8).Label = "사업"
        Me.sprSunap_Sheet1.Columns.Get(8).Locked = True
        Me.sprSunap_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_Sheet1.Columns.Get(8).Width = 38.0!
        Me.sprSunap_Sheet1.Columns.Get(9).CellType = TextCellType32
        Me.sprSunap_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSunap_Sheet1.Columns.Get(9).Label = "외/입"
        Me.sprSunap_Sheet1.Columns.Get(9).Locked = True
        Me.sprSunap_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_Sheet1.Columns.Get(9).Width = 41.0!
        Me.sprSunap_Sheet1.Columns.Get(10).CellType = TextCellType33
        Me.sprSunap_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSunap_Sheet1.Columns.Get(10).Label = "진찰"
        Me.sprSunap_Sheet1.Columns.Get(10).Locked = True
        Me.sprSunap_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_Sheet1.Columns.Get(10).Width = 42.0!
        Me.sprSunap_Sheet1.Columns.Get(11).CellType = TextCellType34
        Me.sprSunap_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSunap_Sheet1.Columns.Get(11).Label = "유형"
        Me.sprSunap_Sheet1.Columns.Get(11).Locked = True
        Me.sprSunap_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSunap_Sheet1.Columns.Get(11).Width = 35.0!
        Me.sprSunap_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSunap_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSunap_Sheet1.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSunap_Sheet1.DefaultStyle.Locked = True
        Me.sprSunap_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprSunap_Sheet1.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSunap_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSunap_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSunap_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSunap_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprSunap_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.sprSunap_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSunap_Sheet1.FilterBar.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprSunap_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSunap_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSunap_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSunap_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprSunap_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.sprSunap_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSunap_Sheet1.FilterBarHeaderStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprSunap_Sheet1.GrayAreaBackColor = System.Drawing.Color.Transparent
        Me.sprSunap_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.sprSunap_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprSunap_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprSunap_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSunap_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSunap_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSunap_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprSunap_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.sprSunap_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSunap_Sheet1.RowHeader.DefaultStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprSunap_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprSunap_Sheet1.RowHeader.Visible = False
        Me.sprSunap_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSunap_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSunap_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSunap_Sheet1.SheetCornerStyle.Locked = False
        Me.sprSunap_Sheet1.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.sprSunap_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSunap_Sheet1.SheetCornerStyle.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.sprSunap_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        'pnlMisuAccount5
        Me.pnlMisuAccount5.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlMisuAccount5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlMisuAccount5.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlMisuAccount5.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMisuAccount5.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.pnlMisuAccount5.Location = New System.Drawing.Point(0, 538)
        Me.pnlMisuAccount5.Name = "pnlMisuAccount5"
        Me.pnlMisuAccount5.Size = New System.Drawing.Size(798, 27)
        Me.pnlMisuAccount5.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlMisuAccount5.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlMisuAccount5.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlMisuAccount5.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlMisuAccount5.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlMisuAccount5.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.pnlMisuAccount5.Style.GradientAngle = 90
        Me.pnlMisuAccount5.TabIndex = 53
        Me.pnlMisuAccount5.Text = "미 수 수 납 내 역"
        'frmMiSuNap
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(798, 696)
        Me.Controls.Add(Me.pnlMisuAccount5)
        Me.Controls.Add(Me.pnlMisuAccount6)
        Me.Controls.Add(Me.pnlMisuAccount4)
        Me.Controls.Add(pnlMisuAccount3)
        Me.Controls.Add(Me.pnlMisuAccount2)
        Me.Controls.Add(Me.pnlMisuAccount1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMiSuNap"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "미수수납"
        Me.pnlMisuAccount1.ResumeLayout(False)
        Me.pnlMisuAccount2.ResumeLayout(False)
        CType(Me.dtpYmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel2.ResumeLayout(False)
        Me.GroupPanel4.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        CType(Me.dtpBankDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCashAuth.ResumeLayout(False)
        Me.grpCashAuth3.ResumeLayout(False)
        Me.grpCashAuth2.ResumeLayout(False)
        Me.pnlMisuAccount4.ResumeLayout(False)
        CType(Me.sprMisu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprMisu_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMisuAccount6.ResumeLayout(False)
        CType(Me.sprSunap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSunap_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
