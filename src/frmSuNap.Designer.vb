Partial Class frmSuNap
    Inherits DevComponents.DotNetBar.OfficeForm

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기로는 수정할 수 없습니다.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GeneralCellType16 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType17 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType18 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType19 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType20 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim ComboBoxCellType4 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim GeneralCellType21 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType22 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType23 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType24 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType25 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ComboBoxCellType5 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType5 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType6 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType7 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim NumberCellType8 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType6 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim NumberCellType9 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim ComboBoxCellType7 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ComboBoxCellType8 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSuNap))
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.Lab_lCh = New DevComponents.DotNetBar.LabelX()
        Me.StyleManager1 = New DevComponents.DotNetBar.StyleManager(Me.components)
        Me.pnlButton = New DevComponents.DotNetBar.PanelEx()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.cmdSave = New DevComponents.DotNetBar.ButtonX()
        Me.cmdCherPrint = New DevComponents.DotNetBar.ButtonX()
        Me.cmdPrint = New DevComponents.DotNetBar.ButtonX()
        Me.cmdCashBill = New DevComponents.DotNetBar.ButtonX()
        Me.cmdHelp = New DevComponents.DotNetBar.ButtonX()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.sprCare = New FarPoint.Win.Spread.FpSpread()
        Me.sprCare_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PanelEx6 = New DevComponents.DotNetBar.PanelEx()
        Me.cmdCareCancel = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.PanelEx3 = New DevComponents.DotNetBar.PanelEx()
        Me.PanelEx5 = New DevComponents.DotNetBar.PanelEx()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.chkBank = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.txtPerson = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cmbBank = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.dtpBankDate = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.grpCashAuth = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.txtAuthNumber = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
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
        Me.grpInfo = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.txtInfo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.grpMemo = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.txtMemo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.grpGyobu = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.btnOnlyChPrint = New DevComponents.DotNetBar.ButtonX()
        Me.cmbBoType = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbSK = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txtPages = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtUseGigan = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.cmbGyobu = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmdPerview = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.grpSaup = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.cmbJinchal = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbYuhyung = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.cmbSaup = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.txtDoctorJong = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtMeonheo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.GroupPanel6 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.optWe = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optIb = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txtDoctor = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.PanelEx4 = New DevComponents.DotNetBar.PanelEx()
        Me.cmdPlusCash = New DevComponents.DotNetBar.ButtonX()
        Me.cmdPlusCashYong = New DevComponents.DotNetBar.ButtonX()
        Me.cmdPlusCard = New DevComponents.DotNetBar.ButtonX()
        Me.sprSn = New FarPoint.Win.Spread.FpSpread()
        Me.sprSn_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PanelEx7 = New DevComponents.DotNetBar.PanelEx()
        Me.chkCardManual = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.txtNumber = New DevComponents.DotNetBar.Controls.MaskedTextBoxAdv()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.dtpSnymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.txtYuhyung = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtMisuTotal = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtSuname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtChart = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.화면저장 = New DevComponents.DotNetBar.ButtonItem()
        Me.화면초기화 = New DevComponents.DotNetBar.ButtonItem()
        Me.PanelEx1.SuspendLayout()
        Me.pnlButton.SuspendLayout()
        Me.PanelEx2.SuspendLayout()
        CType(Me.sprCare, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprCare_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx6.SuspendLayout()
        Me.PanelEx3.SuspendLayout()
        Me.PanelEx5.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        CType(Me.dtpBankDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCashAuth.SuspendLayout()
        Me.grpCashAuth3.SuspendLayout()
        Me.grpCashAuth2.SuspendLayout()
        Me.grpInfo.SuspendLayout()
        Me.grpMemo.SuspendLayout()
        Me.grpGyobu.SuspendLayout()
        Me.grpSaup.SuspendLayout()
        Me.GroupPanel6.SuspendLayout()
        Me.PanelEx4.SuspendLayout()
        CType(Me.sprSn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprSn_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx7.SuspendLayout()
        CType(Me.dtpSnymd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx1.Controls.Add(Me.Lab_lCh)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx1.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(597, 40)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx1.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 16
        '
        'Lab_lCh
        '
        Me.Lab_lCh.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Lab_lCh.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.Lab_lCh.FontBold = True
        Me.Lab_lCh.Location = New System.Drawing.Point(3, 7)
        Me.Lab_lCh.Name = "Lab_lCh"
        Me.Lab_lCh.Size = New System.Drawing.Size(252, 27)
        Me.Lab_lCh.TabIndex = 0
        Me.Lab_lCh.Text = "처방전 출력...."
        '
        'StyleManager1
        '
        Me.StyleManager1.ManagerColorTint = System.Drawing.Color.DarkSlateGray
        Me.StyleManager1.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2010Blue
        Me.StyleManager1.MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(System.Drawing.Color.White, System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer)))
        '
        'pnlButton
        '
        Me.pnlButton.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlButton.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlButton.Controls.Add(Me.cmdExit)
        Me.pnlButton.Controls.Add(Me.cmdSave)
        Me.pnlButton.Controls.Add(Me.cmdCherPrint)
        Me.pnlButton.Controls.Add(Me.cmdPrint)
        Me.pnlButton.Controls.Add(Me.cmdCashBill)
        Me.pnlButton.Controls.Add(Me.cmdHelp)
        Me.pnlButton.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlButton.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButton.Location = New System.Drawing.Point(0, 786)
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Size = New System.Drawing.Size(597, 46)
        Me.pnlButton.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlButton.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlButton.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlButton.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlButton.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlButton.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlButton.Style.GradientAngle = 90
        Me.pnlButton.TabIndex = 52
        '
        'cmdExit
        '
        Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.cmdExit.Location = New System.Drawing.Point(502, 2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(93, 42)
        Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdExit.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.화면저장, Me.화면초기화})
        Me.cmdExit.Symbol = ChrW(&HF011)
        Me.cmdExit.SymbolColor = System.Drawing.Color.Red
        Me.cmdExit.TabIndex = 5
        Me.cmdExit.Text = "종료(&X)"
        '
        'cmdSave
        '
        Me.cmdSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdSave.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.cmdSave.Location = New System.Drawing.Point(414, 2)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(87, 42)
        Me.cmdSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdSave.Symbol = ChrW(&HF0C7)
        Me.cmdSave.TabIndex = 4
        Me.cmdSave.Text = "저장(&S)"
        '
        'cmdCherPrint
        '
        Me.cmdCherPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdCherPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.cmdCherPrint.Location = New System.Drawing.Point(311, 2)
        Me.cmdCherPrint.Name = "cmdCherPrint"
        Me.cmdCherPrint.Size = New System.Drawing.Size(102, 42)
        Me.cmdCherPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdCherPrint.Symbol = ChrW(&HF0C5)
        Me.cmdCherPrint.TabIndex = 3
        Me.cmdCherPrint.Text = "처방전(&Q)"
        '
        'cmdPrint
        '
        Me.cmdPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.cmdPrint.Location = New System.Drawing.Point(227, 2)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(83, 42)
        Me.cmdPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdPrint.Symbol = ChrW(&HF02F)
        Me.cmdPrint.TabIndex = 2
        Me.cmdPrint.Text = "출력(&P)"
        '
        'cmdCashBill
        '
        Me.cmdCashBill.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdCashBill.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.cmdCashBill.Location = New System.Drawing.Point(100, 2)
        Me.cmdCashBill.Name = "cmdCashBill"
        Me.cmdCashBill.Size = New System.Drawing.Size(126, 42)
        Me.cmdCashBill.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdCashBill.Symbol = ChrW(&HF09D)
        Me.cmdCashBill.TabIndex = 1
        Me.cmdCashBill.Text = "현금/카드승인"
        '
        'cmdHelp
        '
        Me.cmdHelp.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdHelp.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.cmdHelp.Location = New System.Drawing.Point(2, 2)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(97, 42)
        Me.cmdHelp.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdHelp.Symbol = ChrW(&HF059)
        Me.cmdHelp.TabIndex = 0
        Me.cmdHelp.Text = "도움말(&H)"
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx2.Controls.Add(Me.sprCare)
        Me.PanelEx2.Controls.Add(Me.PanelEx6)
        Me.PanelEx2.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelEx2.Location = New System.Drawing.Point(0, 649)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(597, 137)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 59
        Me.PanelEx2.Text = "PanelEx2"
        '
        'sprCare
        '
        Me.sprCare.AccessibleDescription = "sprCare, Sheet1, Row 0, Column 0, 본인부담"
        Me.sprCare.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprCare.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sprCare.EditModeReplace = True
        Me.sprCare.Enabled = False
        Me.sprCare.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprCare.Location = New System.Drawing.Point(0, 30)
        Me.sprCare.Name = "sprCare"
        Me.sprCare.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprCare_Sheet1})
        Me.sprCare.Size = New System.Drawing.Size(597, 107)
        Me.sprCare.TabIndex = 4
        Me.sprCare.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'sprCare_Sheet1
        '
        Me.sprCare_Sheet1.Reset()
        Me.sprCare_Sheet1.SheetName = "Sheet1"
        '데이터 모델 설정
        Me.sprCare_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprCare_Sheet1.ColumnCount = 6
        Me.sprCare_Sheet1.RowCount = 4
        Me.sprCare_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(238, Byte), Integer))
        GeneralCellType16.Multiline = True
        GeneralCellType16.WordWrap = True
        Me.sprCare_Sheet1.Cells.Get(0, 0).CellType = GeneralCellType16
        Me.sprCare_Sheet1.Cells.Get(0, 0).Font = Nothing
        Me.sprCare_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprCare_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(0, 0).Value = "본인부담"
        Me.sprCare_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(238, Byte), Integer))
        GeneralCellType17.Multiline = True
        GeneralCellType17.WordWrap = True
        Me.sprCare_Sheet1.Cells.Get(0, 1).CellType = GeneralCellType17
        Me.sprCare_Sheet1.Cells.Get(0, 1).Font = Nothing
        Me.sprCare_Sheet1.Cells.Get(0, 1).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprCare_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(0, 1).Value = "생활유지비청구액"
        Me.sprCare_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(0, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(238, Byte), Integer))
        GeneralCellType18.Multiline = True
        GeneralCellType18.WordWrap = True
        Me.sprCare_Sheet1.Cells.Get(0, 2).CellType = GeneralCellType18
        Me.sprCare_Sheet1.Cells.Get(0, 2).Font = Nothing
        Me.sprCare_Sheet1.Cells.Get(0, 2).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprCare_Sheet1.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(0, 2).Value = "생활유지비잔액"
        Me.sprCare_Sheet1.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(0, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(238, Byte), Integer))
        GeneralCellType19.Multiline = True
        GeneralCellType19.WordWrap = True
        Me.sprCare_Sheet1.Cells.Get(0, 3).CellType = GeneralCellType19
        Me.sprCare_Sheet1.Cells.Get(0, 3).Font = Nothing
        Me.sprCare_Sheet1.Cells.Get(0, 3).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprCare_Sheet1.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(0, 3).Value = "본인부담금구분"
        Me.sprCare_Sheet1.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(0, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(238, Byte), Integer))
        GeneralCellType20.Multiline = True
        GeneralCellType20.WordWrap = True
        Me.sprCare_Sheet1.Cells.Get(0, 4).CellType = GeneralCellType20
        Me.sprCare_Sheet1.Cells.Get(0, 4).Font = Nothing
        Me.sprCare_Sheet1.Cells.Get(0, 4).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprCare_Sheet1.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(0, 4).Value = "진료" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "의뢰"
        Me.sprCare_Sheet1.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(1, 0).Locked = True
        Me.sprCare_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(1, 2).Locked = True
        ComboBoxCellType4.AllowEditorVerticalAlign = True
        ComboBoxCellType4.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Me.sprCare_Sheet1.Cells.Get(1, 3).CellType = ComboBoxCellType4
        Me.sprCare_Sheet1.Cells.Get(1, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(1, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(1, 4).Locked = False
        Me.sprCare_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(238, Byte), Integer))
        GeneralCellType21.Multiline = True
        GeneralCellType21.WordWrap = True
        Me.sprCare_Sheet1.Cells.Get(2, 0).CellType = GeneralCellType21
        Me.sprCare_Sheet1.Cells.Get(2, 0).Font = Nothing
        Me.sprCare_Sheet1.Cells.Get(2, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprCare_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(2, 0).Value = "이전생활" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "유지비잔액"
        Me.sprCare_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(2, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(238, Byte), Integer))
        GeneralCellType22.Multiline = True
        GeneralCellType22.WordWrap = True
        Me.sprCare_Sheet1.Cells.Get(2, 1).CellType = GeneralCellType22
        Me.sprCare_Sheet1.Cells.Get(2, 1).Font = Nothing
        Me.sprCare_Sheet1.Cells.Get(2, 1).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprCare_Sheet1.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(2, 1).Value = "주상병"
        Me.sprCare_Sheet1.Cells.Get(2, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(2, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(238, Byte), Integer))
        GeneralCellType23.Multiline = True
        GeneralCellType23.WordWrap = True
        Me.sprCare_Sheet1.Cells.Get(2, 2).CellType = GeneralCellType23
        Me.sprCare_Sheet1.Cells.Get(2, 2).Font = Nothing
        Me.sprCare_Sheet1.Cells.Get(2, 2).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprCare_Sheet1.Cells.Get(2, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(2, 2).Value = "진료확인번호"
        Me.sprCare_Sheet1.Cells.Get(2, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(2, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(238, Byte), Integer))
        GeneralCellType24.Multiline = True
        GeneralCellType24.WordWrap = True
        Me.sprCare_Sheet1.Cells.Get(2, 3).CellType = GeneralCellType24
        Me.sprCare_Sheet1.Cells.Get(2, 3).Font = Nothing
        Me.sprCare_Sheet1.Cells.Get(2, 3).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprCare_Sheet1.Cells.Get(2, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(2, 3).Value = "장애시 진료확인번호"
        Me.sprCare_Sheet1.Cells.Get(2, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(2, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(238, Byte), Integer))
        GeneralCellType25.Multiline = True
        GeneralCellType25.WordWrap = True
        Me.sprCare_Sheet1.Cells.Get(2, 4).CellType = GeneralCellType25
        Me.sprCare_Sheet1.Cells.Get(2, 4).Font = Nothing
        Me.sprCare_Sheet1.Cells.Get(2, 4).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprCare_Sheet1.Cells.Get(2, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(2, 4).Value = "의뢰" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "예외"
        Me.sprCare_Sheet1.Cells.Get(2, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(3, 0).Locked = True
        Me.sprCare_Sheet1.Cells.Get(3, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(3, 1).Locked = True
        Me.sprCare_Sheet1.Cells.Get(3, 2).CellType = TextCellType5
        Me.sprCare_Sheet1.Cells.Get(3, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(3, 2).Locked = True
        Me.sprCare_Sheet1.Cells.Get(3, 3).CellType = TextCellType6
        Me.sprCare_Sheet1.Cells.Get(3, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(3, 3).Locked = True
        Me.sprCare_Sheet1.Cells.Get(3, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprCare_Sheet1.Cells.Get(3, 4).Locked = True
        Me.sprCare_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCare_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCare_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprCare_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCare_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCare_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCare_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprCare_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprCare_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCare_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCare_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCare_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprCare_Sheet1.ColumnHeader.Visible = False
        Me.sprCare_Sheet1.Columns.Get(0).Width = 89.0!
        Me.sprCare_Sheet1.Columns.Get(1).Width = 109.0!
        Me.sprCare_Sheet1.Columns.Get(2).Width = 180.0!
        Me.sprCare_Sheet1.Columns.Get(3).Width = 180.0!
        Me.sprCare_Sheet1.Columns.Get(4).Width = 37.0!
        Me.sprCare_Sheet1.Columns.Get(5).Visible = False
        Me.sprCare_Sheet1.Columns.Get(5).Width = 87.0!
        Me.sprCare_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCare_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCare_Sheet1.DefaultStyle.Locked = False
        Me.sprCare_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCare_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCare_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprCare_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCare_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCare_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprCare_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprCare_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprCare_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprCare_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprCare_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCare_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCare_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprCare_Sheet1.RowHeader.Visible = False
        Me.sprCare_Sheet1.Rows.Get(0).Height = 30.0!
        Me.sprCare_Sheet1.Rows.Get(1).Height = 22.0!
        Me.sprCare_Sheet1.Rows.Get(2).Height = 30.0!
        Me.sprCare_Sheet1.Rows.Get(3).Height = 22.0!
        Me.sprCare_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprCare_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprCare_Sheet1.SheetCornerStyle.Locked = False
        Me.sprCare_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprCare_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'PanelEx6
        '
        Me.PanelEx6.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx6.Controls.Add(Me.cmdCareCancel)
        Me.PanelEx6.Controls.Add(Me.LabelX16)
        Me.PanelEx6.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx6.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx6.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx6.Name = "PanelEx6"
        Me.PanelEx6.Size = New System.Drawing.Size(597, 30)
        Me.PanelEx6.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx6.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx6.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx6.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx6.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx6.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx6.Style.GradientAngle = 90
        Me.PanelEx6.TabIndex = 0
        Me.PanelEx6.TabStop = True
        '
        'cmdCareCancel
        '
        Me.cmdCareCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdCareCancel.BackColor = System.Drawing.Color.Transparent
        Me.cmdCareCancel.Location = New System.Drawing.Point(468, 4)
        Me.cmdCareCancel.Name = "cmdCareCancel"
        Me.cmdCareCancel.Size = New System.Drawing.Size(125, 23)
        Me.cmdCareCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdCareCancel.TabIndex = 200
        Me.cmdCareCancel.Text = "의료급여승인취소"
        '
        'LabelX16
        '
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX16.Font = New System.Drawing.Font("굴림", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX16.FontBold = True
        Me.LabelX16.Location = New System.Drawing.Point(172, 5)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(252, 27)
        Me.LabelX16.TabIndex = 1
        Me.LabelX16.Text = "의료급여 진료확인 승인관련"
        Me.LabelX16.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'PanelEx3
        '
        Me.PanelEx3.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx3.Controls.Add(Me.PanelEx5)
        Me.PanelEx3.Controls.Add(Me.PanelEx4)
        Me.PanelEx3.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx3.Location = New System.Drawing.Point(0, 40)
        Me.PanelEx3.Name = "PanelEx3"
        Me.PanelEx3.Size = New System.Drawing.Size(597, 609)
        Me.PanelEx3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx3.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.PanelEx3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx3.Style.GradientAngle = 90
        Me.PanelEx3.TabIndex = 63
        Me.PanelEx3.Text = "PanelEx3"
        '
        'PanelEx5
        '
        Me.PanelEx5.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx5.Controls.Add(Me.GroupPanel1)
        Me.PanelEx5.Controls.Add(Me.grpCashAuth)
        Me.PanelEx5.Controls.Add(Me.grpInfo)
        Me.PanelEx5.Controls.Add(Me.grpMemo)
        Me.PanelEx5.Controls.Add(Me.grpGyobu)
        Me.PanelEx5.Controls.Add(Me.grpSaup)
        Me.PanelEx5.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelEx5.Location = New System.Drawing.Point(314, 0)
        Me.PanelEx5.Name = "PanelEx5"
        Me.PanelEx5.Size = New System.Drawing.Size(283, 609)
        Me.PanelEx5.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx5.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx5.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx5.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx5.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx5.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx5.Style.GradientAngle = 90
        Me.PanelEx5.TabIndex = 4
        '
        'GroupPanel1
        '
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
        Me.GroupPanel1.Location = New System.Drawing.Point(4, 352)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(274, 104)
        '
        '
        '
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
        Me.GroupPanel1.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel1.TabIndex = 391
        Me.GroupPanel1.Text = "통장수납"
        '
        'chkBank
        '
        Me.chkBank.BackColor = System.Drawing.Color.Transparent
        Me.chkBank.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkBank.Location = New System.Drawing.Point(79, -1)
        Me.chkBank.Name = "chkBank"
        Me.chkBank.Size = New System.Drawing.Size(100, 16)
        Me.chkBank.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkBank.TabIndex = 25
        Me.chkBank.Text = "통장수납"
        '
        'LabelX18
        '
        Me.LabelX18.BackColor = System.Drawing.Color.Transparent
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX18.Location = New System.Drawing.Point(20, 15)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(56, 18)
        Me.LabelX18.TabIndex = 19
        Me.LabelX18.Text = "통장선택"
        '
        'LabelX19
        '
        Me.LabelX19.BackColor = System.Drawing.Color.Transparent
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX19.Location = New System.Drawing.Point(20, 37)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(56, 18)
        Me.LabelX19.TabIndex = 20
        Me.LabelX19.Text = "입금입자"
        '
        'LabelX20
        '
        Me.LabelX20.BackColor = System.Drawing.Color.Transparent
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX20.Location = New System.Drawing.Point(20, 59)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(56, 18)
        Me.LabelX20.TabIndex = 21
        Me.LabelX20.Text = "입금자명"
        '
        'txtPerson
        '
        '
        '
        '
        Me.txtPerson.Border.Class = "TextBoxBorder"
        Me.txtPerson.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtPerson.DisabledBackColor = System.Drawing.Color.White
        Me.txtPerson.Location = New System.Drawing.Point(79, 59)
        Me.txtPerson.Name = "txtPerson"
        Me.txtPerson.PreventEnterBeep = True
        Me.txtPerson.Size = New System.Drawing.Size(112, 21)
        Me.txtPerson.TabIndex = 24
        '
        'cmbBank
        '
        Me.cmbBank.DisplayMember = "Text"
        Me.cmbBank.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbBank.DropDownWidth = 250
        Me.cmbBank.Enabled = False
        Me.cmbBank.FormattingEnabled = True
        Me.cmbBank.ItemHeight = 15
        Me.cmbBank.Location = New System.Drawing.Point(79, 15)
        Me.cmbBank.Name = "cmbBank"
        Me.cmbBank.Size = New System.Drawing.Size(186, 21)
        Me.cmbBank.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbBank.TabIndex = 22
        '
        'dtpBankDate
        '
        '
        '
        '
        Me.dtpBankDate.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpBankDate.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpBankDate.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpBankDate.ButtonDropDown.Visible = True
        Me.dtpBankDate.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.dtpBankDate.IsPopupCalendarOpen = False
        Me.dtpBankDate.Location = New System.Drawing.Point(79, 37)
        '
        '
        '
        Me.dtpBankDate.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpBankDate.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpBankDate.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dtpBankDate.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpBankDate.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpBankDate.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpBankDate.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpBankDate.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpBankDate.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpBankDate.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpBankDate.MonthCalendar.DaySize = New System.Drawing.Size(29, 18)
        Me.dtpBankDate.MonthCalendar.DisplayMonth = New Date(2017, 6, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.dtpBankDate.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpBankDate.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpBankDate.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpBankDate.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpBankDate.MonthCalendar.TodayButtonVisible = True
        Me.dtpBankDate.Name = "dtpBankDate"
        Me.dtpBankDate.Size = New System.Drawing.Size(112, 21)
        Me.dtpBankDate.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpBankDate.TabIndex = 23
        Me.dtpBankDate.WatermarkAlignment = DevComponents.Editors.eTextAlignment.Right
        '
        'grpCashAuth
        '
        Me.grpCashAuth.CanvasColor = System.Drawing.SystemColors.Control
        Me.grpCashAuth.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.grpCashAuth.Controls.Add(Me.txtAuthNumber)
        Me.grpCashAuth.Controls.Add(Me.LabelX6)
        Me.grpCashAuth.Controls.Add(Me.chkChange)
        Me.grpCashAuth.Controls.Add(Me.grpCashAuth3)
        Me.grpCashAuth.Controls.Add(Me.grpCashAuth2)
        Me.grpCashAuth.Controls.Add(Me.txtCheckNO)
        Me.grpCashAuth.Controls.Add(Me.LabelX23)
        Me.grpCashAuth.Controls.Add(Me.LabelX21)
        Me.grpCashAuth.DisabledBackColor = System.Drawing.Color.Empty
        Me.grpCashAuth.Location = New System.Drawing.Point(4, 240)
        Me.grpCashAuth.Name = "grpCashAuth"
        Me.grpCashAuth.Size = New System.Drawing.Size(274, 110)
        '
        '
        '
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
        Me.grpCashAuth.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        '
        '
        '
        Me.grpCashAuth.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.grpCashAuth.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grpCashAuth.TabIndex = 390
        Me.grpCashAuth.Text = "현금영수증"
        '
        'txtAuthNumber
        '
        '
        '
        '
        Me.txtAuthNumber.Border.Class = "TextBoxBorder"
        Me.txtAuthNumber.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtAuthNumber.DisabledBackColor = System.Drawing.Color.White
        Me.txtAuthNumber.Location = New System.Drawing.Point(77, 65)
        Me.txtAuthNumber.Name = "txtAuthNumber"
        Me.txtAuthNumber.PreventEnterBeep = True
        Me.txtAuthNumber.ReadOnly = True
        Me.txtAuthNumber.Size = New System.Drawing.Size(145, 21)
        Me.txtAuthNumber.TabIndex = 394
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Location = New System.Drawing.Point(-8, 66)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(92, 18)
        Me.LabelX6.TabIndex = 395
        Me.LabelX6.Text = "승인번호"
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'chkChange
        '
        Me.chkChange.BackColor = System.Drawing.Color.Transparent
        Me.chkChange.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkChange.Location = New System.Drawing.Point(225, 42)
        Me.chkChange.Name = "chkChange"
        Me.chkChange.Size = New System.Drawing.Size(48, 23)
        Me.chkChange.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkChange.TabIndex = 393
        Me.chkChange.Text = "변경"
        '
        'grpCashAuth3
        '
        Me.grpCashAuth3.CanvasColor = System.Drawing.SystemColors.Control
        Me.grpCashAuth3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.grpCashAuth3.Controls.Add(Me.optCashGubun2_2)
        Me.grpCashAuth3.Controls.Add(Me.optCashGubun2_1)
        Me.grpCashAuth3.DisabledBackColor = System.Drawing.Color.Empty
        Me.grpCashAuth3.Location = New System.Drawing.Point(204, 0)
        Me.grpCashAuth3.Name = "grpCashAuth3"
        Me.grpCashAuth3.Size = New System.Drawing.Size(64, 40)
        '
        '
        '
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
        Me.grpCashAuth3.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.grpCashAuth3.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.grpCashAuth3.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.grpCashAuth3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grpCashAuth3.TabIndex = 392
        '
        'optCashGubun2_2
        '
        Me.optCashGubun2_2.BackColor = System.Drawing.Color.Transparent
        Me.optCashGubun2_2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optCashGubun2_2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optCashGubun2_2.Location = New System.Drawing.Point(6, 16)
        Me.optCashGubun2_2.Name = "optCashGubun2_2"
        Me.optCashGubun2_2.Size = New System.Drawing.Size(50, 17)
        Me.optCashGubun2_2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optCashGubun2_2.TabIndex = 1
        Me.optCashGubun2_2.Text = "카드"
        '
        'optCashGubun2_1
        '
        Me.optCashGubun2_1.BackColor = System.Drawing.Color.Transparent
        Me.optCashGubun2_1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optCashGubun2_1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optCashGubun2_1.Checked = True
        Me.optCashGubun2_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optCashGubun2_1.CheckValue = "Y"
        Me.optCashGubun2_1.Location = New System.Drawing.Point(6, 0)
        Me.optCashGubun2_1.Name = "optCashGubun2_1"
        Me.optCashGubun2_1.Size = New System.Drawing.Size(54, 18)
        Me.optCashGubun2_1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optCashGubun2_1.TabIndex = 0
        Me.optCashGubun2_1.Text = "일반"
        '
        'grpCashAuth2
        '
        Me.grpCashAuth2.CanvasColor = System.Drawing.SystemColors.Control
        Me.grpCashAuth2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.grpCashAuth2.Controls.Add(Me.optCashGubun1_2)
        Me.grpCashAuth2.Controls.Add(Me.optCashGubun1_1)
        Me.grpCashAuth2.DisabledBackColor = System.Drawing.Color.Empty
        Me.grpCashAuth2.Location = New System.Drawing.Point(77, 0)
        Me.grpCashAuth2.Name = "grpCashAuth2"
        Me.grpCashAuth2.Size = New System.Drawing.Size(126, 41)
        '
        '
        '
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
        Me.grpCashAuth2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.grpCashAuth2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.grpCashAuth2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.grpCashAuth2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grpCashAuth2.TabIndex = 391
        '
        'optCashGubun1_2
        '
        Me.optCashGubun1_2.BackColor = System.Drawing.Color.Transparent
        Me.optCashGubun1_2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optCashGubun1_2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optCashGubun1_2.Location = New System.Drawing.Point(6, 16)
        Me.optCashGubun1_2.Name = "optCashGubun1_2"
        Me.optCashGubun1_2.Size = New System.Drawing.Size(113, 18)
        Me.optCashGubun1_2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optCashGubun1_2.TabIndex = 0
        Me.optCashGubun1_2.Text = "사업자 지출증빙"
        '
        'optCashGubun1_1
        '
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
        '
        'txtCheckNO
        '
        '
        '
        '
        Me.txtCheckNO.Border.Class = "TextBoxBorder"
        Me.txtCheckNO.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtCheckNO.DisabledBackColor = System.Drawing.Color.White
        Me.txtCheckNO.Location = New System.Drawing.Point(77, 43)
        Me.txtCheckNO.Name = "txtCheckNO"
        Me.txtCheckNO.PreventEnterBeep = True
        Me.txtCheckNO.ReadOnly = True
        Me.txtCheckNO.Size = New System.Drawing.Size(145, 21)
        Me.txtCheckNO.TabIndex = 13
        '
        'LabelX23
        '
        Me.LabelX23.BackColor = System.Drawing.Color.Transparent
        Me.LabelX23.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX23.Location = New System.Drawing.Point(-8, 44)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Size = New System.Drawing.Size(92, 18)
        Me.LabelX23.TabIndex = 389
        Me.LabelX23.Text = "신분확인번호"
        Me.LabelX23.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX21
        '
        Me.LabelX21.BackColor = System.Drawing.Color.Transparent
        Me.LabelX21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX21.Location = New System.Drawing.Point(22, 3)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(56, 18)
        Me.LabelX21.TabIndex = 387
        Me.LabelX21.Text = "승인구분"
        '
        'grpInfo
        '
        Me.grpInfo.CanvasColor = System.Drawing.SystemColors.Control
        Me.grpInfo.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.grpInfo.Controls.Add(Me.txtInfo)
        Me.grpInfo.DisabledBackColor = System.Drawing.Color.Empty
        Me.grpInfo.Location = New System.Drawing.Point(4, 536)
        Me.grpInfo.Name = "grpInfo"
        Me.grpInfo.Size = New System.Drawing.Size(274, 67)
        '
        '
        '
        Me.grpInfo.Style.BackColor = System.Drawing.Color.White
        Me.grpInfo.Style.BackColor2 = System.Drawing.Color.White
        Me.grpInfo.Style.BackColorGradientAngle = 90
        Me.grpInfo.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpInfo.Style.BorderBottomWidth = 1
        Me.grpInfo.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.grpInfo.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpInfo.Style.BorderLeftWidth = 1
        Me.grpInfo.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpInfo.Style.BorderRightWidth = 1
        Me.grpInfo.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpInfo.Style.BorderTopWidth = 1
        Me.grpInfo.Style.CornerDiameter = 4
        Me.grpInfo.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.grpInfo.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        '
        '
        '
        Me.grpInfo.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.grpInfo.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grpInfo.TabIndex = 3
        Me.grpInfo.Text = "안내"
        '
        'txtInfo
        '
        '
        '
        '
        Me.txtInfo.Border.Class = "TextBoxBorder"
        Me.txtInfo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtInfo.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtInfo.ForeColor = System.Drawing.Color.Blue
        Me.txtInfo.Location = New System.Drawing.Point(3, 3)
        Me.txtInfo.Multiline = True
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.PreventEnterBeep = True
        Me.txtInfo.Size = New System.Drawing.Size(261, 36)
        Me.txtInfo.TabIndex = 0
        Me.txtInfo.Text = "* 오른쪽 마우스 클릭하면 할인 사유가 조회됩니다.!!!"
        '
        'grpMemo
        '
        Me.grpMemo.CanvasColor = System.Drawing.SystemColors.Control
        Me.grpMemo.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.grpMemo.Controls.Add(Me.txtMemo)
        Me.grpMemo.DisabledBackColor = System.Drawing.Color.Empty
        Me.grpMemo.Location = New System.Drawing.Point(4, 460)
        Me.grpMemo.Name = "grpMemo"
        Me.grpMemo.Size = New System.Drawing.Size(274, 73)
        '
        '
        '
        Me.grpMemo.Style.BackColor = System.Drawing.Color.White
        Me.grpMemo.Style.BackColor2 = System.Drawing.Color.White
        Me.grpMemo.Style.BackColorGradientAngle = 90
        Me.grpMemo.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpMemo.Style.BorderBottomWidth = 1
        Me.grpMemo.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.grpMemo.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpMemo.Style.BorderLeftWidth = 1
        Me.grpMemo.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpMemo.Style.BorderRightWidth = 1
        Me.grpMemo.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpMemo.Style.BorderTopWidth = 1
        Me.grpMemo.Style.CornerDiameter = 4
        Me.grpMemo.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.grpMemo.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        '
        '
        '
        Me.grpMemo.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.grpMemo.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grpMemo.TabIndex = 2
        Me.grpMemo.Text = "메모"
        '
        'txtMemo
        '
        '
        '
        '
        Me.txtMemo.Border.Class = "TextBoxBorder"
        Me.txtMemo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtMemo.Location = New System.Drawing.Point(3, 3)
        Me.txtMemo.Multiline = True
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.PreventEnterBeep = True
        Me.txtMemo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMemo.Size = New System.Drawing.Size(261, 45)
        Me.txtMemo.TabIndex = 0
        '
        'grpGyobu
        '
        Me.grpGyobu.CanvasColor = System.Drawing.SystemColors.Control
        Me.grpGyobu.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.grpGyobu.Controls.Add(Me.btnOnlyChPrint)
        Me.grpGyobu.Controls.Add(Me.cmbBoType)
        Me.grpGyobu.Controls.Add(Me.cmbSK)
        Me.grpGyobu.Controls.Add(Me.txtPages)
        Me.grpGyobu.Controls.Add(Me.txtUseGigan)
        Me.grpGyobu.Controls.Add(Me.cmbGyobu)
        Me.grpGyobu.Controls.Add(Me.cmdPerview)
        Me.grpGyobu.Controls.Add(Me.LabelX15)
        Me.grpGyobu.Controls.Add(Me.LabelX13)
        Me.grpGyobu.Controls.Add(Me.LabelX12)
        Me.grpGyobu.Controls.Add(Me.LabelX11)
        Me.grpGyobu.DisabledBackColor = System.Drawing.Color.Empty
        Me.grpGyobu.Location = New System.Drawing.Point(4, 122)
        Me.grpGyobu.Name = "grpGyobu"
        Me.grpGyobu.Size = New System.Drawing.Size(274, 116)
        '
        '
        '
        Me.grpGyobu.Style.BackColor = System.Drawing.Color.White
        Me.grpGyobu.Style.BackColor2 = System.Drawing.Color.White
        Me.grpGyobu.Style.BackColorGradientAngle = 90
        Me.grpGyobu.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpGyobu.Style.BorderBottomWidth = 1
        Me.grpGyobu.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.grpGyobu.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpGyobu.Style.BorderLeftWidth = 1
        Me.grpGyobu.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpGyobu.Style.BorderRightWidth = 1
        Me.grpGyobu.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpGyobu.Style.BorderTopWidth = 1
        Me.grpGyobu.Style.CornerDiameter = 4
        Me.grpGyobu.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.grpGyobu.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        '
        '
        '
        Me.grpGyobu.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.grpGyobu.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grpGyobu.TabIndex = 1
        Me.grpGyobu.Text = "출력 정보"
        '
        'btnOnlyChPrint
        '
        Me.btnOnlyChPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnOnlyChPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.btnOnlyChPrint.Location = New System.Drawing.Point(149, 24)
        Me.btnOnlyChPrint.Name = "btnOnlyChPrint"
        Me.btnOnlyChPrint.Size = New System.Drawing.Size(118, 21)
        Me.btnOnlyChPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnOnlyChPrint.Symbol = ChrW(&HF02F)
        Me.btnOnlyChPrint.SymbolSize = 10.0!
        Me.btnOnlyChPrint.TabIndex = 68
        Me.btnOnlyChPrint.Text = "처방전출력(&R)"
        '
        'cmbBoType
        '
        Me.cmbBoType.DisplayMember = "Text"
        Me.cmbBoType.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbBoType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBoType.DropDownWidth = 130
        Me.cmbBoType.FormattingEnabled = True
        Me.cmbBoType.ItemHeight = 16
        Me.cmbBoType.Location = New System.Drawing.Point(113, 46)
        Me.cmbBoType.Name = "cmbBoType"
        Me.cmbBoType.Size = New System.Drawing.Size(116, 22)
        Me.cmbBoType.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbBoType.TabIndex = 67
        '
        'cmbSK
        '
        Me.cmbSK.DisplayMember = "Text"
        Me.cmbSK.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSK.FormattingEnabled = True
        Me.cmbSK.ItemHeight = 16
        Me.cmbSK.Location = New System.Drawing.Point(79, 69)
        Me.cmbSK.Name = "cmbSK"
        Me.cmbSK.Size = New System.Drawing.Size(150, 22)
        Me.cmbSK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbSK.TabIndex = 66
        '
        'txtPages
        '
        '
        '
        '
        Me.txtPages.Border.Class = "TextBoxBorder"
        Me.txtPages.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtPages.Location = New System.Drawing.Point(79, 46)
        Me.txtPages.Name = "txtPages"
        Me.txtPages.PreventEnterBeep = True
        Me.txtPages.Size = New System.Drawing.Size(33, 21)
        Me.txtPages.TabIndex = 65
        '
        'txtUseGigan
        '
        '
        '
        '
        Me.txtUseGigan.Border.Class = "TextBoxBorder"
        Me.txtUseGigan.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtUseGigan.Location = New System.Drawing.Point(79, 24)
        Me.txtUseGigan.Name = "txtUseGigan"
        Me.txtUseGigan.PreventEnterBeep = True
        Me.txtUseGigan.Size = New System.Drawing.Size(33, 21)
        Me.txtUseGigan.TabIndex = 64
        '
        'cmbGyobu
        '
        Me.cmbGyobu.DisplayMember = "Text"
        Me.cmbGyobu.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbGyobu.DropDownWidth = 250
        Me.cmbGyobu.FormattingEnabled = True
        Me.cmbGyobu.ItemHeight = 15
        Me.cmbGyobu.Location = New System.Drawing.Point(79, 2)
        Me.cmbGyobu.Name = "cmbGyobu"
        Me.cmbGyobu.Size = New System.Drawing.Size(68, 21)
        Me.cmbGyobu.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbGyobu.TabIndex = 63
        '
        'cmdPerview
        '
        Me.cmdPerview.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdPerview.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.cmdPerview.Location = New System.Drawing.Point(149, 2)
        Me.cmdPerview.Name = "cmdPerview"
        Me.cmdPerview.Size = New System.Drawing.Size(118, 21)
        Me.cmdPerview.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdPerview.Symbol = ChrW(&HF108)
        Me.cmdPerview.SymbolSize = 10.0!
        Me.cmdPerview.TabIndex = 62
        Me.cmdPerview.Text = "미리보기(&V)"
        '
        'LabelX15
        '
        Me.LabelX15.BackColor = System.Drawing.Color.MidnightBlue
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX15.FontBold = True
        Me.LabelX15.ForeColor = System.Drawing.Color.White
        Me.LabelX15.Location = New System.Drawing.Point(2, 69)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(75, 21)
        Me.LabelX15.SymbolSize = 10.0!
        Me.LabelX15.TabIndex = 60
        Me.LabelX15.Text = "상병여부"
        Me.LabelX15.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX13
        '
        Me.LabelX13.BackColor = System.Drawing.Color.MidnightBlue
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.FontBold = True
        Me.LabelX13.ForeColor = System.Drawing.Color.White
        Me.LabelX13.Location = New System.Drawing.Point(2, 46)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(75, 21)
        Me.LabelX13.SymbolSize = 10.0!
        Me.LabelX13.TabIndex = 60
        Me.LabelX13.Text = "출력매수"
        Me.LabelX13.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX12
        '
        Me.LabelX12.BackColor = System.Drawing.Color.MidnightBlue
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.FontBold = True
        Me.LabelX12.ForeColor = System.Drawing.Color.White
        Me.LabelX12.Location = New System.Drawing.Point(2, 24)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(75, 21)
        Me.LabelX12.SymbolSize = 10.0!
        Me.LabelX12.TabIndex = 60
        Me.LabelX12.Text = "사용기간"
        Me.LabelX12.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX11
        '
        Me.LabelX11.BackColor = System.Drawing.Color.MidnightBlue
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.FontBold = True
        Me.LabelX11.ForeColor = System.Drawing.Color.White
        Me.LabelX11.Location = New System.Drawing.Point(2, 2)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(75, 21)
        Me.LabelX11.SymbolSize = 10.0!
        Me.LabelX11.TabIndex = 60
        Me.LabelX11.Text = "교부번호"
        Me.LabelX11.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'grpSaup
        '
        Me.grpSaup.CanvasColor = System.Drawing.SystemColors.Control
        Me.grpSaup.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.grpSaup.Controls.Add(Me.cmbJinchal)
        Me.grpSaup.Controls.Add(Me.cmbYuhyung)
        Me.grpSaup.Controls.Add(Me.cmbSaup)
        Me.grpSaup.Controls.Add(Me.txtDoctorJong)
        Me.grpSaup.Controls.Add(Me.txtMeonheo)
        Me.grpSaup.Controls.Add(Me.LabelX14)
        Me.grpSaup.Controls.Add(Me.LabelX10)
        Me.grpSaup.Controls.Add(Me.GroupPanel6)
        Me.grpSaup.Controls.Add(Me.txtDoctor)
        Me.grpSaup.Controls.Add(Me.LabelX8)
        Me.grpSaup.DisabledBackColor = System.Drawing.Color.Empty
        Me.grpSaup.Location = New System.Drawing.Point(4, 3)
        Me.grpSaup.Name = "grpSaup"
        Me.grpSaup.Size = New System.Drawing.Size(275, 117)
        '
        '
        '
        Me.grpSaup.Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpSaup.Style.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.grpSaup.Style.BackColorGradientAngle = 90
        Me.grpSaup.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpSaup.Style.BorderBottomWidth = 1
        Me.grpSaup.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.grpSaup.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpSaup.Style.BorderLeftWidth = 1
        Me.grpSaup.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpSaup.Style.BorderRightWidth = 1
        Me.grpSaup.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.grpSaup.Style.BorderTopWidth = 1
        Me.grpSaup.Style.CornerDiameter = 4
        Me.grpSaup.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.grpSaup.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        '
        '
        '
        Me.grpSaup.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.grpSaup.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grpSaup.TabIndex = 0
        Me.grpSaup.Text = "사업자 정보"
        '
        'cmbJinchal
        '
        Me.cmbJinchal.DisplayMember = "Text"
        Me.cmbJinchal.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbJinchal.DropDownWidth = 250
        Me.cmbJinchal.Enabled = False
        Me.cmbJinchal.FormattingEnabled = True
        Me.cmbJinchal.ItemHeight = 15
        Me.cmbJinchal.Location = New System.Drawing.Point(79, 49)
        Me.cmbJinchal.Name = "cmbJinchal"
        Me.cmbJinchal.Size = New System.Drawing.Size(113, 21)
        Me.cmbJinchal.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbJinchal.TabIndex = 66
        '
        'cmbYuhyung
        '
        Me.cmbYuhyung.DisplayMember = "Text"
        Me.cmbYuhyung.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbYuhyung.DropDownWidth = 250
        Me.cmbYuhyung.Enabled = False
        Me.cmbYuhyung.FormattingEnabled = True
        Me.cmbYuhyung.ItemHeight = 15
        Me.cmbYuhyung.Location = New System.Drawing.Point(168, 27)
        Me.cmbYuhyung.Name = "cmbYuhyung"
        Me.cmbYuhyung.Size = New System.Drawing.Size(100, 21)
        Me.cmbYuhyung.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbYuhyung.TabIndex = 65
        '
        'cmbSaup
        '
        Me.cmbSaup.DisplayMember = "Text"
        Me.cmbSaup.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSaup.DropDownWidth = 250
        Me.cmbSaup.Enabled = False
        Me.cmbSaup.FormattingEnabled = True
        Me.cmbSaup.ItemHeight = 15
        Me.cmbSaup.Location = New System.Drawing.Point(79, 27)
        Me.cmbSaup.Name = "cmbSaup"
        Me.cmbSaup.Size = New System.Drawing.Size(87, 21)
        Me.cmbSaup.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbSaup.TabIndex = 64
        '
        'txtDoctorJong
        '
        '
        '
        '
        Me.txtDoctorJong.Border.Class = "TextBoxBorder"
        Me.txtDoctorJong.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtDoctorJong.Location = New System.Drawing.Point(203, 71)
        Me.txtDoctorJong.Name = "txtDoctorJong"
        Me.txtDoctorJong.PreventEnterBeep = True
        Me.txtDoctorJong.ReadOnly = True
        Me.txtDoctorJong.Size = New System.Drawing.Size(36, 21)
        Me.txtDoctorJong.TabIndex = 62
        '
        'txtMeonheo
        '
        '
        '
        '
        Me.txtMeonheo.Border.Class = "TextBoxBorder"
        Me.txtMeonheo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtMeonheo.Location = New System.Drawing.Point(151, 71)
        Me.txtMeonheo.Name = "txtMeonheo"
        Me.txtMeonheo.PreventEnterBeep = True
        Me.txtMeonheo.ReadOnly = True
        Me.txtMeonheo.Size = New System.Drawing.Size(50, 21)
        Me.txtMeonheo.TabIndex = 61
        '
        'LabelX14
        '
        Me.LabelX14.BackColor = System.Drawing.Color.MidnightBlue
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX14.FontBold = True
        Me.LabelX14.ForeColor = System.Drawing.Color.White
        Me.LabelX14.Location = New System.Drawing.Point(2, 71)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(75, 21)
        Me.LabelX14.SymbolSize = 10.0!
        Me.LabelX14.TabIndex = 60
        Me.LabelX14.Text = "처방의사"
        Me.LabelX14.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX10
        '
        Me.LabelX10.BackColor = System.Drawing.Color.MidnightBlue
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.FontBold = True
        Me.LabelX10.ForeColor = System.Drawing.Color.White
        Me.LabelX10.Location = New System.Drawing.Point(2, 49)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(75, 21)
        Me.LabelX10.SymbolSize = 10.0!
        Me.LabelX10.TabIndex = 60
        Me.LabelX10.Text = "진찰실"
        Me.LabelX10.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'GroupPanel6
        '
        Me.GroupPanel6.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel6.Controls.Add(Me.optWe)
        Me.GroupPanel6.Controls.Add(Me.optIb)
        Me.GroupPanel6.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel6.Location = New System.Drawing.Point(77, 0)
        Me.GroupPanel6.Name = "GroupPanel6"
        Me.GroupPanel6.Size = New System.Drawing.Size(108, 25)
        '
        '
        '
        Me.GroupPanel6.Style.BackColor = System.Drawing.Color.White
        Me.GroupPanel6.Style.BackColor2 = System.Drawing.Color.White
        Me.GroupPanel6.Style.BackColorGradientAngle = 90
        Me.GroupPanel6.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel6.Style.BorderBottomWidth = 1
        Me.GroupPanel6.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel6.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel6.Style.BorderLeftWidth = 1
        Me.GroupPanel6.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel6.Style.BorderRightWidth = 1
        Me.GroupPanel6.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel6.Style.BorderTopWidth = 1
        Me.GroupPanel6.Style.CornerDiameter = 4
        Me.GroupPanel6.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel6.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel6.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel6.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel6.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel6.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel6.TabIndex = 0
        '
        'optWe
        '
        Me.optWe.AutoSize = True
        Me.optWe.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optWe.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optWe.Checked = True
        Me.optWe.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optWe.CheckValue = "Y"
        Me.optWe.Location = New System.Drawing.Point(57, 0)
        Me.optWe.Name = "optWe"
        Me.optWe.Size = New System.Drawing.Size(51, 18)
        Me.optWe.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optWe.TabIndex = 1
        Me.optWe.Text = "외래"
        '
        'optIb
        '
        Me.optIb.AutoSize = True
        Me.optIb.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optIb.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optIb.Location = New System.Drawing.Point(6, 0)
        Me.optIb.Name = "optIb"
        Me.optIb.Size = New System.Drawing.Size(51, 18)
        Me.optIb.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optIb.TabIndex = 1
        Me.optIb.Text = "입원"
        '
        'txtDoctor
        '
        '
        '
        '
        Me.txtDoctor.Border.Class = "TextBoxBorder"
        Me.txtDoctor.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtDoctor.Location = New System.Drawing.Point(79, 71)
        Me.txtDoctor.Name = "txtDoctor"
        Me.txtDoctor.PreventEnterBeep = True
        Me.txtDoctor.ReadOnly = True
        Me.txtDoctor.Size = New System.Drawing.Size(70, 21)
        Me.txtDoctor.TabIndex = 59
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.Color.MidnightBlue
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.FontBold = True
        Me.LabelX8.ForeColor = System.Drawing.Color.White
        Me.LabelX8.Location = New System.Drawing.Point(2, 27)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(75, 21)
        Me.LabelX8.SymbolSize = 10.0!
        Me.LabelX8.TabIndex = 60
        Me.LabelX8.Text = "사업자/유형"
        '
        'PanelEx4
        '
        Me.PanelEx4.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx4.Controls.Add(Me.cmdPlusCash)
        Me.PanelEx4.Controls.Add(Me.cmdPlusCashYong)
        Me.PanelEx4.Controls.Add(Me.cmdPlusCard)
        Me.PanelEx4.Controls.Add(Me.sprSn)
        Me.PanelEx4.Controls.Add(Me.PanelEx7)
        Me.PanelEx4.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx4.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelEx4.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx4.Name = "PanelEx4"
        Me.PanelEx4.Size = New System.Drawing.Size(314, 609)
        Me.PanelEx4.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx4.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx4.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx4.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx4.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx4.Style.GradientAngle = 90
        Me.PanelEx4.TabIndex = 0
        '
        'cmdPlusCash
        '
        Me.cmdPlusCash.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdPlusCash.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.cmdPlusCash.Location = New System.Drawing.Point(283, 297)
        Me.cmdPlusCash.Name = "cmdPlusCash"
        Me.cmdPlusCash.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor()
        Me.cmdPlusCash.Size = New System.Drawing.Size(21, 21)
        Me.cmdPlusCash.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdPlusCash.Symbol = ChrW(&HF060)
        Me.cmdPlusCash.SymbolSize = 15.0!
        Me.cmdPlusCash.TabIndex = 8
        Me.cmdPlusCash.Tag = "3"
        '
        'cmdPlusCashYong
        '
        Me.cmdPlusCashYong.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdPlusCashYong.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.cmdPlusCashYong.Location = New System.Drawing.Point(283, 273)
        Me.cmdPlusCashYong.Name = "cmdPlusCashYong"
        Me.cmdPlusCashYong.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor()
        Me.cmdPlusCashYong.Size = New System.Drawing.Size(21, 21)
        Me.cmdPlusCashYong.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdPlusCashYong.Symbol = ChrW(&HF060)
        Me.cmdPlusCashYong.SymbolSize = 15.0!
        Me.cmdPlusCashYong.TabIndex = 8
        Me.cmdPlusCashYong.Tag = "2"
        '
        'cmdPlusCard
        '
        Me.cmdPlusCard.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdPlusCard.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        Me.cmdPlusCard.Location = New System.Drawing.Point(283, 250)
        Me.cmdPlusCard.Name = "cmdPlusCard"
        Me.cmdPlusCard.Shape = New DevComponents.DotNetBar.EllipticalShapeDescriptor()
        Me.cmdPlusCard.Size = New System.Drawing.Size(21, 21)
        Me.cmdPlusCard.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdPlusCard.Symbol = ChrW(&HF060)
        Me.cmdPlusCard.SymbolSize = 15.0!
        Me.cmdPlusCard.TabIndex = 8
        Me.cmdPlusCard.Tag = "1"
        '
        'sprSn
        '
        Me.sprSn.AccessibleDescription = "sprSn, Sheet1, Row 0, Column 0, 총진료비"
        Me.sprSn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprSn.Dock = System.Windows.Forms.DockStyle.Left
        Me.sprSn.EditModeReplace = True
        Me.sprSn.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprSn.Location = New System.Drawing.Point(0, 118)
        Me.sprSn.Name = "sprSn"
        Me.sprSn.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprSn_Sheet1})
        Me.sprSn.Size = New System.Drawing.Size(281, 491)
        Me.sprSn.TabIndex = 4
        Me.sprSn.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        '
        'sprSn_Sheet1
        '
        Me.sprSn_Sheet1.Reset()
        Me.sprSn_Sheet1.SheetName = "Sheet1"
        '데이터 모델 설정
        Me.sprSn_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprSn_Sheet1.ColumnCount = 3
        Me.sprSn_Sheet1.RowCount = 23
        Me.sprSn_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(0, 0).Font = Nothing
        Me.sprSn_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(0, 0).Value = "총진료비"
        Me.sprSn_Sheet1.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        TextCellType7.ReadOnly = True
        Me.sprSn_Sheet1.Cells.Get(0, 1).CellType = TextCellType7
        Me.sprSn_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSn_Sheet1.Cells.Get(0, 1).Locked = False
        Me.sprSn_Sheet1.Cells.Get(0, 1).Value = ""
        Me.sprSn_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(1, 0).Font = Nothing
        Me.sprSn_Sheet1.Cells.Get(1, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(1, 0).Value = "본인부담"
        Me.sprSn_Sheet1.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        TextCellType8.ReadOnly = True
        Me.sprSn_Sheet1.Cells.Get(1, 1).CellType = TextCellType8
        Me.sprSn_Sheet1.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSn_Sheet1.Cells.Get(1, 1).Locked = False
        Me.sprSn_Sheet1.Cells.Get(1, 1).Value = ""
        Me.sprSn_Sheet1.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(2, 0).Font = Nothing
        Me.sprSn_Sheet1.Cells.Get(2, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(2, 0).Value = "공단부담"
        Me.sprSn_Sheet1.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(2, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        TextCellType9.ReadOnly = True
        Me.sprSn_Sheet1.Cells.Get(2, 1).CellType = TextCellType9
        Me.sprSn_Sheet1.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSn_Sheet1.Cells.Get(2, 1).Locked = False
        Me.sprSn_Sheet1.Cells.Get(2, 1).Value = ""
        Me.sprSn_Sheet1.Cells.Get(2, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(3, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(3, 0).Font = Nothing
        Me.sprSn_Sheet1.Cells.Get(3, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(3, 0).Value = "비급여액"
        Me.sprSn_Sheet1.Cells.Get(3, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(3, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        TextCellType10.ReadOnly = True
        Me.sprSn_Sheet1.Cells.Get(3, 1).CellType = TextCellType10
        Me.sprSn_Sheet1.Cells.Get(3, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSn_Sheet1.Cells.Get(3, 1).Locked = False
        Me.sprSn_Sheet1.Cells.Get(3, 1).Value = ""
        Me.sprSn_Sheet1.Cells.Get(3, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(4, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(4, 0).Font = Nothing
        Me.sprSn_Sheet1.Cells.Get(4, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(4, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(4, 0).Value = "본인부담금"
        Me.sprSn_Sheet1.Cells.Get(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(4, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        TextCellType11.ReadOnly = True
        Me.sprSn_Sheet1.Cells.Get(4, 1).CellType = TextCellType11
        Me.sprSn_Sheet1.Cells.Get(4, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSn_Sheet1.Cells.Get(4, 1).Locked = False
        Me.sprSn_Sheet1.Cells.Get(4, 1).Value = ""
        Me.sprSn_Sheet1.Cells.Get(4, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(5, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(5, 0).Font = Nothing
        Me.sprSn_Sheet1.Cells.Get(5, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(5, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(5, 0).Value = "수납구분"
        Me.sprSn_Sheet1.Cells.Get(5, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType5.AllowEditorVerticalAlign = True
        ComboBoxCellType5.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType5.Editable = True
        Me.sprSn_Sheet1.Cells.Get(5, 1).CellType = ComboBoxCellType5
        Me.sprSn_Sheet1.Cells.Get(5, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSn_Sheet1.Cells.Get(5, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(6, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(6, 0).Font = Nothing
        Me.sprSn_Sheet1.Cells.Get(6, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(6, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(6, 0).Value = "카드수납"
        Me.sprSn_Sheet1.Cells.Get(6, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NumberCellType5.DecimalPlaces = 0
        NumberCellType5.MaximumValue = 1000000000.0R
        NumberCellType5.MinimumValue = -1000000000.0R
        NumberCellType5.Separator = ","
        NumberCellType5.ShowSeparator = True
        Me.sprSn_Sheet1.Cells.Get(6, 1).CellType = NumberCellType5
        Me.sprSn_Sheet1.Cells.Get(6, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSn_Sheet1.Cells.Get(6, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(7, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(7, 0).Font = Nothing
        Me.sprSn_Sheet1.Cells.Get(7, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(7, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(7, 0).Value = "현금영수증"
        Me.sprSn_Sheet1.Cells.Get(7, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NumberCellType6.DecimalPlaces = 0
        NumberCellType6.MaximumValue = 1000000000.0R
        NumberCellType6.MinimumValue = -1000000000.0R
        NumberCellType6.Separator = ","
        NumberCellType6.ShowSeparator = True
        Me.sprSn_Sheet1.Cells.Get(7, 1).CellType = NumberCellType6
        Me.sprSn_Sheet1.Cells.Get(7, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSn_Sheet1.Cells.Get(7, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(8, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(8, 0).Font = Nothing
        Me.sprSn_Sheet1.Cells.Get(8, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(8, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(8, 0).Value = "현금수납"
        Me.sprSn_Sheet1.Cells.Get(8, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NumberCellType7.DecimalPlaces = 0
        NumberCellType7.MaximumValue = 1000000000.0R
        NumberCellType7.MinimumValue = -1000000000.0R
        NumberCellType7.Separator = ","
        NumberCellType7.ShowSeparator = True
        Me.sprSn_Sheet1.Cells.Get(8, 1).CellType = NumberCellType7
        Me.sprSn_Sheet1.Cells.Get(8, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSn_Sheet1.Cells.Get(8, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(9, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(9, 0).Font = Nothing
        Me.sprSn_Sheet1.Cells.Get(9, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(9, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(9, 0).Value = "현수납계"
        Me.sprSn_Sheet1.Cells.Get(9, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(9, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(9, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSn_Sheet1.Cells.Get(9, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(10, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(10, 0).Font = Nothing
        Me.sprSn_Sheet1.Cells.Get(10, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(10, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(10, 0).Value = "할인금액"
        Me.sprSn_Sheet1.Cells.Get(10, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NumberCellType8.DecimalPlaces = 0
        NumberCellType8.MaximumValue = 1000000000.0R
        NumberCellType8.MinimumValue = -1000000000.0R
        NumberCellType8.Separator = ","
        NumberCellType8.ShowSeparator = True
        Me.sprSn_Sheet1.Cells.Get(10, 1).CellType = NumberCellType8
        Me.sprSn_Sheet1.Cells.Get(10, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSn_Sheet1.Cells.Get(10, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(11, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(11, 0).Font = Nothing
        Me.sprSn_Sheet1.Cells.Get(11, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(11, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(11, 0).Value = "할인사유"
        Me.sprSn_Sheet1.Cells.Get(11, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType6.AllowEditorVerticalAlign = True
        ComboBoxCellType6.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType6.Editable = True
        Me.sprSn_Sheet1.Cells.Get(11, 1).CellType = ComboBoxCellType6
        Me.sprSn_Sheet1.Cells.Get(11, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSn_Sheet1.Cells.Get(11, 1).Locked = False
        Me.sprSn_Sheet1.Cells.Get(11, 1).Value = ""
        Me.sprSn_Sheet1.Cells.Get(11, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(12, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(12, 0).Font = Nothing
        Me.sprSn_Sheet1.Cells.Get(12, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(12, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(12, 0).Value = "미수금액"
        Me.sprSn_Sheet1.Cells.Get(12, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NumberCellType9.DecimalPlaces = 0
        NumberCellType9.MaximumValue = 1000000000.0R
        NumberCellType9.MinimumValue = -1000000000.0R
        NumberCellType9.Separator = ","
        NumberCellType9.ShowSeparator = True
        Me.sprSn_Sheet1.Cells.Get(12, 1).CellType = NumberCellType9
        Me.sprSn_Sheet1.Cells.Get(12, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSn_Sheet1.Cells.Get(12, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(13, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(13, 0).Font = Nothing
        Me.sprSn_Sheet1.Cells.Get(13, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(13, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(13, 0).Value = "미수사유"
        Me.sprSn_Sheet1.Cells.Get(13, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType7.AllowEditorVerticalAlign = True
        ComboBoxCellType7.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType7.Editable = True
        Me.sprSn_Sheet1.Cells.Get(13, 1).CellType = ComboBoxCellType7
        Me.sprSn_Sheet1.Cells.Get(13, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSn_Sheet1.Cells.Get(13, 1).Locked = False
        Me.sprSn_Sheet1.Cells.Get(13, 1).Value = ""
        Me.sprSn_Sheet1.Cells.Get(13, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(14, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(14, 0).Font = Nothing
        Me.sprSn_Sheet1.Cells.Get(14, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(14, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(14, 0).Value = "마감구분"
        Me.sprSn_Sheet1.Cells.Get(14, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        ComboBoxCellType8.AllowEditorVerticalAlign = True
        ComboBoxCellType8.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        ComboBoxCellType8.Editable = True
        Me.sprSn_Sheet1.Cells.Get(14, 1).CellType = ComboBoxCellType8
        Me.sprSn_Sheet1.Cells.Get(14, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSn_Sheet1.Cells.Get(14, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(15, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(15, 0).Font = Nothing
        Me.sprSn_Sheet1.Cells.Get(15, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(15, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(15, 0).Value = "사  용  자"
        Me.sprSn_Sheet1.Cells.Get(15, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(15, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprSn_Sheet1.Cells.Get(15, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(16, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(16, 0).Font = Nothing
        Me.sprSn_Sheet1.Cells.Get(16, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(16, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(16, 0).Value = "장애인의료"
        Me.sprSn_Sheet1.Cells.Get(16, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(16, 1).CellType = TextCellType12
        Me.sprSn_Sheet1.Cells.Get(16, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSn_Sheet1.Cells.Get(16, 1).Locked = True
        Me.sprSn_Sheet1.Cells.Get(16, 1).Value = ""
        Me.sprSn_Sheet1.Cells.Get(16, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(17, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(17, 0).Font = Nothing
        Me.sprSn_Sheet1.Cells.Get(17, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(17, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(17, 0).Value = "공급가액"
        Me.sprSn_Sheet1.Cells.Get(17, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(17, 1).CellType = TextCellType13
        Me.sprSn_Sheet1.Cells.Get(17, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSn_Sheet1.Cells.Get(17, 1).Locked = True
        Me.sprSn_Sheet1.Cells.Get(17, 1).Value = ""
        Me.sprSn_Sheet1.Cells.Get(17, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(18, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(18, 0).Font = Nothing
        Me.sprSn_Sheet1.Cells.Get(18, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(18, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(18, 0).Value = "부가세액"
        Me.sprSn_Sheet1.Cells.Get(18, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(18, 1).CellType = TextCellType14
        Me.sprSn_Sheet1.Cells.Get(18, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSn_Sheet1.Cells.Get(18, 1).Locked = True
        Me.sprSn_Sheet1.Cells.Get(18, 1).Value = ""
        Me.sprSn_Sheet1.Cells.Get(18, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(19, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(19, 0).Font = Nothing
        Me.sprSn_Sheet1.Cells.Get(19, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(19, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(19, 0).Value = "기수납액"
        Me.sprSn_Sheet1.Cells.Get(19, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(19, 1).CellType = TextCellType15
        Me.sprSn_Sheet1.Cells.Get(19, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSn_Sheet1.Cells.Get(19, 1).Locked = True
        Me.sprSn_Sheet1.Cells.Get(19, 1).Value = ""
        Me.sprSn_Sheet1.Cells.Get(19, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(20, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(20, 0).Font = Nothing
        Me.sprSn_Sheet1.Cells.Get(20, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(20, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(20, 0).Value = "기납할인금액"
        Me.sprSn_Sheet1.Cells.Get(20, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(20, 1).CellType = TextCellType16
        Me.sprSn_Sheet1.Cells.Get(20, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSn_Sheet1.Cells.Get(20, 1).Locked = True
        Me.sprSn_Sheet1.Cells.Get(20, 1).Value = ""
        Me.sprSn_Sheet1.Cells.Get(20, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(21, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(21, 0).Font = Nothing
        Me.sprSn_Sheet1.Cells.Get(21, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(21, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(21, 0).Value = "기납미수금액"
        Me.sprSn_Sheet1.Cells.Get(21, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(21, 1).CellType = TextCellType17
        Me.sprSn_Sheet1.Cells.Get(21, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSn_Sheet1.Cells.Get(21, 1).Locked = True
        Me.sprSn_Sheet1.Cells.Get(21, 1).Value = ""
        Me.sprSn_Sheet1.Cells.Get(21, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(22, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(114, Byte), Integer), CType(CType(188, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(22, 0).Font = Nothing
        Me.sprSn_Sheet1.Cells.Get(22, 0).ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sprSn_Sheet1.Cells.Get(22, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(22, 0).Value = "미납금액"
        Me.sprSn_Sheet1.Cells.Get(22, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.Cells.Get(22, 1).CellType = TextCellType18
        Me.sprSn_Sheet1.Cells.Get(22, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.sprSn_Sheet1.Cells.Get(22, 1).Value = ""
        Me.sprSn_Sheet1.Cells.Get(22, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSn_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSn_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.sprSn_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSn_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSn_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSn_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.sprSn_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterDefaultEnhanced"
        Me.sprSn_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSn_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSn_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSn_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.sprSn_Sheet1.ColumnHeader.Visible = False
        Me.sprSn_Sheet1.Columns.Get(0).Width = 143.0!
        Me.sprSn_Sheet1.Columns.Get(1).Width = 135.0!
        Me.sprSn_Sheet1.Columns.Get(2).Visible = False
        Me.sprSn_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSn_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSn_Sheet1.DefaultStyle.Locked = False
        Me.sprSn_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSn_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSn_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.sprSn_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSn_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSn_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprSn_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.sprSn_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefaultEnhanced"
        Me.sprSn_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprSn_Sheet1.GrayAreaBackColor = System.Drawing.Color.White
        Me.sprSn_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprSn_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSn_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSn_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.sprSn_Sheet1.RowHeader.Visible = False
        Me.sprSn_Sheet1.Rows.Get(0).Height = 22.0!
        Me.sprSn_Sheet1.Rows.Get(1).Height = 22.0!
        Me.sprSn_Sheet1.Rows.Get(2).Height = 22.0!
        Me.sprSn_Sheet1.Rows.Get(3).Height = 22.0!
        Me.sprSn_Sheet1.Rows.Get(4).Height = 22.0!
        Me.sprSn_Sheet1.Rows.Get(5).Height = 22.0!
        Me.sprSn_Sheet1.Rows.Get(6).Height = 22.0!
        Me.sprSn_Sheet1.Rows.Get(7).Height = 22.0!
        Me.sprSn_Sheet1.Rows.Get(8).Height = 22.0!
        Me.sprSn_Sheet1.Rows.Get(9).Height = 22.0!
        Me.sprSn_Sheet1.Rows.Get(10).Height = 22.0!
        Me.sprSn_Sheet1.Rows.Get(11).Height = 22.0!
        Me.sprSn_Sheet1.Rows.Get(12).Height = 22.0!
        Me.sprSn_Sheet1.Rows.Get(13).Height = 22.0!
        Me.sprSn_Sheet1.Rows.Get(14).Height = 22.0!
        Me.sprSn_Sheet1.Rows.Get(15).Height = 22.0!
        Me.sprSn_Sheet1.Rows.Get(16).Height = 22.0!
        Me.sprSn_Sheet1.Rows.Get(17).Height = 22.0!
        Me.sprSn_Sheet1.Rows.Get(18).Height = 22.0!
        Me.sprSn_Sheet1.Rows.Get(19).Height = 22.0!
        Me.sprSn_Sheet1.Rows.Get(20).Height = 22.0!
        Me.sprSn_Sheet1.Rows.Get(21).Height = 22.0!
        Me.sprSn_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.sprSn_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.sprSn_Sheet1.SheetCornerStyle.Locked = False
        Me.sprSn_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprSn_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'PanelEx7
        '
        Me.PanelEx7.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx7.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PanelEx7.Controls.Add(Me.chkCardManual)
        Me.PanelEx7.Controls.Add(Me.txtNumber)
        Me.PanelEx7.Controls.Add(Me.LabelX1)
        Me.PanelEx7.Controls.Add(Me.dtpSnymd)
        Me.PanelEx7.Controls.Add(Me.LabelX5)
        Me.PanelEx7.Controls.Add(Me.LabelX4)
        Me.PanelEx7.Controls.Add(Me.LabelX3)
        Me.PanelEx7.Controls.Add(Me.LabelX2)
        Me.PanelEx7.Controls.Add(Me.txtYuhyung)
        Me.PanelEx7.Controls.Add(Me.txtMisuTotal)
        Me.PanelEx7.Controls.Add(Me.txtSuname)
        Me.PanelEx7.Controls.Add(Me.txtChart)
        Me.PanelEx7.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx7.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx7.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx7.Name = "PanelEx7"
        Me.PanelEx7.Size = New System.Drawing.Size(314, 118)
        Me.PanelEx7.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx7.Style.BackColor1.Color = System.Drawing.Color.White
        Me.PanelEx7.Style.BackColor2.Color = System.Drawing.Color.White
        Me.PanelEx7.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx7.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx7.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx7.Style.GradientAngle = 90
        Me.PanelEx7.TabIndex = 0
        '
        'chkCardManual
        '
        Me.chkCardManual.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkCardManual.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkCardManual.Location = New System.Drawing.Point(201, 95)
        Me.chkCardManual.Name = "chkCardManual"
        Me.chkCardManual.Size = New System.Drawing.Size(103, 13)
        Me.chkCardManual.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkCardManual.TabIndex = 475
        Me.chkCardManual.Text = "카드수기전표"
        Me.chkCardManual.TextColor = System.Drawing.Color.Blue
        Me.chkCardManual.Visible = False
        '
        'txtNumber
        '
        Me.txtNumber.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtNumber.BackgroundStyle.Class = "TextBoxBorder"
        Me.txtNumber.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtNumber.Location = New System.Drawing.Point(77, 92)
        Me.txtNumber.Mask = "000000-00000"
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.ReadOnly = True
        Me.txtNumber.Size = New System.Drawing.Size(116, 20)
        Me.txtNumber.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.txtNumber.TabIndex = 68
        Me.txtNumber.Text = ""
        Me.txtNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.MidnightBlue
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.FontBold = True
        Me.LabelX1.ForeColor = System.Drawing.Color.White
        Me.LabelX1.Location = New System.Drawing.Point(3, 92)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(71, 21)
        Me.LabelX1.Symbol = ChrW(&HF0DA)
        Me.LabelX1.SymbolSize = 10.0!
        Me.LabelX1.TabIndex = 67
        Me.LabelX1.Text = "영수번호"
        '
        'dtpSnymd
        '
        '
        '
        '
        Me.dtpSnymd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpSnymd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSnymd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpSnymd.ButtonDropDown.Visible = True
        Me.dtpSnymd.Enabled = False
        Me.dtpSnymd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.dtpSnymd.IsPopupCalendarOpen = False
        Me.dtpSnymd.Location = New System.Drawing.Point(77, 3)
        '
        '
        '
        Me.dtpSnymd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSnymd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpSnymd.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dtpSnymd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpSnymd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpSnymd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpSnymd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpSnymd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpSnymd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpSnymd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSnymd.MonthCalendar.DisplayMonth = New Date(2017, 7, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.dtpSnymd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpSnymd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpSnymd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpSnymd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSnymd.MonthCalendar.TodayButtonVisible = True
        Me.dtpSnymd.Name = "dtpSnymd"
        Me.dtpSnymd.Size = New System.Drawing.Size(115, 21)
        Me.dtpSnymd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpSnymd.TabIndex = 66
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.MidnightBlue
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.FontBold = True
        Me.LabelX5.ForeColor = System.Drawing.Color.White
        Me.LabelX5.Location = New System.Drawing.Point(3, 3)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(71, 21)
        Me.LabelX5.Symbol = ChrW(&HF0DA)
        Me.LabelX5.SymbolSize = 10.0!
        Me.LabelX5.TabIndex = 65
        Me.LabelX5.Text = "수납일자"
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.MidnightBlue
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.FontBold = True
        Me.LabelX4.ForeColor = System.Drawing.Color.White
        Me.LabelX4.Location = New System.Drawing.Point(3, 69)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(71, 21)
        Me.LabelX4.Symbol = ChrW(&HF0DA)
        Me.LabelX4.SymbolSize = 10.0!
        Me.LabelX4.TabIndex = 60
        Me.LabelX4.Text = "전미수금"
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.MidnightBlue
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.FontBold = True
        Me.LabelX3.ForeColor = System.Drawing.Color.White
        Me.LabelX3.Location = New System.Drawing.Point(3, 47)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(71, 21)
        Me.LabelX3.Symbol = ChrW(&HF0DA)
        Me.LabelX3.SymbolSize = 10.0!
        Me.LabelX3.TabIndex = 60
        Me.LabelX3.Text = "수진자명"
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.MidnightBlue
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.FontBold = True
        Me.LabelX2.ForeColor = System.Drawing.Color.White
        Me.LabelX2.Location = New System.Drawing.Point(3, 25)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(71, 21)
        Me.LabelX2.Symbol = ChrW(&HF0DA)
        Me.LabelX2.SymbolSize = 10.0!
        Me.LabelX2.TabIndex = 60
        Me.LabelX2.Text = "차트번호"
        '
        'txtYuhyung
        '
        Me.txtYuhyung.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtYuhyung.Border.Class = "TextBoxBorder"
        Me.txtYuhyung.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtYuhyung.Location = New System.Drawing.Point(164, 25)
        Me.txtYuhyung.Name = "txtYuhyung"
        Me.txtYuhyung.PreventEnterBeep = True
        Me.txtYuhyung.ReadOnly = True
        Me.txtYuhyung.Size = New System.Drawing.Size(28, 21)
        Me.txtYuhyung.TabIndex = 58
        '
        'txtMisuTotal
        '
        Me.txtMisuTotal.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtMisuTotal.Border.Class = "TextBoxBorder"
        Me.txtMisuTotal.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtMisuTotal.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtMisuTotal.ForeColor = System.Drawing.Color.Red
        Me.txtMisuTotal.Location = New System.Drawing.Point(77, 69)
        Me.txtMisuTotal.Name = "txtMisuTotal"
        Me.txtMisuTotal.PreventEnterBeep = True
        Me.txtMisuTotal.ReadOnly = True
        Me.txtMisuTotal.Size = New System.Drawing.Size(88, 21)
        Me.txtMisuTotal.TabIndex = 59
        Me.txtMisuTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSuname
        '
        Me.txtSuname.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtSuname.Border.Class = "TextBoxBorder"
        Me.txtSuname.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSuname.Location = New System.Drawing.Point(77, 47)
        Me.txtSuname.Name = "txtSuname"
        Me.txtSuname.PreventEnterBeep = True
        Me.txtSuname.ReadOnly = True
        Me.txtSuname.Size = New System.Drawing.Size(88, 21)
        Me.txtSuname.TabIndex = 59
        '
        'txtChart
        '
        Me.txtChart.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtChart.Border.Class = "TextBoxBorder"
        Me.txtChart.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChart.Location = New System.Drawing.Point(77, 25)
        Me.txtChart.Name = "txtChart"
        Me.txtChart.PreventEnterBeep = True
        Me.txtChart.ReadOnly = True
        Me.txtChart.Size = New System.Drawing.Size(88, 21)
        Me.txtChart.TabIndex = 59
        '
        '화면저장
        '
        Me.화면저장.GlobalItem = False
        Me.화면저장.Name = "화면저장"
        Me.화면저장.Text = "화면저장"
        '
        '화면초기화
        '
        Me.화면초기화.GlobalItem = False
        Me.화면초기화.Name = "화면초기화"
        Me.화면초기화.Text = "화면초기화"
        '
        'frmSuNap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(597, 832)
        Me.Controls.Add(Me.PanelEx3)
        Me.Controls.Add(Me.PanelEx2)
        Me.Controls.Add(Me.pnlButton)
        Me.Controls.Add(Me.PanelEx1)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSuNap"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "수납처리"
        Me.PanelEx1.ResumeLayout(False)
        Me.pnlButton.ResumeLayout(False)
        Me.PanelEx2.ResumeLayout(False)
        CType(Me.sprCare, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprCare_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx6.ResumeLayout(False)
        Me.PanelEx3.ResumeLayout(False)
        Me.PanelEx5.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        CType(Me.dtpBankDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCashAuth.ResumeLayout(False)
        Me.grpCashAuth3.ResumeLayout(False)
        Me.grpCashAuth2.ResumeLayout(False)
        Me.grpInfo.ResumeLayout(False)
        Me.grpMemo.ResumeLayout(False)
        Me.grpGyobu.ResumeLayout(False)
        Me.grpSaup.ResumeLayout(False)
        Me.GroupPanel6.ResumeLayout(False)
        Me.GroupPanel6.PerformLayout()
        Me.PanelEx4.ResumeLayout(False)
        CType(Me.sprSn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprSn_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx7.ResumeLayout(False)
        CType(Me.dtpSnymd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
