Partial Class frmSeReceipt
    Inherits DevComponents.DotNetBar.OfficeForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Scrollbarrenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim Scrollbarrenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim GcTextBoxCellType1 As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSeReceipt))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.pnlSelect = New DevComponents.DotNetBar.PanelEx()
        Me.btnMessageClear = New DevComponents.DotNetBar.ButtonX()
        Me.btnMessageSave = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.txtBigo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.tdbdJo2 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.cmdJo = New DevComponents.DotNetBar.ButtonX()
        Me.CmbGubun = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.optGein = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optAll = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.PanelEx5 = New DevComponents.DotNetBar.PanelEx()
        Me.txtMemo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.tdbdJo1 = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.btnGb = New DevComponents.DotNetBar.ButtonX()
        Me.CmdSearch = New DevComponents.DotNetBar.ButtonX()
        Me.TxtName = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TxtSex = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.optWe = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optIb = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.TxtChart = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TxtNum = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.PanelEx4 = New DevComponents.DotNetBar.PanelEx()
        Me.TxtHbKumak = New cybeLio.MoneyTextboxX()
        Me.TxtUser = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TxtHbUser = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.PanelEx3 = New DevComponents.DotNetBar.PanelEx()
        Me.txtJongbl = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.txtBsCode = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtYuhyung = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.txtAccKumak = New cybeLio.MoneyTextboxX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.TxtInKumakCard = New cybeLio.MoneyTextboxX()
        Me.TxtInKumak = New cybeLio.MoneyTextboxX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.Bar = New System.Windows.Forms.ProgressBar()
        Me.spr = New FarPoint.Win.Spread.FpSpread()
        Me.spr_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.PanelEx6 = New DevComponents.DotNetBar.PanelEx()
        Me.chkNotDaySum = New DevExpress.XtraEditors.CheckEdit()
        Me.tdbDate = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.cmdShow = New DevComponents.DotNetBar.ButtonX()
        Me.btnM_youngsuPrev = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdSave = New DevComponents.DotNetBar.ButtonX()
        Me.cmdPrinter = New DevComponents.DotNetBar.ButtonX()
        Me.cmdCancel = New DevComponents.DotNetBar.ButtonX()
        Me.cmdDelete = New DevComponents.DotNetBar.ButtonX()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.cmdList = New DevComponents.DotNetBar.ButtonX()
        Me.btnM_ListPrev = New DevComponents.DotNetBar.ButtonItem()
        Me.cmdListExcel = New DevComponents.DotNetBar.ButtonX()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.pnlSelect.SuspendLayout()
        CType(Me.tdbdJo2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.PanelEx5.SuspendLayout()
        CType(Me.tdbdJo1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx1.SuspendLayout()
        Me.PanelEx4.SuspendLayout()
        Me.PanelEx3.SuspendLayout()
        Me.PanelEx2.SuspendLayout()
        CType(Me.spr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spr_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx6.SuspendLayout()
        CType(Me.chkNotDaySum.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tdbDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlSelect)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Bar)
        Me.SplitContainer1.Panel2.Controls.Add(Me.spr)
        Me.SplitContainer1.Panel2.Controls.Add(Me.PanelEx6)
        Me.SplitContainer1.Size = New System.Drawing.Size(1301, 787)
        Me.SplitContainer1.SplitterDistance = 210
        Me.SplitContainer1.TabIndex = 0
        '
        'pnlSelect
        '
        Me.pnlSelect.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlSelect.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.pnlSelect.Controls.Add(Me.btnMessageClear)
        Me.pnlSelect.Controls.Add(Me.btnMessageSave)
        Me.pnlSelect.Controls.Add(Me.LabelX3)
        Me.pnlSelect.Controls.Add(Me.txtBigo)
        Me.pnlSelect.Controls.Add(Me.tdbdJo2)
        Me.pnlSelect.Controls.Add(Me.cmdJo)
        Me.pnlSelect.Controls.Add(Me.CmbGubun)
        Me.pnlSelect.Controls.Add(Me.Panel1)
        Me.pnlSelect.Controls.Add(Me.LabelX1)
        Me.pnlSelect.Controls.Add(Me.PanelEx5)
        Me.pnlSelect.Controls.Add(Me.tdbdJo1)
        Me.pnlSelect.Controls.Add(Me.PanelEx1)
        Me.pnlSelect.Controls.Add(Me.PanelEx4)
        Me.pnlSelect.Controls.Add(Me.PanelEx3)
        Me.pnlSelect.Controls.Add(Me.PanelEx2)
        Me.pnlSelect.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlSelect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSelect.Location = New System.Drawing.Point(0, 0)
        Me.pnlSelect.Name = "pnlSelect"
        Me.pnlSelect.Size = New System.Drawing.Size(210, 787)
        Me.pnlSelect.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlSelect.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.pnlSelect.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.pnlSelect.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlSelect.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlSelect.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlSelect.Style.GradientAngle = 90
        Me.pnlSelect.TabIndex = 0
        '
        'btnMessageClear
        '
        Me.btnMessageClear.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnMessageClear.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnMessageClear.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnMessageClear.Location = New System.Drawing.Point(156, 596)
        Me.btnMessageClear.Name = "btnMessageClear"
        Me.btnMessageClear.Size = New System.Drawing.Size(43, 17)
        Me.btnMessageClear.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnMessageClear.TabIndex = 183
        Me.btnMessageClear.Text = "초기화"
        '
        'btnMessageSave
        '
        Me.btnMessageSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnMessageSave.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnMessageSave.Font = New System.Drawing.Font("굴림", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.btnMessageSave.Location = New System.Drawing.Point(115, 596)
        Me.btnMessageSave.Name = "btnMessageSave"
        Me.btnMessageSave.Size = New System.Drawing.Size(39, 17)
        Me.btnMessageSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btnMessageSave.TabIndex = 182
        Me.btnMessageSave.Text = "저장"
        '
        'LabelX3
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.ForeColor = System.Drawing.Color.Blue
        Me.LabelX3.Location = New System.Drawing.Point(12, 598)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(68, 14)
        Me.LabelX3.TabIndex = 166
        Me.LabelX3.Text = "출력메세지"
        '
        'txtBigo
        '
        '
        '
        '
        Me.txtBigo.Border.Class = "TextBoxBorder"
        Me.txtBigo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtBigo.Location = New System.Drawing.Point(12, 614)
        Me.txtBigo.Multiline = True
        Me.txtBigo.Name = "txtBigo"
        Me.txtBigo.PreventEnterBeep = True
        Me.txtBigo.Size = New System.Drawing.Size(188, 42)
        Me.txtBigo.TabIndex = 150
        Me.txtBigo.Text = "영수인 및 환수인이 없는 영수증은 인정되지 않습니다."
        '
        'tdbdJo2
        '
        '
        '
        '
        Me.tdbdJo2.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.tdbdJo2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.tdbdJo2.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.tdbdJo2.ButtonDropDown.Visible = True
        Me.tdbdJo2.IsPopupCalendarOpen = False
        Me.tdbdJo2.Location = New System.Drawing.Point(12, 120)
        '
        '
        '
        '
        '
        '
        Me.tdbdJo2.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tdbdJo2.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.tdbdJo2.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.tdbdJo2.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.tdbdJo2.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.tdbdJo2.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.tdbdJo2.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.tdbdJo2.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.tdbdJo2.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.tdbdJo2.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tdbdJo2.MonthCalendar.DisplayMonth = New Date(2018, 10, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.tdbdJo2.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.tdbdJo2.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.tdbdJo2.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.tdbdJo2.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tdbdJo2.MonthCalendar.TodayButtonVisible = True
        Me.tdbdJo2.Name = "tdbdJo2"
        Me.tdbdJo2.Size = New System.Drawing.Size(114, 21)
        Me.tdbdJo2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.tdbdJo2.TabIndex = 2
        '
        'cmdJo
        '
        Me.cmdJo.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdJo.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.cmdJo.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.cmdJo.CustomColorName = "MyColors1"
        Me.cmdJo.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.cmdJo.Location = New System.Drawing.Point(132, 94)
        Me.cmdJo.Name = "cmdJo"
        Me.cmdJo.Size = New System.Drawing.Size(68, 47)
        Me.cmdJo.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdJo.SubItemsExpandWidth = 10
        Me.cmdJo.Symbol = ChrW(&HF002)
        Me.cmdJo.TabIndex = 134
        Me.cmdJo.Text = "조회"
        '
        'CmbGubun
        '
        Me.CmbGubun.DisplayMember = "Text"
        Me.CmbGubun.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.CmbGubun.FormattingEnabled = True
        Me.CmbGubun.ItemHeight = 15
        Me.CmbGubun.Location = New System.Drawing.Point(12, 23)
        Me.CmbGubun.Name = "CmbGubun"
        Me.CmbGubun.Size = New System.Drawing.Size(136, 21)
        Me.CmbGubun.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.CmbGubun.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.optGein)
        Me.Panel1.Controls.Add(Me.optAll)
        Me.Panel1.Location = New System.Drawing.Point(4, 63)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(138, 23)
        Me.Panel1.TabIndex = 134
        '
        'optGein
        '
        Me.optGein.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.optGein.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optGein.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optGein.Location = New System.Drawing.Point(68, 0)
        Me.optGein.Name = "optGein"
        Me.optGein.Size = New System.Drawing.Size(63, 23)
        Me.optGein.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.optGein.TabIndex = 2
        Me.optGein.Text = "개인별"
        '
        'optAll
        '
        Me.optAll.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.optAll.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optAll.Checked = True
        Me.optAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optAll.CheckValue = "Y"
        Me.optAll.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optAll.Location = New System.Drawing.Point(8, 0)
        Me.optAll.Name = "optAll"
        Me.optAll.Size = New System.Drawing.Size(57, 23)
        Me.optAll.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.optAll.TabIndex = 0
        Me.optAll.Text = "전체"
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX1.Location = New System.Drawing.Point(154, 26)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(46, 19)
        Me.LabelX1.TabIndex = 1
        Me.LabelX1.Text = "영수증"
        '
        'PanelEx5
        '
        Me.PanelEx5.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx5.Controls.Add(Me.txtMemo)
        Me.PanelEx5.Controls.Add(Me.LabelX20)
        Me.PanelEx5.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx5.Location = New System.Drawing.Point(12, 661)
        Me.PanelEx5.Name = "PanelEx5"
        Me.PanelEx5.Size = New System.Drawing.Size(188, 106)
        Me.PanelEx5.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx5.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx5.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelEx5.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx5.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx5.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx5.Style.GradientAngle = 90
        Me.PanelEx5.TabIndex = 7
        '
        'txtMemo
        '
        Me.txtMemo.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtMemo.Border.Class = "TextBoxBorder"
        Me.txtMemo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtMemo.DisabledBackColor = System.Drawing.Color.White
        Me.txtMemo.ForeColor = System.Drawing.Color.Black
        Me.txtMemo.Location = New System.Drawing.Point(12, 36)
        Me.txtMemo.Multiline = True
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.PreventEnterBeep = True
        Me.txtMemo.Size = New System.Drawing.Size(164, 59)
        Me.txtMemo.TabIndex = 0
        '
        'LabelX20
        '
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX20.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX20.Location = New System.Drawing.Point(7, 10)
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Size = New System.Drawing.Size(59, 23)
        Me.LabelX20.TabIndex = 0
        Me.LabelX20.Text = "수납적요"
        Me.LabelX20.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'tdbdJo1
        '
        '
        '
        '
        Me.tdbdJo1.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.tdbdJo1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.tdbdJo1.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.tdbdJo1.ButtonDropDown.Visible = True
        Me.tdbdJo1.IsPopupCalendarOpen = False
        Me.tdbdJo1.Location = New System.Drawing.Point(12, 93)
        '
        '
        '
        '
        '
        '
        Me.tdbdJo1.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tdbdJo1.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.tdbdJo1.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.tdbdJo1.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.tdbdJo1.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.tdbdJo1.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.tdbdJo1.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.tdbdJo1.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.tdbdJo1.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.tdbdJo1.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tdbdJo1.MonthCalendar.DisplayMonth = New Date(2018, 10, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.tdbdJo1.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.tdbdJo1.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.tdbdJo1.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.tdbdJo1.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tdbdJo1.MonthCalendar.TodayButtonVisible = True
        Me.tdbdJo1.Name = "tdbdJo1"
        Me.tdbdJo1.Size = New System.Drawing.Size(114, 21)
        Me.tdbdJo1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.tdbdJo1.TabIndex = 1
        '
        'PanelEx1
        '
        Me.PanelEx1.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx1.Controls.Add(Me.btnGb)
        Me.PanelEx1.Controls.Add(Me.CmdSearch)
        Me.PanelEx1.Controls.Add(Me.TxtName)
        Me.PanelEx1.Controls.Add(Me.TxtSex)
        Me.PanelEx1.Controls.Add(Me.LabelX5)
        Me.PanelEx1.Controls.Add(Me.LabelX9)
        Me.PanelEx1.Controls.Add(Me.optWe)
        Me.PanelEx1.Controls.Add(Me.optIb)
        Me.PanelEx1.Controls.Add(Me.TxtChart)
        Me.PanelEx1.Controls.Add(Me.TxtNum)
        Me.PanelEx1.Controls.Add(Me.LabelX7)
        Me.PanelEx1.Controls.Add(Me.LabelX6)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx1.Location = New System.Drawing.Point(12, 152)
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Size = New System.Drawing.Size(188, 127)
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx1.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        Me.PanelEx1.TabIndex = 3
        '
        'btnGb
        '
        Me.btnGb.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnGb.BackColor = System.Drawing.Color.LightSeaGreen
        Me.btnGb.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnGb.Location = New System.Drawing.Point(150, 13)
        Me.btnGb.Name = "btnGb"
        Me.btnGb.Size = New System.Drawing.Size(33, 20)
        Me.btnGb.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnGb.TabIndex = 2
        Me.btnGb.Text = "내역"
        Me.btnGb.TextColor = System.Drawing.Color.White
        '
        'CmdSearch
        '
        Me.CmdSearch.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.CmdSearch.BackColor = System.Drawing.SystemColors.HotTrack
        Me.CmdSearch.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.CmdSearch.Location = New System.Drawing.Point(150, 40)
        Me.CmdSearch.Name = "CmdSearch"
        Me.CmdSearch.Size = New System.Drawing.Size(33, 20)
        Me.CmdSearch.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CmdSearch.TabIndex = 4
        Me.CmdSearch.Text = "조회"
        Me.CmdSearch.TextColor = System.Drawing.Color.White
        '
        'TxtName
        '
        Me.TxtName.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TxtName.Border.Class = "TextBoxBorder"
        Me.TxtName.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TxtName.DisabledBackColor = System.Drawing.Color.White
        Me.TxtName.ForeColor = System.Drawing.Color.Black
        Me.TxtName.Location = New System.Drawing.Point(43, 95)
        Me.TxtName.Name = "TxtName"
        Me.TxtName.PreventEnterBeep = True
        Me.TxtName.Size = New System.Drawing.Size(68, 21)
        Me.TxtName.TabIndex = 7
        '
        'TxtSex
        '
        Me.TxtSex.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TxtSex.Border.Class = "TextBoxBorder"
        Me.TxtSex.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TxtSex.DisabledBackColor = System.Drawing.Color.White
        Me.TxtSex.ForeColor = System.Drawing.Color.Black
        Me.TxtSex.Location = New System.Drawing.Point(147, 95)
        Me.TxtSex.MaxLength = 4
        Me.TxtSex.Name = "TxtSex"
        Me.TxtSex.PreventEnterBeep = True
        Me.TxtSex.Size = New System.Drawing.Size(29, 21)
        Me.TxtSex.TabIndex = 9
        '
        'LabelX5
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Location = New System.Drawing.Point(107, 95)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(37, 23)
        Me.LabelX5.TabIndex = 8
        Me.LabelX5.Text = "성별"
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX9
        '
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Location = New System.Drawing.Point(2, 95)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(37, 23)
        Me.LabelX9.TabIndex = 114
        Me.LabelX9.Text = "성명"
        Me.LabelX9.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'optWe
        '
        Me.optWe.BackColor = System.Drawing.Color.PaleTurquoise
        Me.optWe.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.optWe.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optWe.Checked = True
        Me.optWe.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optWe.CheckValue = "Y"
        Me.optWe.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optWe.Location = New System.Drawing.Point(96, 66)
        Me.optWe.Name = "optWe"
        Me.optWe.Size = New System.Drawing.Size(52, 23)
        Me.optWe.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.optWe.TabIndex = 6
        Me.optWe.Text = "외래"
        '
        'optIb
        '
        Me.optIb.BackColor = System.Drawing.Color.Azure
        Me.optIb.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.optIb.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optIb.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.optIb.Location = New System.Drawing.Point(31, 66)
        Me.optIb.Name = "optIb"
        Me.optIb.Size = New System.Drawing.Size(51, 23)
        Me.optIb.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.optIb.TabIndex = 5
        Me.optIb.Text = "입원"
        '
        'TxtChart
        '
        Me.TxtChart.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TxtChart.Border.Class = "TextBoxBorder"
        Me.TxtChart.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TxtChart.DisabledBackColor = System.Drawing.Color.White
        Me.TxtChart.ForeColor = System.Drawing.Color.Black
        Me.TxtChart.Location = New System.Drawing.Point(72, 39)
        Me.TxtChart.Name = "TxtChart"
        Me.TxtChart.PreventEnterBeep = True
        Me.TxtChart.Size = New System.Drawing.Size(76, 21)
        Me.TxtChart.TabIndex = 3
        '
        'TxtNum
        '
        Me.TxtNum.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TxtNum.Border.Class = "TextBoxBorder"
        Me.TxtNum.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TxtNum.DisabledBackColor = System.Drawing.Color.White
        Me.TxtNum.ForeColor = System.Drawing.Color.Black
        Me.TxtNum.Location = New System.Drawing.Point(72, 12)
        Me.TxtNum.MaxLength = 5
        Me.TxtNum.Name = "TxtNum"
        Me.TxtNum.PreventEnterBeep = True
        Me.TxtNum.Size = New System.Drawing.Size(76, 21)
        Me.TxtNum.TabIndex = 1
        '
        'LabelX7
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX7.Location = New System.Drawing.Point(7, 39)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(59, 23)
        Me.LabelX7.TabIndex = 0
        Me.LabelX7.Text = "차트번호"
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX6
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX6.Location = New System.Drawing.Point(7, 12)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(59, 23)
        Me.LabelX6.TabIndex = 0
        Me.LabelX6.Text = "일련번호"
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'PanelEx4
        '
        Me.PanelEx4.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx4.Controls.Add(Me.TxtHbKumak)
        Me.PanelEx4.Controls.Add(Me.TxtUser)
        Me.PanelEx4.Controls.Add(Me.TxtHbUser)
        Me.PanelEx4.Controls.Add(Me.LabelX15)
        Me.PanelEx4.Controls.Add(Me.LabelX12)
        Me.PanelEx4.Controls.Add(Me.LabelX14)
        Me.PanelEx4.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx4.Location = New System.Drawing.Point(12, 497)
        Me.PanelEx4.Name = "PanelEx4"
        Me.PanelEx4.Size = New System.Drawing.Size(188, 98)
        Me.PanelEx4.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx4.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx4.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelEx4.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx4.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx4.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx4.Style.GradientAngle = 90
        Me.PanelEx4.TabIndex = 6
        '
        'TxtHbKumak
        '
        '
        '
        '
        Me.TxtHbKumak.Border.Class = "TextBoxBorder"
        Me.TxtHbKumak.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TxtHbKumak.Location = New System.Drawing.Point(72, 39)
        Me.TxtHbKumak.MaxLength = 38
        Me.TxtHbKumak.Name = "TxtHbKumak"
        Me.TxtHbKumak.PreventEnterBeep = True
        Me.TxtHbKumak.Size = New System.Drawing.Size(104, 21)
        Me.TxtHbKumak.TabIndex = 1
        Me.TxtHbKumak.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtUser
        '
        Me.TxtUser.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TxtUser.Border.Class = "TextBoxBorder"
        Me.TxtUser.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TxtUser.DisabledBackColor = System.Drawing.Color.White
        Me.TxtUser.ForeColor = System.Drawing.Color.Black
        Me.TxtUser.Location = New System.Drawing.Point(72, 10)
        Me.TxtUser.Name = "TxtUser"
        Me.TxtUser.PreventEnterBeep = True
        Me.TxtUser.Size = New System.Drawing.Size(104, 21)
        Me.TxtUser.TabIndex = 0
        '
        'TxtHbUser
        '
        Me.TxtHbUser.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TxtHbUser.Border.Class = "TextBoxBorder"
        Me.TxtHbUser.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TxtHbUser.DisabledBackColor = System.Drawing.Color.White
        Me.TxtHbUser.ForeColor = System.Drawing.Color.Black
        Me.TxtHbUser.Location = New System.Drawing.Point(72, 67)
        Me.TxtHbUser.Name = "TxtHbUser"
        Me.TxtHbUser.PreventEnterBeep = True
        Me.TxtHbUser.Size = New System.Drawing.Size(104, 21)
        Me.TxtHbUser.TabIndex = 2
        '
        'LabelX15
        '
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX15.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX15.Location = New System.Drawing.Point(8, 66)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(59, 23)
        Me.LabelX15.TabIndex = 7
        Me.LabelX15.Text = "환수인"
        Me.LabelX15.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX12
        '
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.LabelX12.Location = New System.Drawing.Point(8, 38)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(59, 23)
        Me.LabelX12.TabIndex = 0
        Me.LabelX12.Text = "환불액"
        Me.LabelX12.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX14
        '
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX14.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX14.Location = New System.Drawing.Point(8, 10)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(59, 23)
        Me.LabelX14.TabIndex = 0
        Me.LabelX14.Text = "영수인"
        Me.LabelX14.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'PanelEx3
        '
        Me.PanelEx3.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx3.Controls.Add(Me.txtJongbl)
        Me.PanelEx3.Controls.Add(Me.LabelX4)
        Me.PanelEx3.Controls.Add(Me.txtBsCode)
        Me.PanelEx3.Controls.Add(Me.txtYuhyung)
        Me.PanelEx3.Controls.Add(Me.LabelX11)
        Me.PanelEx3.Controls.Add(Me.LabelX13)
        Me.PanelEx3.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx3.Location = New System.Drawing.Point(12, 284)
        Me.PanelEx3.Name = "PanelEx3"
        Me.PanelEx3.Size = New System.Drawing.Size(188, 100)
        Me.PanelEx3.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx3.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx3.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelEx3.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx3.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx3.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx3.Style.GradientAngle = 90
        Me.PanelEx3.TabIndex = 4
        '
        'txtJongbl
        '
        Me.txtJongbl.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtJongbl.Border.Class = "TextBoxBorder"
        Me.txtJongbl.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtJongbl.DisabledBackColor = System.Drawing.Color.White
        Me.txtJongbl.ForeColor = System.Drawing.Color.Black
        Me.txtJongbl.Location = New System.Drawing.Point(72, 66)
        Me.txtJongbl.Name = "txtJongbl"
        Me.txtJongbl.PreventEnterBeep = True
        Me.txtJongbl.Size = New System.Drawing.Size(104, 21)
        Me.txtJongbl.TabIndex = 2
        '
        'LabelX4
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Location = New System.Drawing.Point(29, 66)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(37, 23)
        Me.LabelX4.TabIndex = 111
        Me.LabelX4.Text = "종별"
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtBsCode
        '
        Me.txtBsCode.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtBsCode.Border.Class = "TextBoxBorder"
        Me.txtBsCode.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtBsCode.DisabledBackColor = System.Drawing.Color.White
        Me.txtBsCode.ForeColor = System.Drawing.Color.Black
        Me.txtBsCode.Location = New System.Drawing.Point(72, 39)
        Me.txtBsCode.Name = "txtBsCode"
        Me.txtBsCode.PreventEnterBeep = True
        Me.txtBsCode.Size = New System.Drawing.Size(104, 21)
        Me.txtBsCode.TabIndex = 1
        '
        'txtYuhyung
        '
        Me.txtYuhyung.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtYuhyung.Border.Class = "TextBoxBorder"
        Me.txtYuhyung.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtYuhyung.DisabledBackColor = System.Drawing.Color.White
        Me.txtYuhyung.ForeColor = System.Drawing.Color.Black
        Me.txtYuhyung.Location = New System.Drawing.Point(72, 12)
        Me.txtYuhyung.Name = "txtYuhyung"
        Me.txtYuhyung.PreventEnterBeep = True
        Me.txtYuhyung.Size = New System.Drawing.Size(104, 21)
        Me.txtYuhyung.TabIndex = 0
        '
        'LabelX11
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX11.Location = New System.Drawing.Point(7, 12)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(59, 23)
        Me.LabelX11.TabIndex = 0
        Me.LabelX11.Text = "보험유형"
        Me.LabelX11.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX13
        '
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.Location = New System.Drawing.Point(11, 39)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(55, 23)
        Me.LabelX13.TabIndex = 0
        Me.LabelX13.Text = "병동"
        Me.LabelX13.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx2.Controls.Add(Me.txtAccKumak)
        Me.PanelEx2.Controls.Add(Me.LabelX16)
        Me.PanelEx2.Controls.Add(Me.TxtInKumakCard)
        Me.PanelEx2.Controls.Add(Me.TxtInKumak)
        Me.PanelEx2.Controls.Add(Me.LabelX8)
        Me.PanelEx2.Controls.Add(Me.LabelX10)
        Me.PanelEx2.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx2.Location = New System.Drawing.Point(12, 389)
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Size = New System.Drawing.Size(188, 103)
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.PanelEx2.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelEx2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        Me.PanelEx2.TabIndex = 5
        '
        'txtAccKumak
        '
        '
        '
        '
        Me.txtAccKumak.Border.Class = "TextBoxBorder"
        Me.txtAccKumak.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtAccKumak.Location = New System.Drawing.Point(72, 70)
        Me.txtAccKumak.MaxLength = 38
        Me.txtAccKumak.Name = "txtAccKumak"
        Me.txtAccKumak.PreventEnterBeep = True
        Me.txtAccKumak.Size = New System.Drawing.Size(104, 21)
        Me.txtAccKumak.TabIndex = 4
        Me.txtAccKumak.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelX16
        '
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX16.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX16.Location = New System.Drawing.Point(7, 70)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(59, 23)
        Me.LabelX16.TabIndex = 4
        Me.LabelX16.Text = "통장수납"
        Me.LabelX16.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'TxtInKumakCard
        '
        '
        '
        '
        Me.TxtInKumakCard.Border.Class = "TextBoxBorder"
        Me.TxtInKumakCard.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TxtInKumakCard.Location = New System.Drawing.Point(72, 41)
        Me.TxtInKumakCard.MaxLength = 38
        Me.TxtInKumakCard.Name = "TxtInKumakCard"
        Me.TxtInKumakCard.PreventEnterBeep = True
        Me.TxtInKumakCard.Size = New System.Drawing.Size(104, 21)
        Me.TxtInKumakCard.TabIndex = 3
        Me.TxtInKumakCard.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtInKumak
        '
        '
        '
        '
        Me.TxtInKumak.Border.Class = "TextBoxBorder"
        Me.TxtInKumak.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TxtInKumak.Location = New System.Drawing.Point(72, 12)
        Me.TxtInKumak.MaxLength = 38
        Me.TxtInKumak.Name = "TxtInKumak"
        Me.TxtInKumak.PreventEnterBeep = True
        Me.TxtInKumak.Size = New System.Drawing.Size(104, 21)
        Me.TxtInKumak.TabIndex = 2
        Me.TxtInKumak.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelX8
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX8.Location = New System.Drawing.Point(7, 41)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(59, 23)
        Me.LabelX8.TabIndex = 0
        Me.LabelX8.Text = "카드수납"
        Me.LabelX8.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX10
        '
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.LabelX10.Location = New System.Drawing.Point(7, 12)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(59, 23)
        Me.LabelX10.TabIndex = 0
        Me.LabelX10.Text = "현금수납"
        Me.LabelX10.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'Bar
        '
        Me.Bar.Location = New System.Drawing.Point(2, 763)
        Me.Bar.Name = "Bar"
        Me.Bar.Size = New System.Drawing.Size(1080, 21)
        Me.Bar.TabIndex = 137
        Me.Bar.Visible = False
        '
        'spr
        '
        Me.spr.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.spr.Dock = System.Windows.Forms.DockStyle.Fill
        '
        '
        '
        Me.spr.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.spr.HorizontalScrollBar.Name = ""
        Scrollbarrenderer1.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        Scrollbarrenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Scrollbarrenderer1.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        Scrollbarrenderer1.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.spr.HorizontalScrollBar.Renderer = Scrollbarrenderer1
        Me.spr.Location = New System.Drawing.Point(0, 61)
        Me.spr.Name = "spr"
        Me.spr.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.spr_Sheet1})
        Me.spr.Size = New System.Drawing.Size(1087, 726)
        Me.spr.TabIndex = 29
        '
        '
        '
        Me.spr.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.spr.VerticalScrollBar.Name = ""
        Scrollbarrenderer2.ArrowColor = System.Drawing.Color.FromArgb(CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(121, Byte), Integer))
        Scrollbarrenderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Scrollbarrenderer2.BorderActiveColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        Scrollbarrenderer2.TrackBarBackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.spr.VerticalScrollBar.Renderer = Scrollbarrenderer2
        '
        'spr_Sheet1
        '
        Me.spr_Sheet1.Reset()
        Me.spr_Sheet1.SheetName = "Sheet1"
        Me.spr_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.spr_Sheet1.ColumnCount = 13
        Me.spr_Sheet1.ColumnHeader.RowCount = 2
        Me.spr_Sheet1.RowCount = 0
        Me.spr_Sheet1.RowHeader.ColumnCount = 0
        Me.spr_Sheet1.ActiveColumnIndex = -1
        Me.spr_Sheet1.ActiveRowIndex = -1
        Me.spr_Sheet1.ColumnFooter.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.ColumnFooter.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.ColumnFooter.DefaultStyle.Locked = False
        Me.spr_Sheet1.ColumnFooterSheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.ColumnFooterSheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.ColumnFooterSheetCornerStyle.Locked = False
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "회계일자"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 1).RowSpan = 2
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "일련번호"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 2).RowSpan = 2
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "시간"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 3).RowSpan = 2
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "차트번호"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 4).RowSpan = 2
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "수진자명"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 5).RowSpan = 2
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "수납적요"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 6).ColumnSpan = 2
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 6).RowSpan = 2
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "수납분류"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 8).RowSpan = 2
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 8).Value = "환불금액"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 9).ColumnSpan = 4
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 9).Value = "수납"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(0, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(1, 0).Value = "회계일자"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(1, 1).Value = "일련번호"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(1, 2).Value = "시간"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(1, 3).Value = "차트번호"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(1, 4).Value = "수진자명"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(1, 5).Value = "수납적요"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(1, 6).Value = "수납분류"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(1, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(1, 7).Value = "수납분류내용"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(1, 8).Value = "환불금액"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(1, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(1, 9).Value = "현금"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(1, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(1, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(1, 10).Value = "카드"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(1, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(1, 11).Value = "통장입금"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(1, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.Cells.Get(1, 12).Value = "합계"
        Me.spr_Sheet1.ColumnHeader.Cells.Get(1, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.ColumnHeader.DefaultStyle.Locked = False
        Me.spr_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Sheet1.Columns.Get(0).Label = "회계일자"
        Me.spr_Sheet1.Columns.Get(0).Locked = True
        Me.spr_Sheet1.Columns.Get(0).Tag = "회계일자"
        Me.spr_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.Columns.Get(0).Width = 85.0!
        Me.spr_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Sheet1.Columns.Get(1).Label = "일련번호"
        Me.spr_Sheet1.Columns.Get(1).Locked = True
        Me.spr_Sheet1.Columns.Get(1).Tag = "일련번호"
        Me.spr_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Sheet1.Columns.Get(2).Label = "시간"
        Me.spr_Sheet1.Columns.Get(2).Locked = True
        Me.spr_Sheet1.Columns.Get(2).Tag = "시간"
        Me.spr_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.Columns.Get(2).Width = 44.0!
        Me.spr_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Sheet1.Columns.Get(3).Label = "차트번호"
        Me.spr_Sheet1.Columns.Get(3).Locked = True
        Me.spr_Sheet1.Columns.Get(3).Tag = "차트번호"
        Me.spr_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.Columns.Get(3).Width = 70.0!
        Me.spr_Sheet1.Columns.Get(4).Label = "수진자명"
        Me.spr_Sheet1.Columns.Get(4).Locked = True
        Me.spr_Sheet1.Columns.Get(4).Tag = "수진자명"
        Me.spr_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.Columns.Get(4).Width = 56.0!
        GcTextBoxCellType1.BackgroundImage = New FarPoint.Win.Picture(CType(Nothing, System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top)
        GcTextBoxCellType1.ClearCollection = True
        GcTextBoxCellType1.Multiline = True
        GcTextBoxCellType1.ShortcutKeys.AddRange(New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry() {New GrapeCity.Win.Spread.InputMan.CellType.ShortcutDictionaryEntry(System.Windows.Forms.Keys.F2, "ShortcutClear")})
        Me.spr_Sheet1.Columns.Get(5).CellType = GcTextBoxCellType1
        Me.spr_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.spr_Sheet1.Columns.Get(5).Label = "수납적요"
        Me.spr_Sheet1.Columns.Get(5).Locked = True
        Me.spr_Sheet1.Columns.Get(5).Tag = "수납적요"
        Me.spr_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.Columns.Get(5).Width = 245.0!
        Me.spr_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.spr_Sheet1.Columns.Get(6).Label = "수납분류"
        Me.spr_Sheet1.Columns.Get(6).Locked = True
        Me.spr_Sheet1.Columns.Get(6).Tag = "수납분류"
        Me.spr_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.Columns.Get(6).Width = 20.0!
        Me.spr_Sheet1.Columns.Get(7).Label = "수납분류내용"
        Me.spr_Sheet1.Columns.Get(7).Locked = True
        Me.spr_Sheet1.Columns.Get(7).Tag = "수납분류내용"
        Me.spr_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.Columns.Get(7).Width = 98.0!
        Me.spr_Sheet1.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Sheet1.Columns.Get(8).Label = "환불금액"
        Me.spr_Sheet1.Columns.Get(8).Locked = True
        Me.spr_Sheet1.Columns.Get(8).Tag = "환불금액"
        Me.spr_Sheet1.Columns.Get(8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.Columns.Get(8).Width = 70.0!
        Me.spr_Sheet1.Columns.Get(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Sheet1.Columns.Get(9).Label = "현금"
        Me.spr_Sheet1.Columns.Get(9).Locked = True
        Me.spr_Sheet1.Columns.Get(9).Tag = "현금"
        Me.spr_Sheet1.Columns.Get(9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.Columns.Get(9).Width = 77.0!
        Me.spr_Sheet1.Columns.Get(10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Sheet1.Columns.Get(10).Label = "카드"
        Me.spr_Sheet1.Columns.Get(10).Locked = True
        Me.spr_Sheet1.Columns.Get(10).Tag = "카드"
        Me.spr_Sheet1.Columns.Get(10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.Columns.Get(10).Width = 77.0!
        Me.spr_Sheet1.Columns.Get(11).CellType = TextCellType1
        Me.spr_Sheet1.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Sheet1.Columns.Get(11).Label = "통장입금"
        Me.spr_Sheet1.Columns.Get(11).Locked = True
        Me.spr_Sheet1.Columns.Get(11).Tag = "통장입금"
        Me.spr_Sheet1.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.Columns.Get(11).Width = 77.0!
        Me.spr_Sheet1.Columns.Get(12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.spr_Sheet1.Columns.Get(12).Label = "합계"
        Me.spr_Sheet1.Columns.Get(12).Locked = True
        Me.spr_Sheet1.Columns.Get(12).Tag = "합계"
        Me.spr_Sheet1.Columns.Get(12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.Columns.Get(12).Width = 77.0!
        Me.spr_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.DefaultStyle.Locked = False
        Me.spr_Sheet1.FilterBar.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.FilterBar.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.FilterBar.DefaultStyle.Locked = False
        Me.spr_Sheet1.FilterBarHeaderStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.FilterBarHeaderStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.FilterBarHeaderStyle.Locked = False
        Me.spr_Sheet1.Protect = True
        Me.spr_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.spr_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.RowHeader.DefaultStyle.Locked = False
        Me.spr_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.spr_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.SheetCornerStyle.ForeColor = System.Drawing.Color.Empty
        Me.spr_Sheet1.SheetCornerStyle.Locked = False
        Me.spr_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.spr_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'PanelEx6
        '
        Me.PanelEx6.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx6.Controls.Add(Me.chkNotDaySum)
        Me.PanelEx6.Controls.Add(Me.tdbDate)
        Me.PanelEx6.Controls.Add(Me.LabelX2)
        Me.PanelEx6.Controls.Add(Me.cmdShow)
        Me.PanelEx6.Controls.Add(Me.cmdSave)
        Me.PanelEx6.Controls.Add(Me.cmdPrinter)
        Me.PanelEx6.Controls.Add(Me.cmdCancel)
        Me.PanelEx6.Controls.Add(Me.cmdDelete)
        Me.PanelEx6.Controls.Add(Me.cmdExit)
        Me.PanelEx6.Controls.Add(Me.cmdList)
        Me.PanelEx6.Controls.Add(Me.cmdListExcel)
        Me.PanelEx6.DisabledBackColor = System.Drawing.Color.Empty
        Me.PanelEx6.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelEx6.Location = New System.Drawing.Point(0, 0)
        Me.PanelEx6.Name = "PanelEx6"
        Me.PanelEx6.Size = New System.Drawing.Size(1087, 61)
        Me.PanelEx6.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx6.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.PanelEx6.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.PanelEx6.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.PanelEx6.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.PanelEx6.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx6.Style.GradientAngle = 90
        Me.PanelEx6.TabIndex = 133
        '
        'chkNotDaySum
        '
        Me.chkNotDaySum.Location = New System.Drawing.Point(211, 21)
        Me.chkNotDaySum.Name = "chkNotDaySum"
        Me.chkNotDaySum.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.chkNotDaySum.Properties.Appearance.Options.UseForeColor = True
        Me.chkNotDaySum.Properties.Caption = "일계제외"
        Me.chkNotDaySum.Size = New System.Drawing.Size(95, 20)
        Me.chkNotDaySum.TabIndex = 29
        '
        'tdbDate
        '
        '
        '
        '
        Me.tdbDate.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.tdbDate.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.tdbDate.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.tdbDate.ButtonDropDown.Visible = True
        Me.tdbDate.IsPopupCalendarOpen = False
        Me.tdbDate.Location = New System.Drawing.Point(80, 21)
        '
        '
        '
        '
        '
        '
        Me.tdbDate.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tdbDate.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.tdbDate.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.tdbDate.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.tdbDate.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.tdbDate.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.tdbDate.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.tdbDate.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.tdbDate.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.tdbDate.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tdbDate.MonthCalendar.DisplayMonth = New Date(2018, 10, 1, 0, 0, 0, 0)
        '
        '
        '
        Me.tdbDate.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.tdbDate.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.tdbDate.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.tdbDate.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.tdbDate.MonthCalendar.TodayButtonVisible = True
        Me.tdbDate.Name = "tdbDate"
        Me.tdbDate.Size = New System.Drawing.Size(125, 21)
        Me.tdbDate.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.tdbDate.TabIndex = 20
        '
        'LabelX2
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Location = New System.Drawing.Point(17, 24)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(57, 19)
        Me.LabelX2.TabIndex = 3
        Me.LabelX2.Text = "발행일자"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'cmdShow
        '
        Me.cmdShow.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdShow.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.cmdShow.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.cmdShow.CustomColorName = "MyColors1"
        Me.cmdShow.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.cmdShow.Location = New System.Drawing.Point(489, 7)
        Me.cmdShow.Name = "cmdShow"
        Me.cmdShow.Size = New System.Drawing.Size(86, 47)
        Me.cmdShow.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdShow.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnM_youngsuPrev})
        Me.cmdShow.Symbol = ChrW(&HF02F)
        Me.cmdShow.TabIndex = 21
        Me.cmdShow.Text = "영수증 출력"
        '
        'btnM_youngsuPrev
        '
        Me.btnM_youngsuPrev.GlobalItem = False
        Me.btnM_youngsuPrev.Name = "btnM_youngsuPrev"
        Me.btnM_youngsuPrev.Text = "미리보기"
        '
        'cmdSave
        '
        Me.cmdSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdSave.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.cmdSave.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.cmdSave.CustomColorName = "MyColors1"
        Me.cmdSave.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.cmdSave.Location = New System.Drawing.Point(837, 7)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(60, 47)
        Me.cmdSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdSave.Symbol = ChrW(&HF0C7)
        Me.cmdSave.TabIndex = 25
        Me.cmdSave.Text = "저장"
        '
        'cmdPrinter
        '
        Me.cmdPrinter.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdPrinter.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.cmdPrinter.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.cmdPrinter.CustomColorName = "MyColors1"
        Me.cmdPrinter.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.cmdPrinter.Location = New System.Drawing.Point(739, 7)
        Me.cmdPrinter.Name = "cmdPrinter"
        Me.cmdPrinter.Size = New System.Drawing.Size(75, 47)
        Me.cmdPrinter.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdPrinter.Symbol = ChrW(&HF013)
        Me.cmdPrinter.TabIndex = 24
        Me.cmdPrinter.Text = "프린터 설정"
        '
        'cmdCancel
        '
        Me.cmdCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdCancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.cmdCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.cmdCancel.CustomColorName = "MyColors1"
        Me.cmdCancel.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.cmdCancel.Location = New System.Drawing.Point(959, 7)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(60, 47)
        Me.cmdCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdCancel.Symbol = ChrW(&HF01E)
        Me.cmdCancel.TabIndex = 27
        Me.cmdCancel.Text = "취소"
        '
        'cmdDelete
        '
        Me.cmdDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdDelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.cmdDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.cmdDelete.CustomColorName = "MyColors1"
        Me.cmdDelete.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.cmdDelete.Location = New System.Drawing.Point(898, 7)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(60, 47)
        Me.cmdDelete.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdDelete.Symbol = ChrW(&HF014)
        Me.cmdDelete.TabIndex = 26
        Me.cmdDelete.Text = "삭제"
        '
        'cmdExit
        '
        Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExit.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.cmdExit.CustomColorName = "MyColors1"
        Me.cmdExit.HoverImage = CType(resources.GetObject("cmdExit.HoverImage"), System.Drawing.Image)
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.cmdExit.Location = New System.Drawing.Point(1020, 7)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.PressedImage = CType(resources.GetObject("cmdExit.PressedImage"), System.Drawing.Image)
        Me.cmdExit.Size = New System.Drawing.Size(60, 47)
        Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdExit.TabIndex = 28
        Me.cmdExit.Text = "종료"
        '
        'cmdList
        '
        Me.cmdList.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdList.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.cmdList.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.cmdList.CustomColorName = "MyColors1"
        Me.cmdList.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.cmdList.Location = New System.Drawing.Point(576, 7)
        Me.cmdList.Name = "cmdList"
        Me.cmdList.Size = New System.Drawing.Size(86, 47)
        Me.cmdList.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdList.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btnM_ListPrev})
        Me.cmdList.Symbol = ChrW(&HF02F)
        Me.cmdList.TabIndex = 22
        Me.cmdList.Text = "리스트 출력"
        '
        'btnM_ListPrev
        '
        Me.btnM_ListPrev.GlobalItem = False
        Me.btnM_ListPrev.Name = "btnM_ListPrev"
        Me.btnM_ListPrev.Text = "미리보기"
        '
        'cmdListExcel
        '
        Me.cmdListExcel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdListExcel.BackColor = System.Drawing.Color.FromArgb(CType(CType(228, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.cmdListExcel.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.cmdListExcel.CustomColorName = "MyColors1"
        Me.cmdListExcel.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.cmdListExcel.Location = New System.Drawing.Point(663, 7)
        Me.cmdListExcel.Name = "cmdListExcel"
        Me.cmdListExcel.Size = New System.Drawing.Size(75, 47)
        Me.cmdListExcel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdListExcel.Symbol = ChrW(&HF1C3)
        Me.cmdListExcel.TabIndex = 23
        Me.cmdListExcel.Text = "리스트 액셀"
        '
        'frmSeReceipt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(155, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1301, 787)
        Me.Controls.Add(Me.SplitContainer1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSeReceipt"
        Me.Text = "기타수납"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnlSelect.ResumeLayout(False)
        CType(Me.tdbdJo2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.PanelEx5.ResumeLayout(False)
        CType(Me.tdbdJo1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx1.ResumeLayout(False)
        Me.PanelEx4.ResumeLayout(False)
        Me.PanelEx3.ResumeLayout(False)
        Me.PanelEx2.ResumeLayout(False)
        CType(Me.spr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spr_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx6.ResumeLayout(False)
        CType(Me.chkNotDaySum.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tdbDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
