' Stand-in for DevComponents DotNetBar and DotNetBar Editors: ordinary WinForms controls with the DotNetBar members the screens use.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Globalization

Namespace DevComponents.DotNetBar

  Public Enum eBorderType
    None
    SingleLine
  End Enum
  Public Enum eButtonColor
    Office2007WithBackground
    OrangeWithBackground
    MagentaWithBackground
  End Enum
  Public Enum eCheckBoxStyle
    CheckBox
    RadioButton
  End Enum
  Public Enum eColorSchemePart
    None
    BarBackground
    BarBackground2
    BarDockedBorder
    ItemText
    PanelBackground
    PanelBackground2
    PanelBorder
    PanelText
  End Enum
  Public Enum eCornerType
    Square
    Rounded
  End Enum
  Public Enum eDotNetBarStyle
    Office2007
    Metro
    StyleManagerControlled
  End Enum
  Public Enum eImagePosition
    Left
    Top
  End Enum
  Public Enum eShortcut
    None
    AltDown
  End Enum
  Public Enum eStyle
    Office2007Blue
    Office2010Blue
  End Enum
  Public Enum eStyleBorderType
    None
    Solid
  End Enum
  Public Enum eStyleTextAlignment
    Near
    Center
  End Enum

  ' Colours of the Office 2007 blue scheme that the scheme parts stand for.
  Friend Module SchemeColors
    Function SchemeColor(part As eColorSchemePart) As Color
      Select Case part
        Case eColorSchemePart.PanelBackground, eColorSchemePart.BarBackground : Return Color.FromArgb(221, 236, 254)
        Case eColorSchemePart.PanelBackground2, eColorSchemePart.BarBackground2 : Return Color.FromArgb(190, 215, 248)
        Case eColorSchemePart.PanelBorder, eColorSchemePart.BarDockedBorder : Return Color.FromArgb(101, 147, 207)
        Case eColorSchemePart.PanelText, eColorSchemePart.ItemText : Return Color.FromArgb(21, 66, 139)
      End Select
      Return Color.Empty
    End Function
    ' An explicit colour wins over a scheme part; Color.Empty when neither is set.
    Function Pick(c As Color, part As eColorSchemePart) As Color
      Return If(c.IsEmpty, SchemeColor(part), c)
    End Function
  End Module

  ''' <summary>The style object behind Border, BackgroundStyle and GroupPanel.Style.</summary>
  Public Class ElementStyle
    ''' <summary>
    ''' Of these fields, only GroupPanel.Style has any read here: its back colour, its back colour,
    ''' border and text colour scheme parts, and TextAlignment. Corners, gradients and per-side
    ''' borders draw nothing here, whereas DotNetBar paints the whole element style.
    ''' </summary>
    Public [Class] As String, CornerType As eCornerType, CornerDiameter As Integer
    Public BackColor, BackColor2 As Color, BackColorSchemePart, BackColor2SchemePart As eColorSchemePart, BackColorGradientAngle As Integer
    Public BorderTop, BorderBottom, BorderLeft, BorderRight As eStyleBorderType, BorderTopWidth, BorderBottomWidth, BorderLeftWidth, BorderRightWidth As Integer
    Public BorderColorSchemePart, BorderTopColorSchemePart, TextColorSchemePart As eColorSchemePart, TextAlignment, TextLineAlignment As eStyleTextAlignment
  End Class

  ''' <summary>A colour given either directly or as a scheme part (PanelEx.Style.BackColor1 etc.).</summary>
  Public Class ColorEx
    Public Color As Color, ColorSchemePart As eColorSchemePart
    Friend ReadOnly Property Value As Color
      Get
        Return Pick(Color, ColorSchemePart)
      End Get
    End Property
  End Class

  ''' <summary>PanelEx.Style.</summary>
  Public Class ItemStyle
    Public Alignment As StringAlignment, Border As eBorderType, GradientAngle As Integer
    Public ReadOnly BackColor1 As New ColorEx, BackColor2 As New ColorEx, BorderColor As New ColorEx, ForeColor As New ColorEx
  End Class

  Public Class ShapeDescriptor
  End Class
  Public Class EllipticalShapeDescriptor
    Inherits ShapeDescriptor
  End Class

  ''' <summary>The forms' base: an ordinary Form.</summary>
  Public Class OfficeForm
    Inherits Form
    ''' <summary>
    ''' Only stored: on DotNetBar's OfficeForm this switches the glass frame on or off, but here the
    ''' form looks the same either way.
    ''' </summary>
    Public Property EnableGlass As Boolean
  End Class

  Public Class StyleManager
    Inherits Component
    ''' <summary>
    ''' Style, ManagerStyle, ManagerColorTint and MetroColorParameters are only stored here, so
    ''' nothing changes on screen when they are set. In DotNetBar, setting them restyles the
    ''' application's DotNetBar controls.
    ''' </summary>
    Public Shared Property Style As eStyle
    Public Property ManagerStyle As eStyle : Public Property ManagerColorTint As Color : Public Property MetroColorParameters As Metro.ColorTables.MetroColorGeneratorParameters
    Public Sub New(container As IContainer)
      If container IsNot Nothing Then container.Add(Me)
    End Sub
  End Class

  Public Class BaseItem
    Inherits Component
    Public Property Name As String : Public Property Text As String : Public Property GlobalItem As Boolean
  End Class

  ''' <summary>A menu entry of a ButtonX; Click is raised when the user picks it.</summary>
  Public Class ButtonItem
    Inherits BaseItem
    Public Event Click As EventHandler
    Public Sub PerformClick()
      RaiseEvent Click(Me, EventArgs.Empty)
    End Sub
  End Class

  Public Class SubItemsCollection
    Inherits System.Collections.ObjectModel.Collection(Of BaseItem)
    Public Sub AddRange(items As BaseItem())
      For Each it In items
        Add(it)
      Next
    End Sub
  End Class

  ''' <summary>A Button. With SubItems it is a split button: the strip at the right (SubItemsExpandWidth wide) or Alt+Down opens them as a menu.</summary>
  Public Class ButtonX
    Inherits Button
    Private ReadOnly _menu As New ContextMenuStrip()
    Private _arrowPressed, _backSet As Boolean, _colorTable As eButtonColor, _imagePosition As eImagePosition
    Public ReadOnly Property SubItems As New SubItemsCollection
    Public Property SubItemsExpandWidth As Integer = 14
    ''' <summary>
    ''' CustomColorName, Style, Shape, Symbol, SymbolColor, SymbolSize, HoverImage and PressedImage
    ''' are only stored and never drawn. DotNetBar's ButtonX paints the symbol, the hover and
    ''' pressed images and the shape.
    ''' </summary>
    Public Property CustomColorName As String : Public Property Style As eDotNetBarStyle : Public Property Shape As ShapeDescriptor
    Public Property Symbol As String : Public Property SymbolColor As Color : Public Property SymbolSize As Single
    Public Property HoverImage As Image : Public Property PressedImage As Image

    Public Property TextColor As Color
      Get
        Return ForeColor
      End Get
      Set(value As Color)
        ForeColor = value
      End Set
    End Property

    Public Overrides Property BackColor As Color
      Get
        Return MyBase.BackColor
      End Get
      Set(value As Color)
        _backSet = True
        MyBase.BackColor = value
      End Set
    End Property

    ' Gives the button its colour unless BackColor was set.
    Public Property ColorTable As eButtonColor
      Get
        Return _colorTable
      End Get
      Set(value As eButtonColor)
        _colorTable = value
        If _backSet Then Return
        Select Case value
          Case eButtonColor.OrangeWithBackground : MyBase.BackColor = Color.FromArgb(255, 205, 140)
          Case eButtonColor.MagentaWithBackground : MyBase.BackColor = Color.FromArgb(250, 195, 230)
          Case Else : MyBase.BackColor = Color.FromArgb(221, 236, 254)
        End Select
      End Set
    End Property

    Public Property ImagePosition As eImagePosition
      Get
        Return _imagePosition
      End Get
      Set(value As eImagePosition)
        _imagePosition = value
        TextImageRelation = If(value = eImagePosition.Top, TextImageRelation.ImageAboveText, TextImageRelation.ImageBeforeText)
      End Set
    End Property

    Private Function OnArrow(p As Point) As Boolean
      Return SubItems.Count > 0 AndAlso p.X >= Width - SubItemsExpandWidth
    End Function

    Private Sub ShowSubItems()
      _menu.Items.Clear()
      For Each it In SubItems
        Dim mi As New ToolStripMenuItem(it.Text) With {.Name = it.Name, .Tag = it}
        AddHandler mi.Click, AddressOf MenuItemClick
        _menu.Items.Add(mi)
      Next
      _menu.Show(Me, New Point(0, Height))
    End Sub

    Private Sub MenuItemClick(sender As Object, e As EventArgs)
      Dim bi = TryCast(DirectCast(sender, ToolStripItem).Tag, ButtonItem)
      If bi IsNot Nothing Then bi.PerformClick()
    End Sub

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
      _arrowPressed = e.Button = MouseButtons.Left AndAlso OnArrow(e.Location)
      MyBase.OnMouseDown(e)
      If _arrowPressed Then BeginInvoke(New MethodInvoker(AddressOf ShowSubItems))
    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
      MyBase.OnMouseUp(e)
      _arrowPressed = False
    End Sub

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
      _arrowPressed = False
      If e.Alt AndAlso e.KeyCode = Keys.Down AndAlso SubItems.Count > 0 Then ShowSubItems() : e.Handled = True
      MyBase.OnKeyDown(e)
    End Sub

    ' A press on the menu strip opens the menu and is not a Click.
    Protected Overrides Sub OnClick(e As EventArgs)
      If _arrowPressed Then _arrowPressed = False : Return
      MyBase.OnClick(e)
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
      MyBase.OnPaint(e)
      If SubItems.Count = 0 Then Return
      Dim x = Width - SubItemsExpandWidth, cx = x + SubItemsExpandWidth \ 2, cy = Height \ 2
      e.Graphics.DrawLine(SystemPens.ControlDark, x, 4, x, Height - 5)
      Using b As New SolidBrush(If(Enabled, ForeColor, SystemColors.GrayText))
        e.Graphics.FillPolygon(b, {New Point(cx - 3, cy - 1), New Point(cx + 4, cy - 1), New Point(cx, cy + 3)})
      End Using
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
      If disposing Then _menu.Dispose()
      MyBase.Dispose(disposing)
    End Sub
  End Class

  ''' <summary>A Label; TextAlignment/TextLineAlignment set its TextAlign (default: middle left).</summary>
  Public Class LabelX
    Inherits Label
    Private _h As StringAlignment = StringAlignment.Near, _v As StringAlignment = StringAlignment.Center
    Public ReadOnly Property BackgroundStyle As New ElementStyle
    ''' <summary>
    ''' Symbol, SymbolSize and WordWrap are only stored, so setting WordWrap changes nothing here.
    ''' DotNetBar's LabelX draws the symbol and wraps its text when WordWrap is set.
    ''' </summary>
    Public Property Symbol As String : Public Property SymbolSize As Single : Public Property WordWrap As Boolean

    Public Sub New()
      TextAlign = ContentAlignment.MiddleLeft
    End Sub

    Public Property TextAlignment As StringAlignment
      Get
        Return _h
      End Get
      Set(value As StringAlignment)
        _h = value : Align()
      End Set
    End Property

    Public Property TextLineAlignment As StringAlignment
      Get
        Return _v
      End Get
      Set(value As StringAlignment)
        _v = value : Align()
      End Set
    End Property

    Private Sub Align()
      ' ContentAlignment values: row bits 1/16/256 (top/middle/bottom) times column 1/2/4 (left/center/right).
      TextAlign = CType((1 << (4 * CInt(_v))) * (1 << CInt(_h)), ContentAlignment)
    End Sub

    Public Property FontBold As Boolean
      Get
        Return Font.Bold
      End Get
      Set(value As Boolean)
        Font = New Font(Font, If(value, Font.Style Or FontStyle.Bold, Font.Style And Not FontStyle.Bold))
      End Set
    End Property
  End Class

  ''' <summary>A Panel drawn from Style: BackColor1 to BackColor2 gradient, single-line border, and its Text.</summary>
  Public Class PanelEx
    Inherits Panel
    Public ReadOnly Property Style As New ItemStyle
    Public Property CanvasColor As Color : Public Property ColorSchemeStyle As eDotNetBarStyle : Public Property DisabledBackColor As Color

    Public Sub New()
      SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    ' Controls without their own BackColor take the panel's first colour.
    Protected Overrides Sub OnHandleCreated(e As EventArgs)
      Dim c = Style.BackColor1.Value
      If Not c.IsEmpty Then BackColor = c
      MyBase.OnHandleCreated(e)
    End Sub

    Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
      Dim c1 = Style.BackColor1.Value, c2 = Style.BackColor2.Value
      If c1.IsEmpty Then c1 = BackColor
      If c2.IsEmpty OrElse Width <= 0 OrElse Height <= 0 Then
        Using b As New SolidBrush(c1)
          e.Graphics.FillRectangle(b, ClientRectangle)
        End Using
      Else
        Using b As New LinearGradientBrush(ClientRectangle, c1, c2, Style.GradientAngle)
          e.Graphics.FillRectangle(b, ClientRectangle)
        End Using
      End If
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
      MyBase.OnPaint(e)
      If Text <> "" Then
        Dim fc = Style.ForeColor.Value
        Dim flags = TextFormatFlags.VerticalCenter Or TextFormatFlags.WordBreak Or
          If(Style.Alignment = StringAlignment.Center, TextFormatFlags.HorizontalCenter, If(Style.Alignment = StringAlignment.Far, TextFormatFlags.Right, TextFormatFlags.Left))
        TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, If(Not Enabled, SystemColors.GrayText, If(fc.IsEmpty, ForeColor, fc)), flags)
      End If
      If Style.Border = eBorderType.SingleLine Then
        Dim bc = Style.BorderColor.Value
        Using p As New Pen(If(bc.IsEmpty, SystemColors.ControlDark, bc))
          e.Graphics.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
        End Using
      End If
    End Sub

    Protected Overrides Sub OnTextChanged(e As EventArgs)
      MyBase.OnTextChanged(e)
      Invalidate()
    End Sub
  End Class

End Namespace

Namespace DevComponents.DotNetBar.Metro.ColorTables
  Public Class MetroColorGeneratorParameters
    ''' <summary>
    ''' Both colours are dropped here. In DotNetBar the parameters keep them as CanvasColor and
    ''' BaseColor, and the Metro colour tables are generated from them.
    ''' </summary>
    Public Sub New(canvasColor As Color, baseColor As Color)
    End Sub
  End Class
End Namespace

Namespace DevComponents.DotNetBar.Controls

  Public Class TextBoxX
    Inherits TextBox
    Public ReadOnly Property Border As New ElementStyle
    ''' <summary>
    ''' DisabledBackColor is only stored, so a disabled box keeps the TextBox's own disabled colour.
    ''' DotNetBar's TextBoxX paints this colour while disabled.
    ''' </summary>
    Public Property PreventEnterBeep As Boolean : Public Property DisabledBackColor As Color

    Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
      If PreventEnterBeep AndAlso e.KeyChar = ChrW(13) AndAlso Not Multiline Then e.Handled = True
      MyBase.OnKeyPress(e)
    End Sub
  End Class

  Public Class MaskedTextBoxAdv
    Inherits MaskedTextBox
    Public ReadOnly Property BackgroundStyle As New ElementStyle
    Public Property Style As eDotNetBarStyle
  End Class

  ''' <summary>A ComboBox; with an owner-draw DrawMode it draws its items itself.</summary>
  Public Class ComboBoxEx
    Inherits ComboBox
    Public Property Style As eDotNetBarStyle

    ''' <summary>With a data source, the ListControl's value; without one, the first value of the selected entry
    ''' that csCombo.ItemsAdd put in.</summary>
    Public Shadows Property SelectedValue As Object
      Get
        Dim entry As pelnodexModCommon.ComboItem = TryCast(SelectedItem, pelnodexModCommon.ComboItem)
        Return If(DataSource Is Nothing AndAlso entry IsNot Nothing, entry.Values(0), MyBase.SelectedValue)
      End Get
      Set(value As Object)
        MyBase.SelectedValue = value
      End Set
    End Property

    Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
      e.DrawBackground()
      If e.Index >= 0 Then TextRenderer.DrawText(e.Graphics, GetItemText(Items(e.Index)), Font, e.Bounds, e.ForeColor,
        TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix)
      e.DrawFocusRectangle()
      MyBase.OnDrawItem(e)
    End Sub
  End Class

  ''' <summary>A CheckBox. With CheckBoxStyle = RadioButton it is an option button: clicking checks it and
  ''' unchecks the other RadioButton-style CheckBoxX in the same parent. CheckValue is "Y"/"N".</summary>
  Public Class CheckBoxX
    Inherits CheckBox
    Private _boxStyle As eCheckBoxStyle
    Public Event CheckValueChanged As EventHandler
    Public ReadOnly Property BackgroundStyle As New ElementStyle
    Public Property Style As eDotNetBarStyle

    Private ReadOnly Property IsRadio As Boolean
      Get
        Return _boxStyle = eCheckBoxStyle.RadioButton
      End Get
    End Property

    Public Property CheckBoxStyle As eCheckBoxStyle
      Get
        Return _boxStyle
      End Get
      Set(value As eCheckBoxStyle)
        _boxStyle = value
        AutoCheck = Not IsRadio
        Invalidate()
      End Set
    End Property

    Public Property CheckValue As Object
      Get
        Return If(Checked, "Y", "N")
      End Get
      Set(value As Object)
        Checked = "Y".Equals(value)
      End Set
    End Property

    Public Property TextColor As Color
      Get
        Return ForeColor
      End Get
      Set(value As Color)
        ForeColor = value
      End Set
    End Property

    Protected Overrides Sub OnClick(e As EventArgs)
      If IsRadio Then Checked = True
      MyBase.OnClick(e)
    End Sub

    ' Siblings are unchecked before this control's own events run, so handlers see the final state.
    Protected Overrides Sub OnCheckedChanged(e As EventArgs)
      If Checked AndAlso IsRadio AndAlso Parent IsNot Nothing Then
        For Each c As Control In Parent.Controls
          Dim o = TryCast(c, CheckBoxX)
          If o IsNot Nothing AndAlso o IsNot Me AndAlso o.IsRadio Then o.Checked = False
        Next
      End If
      MyBase.OnCheckedChanged(e)
      RaiseEvent CheckValueChanged(Me, e)
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
      If Not IsRadio Then MyBase.OnPaint(e) : Return
      Dim g = e.Graphics
      If BackColor.A < 255 Then RadioButtonRenderer.DrawParentBackground(g, ClientRectangle, Me) Else g.Clear(BackColor)
      Dim st = If(Checked, If(Enabled, VisualStyles.RadioButtonState.CheckedNormal, VisualStyles.RadioButtonState.CheckedDisabled),
                           If(Enabled, VisualStyles.RadioButtonState.UncheckedNormal, VisualStyles.RadioButtonState.UncheckedDisabled))
      Dim gs = RadioButtonRenderer.GetGlyphSize(g, st)
      RadioButtonRenderer.DrawRadioButton(g, New Point(0, (Height - gs.Height) \ 2), st)
      Dim r As New Rectangle(gs.Width + 3, 0, Math.Max(0, Width - gs.Width - 3), Height)
      TextRenderer.DrawText(g, Text, Font, r, If(Enabled, ForeColor, SystemColors.GrayText), TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
      If Focused AndAlso ShowFocusCues Then ControlPaint.DrawFocusRectangle(g, r)
    End Sub
  End Class

  ''' <summary>A Panel with a DotNetBar frame: a border and, when Text is set, a title band on top.</summary>
  Public Class GroupPanel
    Inherits Panel
    ''' <summary>
    ''' StyleMouseDown and StyleMouseOver are never read, so the panel looks the same under the
    ''' mouse. In DotNetBar these styles take over while the mouse hovers over or presses the panel.
    ''' </summary>
    Public ReadOnly Property Style As New ElementStyle : Public ReadOnly Property StyleMouseDown As New ElementStyle : Public ReadOnly Property StyleMouseOver As New ElementStyle
    Public Property CanvasColor As Color : Public Property ColorSchemeStyle As eDotNetBarStyle : Public Property DisabledBackColor As Color

    Public Sub New()
      SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
      Dim c = Pick(Style.BackColor, Style.BackColorSchemePart)
      Using b As New SolidBrush(If(c.IsEmpty, BackColor, c))
        e.Graphics.FillRectangle(b, ClientRectangle)
      End Using
      Dim bc = Pick(Color.Empty, Style.BorderColorSchemePart)
      ControlPaint.DrawBorder(e.Graphics, ClientRectangle, If(bc.IsEmpty, SystemColors.ControlDark, bc), ButtonBorderStyle.Solid)
      If Not String.IsNullOrEmpty(Text) Then
        Dim tc = Pick(Color.Empty, Style.TextColorSchemePart)
        TextRenderer.DrawText(e.Graphics, Text, Font, New Rectangle(4, 1, Width - 8, Font.Height + 4), If(Not Enabled, SystemColors.GrayText, If(tc.IsEmpty, ForeColor, tc)),
          TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis Or If(Style.TextAlignment = eStyleTextAlignment.Center, TextFormatFlags.HorizontalCenter, TextFormatFlags.Left))
      End If
    End Sub
  End Class

End Namespace

Namespace DevComponents.Editors
  Public Enum eHorizontalAlignment
    Left
    Center
  End Enum
  Public Enum eTextAlignment
    Left
    Center
    Far
    Right
  End Enum
End Namespace

Namespace DevComponents.Editors.DateTimeAdv

  Public Class InputButtonSettings
    Public Shortcut As DevComponents.DotNetBar.eShortcut, Visible As Boolean = True
  End Class

  Public Class MonthCalendarSettings
    Public ReadOnly BackgroundStyle As New DevComponents.DotNetBar.ElementStyle, CommandsBackgroundStyle As New DevComponents.DotNetBar.ElementStyle, NavigationBackgroundStyle As New DevComponents.DotNetBar.ElementStyle
    Public CalendarDimensions, DaySize As Size, ClearButtonVisible, TodayButtonVisible As Boolean, DisplayMonth As Date
  End Class

  ''' <summary>A DateTimePicker showing yyyy-MM-dd. Value and Text accept a Date or "yyyy-MM-dd" / "yyyyMMdd" text.</summary>
  Public Class DateTimeInput
    Inherits DateTimePicker
    Implements ISupportInitialize
    Private Const Fmt As String = "yyyy-MM-dd"
    Public ReadOnly Property ButtonDropDown As New InputButtonSettings
    Public ReadOnly Property MonthCalendar As New MonthCalendarSettings
    Public ReadOnly Property BackgroundStyle As New DevComponents.DotNetBar.ElementStyle
    Public Property Style As DevComponents.DotNetBar.eDotNetBarStyle : Public Property IsPopupCalendarOpen As Boolean
    Public Property InputHorizontalAlignment As eHorizontalAlignment : Public Property WatermarkAlignment As eTextAlignment

    Public Sub New()
      Format = DateTimePickerFormat.Custom
      CustomFormat = Fmt
    End Sub

    Private Shared Function ToDate(v As Object) As Date
      If TypeOf v Is Date Then Return CDate(v)
      Dim s = Trim(CStr(v)), d As Date
      If Date.TryParseExact(s, {Fmt, "yyyyMMdd", "yyyy/MM/dd", "yyyy.MM.dd"}, CultureInfo.InvariantCulture, DateTimeStyles.None, d) _
        OrElse Date.TryParse(s, d) Then Return d
      Throw New InvalidCastException("Not a date: """ & s & """")
    End Function

    ''' <summary>
    ''' Value is typed Object here and also takes text, throwing InvalidCastException for text that
    ''' ToDate cannot read. DotNetBar's DateTimeInput.Value is a DateTime.
    ''' </summary>
    Public Shadows Property Value As Object
      Get
        Return MyBase.Value
      End Get
      Set(v As Object)
        MyBase.Value = ToDate(v)
      End Set
    End Property

    ' Empty text leaves the date unchanged.
    Public Overrides Property Text As String
      Get
        Return MyBase.Value.ToString(Fmt, CultureInfo.InvariantCulture)
      End Get
      Set(v As String)
        If Not String.IsNullOrEmpty(v) Then MyBase.Value = ToDate(v)
      End Set
    End Property

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub
    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
  End Class

End Namespace
