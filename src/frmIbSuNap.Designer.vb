<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIbSuNap
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form이 dispose를 재정의하여 구성 요소 목록을 정리합니다.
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

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIbSuNap))
        Me.pnlIbwonAccount1 = New DevComponents.DotNetBar.PanelEx()
        Me.cmbJinchal = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.lblJinchal = New DevComponents.DotNetBar.LabelX()
        Me.txtBsCode = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.txtIbymd = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtSuname = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.txtChart = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.txtYuhyung = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.pnlIbwonAccount2 = New DevComponents.DotNetBar.PanelEx()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.txtVat = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX14 = New DevComponents.DotNetBar.LabelX()
        Me.txtAmount = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtCashYongKumak = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtCashKumak = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtDamdang = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.txtNumber = New DevComponents.DotNetBar.Controls.MaskedTextBoxAdv()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.dtpYmd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.txtSunapKumak = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.txtCardKumak = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.cmbMagamgu = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.cmbSunapgu = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.dtpEymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.dtpSymd = New DevComponents.Editors.DateTimeAdv.DateTimeInput()
        Me.LabelX27 = New DevComponents.DotNetBar.LabelX()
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
        Me.spnlYH = New DevExpress.Utils.Layout.StackPanel()
        Me.optYang = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.optHan = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.pnlIbwonAccount1.SuspendLayout()
        Me.pnlIbwonAccount2.SuspendLayout()
        CType(Me.dtpYmd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpEymd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpSymd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel4.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        CType(Me.dtpBankDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCashAuth.SuspendLayout()
        Me.grpCashAuth3.SuspendLayout()
        Me.grpCashAuth2.SuspendLayout()
        CType(Me.spnlYH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spnlYH.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlIbwonAccount1
        '
        Me.pnlIbwonAccount1.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlIbwonAccount1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlIbwonAccount1.Controls.Add(Me.spnlYH)
        Me.pnlIbwonAccount1.Controls.Add(Me.cmbJinchal)
        Me.pnlIbwonAccount1.Controls.Add(Me.lblJinchal)
        Me.pnlIbwonAccount1.Controls.Add(Me.txtBsCode)
        Me.pnlIbwonAccount1.Controls.Add(Me.LabelX13)
        Me.pnlIbwonAccount1.Controls.Add(Me.txtIbymd)
        Me.pnlIbwonAccount1.Controls.Add(Me.txtSuname)
        Me.pnlIbwonAccount1.Controls.Add(Me.LabelX12)
        Me.pnlIbwonAccount1.Controls.Add(Me.LabelX1)
        Me.pnlIbwonAccount1.Controls.Add(Me.txtChart)
        Me.pnlIbwonAccount1.Controls.Add(Me.LabelX2)
        Me.pnlIbwonAccount1.Controls.Add(Me.txtYuhyung)
        Me.pnlIbwonAccount1.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlIbwonAccount1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlIbwonAccount1.Location = New System.Drawing.Point(0, 0)
        Me.pnlIbwonAccount1.Name = "pnlIbwonAccount1"
        Me.pnlIbwonAccount1.Size = New System.Drawing.Size(537, 64)
        Me.pnlIbwonAccount1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlIbwonAccount1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlIbwonAccount1.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlIbwonAccount1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlIbwonAccount1.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlIbwonAccount1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlIbwonAccount1.Style.GradientAngle = 90
        Me.pnlIbwonAccount1.TabIndex = 0
        '
        'cmbJinchal
        '
        Me.cmbJinchal.DisplayMember = "Text"
        Me.cmbJinchal.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbJinchal.FormattingEnabled = True
        Me.cmbJinchal.ItemHeight = 15
        Me.cmbJinchal.Location = New System.Drawing.Point(413, 35)
        Me.cmbJinchal.Name = "cmbJinchal"
        Me.cmbJinchal.Size = New System.Drawing.Size(119, 21)
        Me.cmbJinchal.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbJinchal.TabIndex = 401
        Me.cmbJinchal.Visible = False
        '
        'lblJinchal
        '
        Me.lblJinchal.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.lblJinchal.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblJinchal.Location = New System.Drawing.Point(360, 35)
        Me.lblJinchal.Name = "lblJinchal"
        Me.lblJinchal.Size = New System.Drawing.Size(51, 18)
        Me.lblJinchal.TabIndex = 402
        Me.lblJinchal.Text = "진료실"
        Me.lblJinchal.TextAlignment = System.Drawing.StringAlignment.Far
        Me.lblJinchal.Visible = False
        '
        'txtBsCode
        '
        '
        '
        '
        Me.txtBsCode.Border.Class = "TextBoxBorder"
        Me.txtBsCode.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtBsCode.DisabledBackColor = System.Drawing.Color.White
        Me.txtBsCode.Location = New System.Drawing.Point(269, 35)
        Me.txtBsCode.Name = "txtBsCode"
        Me.txtBsCode.PreventEnterBeep = True
        Me.txtBsCode.ReadOnly = True
        Me.txtBsCode.Size = New System.Drawing.Size(86, 21)
        Me.txtBsCode.TabIndex = 31
        Me.txtBsCode.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelX13
        '
        '
        '
        '
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.Location = New System.Drawing.Point(205, 35)
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Size = New System.Drawing.Size(61, 18)
        Me.LabelX13.TabIndex = 30
        Me.LabelX13.Text = "병실"
        Me.LabelX13.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtIbymd
        '
        '
        '
        '
        Me.txtIbymd.Border.Class = "TextBoxBorder"
        Me.txtIbymd.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtIbymd.DisabledBackColor = System.Drawing.Color.White
        Me.txtIbymd.Location = New System.Drawing.Point(83, 35)
        Me.txtIbymd.Name = "txtIbymd"
        Me.txtIbymd.PreventEnterBeep = True
        Me.txtIbymd.ReadOnly = True
        Me.txtIbymd.Size = New System.Drawing.Size(86, 21)
        Me.txtIbymd.TabIndex = 29
        Me.txtIbymd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSuname
        '
        '
        '
        '
        Me.txtSuname.Border.Class = "TextBoxBorder"
        Me.txtSuname.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSuname.DisabledBackColor = System.Drawing.Color.White
        Me.txtSuname.Location = New System.Drawing.Point(269, 8)
        Me.txtSuname.Name = "txtSuname"
        Me.txtSuname.PreventEnterBeep = True
        Me.txtSuname.ReadOnly = True
        Me.txtSuname.Size = New System.Drawing.Size(86, 21)
        Me.txtSuname.TabIndex = 28
        Me.txtSuname.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelX12
        '
        '
        '
        '
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.Location = New System.Drawing.Point(12, 35)
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Size = New System.Drawing.Size(69, 18)
        Me.LabelX12.TabIndex = 27
        Me.LabelX12.Text = "입원일자"
        Me.LabelX12.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX1
        '
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Location = New System.Drawing.Point(205, 8)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(61, 18)
        Me.LabelX1.TabIndex = 25
        Me.LabelX1.Text = "수진자명"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtChart
        '
        '
        '
        '
        Me.txtChart.Border.Class = "TextBoxBorder"
        Me.txtChart.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChart.DisabledBackColor = System.Drawing.Color.White
        Me.txtChart.Location = New System.Drawing.Point(83, 8)
        Me.txtChart.Name = "txtChart"
        Me.txtChart.PreventEnterBeep = True
        Me.txtChart.ReadOnly = True
        Me.txtChart.Size = New System.Drawing.Size(86, 21)
        Me.txtChart.TabIndex = 23
        Me.txtChart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelX2
        '
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Location = New System.Drawing.Point(12, 8)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(69, 18)
        Me.LabelX2.TabIndex = 22
        Me.LabelX2.Text = "차트번호"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtYuhyung
        '
        '
        '
        '
        Me.txtYuhyung.Border.Class = "TextBoxBorder"
        Me.txtYuhyung.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtYuhyung.DisabledBackColor = System.Drawing.Color.White
        Me.txtYuhyung.Location = New System.Drawing.Point(170, 8)
        Me.txtYuhyung.Name = "txtYuhyung"
        Me.txtYuhyung.PreventEnterBeep = True
        Me.txtYuhyung.ReadOnly = True
        Me.txtYuhyung.Size = New System.Drawing.Size(29, 21)
        Me.txtYuhyung.TabIndex = 24
        Me.txtYuhyung.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pnlIbwonAccount2
        '
        Me.pnlIbwonAccount2.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlIbwonAccount2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.pnlIbwonAccount2.Controls.Add(Me.LabelX15)
        Me.pnlIbwonAccount2.Controls.Add(Me.txtVat)
        Me.pnlIbwonAccount2.Controls.Add(Me.LabelX14)
        Me.pnlIbwonAccount2.Controls.Add(Me.txtAmount)
        Me.pnlIbwonAccount2.Controls.Add(Me.txtCashYongKumak)
        Me.pnlIbwonAccount2.Controls.Add(Me.txtCashKumak)
        Me.pnlIbwonAccount2.Controls.Add(Me.txtDamdang)
        Me.pnlIbwonAccount2.Controls.Add(Me.txtNumber)
        Me.pnlIbwonAccount2.Controls.Add(Me.LabelX16)
        Me.pnlIbwonAccount2.Controls.Add(Me.dtpYmd)
        Me.pnlIbwonAccount2.Controls.Add(Me.LabelX8)
        Me.pnlIbwonAccount2.Controls.Add(Me.LabelX11)
        Me.pnlIbwonAccount2.Controls.Add(Me.LabelX7)
        Me.pnlIbwonAccount2.Controls.Add(Me.txtSunapKumak)
        Me.pnlIbwonAccount2.Controls.Add(Me.LabelX6)
        Me.pnlIbwonAccount2.Controls.Add(Me.txtCardKumak)
        Me.pnlIbwonAccount2.Controls.Add(Me.LabelX5)
        Me.pnlIbwonAccount2.Controls.Add(Me.LabelX4)
        Me.pnlIbwonAccount2.Controls.Add(Me.LabelX3)
        Me.pnlIbwonAccount2.Controls.Add(Me.cmbMagamgu)
        Me.pnlIbwonAccount2.Controls.Add(Me.LabelX10)
        Me.pnlIbwonAccount2.Controls.Add(Me.cmbSunapgu)
        Me.pnlIbwonAccount2.Controls.Add(Me.LabelX9)
        Me.pnlIbwonAccount2.Controls.Add(Me.dtpEymd)
        Me.pnlIbwonAccount2.Controls.Add(Me.dtpSymd)
        Me.pnlIbwonAccount2.Controls.Add(Me.LabelX27)
        Me.pnlIbwonAccount2.Controls.Add(Me.cmdExit)
        Me.pnlIbwonAccount2.Controls.Add(Me.cmdPrint)
        Me.pnlIbwonAccount2.Controls.Add(Me.cmdSave)
        Me.pnlIbwonAccount2.Controls.Add(Me.cmdCashCardAuth)
        Me.pnlIbwonAccount2.Controls.Add(Me.GroupPanel4)
        Me.pnlIbwonAccount2.Controls.Add(Me.GroupPanel1)
        Me.pnlIbwonAccount2.Controls.Add(Me.grpCashAuth)
        Me.pnlIbwonAccount2.DisabledBackColor = System.Drawing.Color.Empty
        Me.pnlIbwonAccount2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlIbwonAccount2.Location = New System.Drawing.Point(0, 64)
        Me.pnlIbwonAccount2.Name = "pnlIbwonAccount2"
        Me.pnlIbwonAccount2.Size = New System.Drawing.Size(537, 376)
        Me.pnlIbwonAccount2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlIbwonAccount2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.pnlIbwonAccount2.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.pnlIbwonAccount2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlIbwonAccount2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlIbwonAccount2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlIbwonAccount2.Style.GradientAngle = 90
        Me.pnlIbwonAccount2.TabIndex = 4
        '
        'LabelX15
        '
        Me.LabelX15.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX15.Location = New System.Drawing.Point(12, 216)
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Size = New System.Drawing.Size(69, 18)
        Me.LabelX15.TabIndex = 423
        Me.LabelX15.Text = "부가세액"
        Me.LabelX15.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtVat
        '
        '
        '
        '
        Me.txtVat.Border.Class = "TextBoxBorder"
        Me.txtVat.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtVat.DisabledBackColor = System.Drawing.Color.White
        Me.txtVat.Enabled = False
        Me.txtVat.Location = New System.Drawing.Point(83, 216)
        Me.txtVat.Name = "txtVat"
        Me.txtVat.PreventEnterBeep = True
        Me.txtVat.Size = New System.Drawing.Size(99, 21)
        Me.txtVat.TabIndex = 8
        Me.txtVat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelX14
        '
        Me.LabelX14.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX14.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX14.Location = New System.Drawing.Point(12, 190)
        Me.LabelX14.Name = "LabelX14"
        Me.LabelX14.Size = New System.Drawing.Size(69, 18)
        Me.LabelX14.TabIndex = 421
        Me.LabelX14.Text = "공급가액"
        Me.LabelX14.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtAmount
        '
        '
        '
        '
        Me.txtAmount.Border.Class = "TextBoxBorder"
        Me.txtAmount.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtAmount.DisabledBackColor = System.Drawing.Color.White
        Me.txtAmount.Enabled = False
        Me.txtAmount.Location = New System.Drawing.Point(83, 190)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.PreventEnterBeep = True
        Me.txtAmount.Size = New System.Drawing.Size(99, 21)
        Me.txtAmount.TabIndex = 7
        Me.txtAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCashYongKumak
        '
        '
        '
        '
        Me.txtCashYongKumak.Border.Class = "TextBoxBorder"
        Me.txtCashYongKumak.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtCashYongKumak.DisabledBackColor = System.Drawing.Color.White
        Me.txtCashYongKumak.Location = New System.Drawing.Point(83, 111)
        Me.txtCashYongKumak.Name = "txtCashYongKumak"
        Me.txtCashYongKumak.PreventEnterBeep = True
        Me.txtCashYongKumak.Size = New System.Drawing.Size(99, 21)
        Me.txtCashYongKumak.TabIndex = 4
        Me.txtCashYongKumak.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCashKumak
        '
        '
        '
        '
        Me.txtCashKumak.Border.Class = "TextBoxBorder"
        Me.txtCashKumak.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtCashKumak.DisabledBackColor = System.Drawing.Color.White
        Me.txtCashKumak.Location = New System.Drawing.Point(83, 86)
        Me.txtCashKumak.Name = "txtCashKumak"
        Me.txtCashKumak.PreventEnterBeep = True
        Me.txtCashKumak.Size = New System.Drawing.Size(99, 21)
        Me.txtCashKumak.TabIndex = 3
        Me.txtCashKumak.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDamdang
        '
        '
        '
        '
        Me.txtDamdang.Border.Class = "TextBoxBorder"
        Me.txtDamdang.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtDamdang.DisabledBackColor = System.Drawing.Color.White
        Me.txtDamdang.Location = New System.Drawing.Point(83, 326)
        Me.txtDamdang.Name = "txtDamdang"
        Me.txtDamdang.PreventEnterBeep = True
        Me.txtDamdang.Size = New System.Drawing.Size(95, 21)
        Me.txtDamdang.TabIndex = 12
        '
        'txtNumber
        '
        '
        '
        '
        Me.txtNumber.BackgroundStyle.Class = "TextBoxBorder"
        Me.txtNumber.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtNumber.Location = New System.Drawing.Point(83, 6)
        Me.txtNumber.Mask = "000000-00000"
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.Size = New System.Drawing.Size(116, 20)
        Me.txtNumber.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.txtNumber.TabIndex = 0
        Me.txtNumber.Text = ""
        Me.txtNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelX16
        '
        Me.LabelX16.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX16.Location = New System.Drawing.Point(12, 6)
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Size = New System.Drawing.Size(69, 18)
        Me.LabelX16.TabIndex = 419
        Me.LabelX16.Text = "영수번호"
        Me.LabelX16.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'dtpYmd
        '
        '
        '
        '
        Me.dtpYmd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpYmd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.dtpYmd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpYmd.ButtonDropDown.Visible = True
        Me.dtpYmd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.dtpYmd.IsPopupCalendarOpen = False
        Me.dtpYmd.Location = New System.Drawing.Point(83, 249)
        '
        '
        '
        Me.dtpYmd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpYmd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpYmd.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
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
        Me.dtpYmd.Size = New System.Drawing.Size(113, 21)
        Me.dtpYmd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpYmd.TabIndex = 9
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Location = New System.Drawing.Point(12, 249)
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Size = New System.Drawing.Size(69, 18)
        Me.LabelX8.TabIndex = 417
        Me.LabelX8.Text = "수납일자"
        Me.LabelX8.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX11
        '
        '
        '
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Location = New System.Drawing.Point(12, 58)
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Size = New System.Drawing.Size(69, 18)
        Me.LabelX11.TabIndex = 416
        Me.LabelX11.Text = "종료일자"
        Me.LabelX11.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX7
        '
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Location = New System.Drawing.Point(12, 161)
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Size = New System.Drawing.Size(69, 18)
        Me.LabelX7.TabIndex = 414
        Me.LabelX7.Text = "총수납액"
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtSunapKumak
        '
        Me.txtSunapKumak.BackColor = System.Drawing.Color.PeachPuff
        '
        '
        '
        Me.txtSunapKumak.Border.Class = "TextBoxBorder"
        Me.txtSunapKumak.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtSunapKumak.DisabledBackColor = System.Drawing.Color.White
        Me.txtSunapKumak.Location = New System.Drawing.Point(83, 161)
        Me.txtSunapKumak.Name = "txtSunapKumak"
        Me.txtSunapKumak.PreventEnterBeep = True
        Me.txtSunapKumak.ReadOnly = True
        Me.txtSunapKumak.Size = New System.Drawing.Size(99, 21)
        Me.txtSunapKumak.TabIndex = 6
        Me.txtSunapKumak.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Location = New System.Drawing.Point(12, 136)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(69, 18)
        Me.LabelX6.TabIndex = 409
        Me.LabelX6.Text = "카드금액"
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'txtCardKumak
        '
        '
        '
        '
        Me.txtCardKumak.Border.Class = "TextBoxBorder"
        Me.txtCardKumak.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtCardKumak.DisabledBackColor = System.Drawing.Color.White
        Me.txtCardKumak.Location = New System.Drawing.Point(83, 136)
        Me.txtCardKumak.Name = "txtCardKumak"
        Me.txtCardKumak.PreventEnterBeep = True
        Me.txtCardKumak.Size = New System.Drawing.Size(99, 21)
        Me.txtCardKumak.TabIndex = 5
        Me.txtCardKumak.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Location = New System.Drawing.Point(12, 111)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(69, 18)
        Me.LabelX5.TabIndex = 407
        Me.LabelX5.Text = "현금영수증"
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Location = New System.Drawing.Point(12, 86)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(69, 18)
        Me.LabelX4.TabIndex = 405
        Me.LabelX4.Text = "현금금액"
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Location = New System.Drawing.Point(12, 324)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(69, 18)
        Me.LabelX3.TabIndex = 403
        Me.LabelX3.Text = "담당자"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'cmbMagamgu
        '
        Me.cmbMagamgu.DisplayMember = "Text"
        Me.cmbMagamgu.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbMagamgu.FormattingEnabled = True
        Me.cmbMagamgu.ItemHeight = 15
        Me.cmbMagamgu.Location = New System.Drawing.Point(83, 299)
        Me.cmbMagamgu.Name = "cmbMagamgu"
        Me.cmbMagamgu.Size = New System.Drawing.Size(95, 21)
        Me.cmbMagamgu.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbMagamgu.TabIndex = 11
        '
        'LabelX10
        '
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Location = New System.Drawing.Point(12, 299)
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Size = New System.Drawing.Size(69, 18)
        Me.LabelX10.TabIndex = 399
        Me.LabelX10.Text = "마감구분"
        Me.LabelX10.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'cmbSunapgu
        '
        Me.cmbSunapgu.DisplayMember = "Text"
        Me.cmbSunapgu.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbSunapgu.FormattingEnabled = True
        Me.cmbSunapgu.ItemHeight = 15
        Me.cmbSunapgu.Location = New System.Drawing.Point(83, 274)
        Me.cmbSunapgu.Name = "cmbSunapgu"
        Me.cmbSunapgu.Size = New System.Drawing.Size(95, 21)
        Me.cmbSunapgu.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmbSunapgu.TabIndex = 10
        '
        'LabelX9
        '
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Location = New System.Drawing.Point(12, 274)
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Size = New System.Drawing.Size(69, 18)
        Me.LabelX9.TabIndex = 400
        Me.LabelX9.Text = "수납구분"
        Me.LabelX9.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'dtpEymd
        '
        '
        '
        '
        Me.dtpEymd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpEymd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.dtpEymd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpEymd.ButtonDropDown.Visible = True
        Me.dtpEymd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.dtpEymd.IsPopupCalendarOpen = False
        Me.dtpEymd.Location = New System.Drawing.Point(83, 58)
        '
        '
        '
        Me.dtpEymd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEymd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpEymd.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpEymd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEymd.MonthCalendar.DaySize = New System.Drawing.Size(29, 18)
        Me.dtpEymd.MonthCalendar.DisplayMonth = New Date(2017, 6, 1, 0, 0, 0, 0)
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpEymd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpEymd.MonthCalendar.TodayButtonVisible = True
        Me.dtpEymd.Name = "dtpEymd"
        Me.dtpEymd.Size = New System.Drawing.Size(113, 21)
        Me.dtpEymd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpEymd.TabIndex = 2
        Me.dtpEymd.WatermarkAlignment = DevComponents.Editors.eTextAlignment.Far
        '
        'dtpSymd
        '
        '
        '
        '
        Me.dtpSymd.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpSymd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.dtpSymd.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpSymd.ButtonDropDown.Visible = True
        Me.dtpSymd.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.dtpSymd.IsPopupCalendarOpen = False
        Me.dtpSymd.Location = New System.Drawing.Point(83, 33)
        '
        '
        '
        Me.dtpSymd.MonthCalendar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSymd.MonthCalendar.CalendarDimensions = New System.Drawing.Size(1, 1)
        Me.dtpSymd.MonthCalendar.ClearButtonVisible = True
        '
        '
        '
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BorderTopColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.BorderTopWidth = 1
        Me.dtpSymd.MonthCalendar.CommandsBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSymd.MonthCalendar.DaySize = New System.Drawing.Size(29, 18)
        Me.dtpSymd.MonthCalendar.DisplayMonth = New Date(2017, 6, 1, 0, 0, 0, 0)
        Me.dtpSymd.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpSymd.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpSymd.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpSymd.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpSymd.MonthCalendar.TodayButtonVisible = True
        Me.dtpSymd.Name = "dtpSymd"
        Me.dtpSymd.Size = New System.Drawing.Size(113, 21)
        Me.dtpSymd.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpSymd.TabIndex = 1
        Me.dtpSymd.WatermarkAlignment = DevComponents.Editors.eTextAlignment.Far
        '
        'LabelX27
        '
        '
        '
        '
        Me.LabelX27.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX27.Location = New System.Drawing.Point(12, 33)
        Me.LabelX27.Name = "LabelX27"
        Me.LabelX27.Size = New System.Drawing.Size(69, 18)
        Me.LabelX27.TabIndex = 396
        Me.LabelX27.Text = "시작일자"
        Me.LabelX27.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'cmdExit
        '
        Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdExit.Location = New System.Drawing.Point(459, 11)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(69, 30)
        Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdExit.Symbol = ChrW(&HF011)
        Me.cmdExit.SymbolColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cmdExit.TabIndex = 395
        Me.cmdExit.Text = "종료"
        Me.cmdExit.TextColor = System.Drawing.Color.Navy
        '
        'cmdPrint
        '
        Me.cmdPrint.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdPrint.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdPrint.Location = New System.Drawing.Point(388, 11)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(69, 30)
        Me.cmdPrint.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdPrint.Symbol = ChrW(&HF02F)
        Me.cmdPrint.SymbolColor = System.Drawing.Color.DarkGreen
        Me.cmdPrint.TabIndex = 394
        Me.cmdPrint.Text = "출력"
        Me.cmdPrint.TextColor = System.Drawing.Color.Navy
        '
        'cmdSave
        '
        Me.cmdSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdSave.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdSave.Location = New System.Drawing.Point(317, 11)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(69, 30)
        Me.cmdSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdSave.Symbol = ChrW(&HF0C7)
        Me.cmdSave.SymbolColor = System.Drawing.Color.DarkGreen
        Me.cmdSave.TabIndex = 18
        Me.cmdSave.Text = "저장"
        Me.cmdSave.TextColor = System.Drawing.Color.Navy
        '
        'cmdCashCardAuth
        '
        Me.cmdCashCardAuth.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdCashCardAuth.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.cmdCashCardAuth.Location = New System.Drawing.Point(218, 11)
        Me.cmdCashCardAuth.Name = "cmdCashCardAuth"
        Me.cmdCashCardAuth.Size = New System.Drawing.Size(97, 30)
        Me.cmdCashCardAuth.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.cmdCashCardAuth.Symbol = ChrW(&HF00C)
        Me.cmdCashCardAuth.SymbolColor = System.Drawing.Color.DarkGreen
        Me.cmdCashCardAuth.TabIndex = 392
        Me.cmdCashCardAuth.Text = "현금/카드승인"
        Me.cmdCashCardAuth.TextColor = System.Drawing.Color.Navy
        '
        'GroupPanel4
        '
        Me.GroupPanel4.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel4.Controls.Add(Me.txtChamgo)
        Me.GroupPanel4.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.GroupPanel4.Location = New System.Drawing.Point(215, 283)
        Me.GroupPanel4.Name = "GroupPanel4"
        Me.GroupPanel4.Size = New System.Drawing.Size(313, 79)
        '
        '
        '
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
        Me.GroupPanel4.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel4.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel4.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel4.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel4.TabIndex = 391
        Me.GroupPanel4.Text = "비고"
        '
        'txtChamgo
        '
        '
        '
        '
        Me.txtChamgo.Border.Class = "TextBoxBorder"
        Me.txtChamgo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtChamgo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtChamgo.Location = New System.Drawing.Point(0, 0)
        Me.txtChamgo.Multiline = True
        Me.txtChamgo.Name = "txtChamgo"
        Me.txtChamgo.PreventEnterBeep = True
        Me.txtChamgo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtChamgo.Size = New System.Drawing.Size(307, 55)
        Me.txtChamgo.TabIndex = 17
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
        Me.GroupPanel1.Location = New System.Drawing.Point(215, 159)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(312, 116)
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
        Me.GroupPanel1.TabIndex = 390
        Me.GroupPanel1.Text = "통장수납"
        '
        'chkBank
        '
        Me.chkBank.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.chkBank.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkBank.Location = New System.Drawing.Point(81, -5)
        Me.chkBank.Name = "chkBank"
        Me.chkBank.Size = New System.Drawing.Size(100, 23)
        Me.chkBank.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.chkBank.TabIndex = 25
        Me.chkBank.Text = "통장수납"
        '
        'LabelX18
        '
        Me.LabelX18.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX18.Location = New System.Drawing.Point(20, 23)
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Size = New System.Drawing.Size(56, 18)
        Me.LabelX18.TabIndex = 19
        Me.LabelX18.Text = "통장선택"
        '
        'LabelX19
        '
        Me.LabelX19.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX19.Location = New System.Drawing.Point(20, 44)
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Size = New System.Drawing.Size(56, 18)
        Me.LabelX19.TabIndex = 20
        Me.LabelX19.Text = "입금입자"
        '
        'LabelX20
        '
        Me.LabelX20.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX20.Location = New System.Drawing.Point(20, 66)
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
        Me.txtPerson.Enabled = False
        Me.txtPerson.Location = New System.Drawing.Point(82, 64)
        Me.txtPerson.Name = "txtPerson"
        Me.txtPerson.PreventEnterBeep = True
        Me.txtPerson.Size = New System.Drawing.Size(112, 21)
        Me.txtPerson.TabIndex = 16
        Me.txtPerson.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbBank
        '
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
        Me.cmbBank.TabIndex = 14
        '
        'dtpBankDate
        '
        '
        '
        '
        Me.dtpBankDate.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.dtpBankDate.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.dtpBankDate.ButtonDropDown.Shortcut = DevComponents.DotNetBar.eShortcut.AltDown
        Me.dtpBankDate.ButtonDropDown.Visible = True
        Me.dtpBankDate.Enabled = False
        Me.dtpBankDate.InputHorizontalAlignment = DevComponents.Editors.eHorizontalAlignment.Left
        Me.dtpBankDate.IsPopupCalendarOpen = False
        Me.dtpBankDate.Location = New System.Drawing.Point(82, 42)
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
        Me.dtpBankDate.MonthCalendar.NavigationBackgroundStyle.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.dtpBankDate.MonthCalendar.NavigationBackgroundStyle.BackColorGradientAngle = 90
        Me.dtpBankDate.MonthCalendar.NavigationBackgroundStyle.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.dtpBankDate.MonthCalendar.NavigationBackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.dtpBankDate.MonthCalendar.TodayButtonVisible = True
        Me.dtpBankDate.Name = "dtpBankDate"
        Me.dtpBankDate.Size = New System.Drawing.Size(112, 21)
        Me.dtpBankDate.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.dtpBankDate.TabIndex = 15
        Me.dtpBankDate.WatermarkAlignment = DevComponents.Editors.eTextAlignment.Far
        '
        'grpCashAuth
        '
        Me.grpCashAuth.CanvasColor = System.Drawing.SystemColors.Control
        Me.grpCashAuth.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.grpCashAuth.Controls.Add(Me.chkChange)
        Me.grpCashAuth.Controls.Add(Me.grpCashAuth3)
        Me.grpCashAuth.Controls.Add(Me.grpCashAuth2)
        Me.grpCashAuth.Controls.Add(Me.txtCheckNO)
        Me.grpCashAuth.Controls.Add(Me.LabelX23)
        Me.grpCashAuth.Controls.Add(Me.LabelX21)
        Me.grpCashAuth.DisabledBackColor = System.Drawing.Color.Empty
        Me.grpCashAuth.Location = New System.Drawing.Point(215, 56)
        Me.grpCashAuth.Name = "grpCashAuth"
        Me.grpCashAuth.Size = New System.Drawing.Size(312, 96)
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
        Me.grpCashAuth.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.grpCashAuth.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.grpCashAuth.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.grpCashAuth.TabIndex = 389
        Me.grpCashAuth.Text = "현금영수증"
        '
        'chkChange
        '
        Me.chkChange.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.chkChange.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chkChange.Location = New System.Drawing.Point(253, 44)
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
        Me.grpCashAuth3.Location = New System.Drawing.Point(226, 0)
        Me.grpCashAuth3.Name = "grpCashAuth3"
        Me.grpCashAuth3.Size = New System.Drawing.Size(74, 40)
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
        '
        '
        '
        Me.optCashGubun2_2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optCashGubun2_2.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optCashGubun2_2.Location = New System.Drawing.Point(9, 16)
        Me.optCashGubun2_2.Name = "optCashGubun2_2"
        Me.optCashGubun2_2.Size = New System.Drawing.Size(56, 17)
        Me.optCashGubun2_2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optCashGubun2_2.TabIndex = 1
        Me.optCashGubun2_2.Text = "카드"
        '
        'optCashGubun2_1
        '
        Me.optCashGubun2_1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.optCashGubun2_1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optCashGubun2_1.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optCashGubun2_1.Checked = True
        Me.optCashGubun2_1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optCashGubun2_1.CheckValue = "Y"
        Me.optCashGubun2_1.Location = New System.Drawing.Point(9, 0)
        Me.optCashGubun2_1.Name = "optCashGubun2_1"
        Me.optCashGubun2_1.Size = New System.Drawing.Size(60, 18)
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
        Me.grpCashAuth2.Location = New System.Drawing.Point(96, 0)
        Me.grpCashAuth2.Name = "grpCashAuth2"
        Me.grpCashAuth2.Size = New System.Drawing.Size(124, 41)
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
        '
        '
        '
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
        '
        '
        '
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
        Me.txtCheckNO.Location = New System.Drawing.Point(96, 45)
        Me.txtCheckNO.Name = "txtCheckNO"
        Me.txtCheckNO.PreventEnterBeep = True
        Me.txtCheckNO.Size = New System.Drawing.Size(147, 21)
        Me.txtCheckNO.TabIndex = 13
        '
        'LabelX23
        '
        Me.LabelX23.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX23.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX23.Location = New System.Drawing.Point(4, 46)
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Size = New System.Drawing.Size(92, 18)
        Me.LabelX23.TabIndex = 389
        Me.LabelX23.Text = "신분확인번호"
        Me.LabelX23.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX21
        '
        Me.LabelX21.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX21.Location = New System.Drawing.Point(34, 3)
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Size = New System.Drawing.Size(56, 18)
        Me.LabelX21.TabIndex = 387
        Me.LabelX21.Text = "승인구분"
        '
        'spnlYH
        '
        Me.spnlYH.Controls.Add(Me.optYang)
        Me.spnlYH.Controls.Add(Me.optHan)
        Me.spnlYH.Location = New System.Drawing.Point(413, 5)
        Me.spnlYH.Name = "spnlYH"
        Me.spnlYH.Size = New System.Drawing.Size(116, 24)
        Me.spnlYH.TabIndex = 403
        '
        'optYang
        '
        Me.optYang.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.optYang.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optYang.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optYang.Checked = True
        Me.optYang.CheckState = System.Windows.Forms.CheckState.Checked
        Me.optYang.CheckValue = "Y"
        Me.optYang.Location = New System.Drawing.Point(3, 3)
        Me.optYang.Name = "optYang"
        Me.optYang.Size = New System.Drawing.Size(49, 18)
        Me.optYang.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optYang.TabIndex = 1
        Me.optYang.Text = "양방"
        '
        'optHan
        '
        Me.optHan.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.optHan.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.optHan.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.optHan.Location = New System.Drawing.Point(58, 3)
        Me.optHan.Name = "optHan"
        Me.optHan.Size = New System.Drawing.Size(49, 18)
        Me.optHan.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.optHan.TabIndex = 2
        Me.optHan.Text = "한방"
        '
        'frmIbSuNap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(537, 440)
        Me.Controls.Add(Me.pnlIbwonAccount2)
        Me.Controls.Add(Me.pnlIbwonAccount1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmIbSuNap"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "입원수납"
        Me.pnlIbwonAccount1.ResumeLayout(False)
        Me.pnlIbwonAccount2.ResumeLayout(False)
        CType(Me.dtpYmd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpEymd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpSymd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel4.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        CType(Me.dtpBankDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCashAuth.ResumeLayout(False)
        Me.grpCashAuth3.ResumeLayout(False)
        Me.grpCashAuth2.ResumeLayout(False)
        CType(Me.spnlYH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spnlYH.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlIbwonAccount1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtChart As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtYuhyung As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents pnlIbwonAccount2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents grpCashAuth As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents chkChange As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents grpCashAuth3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents optCashGubun2_2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents optCashGubun2_1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents grpCashAuth2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents optCashGubun1_2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents optCashGubun1_1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents txtCheckNO As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX23 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX21 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents chkBank As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtPerson As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cmbBank As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents dtpBankDate As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents GroupPanel4 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents txtChamgo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cmdCashCardAuth As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdPrint As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents dtpEymd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents dtpSymd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX27 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbMagamgu As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmbSunapgu As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtSunapKumak As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtCardKumak As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtIbymd As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtSuname As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtNumber As DevComponents.DotNetBar.Controls.MaskedTextBoxAdv
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents dtpYmd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtBsCode As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtCashYongKumak As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtCashKumak As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtDamdang As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtVat As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtAmount As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cmbJinchal As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents lblJinchal As DevComponents.DotNetBar.LabelX
    Friend WithEvents spnlYH As DevExpress.Utils.Layout.StackPanel
    Friend WithEvents optYang As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents optHan As DevComponents.DotNetBar.Controls.CheckBoxX
End Class
