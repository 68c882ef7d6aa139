' Stand-in for FarPoint Spread for Windows Forms (FarPoint.Win / FarPoint.Win.Spread): a small working grid control
' (sheets, sparse cells, columns/rows, headers, painting, scrolling, click events, an in-place cell editor) plus the
' appearance-only types that the Designer files set. Written from the callers only.
'
' Keys and editing. A cell that CanChange (not Locked under Protect, OperationMode Normal/RowMode) opens a TextBox, or a
' ComboBox for ComboBoxCellType, on a typed character (OnKeyPress), F2 (OnKeyDown), a double-click or EditMode = True;
' EditingControl is that editor. Typing raises EditChange; a combo pick stores the item's value and raises ComboSelChange.
' Enter/Tab/Escape/Alt+key in the editor are dialog keys: WinForms hands them to the editor's ProcessDialogKey, which
' passes them up to FpSpread.ProcessDialogKey; that commits the editor (Escape cancels) and raises DialogKey. With no
' editor open, Enter is an input key of the grid and reaches OnKeyDown -> KeyDown (Tab, Escape, Alt+key still go to
' ProcessDialogKey). OnKeyDown commits an open editor before raising KeyDown for Enter and moving keys. Tests can call
' the protected ProcessDialogKey(Keys.Enter) / OnKeyDown / OnKeyPress by reflection as a key press would.
' Every move of the active cell (keys, mouse, SetActiveCell) commits the editor, then raises LeaveCell (Cancel keeps it).

Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Types = FarPoint.Win.Spread.CellType

Namespace FarPoint.Win

    Public Enum VisualStyles
        Auto
        [On]
        Off
    End Enum

    Public Enum RenderStyle
        Normal
    End Enum

    Public Enum HorizontalAlignment
        Left
        Center
        Right
    End Enum

    Public Enum AutoSearch
        None
        SingleCharacter
        MultipleCharacter
    End Enum

    Public Enum ButtonAlign
        Right
        Left
    End Enum

    Public Enum VerticalAlignment
        Top
        Center
        Bottom
    End Enum

    ''' <summary>An image and how it is placed (a cell type's background).</summary>
    Public Class Picture
        Public Sub New(image As Image, style As RenderStyle, backColor As Color, transparency As Integer,
                       alignHorz As HorizontalAlignment, alignVert As VerticalAlignment)
            Me.Image = image
            Me.Style = style
            Me.BackColor = backColor
            Me.AlignHorz = alignHorz
            Me.AlignVert = alignVert
        End Sub
        Public ReadOnly Property Image As Image
        Public ReadOnly Property Style As RenderStyle
        Public ReadOnly Property BackColor As Color
        Public ReadOnly Property AlignHorz As HorizontalAlignment
        Public ReadOnly Property AlignVert As VerticalAlignment
    End Class

End Namespace

Namespace FarPoint.Win.Spread.Model

    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum

    Public Enum SelectionUnit
        Cell
        Row
        Column
    End Enum

End Namespace

Namespace FarPoint.Win.Spread.CellType

    Public Enum EditorValue
        Index
        [String]
        ItemData
    End Enum

    ''' <summary>Base of all cell types: turns a cell value into the text shown (FormatValue), the text in the editor (EditText)
    ''' and typed or assigned text back into a value (ParseText, used by Cell.Text and the in-place editor).</summary>
    Public Class BaseCellType
        Public Overridable Function FormatValue(value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            Return Convert.ToString(value)
        End Function

        Public Overridable Function EditText(value As Object) As String
            Return FormatValue(value)
        End Function

        Public Overridable Function ParseText(text As String) As Object
            Return text
        End Function

        ''' <summary>Whether the grid wraps the cell's text onto more lines (painting, preferred row height).</summary>
        Friend Overridable ReadOnly Property WrapText As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>Whether the in-place text/combo editor may open on such a cell.</summary>
        Friend Overridable ReadOnly Property CanEdit As Boolean
            Get
                Return True
            End Get
        End Property
    End Class

    Public Class TextCellType
        Inherits BaseCellType
        Public Property [ReadOnly] As Boolean

        Friend Overrides ReadOnly Property CanEdit As Boolean
            Get
                Return Not [ReadOnly]
            End Get
        End Property
    End Class

    Public Class GeneralCellType
        Inherits BaseCellType
        ''' <summary>
        ''' Multiline is only stored: the in-place editor is always a single-line TextBox, and only
        ''' WordWrap affects painting. Spread's Multiline lets such a cell hold and edit several
        ''' lines.
        ''' </summary>
        Public Property Multiline As Boolean
        Public Property WordWrap As Boolean

        Friend Overrides ReadOnly Property WrapText As Boolean
            Get
                Return WordWrap
            End Get
        End Property
    End Class

    ''' <summary>A number shown with DecimalPlaces and, when ShowSeparator, Separator between thousands; text parses back to a
    ''' Double (separators dropped, rounded, kept within MinimumValue..MaximumValue; blank gives Nothing).</summary>
    Public Class NumberCellType
        Inherits BaseCellType
        Public Property DecimalPlaces As Integer = 2
        Public Property DecimalSeparator As String = "."
        Public Property Separator As String = ","
        Public Property ShowSeparator As Boolean
        Public Property MaximumValue As Double = 99999999999999.0
        Public Property MinimumValue As Double = -99999999999999.0

        Private Function Fmt(value As Object, sep As Boolean) As String
            Dim d = ToNumber(value)
            If Not d.HasValue Then Return MyBase.FormatValue(value)
            Dim nf = CType(Globalization.CultureInfo.InvariantCulture.NumberFormat.Clone(), Globalization.NumberFormatInfo)
            nf.NumberGroupSeparator = If(Separator, "")
            nf.NumberDecimalSeparator = If(String.IsNullOrEmpty(DecimalSeparator), ".", DecimalSeparator)
            Return d.Value.ToString(If(sep, "N", "F") & Math.Max(0, DecimalPlaces), nf)
        End Function

        Public Overrides Function FormatValue(value As Object) As String
            Return Fmt(value, ShowSeparator)
        End Function

        Public Overrides Function EditText(value As Object) As String
            Return Fmt(value, False)
        End Function

        Public Overrides Function ParseText(text As String) As Object
            Dim d = ToNumber(text)
            If d.HasValue Then Return Math.Max(MinimumValue, Math.Min(MaximumValue, Math.Round(d.Value, Math.Max(0, Math.Min(15, DecimalPlaces)))))
            Return If(String.IsNullOrWhiteSpace(text), Nothing, text)
        End Function

        Private Function ToNumber(value As Object) As Double?
            If value Is Nothing OrElse TypeOf value Is DBNull OrElse TypeOf value Is Boolean Then Return Nothing
            If Not TypeOf value Is String Then Return If(IsNumeric(value), CDbl(value), CType(Nothing, Double?))
            Dim t = CStr(value).Replace(" ", "")
            If Not String.IsNullOrEmpty(Separator) Then t = t.Replace(Separator, "")
            If Not String.IsNullOrEmpty(DecimalSeparator) Then t = t.Replace(DecimalSeparator, ".")
            Dim d As Double
            If Double.TryParse(t, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then Return d
            Return Nothing
        End Function
    End Class

    ''' <summary>A drop-down list. The cell's value is the picked item's text, index or ItemData entry as EditorValue says;
    ''' the cell shows the item that matches the value.</summary>
    Public Class ComboBoxCellType
        Inherits BaseCellType
        Public Property Items As String() = {}
        Public Property ItemData As String()
        Public Property EditorValue As EditorValue = EditorValue.String
        Public Property Editable As Boolean
        ''' <summary>
        ''' MultipleCharacter behaves like SingleCharacter here, because EditorKeyPress matches each
        ''' typed character on its own, cycling from the current item. In Spread, MultipleCharacter
        ''' searches with the run of characters typed so far.
        ''' </summary>
        Public Property AutoSearch As Global.FarPoint.Win.AutoSearch = Global.FarPoint.Win.AutoSearch.SingleCharacter
        Public Property MaxDrop As Integer = 8
        ''' <summary>
        ''' Only ListWidth has an effect (the drop-down width). AllowEditorVerticalAlign and
        ''' ButtonAlign are only stored, so the editor's drop-down button sits where the WinForms
        ''' ComboBox puts it even with ButtonAlign.Left, unlike Spread.
        ''' </summary>
        Public Property ListWidth As Integer
        Public Property AllowEditorVerticalAlign As Boolean
        Public Property ButtonAlign As Global.FarPoint.Win.ButtonAlign

        ''' <summary>The value that picking item i stores.</summary>
        Public Function ValueAt(i As Integer) As Object
            If EditorValue = EditorValue.Index Then Return i
            If EditorValue = EditorValue.ItemData AndAlso ItemData IsNot Nothing AndAlso i < ItemData.Length Then Return ItemData(i)
            Return Items(i)
        End Function

        ''' <summary>The item whose stored value is value; -1 when none.</summary>
        Public Function IndexOf(value As Object) As Integer
            If value Is Nothing OrElse TypeOf value Is DBNull OrElse Items Is Nothing Then Return -1
            For i = 0 To Items.Length - 1
                If Convert.ToString(ValueAt(i)) = Convert.ToString(value) Then Return i
            Next
            Return -1
        End Function

        Public Overrides Function FormatValue(value As Object) As String
            Dim i = IndexOf(value)
            Return If(i >= 0, Items(i), MyBase.FormatValue(value))
        End Function

        Public Overrides Function ParseText(text As String) As Object
            Dim i = If(Items Is Nothing, -1, Array.IndexOf(Items, text))
            Return If(i >= 0, ValueAt(i), text)
        End Function
    End Class

    ''' <summary>A check box drawn from the cell's value (True/False); clicking it (or Space) toggles the value.</summary>
    Public Class CheckBoxCellType
        Inherits BaseCellType

        Public Shared Function IsChecked(value As Object) As Boolean
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return False
            If TypeOf value Is Boolean Then Return CBool(value)
            Dim b As Boolean
            If Boolean.TryParse(CStr(value), b) Then Return b
            Return Val(value) <> 0
        End Function

        Public Overrides Function ParseText(text As String) As Object
            Return IsChecked(text)
        End Function

        Friend Overrides ReadOnly Property CanEdit As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    Public Class FilterBarCellType
        Inherits BaseCellType
        ''' <summary>
        ''' FormatString is only stored, and no filter bar is painted or applied by this grid.
        ''' </summary>
        Public Property FormatString As String
    End Class

    ' Header renderers: appearance only.
    Public Class HeaderRenderer
        Public Property Name As String
        Public Property PictureZoomEffect As Boolean
        Public Property TextRotationAngle As Double
        Public Property ZoomFactor As Single = 1
    End Class

    Public Class ColumnHeaderRenderer
        Inherits HeaderRenderer
    End Class

    Public Class RowHeaderRenderer
        Inherits HeaderRenderer
    End Class

End Namespace

Namespace FarPoint.Win.Spread

    Public Enum CellHorizontalAlignment
        General
        Left
        Center
        Right
    End Enum

    Public Enum CellVerticalAlignment
        General
        Top
        Center
        Bottom
    End Enum

    Public Enum ScrollBarPolicy
        AsNeeded
        Always
        Never
    End Enum

    Public Enum NonEmptyItemFlag
        Data = 1
    End Enum

    Public Enum OperationMode
        Normal
        [ReadOnly]
        RowMode
        SingleSelect
        MultiSelect
        ExtendedSelect
    End Enum

#Region "Appearance-only types (set by Designer files)"

    Public Class DefaultFocusIndicatorRenderer
    End Class

    Public Class DefaultScrollBarRenderer
    End Class

    Public Class EnhancedScrollBarRenderer
    End Class

    Public Class EnhancedFocusIndicatorRenderer
    End Class

    Public Class SheetSkin
        Public Property Name As String
    End Class

    Public NotInheritable Class DefaultSkins
        Public Shared ReadOnly Property [Default] As New SheetSkin With {.Name = "Default"}
    End Class

    Public NotInheritable Class DefaultSpreadSkins
        Public Shared ReadOnly Property Office2007 As New SpreadSkin With {.Name = "Office2007"}
    End Class

    Public Class FlatScrollBarRenderer
        Public Property ArrowColor As Color
        Public Property BackColor As Color
        Public Property BorderActiveColor As Color
        Public Property TrackBarBackColor As Color
    End Class

    Public Class DefaultSelectionRenderer
    End Class

    Public Class FpScrollBarButtonCollection
        Public Sub New(buttons As String)
            Me.Buttons = buttons
        End Sub
        Public ReadOnly Property Buttons As String
    End Class

    ''' <summary>Settings of one of the grid's scroll bars (the grid draws its own bars).</summary>
    Public Class SpreadScrollBarInfo
        ''' <summary>
        ''' These settings are only stored: the grid shows plain WinForms VScrollBar and HScrollBar
        ''' controls whatever Buttons and Renderer hold. Spread uses them to choose the buttons and
        ''' the look of its bars.
        ''' </summary>
        Public Property Buttons As FpScrollBarButtonCollection
        Public Property Name As String
        Public Property Renderer As Object
        Public Property TabIndex As Integer
    End Class

    Public Class NamedStyle
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public Property Name As String
        ''' <summary>
        ''' Parent is only stored, although in Spread a style inherits from the style it names. Of
        ''' any NamedStyle, painting and locking read only BackColor, ForeColor, the two alignments
        ''' and Locked, and only from SheetView.DefaultStyle.
        ''' </summary>
        Public Property Parent As String
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property Locked As Boolean
        Public Property NoteIndicatorColor As Color
        Public Property Renderer As Object
        ''' <summary>
        ''' Never consulted, not even on SheetView.DefaultStyle. A cell whose own setting, row and
        ''' column give no cell type is formatted and edited as plain text, whereas in Spread the
        ''' default style's cell type applies to such cells.
        ''' </summary>
        Public Property CellType As Global.FarPoint.Win.Spread.CellType.BaseCellType
        Public Property VisualStyles As Global.FarPoint.Win.VisualStyles
    End Class

    Public Class StatusBarSkin
        Public Property Name As String
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Font As Font
        Public Property ZoomButtonHoverColor As Color
        Public Property ZoomSliderColor As Color
        Public Property ZoomSliderHoverColor As Color
        Public Property ZoomSliderTrackColor As Color
    End Class

    Public Class SpreadSkin
        Public Property Name As String
        Public Property ColumnFooterDefaultStyle As NamedStyle
        Public Property ColumnHeaderDefaultStyle As NamedStyle
        Public Property CornerDefaultStyle As NamedStyle
        Public Property DefaultStyle As NamedStyle
        Public Property FilterBarDefaultStyle As NamedStyle
        Public Property FilterBarHeaderDefaultStyle As NamedStyle
        Public Property RowHeaderDefaultStyle As NamedStyle
        Public Property FocusRenderer As Object
        Public Property ScrollBarRenderer As Object
        Public Property SelectionRenderer As Object
        Public Property StatusBarSkin As StatusBarSkin
    End Class

#End Region

#Region "Events"

    Public Class CellClickEventArgs
        Inherits EventArgs
        Public Sub New(row As Integer, column As Integer, button As MouseButtons, columnHeader As Boolean, rowHeader As Boolean)
            Me.Row = row
            Me.Column = column
            Me.Button = button
            Me.ColumnHeader = columnHeader
            Me.RowHeader = rowHeader
        End Sub
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property Button As MouseButtons
        Public ReadOnly Property ColumnHeader As Boolean
        Public ReadOnly Property RowHeader As Boolean
    End Class

    ''' <summary>A cell editor event: the spread (View), the editor control (Nothing for a check box) and the cell.</summary>
    Public Class EditorNotifyEventArgs
        Inherits EventArgs
        Public Sub New(view As Object, editingControl As Control, row As Integer, column As Integer)
            Me.View = view
            Me.EditingControl = editingControl
            Me.Row = row
            Me.Column = column
        End Sub
        Public ReadOnly Property View As Object
        Public ReadOnly Property EditingControl As Control
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
    End Class

    ''' <summary>The active cell is about to move from (Row, Column) to (NewRow, NewColumn); Cancel keeps it.</summary>
    Public Class LeaveCellEventArgs
        Inherits EventArgs
        Public Sub New(view As Object, row As Integer, column As Integer, newRow As Integer, newColumn As Integer)
            Me.View = view
            Me.Row = row
            Me.Column = column
            Me.NewRow = newRow
            Me.NewColumn = newColumn
        End Sub
        Public ReadOnly Property View As Object
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property NewRow As Integer
        Public ReadOnly Property NewColumn As Integer
        Public Property Cancel As Boolean
    End Class

    ''' <summary>Enter, Tab, Escape or an Alt combination pressed on the grid or its editor (KeyData, KeyCode, Alt, Handled...).</summary>
    Public Class DialogKeyEventArgs
        Inherits KeyEventArgs
        Public Sub New(keyData As Keys)
            MyBase.New(keyData)
        End Sub
    End Class

#End Region

#Region "Cells"

    ''' <summary>Style settings that a cell, a row or a column may carry (unset = Nothing).</summary>
    Friend Class CellStyle
        Public BackColor As Color?
        Public ForeColor As Color?
        Public LockBackColor As Color?
        Public Locked As Boolean?
        Public HorizontalAlignment As CellHorizontalAlignment?
        Public VerticalAlignment As CellVerticalAlignment?
        Public Font As Font
        Public CellType As Global.FarPoint.Win.Spread.CellType.BaseCellType
    End Class

    Friend Class CellData
        Inherits CellStyle
        Public Value As Object
        Public Tag As Object
        Public ColumnSpan As Integer = 1
        Public RowSpan As Integer = 1
    End Class

    ''' <summary>The cells of one sheet area, stored sparsely; Item(r, c) hands out Cell objects that read/write the store.</summary>
    Public Class CellCollection
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _isData As Boolean
        Private ReadOnly _store As New Dictionary(Of (Integer, Integer), CellData)

        Friend Sub New(sheet As SheetView, isData As Boolean)
            _sheet = sheet
            _isData = isData
        End Sub

        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return New Cell(Me, row, column)
            End Get
        End Property

        ''' <summary>Cells row..row2, column..column2 (inclusive).</summary>
        Default Public ReadOnly Property Item(row As Integer, column As Integer, row2 As Integer, column2 As Integer) As CellRange
            Get
                Return New CellRange(Me, row, column, row2, column2)
            End Get
        End Property

        Public Function [Get](row As Integer, column As Integer) As Cell
            Return Item(row, column)
        End Function

        Friend Function Data(row As Integer, column As Integer, create As Boolean) As CellData
            If row < 0 OrElse column < 0 Then Return Nothing
            Dim d As CellData = Nothing
            If Not _store.TryGetValue((row, column), d) AndAlso create Then
                d = New CellData()
                _store((row, column)) = d
            End If
            Return d
        End Function

        ' Looks a style setting up on the cell, then (data area only) its row, then its column.
        Friend Function Pick(Of T As Structure)(row As Integer, column As Integer, f As Func(Of CellStyle, T?), dflt As T) As T
            For Each st In StylesOf(row, column)
                Dim v = f(st)
                If v.HasValue Then Return v.Value
            Next
            Return dflt
        End Function

        Friend Function PickRef(Of T As Class)(row As Integer, column As Integer, f As Func(Of CellStyle, T)) As T
            For Each st In StylesOf(row, column)
                Dim v = f(st)
                If v IsNot Nothing Then Return v
            Next
            Return Nothing
        End Function

        Private Iterator Function StylesOf(row As Integer, column As Integer) As IEnumerable(Of CellStyle)
            Dim d = Data(row, column, False)
            If d IsNot Nothing Then Yield d
            If Not _isData Then Return
            Dim r = _sheet.Rows.Find(row)
            If r IsNot Nothing Then Yield r.Style
            Dim c = _sheet.Columns.Find(column)
            If c IsNot Nothing Then Yield c.Style
        End Function

        Friend Sub Changed()
            _sheet.Changed(False)
        End Sub

        Friend ReadOnly Property DefaultLocked As Boolean
            Get
                Return _isData AndAlso _sheet.DefaultStyle IsNot Nothing AndAlso _sheet.DefaultStyle.Locked
            End Get
        End Property

        ''' <summary>Clears the values (dataOnly) or everything of the cells in the block.</summary>
        Friend Sub ClearRange(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer, dataOnly As Boolean)
            For r = row To row + rowCount - 1
                For c = column To column + columnCount - 1
                    Dim d = Data(r, c, False)
                    If d IsNot Nothing AndAlso dataOnly Then d.Value = Nothing Else _store.Remove((r, c))
                Next
            Next
            Changed()
        End Sub

        ''' <summary>Drops the data of every cell at or beyond the given row (or column when byColumn).</summary>
        Friend Sub DropFrom(index As Integer, byColumn As Boolean)
            Dim gone As New List(Of (Integer, Integer))
            For Each k In _store.Keys
                If If(byColumn, k.Item2, k.Item1) >= index Then gone.Add(k)
            Next
            For Each k In gone
                _store.Remove(k)
            Next
        End Sub

        Friend Sub Clear()
            _store.Clear()
        End Sub

        ''' <summary>Drops the data of rows first..first+count-1 and moves the rows below up by count.</summary>
        Friend Sub RemoveRows(first As Integer, count As Integer)
            Dim moved = _store.Where(Function(kv) kv.Key.Item1 >= first).ToList()
            For Each kv In moved
                _store.Remove(kv.Key)
            Next
            For Each kv In moved
                If kv.Key.Item1 >= first + count Then _store((kv.Key.Item1 - count, kv.Key.Item2)) = kv.Value
            Next
        End Sub

        Friend Function LastNonEmptyRow(rowLimit As Integer) As Integer
            Dim last = -1
            For Each kv In _store
                Dim v = kv.Value.Value
                If kv.Key.Item1 < rowLimit AndAlso kv.Key.Item1 > last AndAlso
                   Not (v Is Nothing OrElse TypeOf v Is DBNull OrElse (TypeOf v Is String AndAlso CStr(v) = "")) Then
                    last = kv.Key.Item1
                End If
            Next
            Return last
        End Function
    End Class

    Public Class Cell
        Private ReadOnly _cells As CellCollection

        Friend Sub New(cells As CellCollection, row As Integer, column As Integer)
            _cells = cells
            Me.Row = row
            Me.Column = column
        End Sub

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer

        Private Function Data() As CellData
            Return _cells.Data(Row, Column, False)
        End Function

        Private Sub Edit(change As Action(Of CellData))
            Dim d = _cells.Data(Row, Column, True)
            If d Is Nothing Then Return
            change(d)
            _cells.Changed()
        End Sub

        Public Property Value As Object
            Get
                Dim d = Data()
                Return If(d Is Nothing, Nothing, d.Value)
            End Get
            Set(v As Object)
                Edit(Sub(d) d.Value = v)
            End Set
        End Property

        ''' <summary>The value as shown (via the cell type); setting it stores the string as the value, and an empty
        ''' string leaves the cell empty (Nothing).</summary>
        Public Property Text As String
            Get
                Dim ct = CellType
                If ct Is Nothing Then ct = New Global.FarPoint.Win.Spread.CellType.BaseCellType()
                Return ct.FormatValue(Value)
            End Get
            Set(v As String)
                Dim ct = CellType
                Value = If(v = "", Nothing, If(ct Is Nothing, v, ct.ParseText(v)))
            End Set
        End Property

        Public Property Tag As Object
            Get
                Dim d = Data()
                Return If(d Is Nothing, Nothing, d.Tag)
            End Get
            Set(v As Object)
                Edit(Sub(d) d.Tag = v)
            End Set
        End Property

        ''' <summary>
        ''' Spans are honoured only in the column header, by Anchor and PaintColumnHeader. On a data
        ''' cell a span is stored, but each data cell is still painted, hit and edited on its own,
        ''' unlike Spread, which merges the spanned data cells.
        ''' </summary>
        Public Property ColumnSpan As Integer
            Get
                Dim d = Data()
                Return If(d Is Nothing, 1, d.ColumnSpan)
            End Get
            Set(v As Integer)
                Edit(Sub(d) d.ColumnSpan = v)
            End Set
        End Property

        Public Property RowSpan As Integer
            Get
                Dim d = Data()
                Return If(d Is Nothing, 1, d.RowSpan)
            End Get
            Set(v As Integer)
                Edit(Sub(d) d.RowSpan = v)
            End Set
        End Property

        ' The style getters below return the effective setting (cell, else row, else column).
        Public Property BackColor As Color
            Get
                Return _cells.Pick(Row, Column, Function(s) s.BackColor, Color.Empty)
            End Get
            Set(v As Color)
                Edit(Sub(d) d.BackColor = v)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _cells.Pick(Row, Column, Function(s) s.ForeColor, Color.Empty)
            End Get
            Set(v As Color)
                Edit(Sub(d) d.ForeColor = v)
            End Set
        End Property

        ''' <summary>Locked setting of the cell, else its row, column, then the sheet's DefaultStyle (editing is barred when the sheet is Protect-ed).</summary>
        Public Property Locked As Boolean
            Get
                Return _cells.Pick(Row, Column, Function(s) s.Locked, _cells.DefaultLocked)
            End Get
            Set(v As Boolean)
                Edit(Sub(d) d.Locked = v)
            End Set
        End Property

        ''' <summary>Back colour painted while the cell is locked (and its sheet protected).</summary>
        Public Property LockBackColor As Color
            Get
                Return _cells.Pick(Row, Column, Function(s) s.LockBackColor, Color.Empty)
            End Get
            Set(v As Color)
                Edit(Sub(d) d.LockBackColor = v)
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return _cells.Pick(Row, Column, Function(s) s.HorizontalAlignment, CellHorizontalAlignment.General)
            End Get
            Set(v As CellHorizontalAlignment)
                Edit(Sub(d) d.HorizontalAlignment = v)
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return _cells.Pick(Row, Column, Function(s) s.VerticalAlignment, CellVerticalAlignment.General)
            End Get
            Set(v As CellVerticalAlignment)
                Edit(Sub(d) d.VerticalAlignment = v)
            End Set
        End Property

        Public Property Font As Font
            Get
                Return _cells.PickRef(Row, Column, Function(s) s.Font)
            End Get
            Set(v As Font)
                Edit(Sub(d) d.Font = v)
            End Set
        End Property

        Public Property CellType As Global.FarPoint.Win.Spread.CellType.BaseCellType
            Get
                Return _cells.PickRef(Row, Column, Function(s) s.CellType)
            End Get
            Set(v As Global.FarPoint.Win.Spread.CellType.BaseCellType)
                Edit(Sub(d) d.CellType = v)
            End Set
        End Property
    End Class

    ''' <summary>A block of cells; getters read the first cell, setters write every cell.</summary>
    Public Class CellRange
        Private ReadOnly _cells As CellCollection
        Private ReadOnly _r1, _c1, _r2, _c2 As Integer

        Friend Sub New(cells As CellCollection, row As Integer, column As Integer, row2 As Integer, column2 As Integer)
            _cells = cells
            _r1 = Math.Min(row, row2) : _r2 = Math.Max(row, row2)
            _c1 = Math.Min(column, column2) : _c2 = Math.Max(column, column2)
        End Sub

        Private ReadOnly Property First As Cell
            Get
                Return _cells(_r1, _c1)
            End Get
        End Property

        Private Sub Apply(change As Action(Of Cell))
            For r = _r1 To _r2
                For c = _c1 To _c2
                    change(_cells(r, c))
                Next
            Next
        End Sub

        Public Property Value As Object
            Get
                Return First.Value
            End Get
            Set(v As Object)
                Apply(Sub(x) x.Value = v)
            End Set
        End Property

        Public Property Text As String
            Get
                Return First.Text
            End Get
            Set(v As String)
                Apply(Sub(x) x.Text = v)
            End Set
        End Property

        Public Property Tag As Object
            Get
                Return First.Tag
            End Get
            Set(v As Object)
                Apply(Sub(x) x.Tag = v)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return First.BackColor
            End Get
            Set(v As Color)
                Apply(Sub(x) x.BackColor = v)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return First.ForeColor
            End Get
            Set(v As Color)
                Apply(Sub(x) x.ForeColor = v)
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return First.Locked
            End Get
            Set(v As Boolean)
                Apply(Sub(x) x.Locked = v)
            End Set
        End Property

        Public Property LockBackColor As Color
            Get
                Return First.LockBackColor
            End Get
            Set(v As Color)
                Apply(Sub(x) x.LockBackColor = v)
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return First.HorizontalAlignment
            End Get
            Set(v As CellHorizontalAlignment)
                Apply(Sub(x) x.HorizontalAlignment = v)
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return First.VerticalAlignment
            End Get
            Set(v As CellVerticalAlignment)
                Apply(Sub(x) x.VerticalAlignment = v)
            End Set
        End Property

        Public Property Font As Font
            Get
                Return First.Font
            End Get
            Set(v As Font)
                Apply(Sub(x) x.Font = v)
            End Set
        End Property

        Public Property CellType As Global.FarPoint.Win.Spread.CellType.BaseCellType
            Get
                Return First.CellType
            End Get
            Set(v As Global.FarPoint.Win.Spread.CellType.BaseCellType)
                Apply(Sub(x) x.CellType = v)
            End Set
        End Property
    End Class

#End Region

#Region "Rows and columns"

    ''' <summary>What a Row and a Column have in common: a size, visibility and style settings for its cells.</summary>
    Public MustInherit Class SheetLine
        Friend ReadOnly Sheet As SheetView
        Friend ReadOnly Style As New CellStyle
        Friend ReadOnly DefaultLine As SheetLine    ' Nothing for the Default line itself
        Friend SizeValue As Single = -1              ' -1: take the Default line's size
        Private _visible As Boolean = True

        Friend IndexValue As Integer

        Friend Sub New(sheet As SheetView, index As Integer, defaultLine As SheetLine)
            Me.Sheet = sheet
            IndexValue = index
            Me.DefaultLine = defaultLine
        End Sub

        Public ReadOnly Property Index As Integer
            Get
                Return IndexValue
            End Get
        End Property

        ''' <summary>
        ''' Only stored: this grid has no dragging of header edges, so rows and columns never change
        ''' size by mouse. Spread lets the user resize a Resizable row or column that way.
        ''' </summary>
        Public Property Resizable As Boolean = True
        Public Property VisualStyles As Global.FarPoint.Win.VisualStyles

        Friend Property Size As Single
            Get
                If SizeValue >= 0 OrElse DefaultLine Is Nothing Then Return SizeValue
                Return DefaultLine.Size
            End Get
            Set(v As Single)
                SizeValue = Math.Max(0, v)
                Sheet.Changed(True)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(v As Boolean)
                _visible = v
                Sheet.Changed(True)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return Style.BackColor.GetValueOrDefault()
            End Get
            Set(v As Color)
                Style.BackColor = v
                Sheet.Changed(False)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return Style.ForeColor.GetValueOrDefault()
            End Get
            Set(v As Color)
                Style.ForeColor = v
                Sheet.Changed(False)
            End Set
        End Property

        Public Property Locked As Boolean
            Get
                Return Style.Locked.GetValueOrDefault()
            End Get
            Set(v As Boolean)
                Style.Locked = v
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                Return Style.HorizontalAlignment.GetValueOrDefault()
            End Get
            Set(v As CellHorizontalAlignment)
                Style.HorizontalAlignment = v
                Sheet.Changed(False)
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                Return Style.VerticalAlignment.GetValueOrDefault()
            End Get
            Set(v As CellVerticalAlignment)
                Style.VerticalAlignment = v
                Sheet.Changed(False)
            End Set
        End Property

        Public Property CellType As Global.FarPoint.Win.Spread.CellType.BaseCellType
            Get
                Return Style.CellType
            End Get
            Set(v As Global.FarPoint.Win.Spread.CellType.BaseCellType)
                Style.CellType = v
                Sheet.Changed(False)
            End Set
        End Property
    End Class

    Public Class Column
        Inherits SheetLine

        Friend Sub New(sheet As SheetView, index As Integer, defaultLine As SheetLine)
            MyBase.New(sheet, index, defaultLine)
        End Sub

        Public Property Tag As Object
        ''' <summary>Whether Tab stops on this column's cells (Tab moves through every cell here).</summary>
        Public Property TabStop As Boolean = True

        Public Property Width As Single
            Get
                Return Size
            End Get
            Set(v As Single)
                Size = v
            End Set
        End Property

        ''' <summary>The text of this column in the bottom column-header row.</summary>
        Public Property Label As String
            Get
                If Index < 0 Then Return ""
                Return Sheet.HeaderText(Sheet.ColumnHeader.RowCount - 1, Index)
            End Get
            Set(v As String)
                If Index >= 0 Then Sheet.ColumnHeader.Cells(Sheet.ColumnHeader.RowCount - 1, Index).Value = v
            End Set
        End Property
    End Class

    Public Class Row
        Inherits SheetLine

        Friend Sub New(sheet As SheetView, index As Integer, defaultLine As SheetLine)
            MyBase.New(sheet, index, defaultLine)
        End Sub

        Public Property Height As Single
            Get
                Return Size
            End Get
            Set(v As Single)
                Size = v
            End Set
        End Property
    End Class

    ''' <summary>Rows or columns, created on first use; Default holds the size used by the others.</summary>
    Public Class SheetLineCollection(Of T As SheetLine)
        Private ReadOnly _items As New Dictionary(Of Integer, T)
        Private ReadOnly _count As Func(Of Integer)
        Private ReadOnly _make As Func(Of Integer, T)

        Friend Sub New(count As Func(Of Integer), make As Func(Of Integer, T), defaultSize As Single)
            _count = count
            _make = make
            [Default] = make(-1)
            [Default].SizeValue = defaultSize
        End Sub

        Public ReadOnly Property [Default] As T

        Default Public ReadOnly Property Item(index As Integer) As T
            Get
                Dim line As T = Nothing
                If Not _items.TryGetValue(index, line) Then
                    line = _make(index)
                    _items(index) = line
                End If
                Return line
            End Get
        End Property

        Public Function [Get](index As Integer) As T
            Return Item(index)
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return _count()
            End Get
        End Property

        Friend Function Find(index As Integer) As T
            Dim line As T = Nothing
            _items.TryGetValue(index, line)
            Return line
        End Function

        ''' <summary>Size on screen (0 when hidden).</summary>
        Friend Function SizeOf(index As Integer) As Single
            Dim line As SheetLine = Find(index)
            If line Is Nothing Then line = [Default]
            Return If(line.Visible, line.Size, 0)
        End Function

        Friend Function TotalSize() As Single
            Dim n = Count
            Dim dflt = SizeOf(-1)
            Dim total = n * dflt
            For Each i In _items.Keys
                If i < n Then total += SizeOf(i) - dflt
            Next
            Return total
        End Function

        Friend Sub DropFrom(index As Integer)
            Dim gone As New List(Of Integer)
            For Each i In _items.Keys
                If i >= index Then gone.Add(i)
            Next
            For Each i In gone
                _items.Remove(i)
            Next
        End Sub

        ''' <summary>Drops lines first..first+count-1 and renumbers the lines after them.</summary>
        Friend Sub Remove(first As Integer, count As Integer)
            Dim moved = _items.Where(Function(kv) kv.Key >= first).ToList()
            For Each kv In moved
                _items.Remove(kv.Key)
            Next
            For Each kv In moved
                If kv.Key >= first + count Then
                    kv.Value.IndexValue = kv.Key - count
                    _items(kv.Key - count) = kv.Value
                End If
            Next
        End Sub

        ''' <summary>Total size of count lines from first (lines past Count not included).</summary>
        Friend Function Span(first As Integer, count As Integer) As Integer
            Dim total As Single = 0
            For i = Math.Max(0, first) To Math.Min(first + count, Me.Count) - 1
                total += SizeOf(i)
            Next
            Return CInt(total)
        End Function
    End Class

    ''' <summary>The sheet's columns; also found by label.</summary>
    Public Class ColumnCollection
        Inherits SheetLineCollection(Of Column)
        Private ReadOnly _sheet As SheetView

        Friend Sub New(sheet As SheetView, count As Func(Of Integer), make As Func(Of Integer, Column), defaultSize As Single)
            MyBase.New(count, make, defaultSize)
            _sheet = sheet
        End Sub

        ''' <summary>The first column whose label (bottom column-header row) is label; Nothing when none.</summary>
        Default Public Overloads ReadOnly Property Item(label As String) As Column
            Get
                Dim hr = _sheet.ColumnHeader.RowCount - 1
                For i = 0 To Count - 1
                    If _sheet.HeaderText(hr, i) = label Then Return Item(i)
                Next
                Return Nothing
            End Get
        End Property
    End Class

#End Region

#Region "Sheet"

    ''' <summary>A header, footer or filter-bar area; here only its default style (appearance).</summary>
    Public Class SheetArea
        Public Property DefaultStyle As New NamedStyle
    End Class

    Public Class ColumnHeaderArea
        Inherits SheetArea
        Private ReadOnly _sheet As SheetView
        Private _rowCount As Integer = 1
        Private _visible As Boolean = True

        Friend Sub New(sheet As SheetView)
            _sheet = sheet
            Cells = New CellCollection(sheet, False)
            Rows = New SheetLineCollection(Of Row)(Function() _rowCount, Function(i) New Row(sheet, i, If(i < 0, Nothing, Rows.Default)), 20)
        End Sub

        Public ReadOnly Property Cells As CellCollection
        Public ReadOnly Property Rows As SheetLineCollection(Of Row)

        ''' <summary>The header cell whose row/column span covers the given one (itself when none does).</summary>
        Friend Function Anchor(row As Integer, column As Integer) As (Row As Integer, Column As Integer)
            For r = 0 To row
                For c = 0 To column
                    Dim d = Cells.Data(r, c, False)
                    If d IsNot Nothing AndAlso r + d.RowSpan > row AndAlso c + d.ColumnSpan > column Then Return (r, c)
                Next
            Next
            Return (row, column)
        End Function

        ''' <summary>The header shares the sheet's columns (and so their widths).</summary>
        Public ReadOnly Property Columns As SheetLineCollection(Of Column)
            Get
                Return _sheet.Columns
            End Get
        End Property

        Public Property RowCount As Integer
            Get
                Return _rowCount
            End Get
            Set(v As Integer)
                v = Math.Max(0, v)
                If v < _rowCount Then Cells.DropFrom(v, False) : Rows.DropFrom(v)
                _rowCount = v
                _sheet.Changed(True)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(v As Boolean)
                _visible = v
                _sheet.Changed(True)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Unlike Spread's RowHeader, this area has no Cells of its own. OnPaint draws only the row
    ''' numbers, in its last column, and leaves any other columns blank.
    ''' </summary>
    Public Class RowHeaderArea
        Inherits SheetArea
        Private ReadOnly _sheet As SheetView
        Private _columnCount As Integer = 1
        Private _visible As Boolean = True

        Friend Sub New(sheet As SheetView)
            _sheet = sheet
            Columns = New SheetLineCollection(Of Column)(Function() _columnCount, Function(i) New Column(sheet, i, If(i < 0, Nothing, Columns.Default)), 35)
        End Sub

        Public ReadOnly Property Columns As SheetLineCollection(Of Column)

        ''' <summary>The row header shares the sheet's rows (and so their heights).</summary>
        Public ReadOnly Property Rows As SheetLineCollection(Of Row)
            Get
                Return _sheet.Rows
            End Get
        End Property

        Public Property ColumnCount As Integer
            Get
                Return _columnCount
            End Get
            Set(v As Integer)
                v = Math.Max(0, v)
                If v < _columnCount Then Columns.DropFrom(v)
                _columnCount = v
                _sheet.Changed(True)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(v As Boolean)
                _visible = v
                _sheet.Changed(True)
            End Set
        End Property
    End Class

    Public Class SheetView
        Implements ISupportInitialize

        Friend Owner As FpSpread
        Private _rowCount, _columnCount, _activeRow, _activeColumn As Integer
        Private _cells As CellCollection
        Private _columns As ColumnCollection
        Private _rows As SheetLineCollection(Of Row)
        Private _columnHeader As ColumnHeaderArea
        Private _rowHeader As RowHeaderArea
        Private _resetting As Boolean

        Public Sub New()
            Reset()
        End Sub

        ''' <summary>Clears data, rows, columns, headers and settings back to defaults.</summary>
        Public Sub Reset()
            _resetting = True
            _cells = New CellCollection(Me, True)
            _columns = New ColumnCollection(Me, Function() _columnCount, Function(i) New Column(Me, i, If(i < 0, Nothing, _columns.Default)), 60)
            _rows = New SheetLineCollection(Of Row)(Function() _rowCount, Function(i) New Row(Me, i, If(i < 0, Nothing, _rows.Default)), 20)
            _columnHeader = New ColumnHeaderArea(Me)
            _rowHeader = New RowHeaderArea(Me)
            ColumnFooter = New ColumnHeaderArea(Me) With {.Visible = False}
            FilterBar = New SheetArea()
            ColumnFooterSheetCornerStyle = New NamedStyle()
            FilterBarHeaderStyle = New NamedStyle()
            SheetCornerStyle = New NamedStyle()
            SheetName = "Sheet1"
            PrintInfo = New PrintInfo()
            DefaultStyle = New NamedStyle()
            Protect = True
            OperationMode = OperationMode.Normal
            ReferenceStyle = Model.ReferenceStyle.A1
            SelectionUnit = Model.SelectionUnit.Cell
            SelectionBackColor = Color.Empty
            SelectionForeColor = Color.Empty
            _rowCount = 500
            _columnCount = 26
            _activeRow = 0
            _activeColumn = 0
            _resetting = False
            Changed(True)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Tells the owning grid to repaint (and to redo its scroll bars when the layout changed).</summary>
        Friend Sub Changed(layout As Boolean)
            If _resetting OrElse Owner Is Nothing Then Return
            Owner.SheetChanged(Me, layout)
        End Sub

        Public ReadOnly Property Cells As CellCollection
            Get
                Return _cells
            End Get
        End Property

        Public ReadOnly Property Columns As ColumnCollection
            Get
                Return _columns
            End Get
        End Property

        Public ReadOnly Property Rows As SheetLineCollection(Of Row)
            Get
                Return _rows
            End Get
        End Property

        Public ReadOnly Property ColumnHeader As ColumnHeaderArea
            Get
                Return _columnHeader
            End Get
        End Property

        Public ReadOnly Property RowHeader As RowHeaderArea
            Get
                Return _rowHeader
            End Get
        End Property

        ''' <summary>The footer has the same parts as the header; the grid does not show it.</summary>
        Public Property ColumnFooter As ColumnHeaderArea
        ''' <summary>
        ''' Only stored: painting never reads the sheet skin, whereas Spread applies a sheet skin's
        ''' colours and styles to the sheet.
        ''' </summary>
        Public Property ActiveSkin As SheetSkin
        ''' <summary>Colour of the area past the last row and column (when opaque; else the control's BackColor).</summary>
        Public Property GrayAreaBackColor As Color
        Public Property FilterBar As SheetArea
        Public Property ColumnFooterSheetCornerStyle As NamedStyle
        Public Property FilterBarHeaderStyle As NamedStyle
        Public Property SheetCornerStyle As NamedStyle
        Public Property SheetName As String
        Public Property ReferenceStyle As Model.ReferenceStyle
        Public Property SelectionUnit As Model.SelectionUnit
        Public Property SelectionBackColor As Color
        Public Property SelectionForeColor As Color
        Public Property PrintInfo As PrintInfo
        ''' <summary>Colours and alignment of data cells that set none themselves (nor their row or column).</summary>
        Public Property DefaultStyle As NamedStyle
        ''' <summary>Whether locked cells are protected from editing.</summary>
        Public Property Protect As Boolean
        ''' <summary>Normal and RowMode let cells be edited; the select modes and ReadOnly only select (the active row is highlighted).</summary>
        Public Property OperationMode As OperationMode

        ''' <summary>Whether the user may change the cell (in range, not locked under Protect, an editing mode).</summary>
        Friend Function CanChange(row As Integer, column As Integer) As Boolean
            Return row >= 0 AndAlso row < _rowCount AndAlso column >= 0 AndAlso column < _columnCount AndAlso
                (OperationMode = OperationMode.Normal OrElse OperationMode = OperationMode.RowMode) AndAlso
                Not (Protect AndAlso _cells(row, column).Locked)
        End Function

        ''' <summary>Moves the active cell; on a grid the move first commits an open editor and raises LeaveCell (which may cancel it).</summary>
        Public Sub SetActiveCell(row As Integer, column As Integer)
            If Owner IsNot Nothing Then
                Owner.MoveActive(Me, row, column)
            Else
                _activeRow = row
                _activeColumn = column
            End If
        End Sub

        Friend Sub SetActive(row As Integer, column As Integer)
            _activeRow = row
            _activeColumn = column
            Changed(False)
        End Sub

        ''' <summary>Clears rowCount x columnCount cells from (row, column): only their values when dataOnly, else their styles too.</summary>
        Public Sub ClearRange(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer, dataOnly As Boolean)
            If Owner IsNot Nothing Then Owner.EndEditOf(Me, True)
            _cells.ClearRange(row, column, rowCount, columnCount, dataOnly)
        End Sub

        ''' <summary>Setting a smaller count drops the data of the rows beyond it.</summary>
        Public Property RowCount As Integer
            Get
                Return _rowCount
            End Get
            Set(v As Integer)
                v = Math.Max(0, v)
                If v < _rowCount Then
                    _cells.DropFrom(v, False)
                    _rows.DropFrom(v)
                    If _activeRow >= v Then _activeRow = v - 1
                End If
                _rowCount = v
                Changed(True)
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return _columnCount
            End Get
            Set(v As Integer)
                v = Math.Max(0, v)
                If v < _columnCount Then
                    _cells.DropFrom(v, True)
                    _columnHeader.Cells.DropFrom(v, True)
                    _columns.DropFrom(v)
                    If _activeColumn >= v Then _activeColumn = v - 1
                End If
                _columnCount = v
                Changed(True)
            End Set
        End Property

        Public Property ActiveRowIndex As Integer
            Get
                Return _activeRow
            End Get
            Set(v As Integer)
                If Owner IsNot Nothing Then Owner.EndEditOf(Me, True)
                SetActive(v, _activeColumn)
            End Set
        End Property

        Public Property ActiveColumnIndex As Integer
            Get
                Return _activeColumn
            End Get
            Set(v As Integer)
                If Owner IsNot Nothing Then Owner.EndEditOf(Me, True)
                SetActive(_activeRow, v)
            End Set
        End Property

        ''' <summary>Removes count rows from row on; the rows below move up.</summary>
        Public Sub RemoveRows(row As Integer, count As Integer)
            count = Math.Min(count, _rowCount - row)
            If row < 0 OrElse count <= 0 Then Return
            _cells.RemoveRows(row, count)
            _rows.Remove(row, count)
            _rowCount -= count
            If _activeRow >= row + count Then _activeRow -= count Else If _activeRow >= _rowCount Then _activeRow = _rowCount - 1
            Changed(True)
        End Sub

        ''' <summary>Height that shows all text of the row at the column widths: wrapped in cells whose type wraps, else one line.</summary>
        Public Function GetPreferredRowHeight(row As Integer) As Single
            Dim dflt = If(Owner Is Nothing, Control.DefaultFont, Owner.Font)
            Dim h As Single = 0
            Using bmp As New Bitmap(1, 1), g = Graphics.FromImage(bmp)
                For c = 0 To _columnCount - 1
                    Dim w = _columns.SizeOf(c)
                    If w <= 0 Then Continue For
                    Dim cell = _cells(row, c)
                    Dim ct = cell.CellType
                    h = Math.Max(h, FpSpread.TextHeight(g, cell.Text, If(cell.Font, dflt), w, ct IsNot Nothing AndAlso ct.WrapText))
                Next
            End Using
            Return h
        End Function

        ''' <summary>Highest row index (below RowCount) holding a non-empty value; -1 when none.</summary>
        Public Function GetLastNonEmptyRow(flags As NonEmptyItemFlag) As Integer
            ' flags is ignored. A row counts only when it holds a value that is not Nothing,
            ' DBNull or an empty string. Tags, spans and style settings never make a row non-empty
            ' here, which matches what NonEmptyItemFlag.Data asks of Spread.
            Return _cells.LastNonEmptyRow(_rowCount)
        End Function

        ''' <summary>Text shown in a column-header cell; the bottom header row falls back to A, B, ... (or 1, 2, ... in R1C1).</summary>
        Friend Function HeaderText(headerRow As Integer, column As Integer) As String
            Dim t = _columnHeader.Cells(headerRow, column).Text
            If t <> "" OrElse headerRow <> _columnHeader.RowCount - 1 Then Return t
            If ReferenceStyle = Model.ReferenceStyle.R1C1 Then Return CStr(column + 1)
            Dim s = ""
            Dim n = column + 1
            Do While n > 0
                s = ChrW(AscW("A"c) + (n - 1) Mod 26) & s
                n = (n - 1) \ 26
            Loop
            Return s
        End Function
    End Class

    Public Class SheetViewCollection
        Inherits System.Collections.ObjectModel.Collection(Of SheetView)
        Private ReadOnly _spread As FpSpread

        Friend Sub New(spread As FpSpread)
            _spread = spread
        End Sub

        Public Sub AddRange(sheets As SheetView())
            For Each s In sheets
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As SheetView)
            item.Owner = _spread
            MyBase.InsertItem(index, item)
            _spread.SheetChanged(item, True)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As SheetView)
            Me(index).Owner = Nothing
            item.Owner = _spread
            MyBase.SetItem(index, item)
            _spread.SheetChanged(item, True)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            _spread.SheetChanged(Nothing, True)
        End Sub

        Protected Overrides Sub ClearItems()
            For Each s In Me
                s.Owner = Nothing
            Next
            MyBase.ClearItems()
            _spread.SheetChanged(Nothing, True)
        End Sub
    End Class

#End Region

#Region "Printing"

    Public Enum PrintOrientation
        Auto
        Portrait
        Landscape
    End Enum

    Public Enum Centering
        None
        Horizontal
        Vertical
        Both
    End Enum

    Public Enum ResetOption
        All
    End Enum

    ''' <summary>Page margins in hundredths of an inch.</summary>
    Public Class PrintMargin
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property Bottom As Integer
    End Class

    Public MustInherit Class SmartPrintRule
    End Class

    ''' <summary>Smart print tries scale factors from StartFactor down to EndFactor, Interval apart, until the sheet fits.</summary>
    Public Class ScaleRule
        Inherits SmartPrintRule
        Public Sub New(resetOption As ResetOption, startFactor As Single, endFactor As Single, interval As Single)
            Me.ResetOption = resetOption
            Me.StartFactor = startFactor
            Me.EndFactor = endFactor
            Me.Interval = interval
        End Sub
        Public ReadOnly Property ResetOption As ResetOption
        Public ReadOnly Property StartFactor As Single
        Public ReadOnly Property EndFactor As Single
        Public ReadOnly Property Interval As Single
    End Class

    Public Class SmartPrintRulesCollection
        Inherits System.Collections.ObjectModel.Collection(Of SmartPrintRule)
    End Class

    ''' <summary>How a sheet prints. Header takes codes: /l /c /r alignment, /n new line, /p page, /pc page count, // a slash,
    ''' /fn"name" /fz"size" /fb /fi /fu (0 or 1) font; /fk and /fs are read and ignored.</summary>
    Public Class PrintInfo
        Public Property Header As String = ""
        Public Property Margin As New PrintMargin
        Public Property Orientation As PrintOrientation
        Public Property Centering As Centering
        Public Property Preview As Boolean
        Public Property SmartPrintRules As New SmartPrintRulesCollection
        Public Property SmartPrintPagesWide As Integer = 1
        Public Property SmartPrintPagesTall As Integer = 1
        Public Property UseSmartPrint As Boolean
    End Class

    ''' <summary>Mono's printer page (the one Graphics that reports no visible bounds, kept from page to page) places text in
    ''' points but lines in hundredths of an inch: drawn in points scaled to hundredths, both land where they are meant to.</summary>
    Friend Module PrinterPage
        Friend Sub UseHundredths(g As Graphics)
            If Not g.VisibleClipBounds.IsEmpty OrElse g.PageUnit = GraphicsUnit.Point Then Return
            g.PageUnit = GraphicsUnit.Point
            g.ScaleTransform(0.72F, 0.72F, Drawing2D.MatrixOrder.Append)
        End Sub
    End Module

    ''' <summary>Lays out and draws one sheet on the pages of a PrintDocument: header lines, then column headers and rows.</summary>
    Friend Class SheetPrintJob
        Private Const Px As Single = 100.0F / 96.0F      ' grid pixels to hundredths of an inch

        Private Class Line
            Public Runs As New List(Of (Align As StringAlignment, Text As String, Font As Font))
            Public Height As Single
        End Class

        Private ReadOnly _spread As FpSpread, _sheet As SheetView, _info As PrintInfo
        Private ReadOnly _fonts As New Dictionary(Of String, Font)
        Private _colPages, _rowPages As List(Of List(Of (Index As Integer, Size As Integer)))
        Private _scale, _headerHeight As Single
        Private _page As Integer

        Friend Sub New(spread As FpSpread, sheet As SheetView, doc As PrintDocument)
            _spread = spread
            _sheet = sheet
            _info = sheet.PrintInfo
            AddHandler doc.BeginPrint, Sub() _colPages = Nothing
            AddHandler doc.PrintPage, AddressOf PrintPage
            AddHandler doc.EndPrint, Sub()
                                         For Each f In _fonts.Values
                                             f.Dispose()
                                         Next
                                         _fonts.Clear()
                                     End Sub
        End Sub

        Private Function GetFont(name As String, size As Single, style As FontStyle) As Font
            Dim key = name & "|" & size & "|" & CInt(style)
            Dim f As Font = Nothing
            If Not _fonts.TryGetValue(key, f) Then
                f = New Font(name, size, style, GraphicsUnit.Point)
                _fonts(key) = f
            End If
            Return f
        End Function

        ''' <summary>The header text split into lines of runs, page codes filled in.</summary>
        Private Function HeaderLines(g As Graphics, page As Integer, pages As Integer) As List(Of Line)
            Dim t = If(_info.Header, "")
            Dim lines As New List(Of Line)
            If t = "" Then Return lines
            lines.Add(New Line)
            Dim align = StringAlignment.Near
            Dim name = _spread.Font.Name, size = _spread.Font.SizeInPoints, style = FontStyle.Regular
            Dim buf As New System.Text.StringBuilder
            Dim flush = Sub()
                            If buf.Length = 0 Then Return
                            Dim fnt = GetFont(name, size, style)
                            Dim cur = lines(lines.Count - 1)
                            cur.Height = Math.Max(cur.Height, fnt.GetHeight(g))
                            cur.Runs.Add((align, buf.ToString(), fnt))
                            buf.Clear()
                        End Sub
            Dim i = 0
            Do While i < t.Length
                Dim code = If(t(i) = "/"c AndAlso i + 1 < t.Length, Char.ToLowerInvariant(t(i + 1)), ChrW(0))
                i += 2
                Select Case code
                    Case "l"c, "c"c, "r"c
                        flush()
                        align = If(code = "l"c, StringAlignment.Near, If(code = "c"c, StringAlignment.Center, StringAlignment.Far))
                    Case "n"c
                        flush()
                        If lines(lines.Count - 1).Runs.Count = 0 Then lines(lines.Count - 1).Height = GetFont(name, size, style).GetHeight(g)
                        lines.Add(New Line)
                    Case "p"c
                        If i < t.Length AndAlso Char.ToLowerInvariant(t(i)) = "c"c Then
                            buf.Append(pages)
                            i += 1
                        Else
                            buf.Append(page)
                        End If
                    Case "/"c
                        buf.Append("/"c)
                    Case "f"c
                        Dim kind = If(i < t.Length, Char.ToLowerInvariant(t(i)), " "c)
                        Dim v = ""
                        i += 1
                        If i < t.Length AndAlso t(i) = """"c Then
                            Dim e = t.IndexOf(""""c, i + 1)
                            If e < 0 Then e = t.Length
                            v = t.Substring(i + 1, e - i - 1)
                            i = e + 1
                        Else
                            Do While i < t.Length AndAlso Char.IsDigit(t(i))
                                v &= t(i)
                                i += 1
                            Loop
                        End If
                        flush()
                        Dim bit = Function(s As FontStyle) If(v = "1", style Or s, style And Not s)
                        Select Case kind
                            Case "n"c : If v <> "" Then name = v
                            Case "z"c : If Val(v) > 0 Then size = CSng(Val(v))
                            Case "b"c : style = bit(FontStyle.Bold)
                            Case "i"c : style = bit(FontStyle.Italic)
                            Case "u"c : style = bit(FontStyle.Underline)
                        End Select
                    ' Codes that are not handled above, such as Spread's date and time codes,
                    ' print literally here: the slash is kept and the next character is read again
                    ' as text. Spread would put the date or time in their place.
                    Case Else                       ' plain text (a lone "/" included)
                        buf.Append(t(i - 2))
                        i -= 1
                End Select
            Loop
            flush()
            If lines.Count > 1 AndAlso lines(lines.Count - 1).Runs.Count = 0 Then lines.RemoveAt(lines.Count - 1)
            Return lines
        End Function

        ''' <summary>(index, size in pixels) of the shown lines among the first count.</summary>
        Private Shared Function Shown(sizeOf As Func(Of Integer, Single), count As Integer) As List(Of (Index As Integer, Size As Integer))
            Return Enumerable.Range(0, count).Select(Function(i) (Index:=i, Size:=CInt(sizeOf(i)))).Where(Function(x) x.Size > 0).ToList()
        End Function

        ''' <summary>Splits lines into pages of at most avail (page units) each at the given scale; at least one line a page.</summary>
        Private Shared Function Split(items As List(Of (Index As Integer, Size As Integer)), avail As Single, scale As Single) As List(Of List(Of (Index As Integer, Size As Integer)))
            Dim pages As New List(Of List(Of (Index As Integer, Size As Integer))) From {New List(Of (Index As Integer, Size As Integer))}
            Dim used As Single = 0
            For Each it In items
                Dim sz = it.Size * Px * scale
                If pages(pages.Count - 1).Count > 0 AndAlso used + sz > avail Then
                    pages.Add(New List(Of (Index As Integer, Size As Integer)))
                    used = 0
                End If
                pages(pages.Count - 1).Add(it)
                used += sz
            Next
            Return pages
        End Function

        ''' <summary>Picks the scale (smart print: the first factor of a scale rule at which the sheet fits the pages wide and tall) and splits columns and rows into pages.</summary>
        Private Sub Layout(g As Graphics, area As Rectangle)
            _headerHeight = HeaderLines(g, 1, 1).Sum(Function(l) l.Height)
            Dim cols = Shown(AddressOf _sheet.Columns.SizeOf, _sheet.ColumnCount)
            Dim rows = Shown(AddressOf _sheet.Rows.SizeOf, _sheet.RowCount)
            Dim colHead = If(_sheet.ColumnHeader.Visible, _sheet.ColumnHeader.Rows.TotalSize(), 0)
            Dim fit = Function(f As Single)
                          _scale = f
                          _colPages = Split(cols, area.Width, f)
                          _rowPages = Split(rows, area.Height - _headerHeight - colHead * Px * f, f)
                          Return _colPages.Count <= _info.SmartPrintPagesWide AndAlso _rowPages.Count <= _info.SmartPrintPagesTall
                      End Function
            Dim fits = fit(1)
            If Not _info.UseSmartPrint Then Return
            For Each rule In _info.SmartPrintRules.OfType(Of ScaleRule)()
                Dim f = rule.StartFactor
                Do
                    fits = fit(f)
                    If fits OrElse rule.Interval <= 0 OrElse f - rule.Interval < rule.EndFactor - 0.0001F Then Exit Do
                    f -= rule.Interval
                Loop
                If fits Then Exit For
            Next
        End Sub

        Private Sub PrintPage(sender As Object, e As PrintPageEventArgs)
            Dim g = e.Graphics
            UseHundredths(g)
            Dim area As New Rectangle(0, 0, e.MarginBounds.Width, e.MarginBounds.Height)   ' the origin is at the margins
            If _colPages Is Nothing Then Layout(g, area) : _page = 0
            Dim pages = _colPages.Count * _rowPages.Count
            ' Header lines: each alignment group of runs at the left, centre or right of its line.
            Dim y As Single = 0
            For Each ln In HeaderLines(g, _page + 1, pages)
                For Each a In {StringAlignment.Near, StringAlignment.Center, StringAlignment.Far}
                    Dim runs = ln.Runs.Where(Function(r) r.Align = a).ToList()
                    Dim widths = runs.Select(Function(r) g.MeasureString(r.Text, r.Font, PointF.Empty, StringFormat.GenericTypographic).Width).ToList()
                    Dim x = If(a = StringAlignment.Near, 0, If(a = StringAlignment.Center, (area.Width - widths.Sum()) / 2, area.Width - widths.Sum()))
                    For k = 0 To runs.Count - 1
                        g.DrawString(runs(k).Text, runs(k).Font, Brushes.Black, x, y + ln.Height - runs(k).Font.GetHeight(g), StringFormat.GenericTypographic)
                        x += widths(k)
                    Next
                Next
                y += ln.Height
            Next
            ' This page's part of the grid (pages run down, then across), drawn in grid pixels scaled onto the page.
            Dim cols As New List(Of (Index As Integer, Pos As Integer, Size As Integer))
            Dim gridW = 0
            For Each c In _colPages(_page \ _rowPages.Count)
                cols.Add((c.Index, gridW, c.Size))
                gridW += c.Size
            Next
            Dim top = If(_sheet.ColumnHeader.Visible, CInt(_sheet.ColumnHeader.Rows.TotalSize()), 0)
            Dim rows = _rowPages(_page Mod _rowPages.Count)
            Dim gridH = top + rows.Sum(Function(r) r.Size)
            Dim f = Px * _scale
            Dim c0 = _info.Centering
            Dim x0 = If(c0 = Centering.Horizontal OrElse c0 = Centering.Both, Math.Max(0, (area.Width - gridW * f) / 2), 0)
            Dim y0 = If(c0 = Centering.Vertical OrElse c0 = Centering.Both, y + Math.Max(0, (area.Height - y - gridH * f) / 2), y)
            Dim state = g.Save()
            g.TranslateTransform(CSng(x0), CSng(y0))
            g.ScaleTransform(f, f)
            g.SetClip(New Rectangle(0, 0, gridW, gridH))
            If top > 0 Then _spread.PaintColumnHeader(g, _sheet, cols)
            Using grid As New Pen(Color.FromArgb(208, 215, 229))
                Dim ry = top
                For Each r In rows
                    For Each c In cols
                        _spread.DrawDataCell(g, _sheet, r.Index, c.Index, New Rectangle(c.Pos, ry, c.Size, r.Size), grid, False)
                    Next
                    ry += r.Size
                Next
            End Using
            g.DrawRectangle(Pens.Gray, 0, 0, gridW - 1, gridH - 1)
            g.Restore(state)
            _page += 1
            e.HasMorePages = _page < pages
        End Sub
    End Class

#End Region

#Region "Control"

    ''' <summary>The grid control: paints the active sheet, scrolls it, and reports clicks on its cells.</summary>
    Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize

        Public Event CellClick(sender As Object, e As CellClickEventArgs)
        Public Event CellDoubleClick(sender As Object, e As CellClickEventArgs)
        Public Event LeaveCell(sender As Object, e As LeaveCellEventArgs)
        Public Event DialogKey(sender As Object, e As DialogKeyEventArgs)
        Public Event EditChange(sender As Object, e As EditorNotifyEventArgs)
        Public Event ComboSelChange(sender As Object, e As EditorNotifyEventArgs)
        Public Event ButtonClicked(sender As Object, e As EditorNotifyEventArgs)

        Private Enum Area
            None
            Data
            ColumnHeader
            RowHeader
            Corner
        End Enum

        Private ReadOnly _vbar As New VScrollBar()
        Private ReadOnly _hbar As New HScrollBar()
        Private _activeSheetIndex As Integer
        Private _initializing, _settingBars As Boolean
        Private _topRow, _leftColumn As Integer
        Private _shortcut As Boolean                     ' the last key went down with Alt or Ctrl
        Private _hPolicy, _vPolicy As ScrollBarPolicy

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            Sheets = New SheetViewCollection(Me)
            _vbar.Visible = False
            _hbar.Visible = False
            AddHandler _vbar.ValueChanged, Sub()
                                               If _settingBars Then Return
                                               _topRow = _vbar.Value
                                               PlaceEditor()
                                               Invalidate()
                                           End Sub
            AddHandler _hbar.ValueChanged, Sub()
                                               If _settingBars Then Return
                                               _leftColumn = _hbar.Value
                                               PlaceEditor()
                                               Invalidate()
                                           End Sub
            Controls.Add(_vbar)
            Controls.Add(_hbar)
        End Sub

        Public ReadOnly Property Sheets As SheetViewCollection
        Public ReadOnly Property HorizontalScrollBar As New SpreadScrollBarInfo()
        Public ReadOnly Property VerticalScrollBar As New SpreadScrollBarInfo()
        ''' <summary>
        ''' Only stored: painting never reads Skin, whereas assigning a SpreadSkin in Spread applies
        ''' its default styles and renderers to the sheets.
        ''' </summary>
        Public Property Skin As SpreadSkin
        ''' <summary>
        ''' Only stored: the focused active cell is always marked with ControlPaint's dotted focus
        ''' rectangle, whatever renderer is set.
        ''' </summary>
        Public Property FocusRenderer As Object
        ''' <summary>
        ''' Only stored: the grid paints the same whatever VisualStyles holds.
        ''' </summary>
        Public Property VisualStyles As Global.FarPoint.Win.VisualStyles
        ''' <summary>
        ''' Both flags are only stored. Here only the active cell (or the active row) is
        ''' highlighted, with no selection border and no header highlight, whereas Spread draws
        ''' those when these flags are set.
        ''' </summary>
        Public Property PaintSelectionBorder As Boolean = True
        Public Property PaintSelectionHeader As Boolean = True
        Private _border As BorderStyle

        Public Property BorderStyle As BorderStyle
            Get
                Return _border
            End Get
            Set(v As BorderStyle)
                _border = v
                UpdateStyles()
            End Set
        End Property

        Protected Overrides ReadOnly Property CreateParams As CreateParams
            Get
                Dim cp = MyBase.CreateParams
                If _border = BorderStyle.FixedSingle Then cp.Style = cp.Style Or &H800000         ' WS_BORDER
                If _border = BorderStyle.Fixed3D Then cp.ExStyle = cp.ExStyle Or &H200            ' WS_EX_CLIENTEDGE
                Return cp
            End Get
        End Property

        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
            Get
                Return _hPolicy
            End Get
            Set(v As ScrollBarPolicy)
                _hPolicy = v
                UpdateLayout()
            End Set
        End Property

        Public Property VerticalScrollBarPolicy As ScrollBarPolicy
            Get
                Return _vPolicy
            End Get
            Set(v As ScrollBarPolicy)
                _vPolicy = v
                UpdateLayout()
            End Set
        End Property

        Public Property ActiveSheetIndex As Integer
            Get
                Return _activeSheetIndex
            End Get
            Set(v As Integer)
                _activeSheetIndex = v
                _topRow = 0
                _leftColumn = 0
                UpdateLayout()
            End Set
        End Property

        Public Property ActiveSheet As SheetView
            Get
                If _activeSheetIndex >= 0 AndAlso _activeSheetIndex < Sheets.Count Then Return Sheets(_activeSheetIndex)
                Return Nothing
            End Get
            Set(v As SheetView)
                ActiveSheetIndex = Sheets.IndexOf(v)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
            UpdateLayout()
        End Sub

        ''' <summary>A document that prints sheet sheetIndex as its PrintInfo says (margins, orientation, centering, header, smart print).</summary>
        Public Function CreatePrintDocument(sheetIndex As Integer) As PrintDocument
            Dim s = Sheets(sheetIndex)
            Dim doc As New PrintDocument With {.DocumentName = s.SheetName, .OriginAtMargins = True}
            Dim m = s.PrintInfo.Margin
            doc.DefaultPageSettings.Margins = New Margins(m.Left, m.Right, m.Top, m.Bottom)
            If s.PrintInfo.Orientation <> PrintOrientation.Auto Then     ' Auto keeps the printer's own setting
                doc.DefaultPageSettings.Landscape = s.PrintInfo.Orientation = PrintOrientation.Landscape
            End If
            Dim job As New SheetPrintJob(Me, s, doc)
            Return doc
        End Function

        ''' <summary>Prints sheet sheetIndex on the default printer, or shows it in a preview window when its PrintInfo.Preview is set.</summary>
        Public Sub PrintSheet(sheetIndex As Integer)
            Using doc = CreatePrintDocument(sheetIndex)
                If Sheets(sheetIndex).PrintInfo.Preview Then
                    ' Mono's preview draws every page on an image of the upright paper: a landscape sheet turns the paper instead.
                    Dim ps = doc.DefaultPageSettings
                    If ps.Landscape Then ps.PaperSize = New PaperSize(ps.PaperSize.PaperName, ps.PaperSize.Height, ps.PaperSize.Width) : ps.Landscape = False
                    Using dlg As New PrintPreviewDialog With {.Document = doc}
                        dlg.ShowDialog(FindForm())
                    End Using
                Else
                    doc.Print()
                End If
            End Using
        End Sub

        ''' <summary>Writes the active sheet to an Excel (.xlsx) file: the column labels as the first row, then every cell's text.
        ''' The flags are accepted and not used. False when the file could not be written.</summary>
        Public Function SaveExcel(fileName As String, flags As Integer) As Boolean
            Dim s = ActiveSheet
            If s Is Nothing Then Return False
            Try
                ' Always writes the .xlsx format through ClosedXML. Only the active sheet is
                ' written, with each cell's shown text stored as a string. Spread's SaveExcel
                ' writes the workbook in the older .xls format unless a flag asks for .xlsx.
                Using wb As New ClosedXML.Excel.XLWorkbook()
                    Dim ws = wb.Worksheets.Add(If(String.IsNullOrEmpty(s.SheetName), "Sheet1", s.SheetName))
                    For c = 0 To s.ColumnCount - 1
                        ws.Cell(1, c + 1).Value = s.Columns(c).Label
                        For r = 0 To s.RowCount - 1
                            Dim t = s.Cells(r, c).Text
                            If t <> "" Then ws.Cell(r + 2, c + 1).Value = t
                        Next
                    Next
                    wb.SaveAs(fileName)
                End Using
                Return True
            Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is UnauthorizedAccessException
                Return False
            End Try
        End Function

        Friend Sub SheetChanged(sheet As SheetView, layout As Boolean)
            If sheet IsNot Nothing AndAlso sheet IsNot ActiveSheet Then Return
            If layout Then UpdateLayout() Else Invalidate()
        End Sub

#Region "Layout and scrolling"

        Private Shared Function HeaderHeight(s As SheetView) As Integer
            Return If(s.ColumnHeader.Visible, CInt(s.ColumnHeader.Rows.TotalSize()), 0)
        End Function

        Private Shared Function HeaderWidth(s As SheetView) As Integer
            Return If(s.RowHeader.Visible, CInt(s.RowHeader.Columns.TotalSize()), 0)
        End Function

        Private ReadOnly Property DataRight As Integer
            Get
                Return ClientSize.Width - If(_vbar.Visible, _vbar.Width, 0)
            End Get
        End Property

        Private ReadOnly Property DataBottom As Integer
            Get
                Return ClientSize.Height - If(_hbar.Visible, _hbar.Height, 0)
            End Get
        End Property

        ''' <summary>Number of lines that fit in avail when the last ones are shown (at least 1).</summary>
        Private Shared Function FitFromEnd(count As Integer, sizeOf As Func(Of Integer, Single), avail As Integer) As Integer
            Dim n = 0
            Dim total As Single = 0
            For i = count - 1 To 0 Step -1
                total += sizeOf(i)
                If total > avail Then Exit For
                n += 1
            Next
            Return Math.Max(1, n)
        End Function

        ''' <summary>The first line to show so that line last is fully visible.</summary>
        Private Shared Function FirstToShow(last As Integer, sizeOf As Func(Of Integer, Single), avail As Integer) As Integer
            Dim total As Single = 0
            For i = last To 0 Step -1
                total += sizeOf(i)
                If total > avail Then Return Math.Min(last, i + 1)
            Next
            Return 0
        End Function

        Private Function SetBar(bar As ScrollBar, count As Integer, fit As Integer, pos As Integer) As Integer
            pos = Math.Max(0, Math.Min(pos, count - fit))
            _settingBars = True
            bar.Value = 0
            bar.Minimum = 0
            bar.Maximum = Math.Max(0, count - 1)
            bar.SmallChange = 1
            bar.LargeChange = fit
            bar.Value = pos
            bar.Enabled = count > fit
            _settingBars = False
            Return pos
        End Function

        ''' <summary>Shows/hides and sizes the scroll bars for the active sheet, then repaints.</summary>
        Friend Sub UpdateLayout()
            If _initializing OrElse IsDisposed Then Return
            Dim s = ActiveSheet
            Dim w = ClientSize.Width, h = ClientSize.Height
            Dim needV = False, needH = False
            If s IsNot Nothing Then
                Dim availW = w - HeaderWidth(s), availH = h - HeaderHeight(s)
                Dim totW = s.Columns.TotalSize(), totH = s.Rows.TotalSize()
                For pass = 1 To 2
                    needV = _vPolicy = ScrollBarPolicy.Always OrElse
                            (_vPolicy = ScrollBarPolicy.AsNeeded AndAlso totH > availH - If(needH, SystemInformation.HorizontalScrollBarHeight, 0))
                    needH = _hPolicy = ScrollBarPolicy.Always OrElse
                            (_hPolicy = ScrollBarPolicy.AsNeeded AndAlso totW > availW - If(needV, SystemInformation.VerticalScrollBarWidth, 0))
                Next
            End If
            Dim vw = If(needV, SystemInformation.VerticalScrollBarWidth, 0)
            Dim hh = If(needH, SystemInformation.HorizontalScrollBarHeight, 0)
            _vbar.SetBounds(w - vw, 0, vw, h - hh)
            _hbar.SetBounds(0, h - hh, w - vw, hh)
            _vbar.Visible = needV
            _hbar.Visible = needH
            If s Is Nothing Then
                _topRow = 0
                _leftColumn = 0
            Else
                Dim rowsFit = FitFromEnd(s.RowCount, AddressOf s.Rows.SizeOf, h - hh - HeaderHeight(s))
                Dim colsFit = FitFromEnd(s.ColumnCount, AddressOf s.Columns.SizeOf, w - vw - HeaderWidth(s))
                _topRow = SetBar(_vbar, s.RowCount, rowsFit, _topRow)
                _leftColumn = SetBar(_hbar, s.ColumnCount, colsFit, _leftColumn)
            End If
            PlaceEditor()
            Invalidate()
        End Sub

        Private Sub ScrollBarTo(bar As ScrollBar, pos As Integer)
            If Not bar.Visible Then Return
            bar.Value = Math.Max(0, Math.Min(pos, bar.Maximum - bar.LargeChange + 1))
        End Sub

        ''' <summary>Scrolls so that the given cell is in view.</summary>
        Private Sub ShowCell(row As Integer, column As Integer)
            Dim s = ActiveSheet
            If s Is Nothing Then Return
            If row >= 0 Then
                Dim first = FirstToShow(row, AddressOf s.Rows.SizeOf, DataBottom - HeaderHeight(s))
                If row < _topRow Then ScrollBarTo(_vbar, row) Else If _topRow < first Then ScrollBarTo(_vbar, first)
            End If
            If column >= 0 Then
                Dim first = FirstToShow(column, AddressOf s.Columns.SizeOf, DataRight - HeaderWidth(s))
                If column < _leftColumn Then ScrollBarTo(_hbar, column) Else If _leftColumn < first Then ScrollBarTo(_hbar, first)
            End If
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            UpdateLayout()
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            ScrollBarTo(_vbar, _topRow - Math.Sign(e.Delta) * 3)
        End Sub

#End Region

#Region "Painting"

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            Dim s = ActiveSheet
            g.Clear(If(s IsNot Nothing AndAlso s.GrayAreaBackColor.A = 255, s.GrayAreaBackColor, BackColor))
            If s Is Nothing Then Return
            Dim top = HeaderHeight(s), left = HeaderWidth(s)
            Dim right = DataRight, bottom = DataBottom

            ' Visible columns and rows as (index, position, size).
            Dim cols As New List(Of (Index As Integer, Pos As Integer, Size As Integer))
            Dim x = left
            For c = _leftColumn To s.ColumnCount - 1
                If x >= right Then Exit For
                Dim cw = CInt(s.Columns.SizeOf(c))
                If cw > 0 Then cols.Add((c, x, cw))
                x += cw
            Next
            Dim rows As New List(Of (Index As Integer, Pos As Integer, Size As Integer))
            Dim y = top
            For r = _topRow To s.RowCount - 1
                If y >= bottom Then Exit For
                Dim rh = CInt(s.Rows.SizeOf(r))
                If rh > 0 Then rows.Add((r, y, rh))
                y += rh
            Next

            ' Data area.
            g.SetClip(New Rectangle(left, top, Math.Max(0, right - left), Math.Max(0, bottom - top)))
            Using grid As New Pen(Color.FromArgb(208, 215, 229))
                For Each rr In rows
                    For Each cc In cols
                        PaintDataCell(g, s, rr.Index, cc.Index, New Rectangle(cc.Pos, rr.Pos, cc.Size, rr.Size), grid)
                    Next
                Next
            End Using

            ' Column header.
            If s.ColumnHeader.Visible Then
                g.SetClip(New Rectangle(left, 0, Math.Max(0, right - left), top))
                PaintColumnHeader(g, s, cols)
            End If

            ' Row header (row numbers in its last column).
            If s.RowHeader.Visible Then
                g.SetClip(New Rectangle(0, top, left, Math.Max(0, bottom - top)))
                x = 0
                For hc = 0 To s.RowHeader.ColumnCount - 1
                    Dim cw = CInt(s.RowHeader.Columns.SizeOf(hc))
                    For Each rr In rows
                        Dim t = If(hc = s.RowHeader.ColumnCount - 1, CStr(rr.Index + 1), "")
                        PaintHeaderCell(g, New Rectangle(x, rr.Pos, cw, rr.Size), t, Color.Empty, Color.Empty, CellHorizontalAlignment.Center, Nothing)
                    Next
                    x += cw
                Next
            End If

            ' Corner.
            If left > 0 AndAlso top > 0 Then
                g.SetClip(New Rectangle(0, 0, left, top))
                PaintHeaderCell(g, New Rectangle(0, 0, left, top), "", Color.Empty, Color.Empty, CellHorizontalAlignment.Center, Nothing)
            End If
            g.ResetClip()
        End Sub

        ''' <summary>Paints the column-header rows over the given columns (at y = 0), a spanned cell once over all it covers.</summary>
        Friend Sub PaintColumnHeader(g As Graphics, s As SheetView, cols As List(Of (Index As Integer, Pos As Integer, Size As Integer)))
            Dim hdr = s.ColumnHeader
            Dim done As New HashSet(Of (Integer, Integer))
            For hr = 0 To hdr.RowCount - 1
                For Each cc In cols
                    Dim a = hdr.Anchor(hr, cc.Index)
                    If Not done.Add(a) Then Continue For
                    Dim cell = hdr.Cells(a.Row, a.Column)
                    Dim rect As New Rectangle(cc.Pos - s.Columns.Span(a.Column, cc.Index - a.Column), hdr.Rows.Span(0, a.Row),
                                              s.Columns.Span(a.Column, cell.ColumnSpan), hdr.Rows.Span(a.Row, cell.RowSpan))
                    PaintHeaderCell(g, rect, s.HeaderText(a.Row, a.Column), cell.BackColor, cell.ForeColor, cell.HorizontalAlignment, cell.Font)
                Next
            Next
        End Sub

        ''' <summary>Paints one data cell: back colour (selection for the active row), text, grid lines, focus.</summary>
        Protected Overridable Sub PaintDataCell(g As Graphics, s As SheetView, row As Integer, column As Integer, rect As Rectangle, grid As Pen)
            DrawDataCell(g, s, row, column, rect, grid,
                         row = s.ActiveRowIndex AndAlso (s.SelectionUnit = Model.SelectionUnit.Row OrElse column = s.ActiveColumnIndex OrElse
                                                         s.OperationMode > OperationMode.ReadOnly))
            If Focused AndAlso row = s.ActiveRowIndex AndAlso column = s.ActiveColumnIndex Then
                ControlPaint.DrawFocusRectangle(g, Rectangle.Inflate(rect, -1, -1))
            End If
        End Sub

        Friend Sub DrawDataCell(g As Graphics, s As SheetView, row As Integer, column As Integer, rect As Rectangle, grid As Pen, selected As Boolean)
            Dim cell = s.Cells(row, column)
            Dim back = cell.BackColor, fore = cell.ForeColor
            If back.IsEmpty Then back = s.DefaultStyle.BackColor
            If fore.IsEmpty Then fore = s.DefaultStyle.ForeColor
            If back.IsEmpty Then back = SystemColors.Window
            If fore.IsEmpty Then fore = SystemColors.WindowText
            If s.Protect AndAlso cell.Locked AndAlso Not cell.LockBackColor.IsEmpty Then back = cell.LockBackColor
            If selected Then
                back = If(s.SelectionBackColor.IsEmpty, SystemColors.Highlight, s.SelectionBackColor)
                fore = If(s.SelectionForeColor.IsEmpty, SystemColors.HighlightText, s.SelectionForeColor)
            End If
            Using b As New SolidBrush(back)
                g.FillRectangle(b, rect)
            End Using
            Dim value = cell.Value
            Dim align = cell.HorizontalAlignment, valign = cell.VerticalAlignment
            If align = CellHorizontalAlignment.General Then align = s.DefaultStyle.HorizontalAlignment
            If valign = CellVerticalAlignment.General Then valign = s.DefaultStyle.VerticalAlignment
            If align = CellHorizontalAlignment.General Then
                Dim numeric = TypeOf cell.CellType Is Types.NumberCellType OrElse
                              (value IsNot Nothing AndAlso Not TypeOf value Is String AndAlso Not TypeOf value Is Boolean AndAlso IsNumeric(value))
                align = If(numeric, CellHorizontalAlignment.Right, CellHorizontalAlignment.Left)
            End If
            Dim ct = cell.CellType
            If TypeOf ct Is Types.CheckBoxCellType Then
                Dim x = If(align = CellHorizontalAlignment.Right, rect.Right - 16, If(align = CellHorizontalAlignment.Center, rect.X + (rect.Width - 13) \ 2, rect.X + 3))
                ControlPaint.DrawCheckBox(g, x, rect.Y + (rect.Height - 13) \ 2, 13, 13,
                                          If(Types.CheckBoxCellType.IsChecked(value), ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
            Else
                DrawText(g, rect, cell.Text, If(cell.Font, Font), fore, align, valign, ct IsNot Nothing AndAlso ct.WrapText)
            End If
            g.DrawLine(grid, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1)
            g.DrawLine(grid, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1)
        End Sub

        Private Sub PaintHeaderCell(g As Graphics, rect As Rectangle, text As String, back As Color, fore As Color,
                                    align As CellHorizontalAlignment, cellFont As Font)
            If back.IsEmpty Then back = SystemColors.Control
            If fore.IsEmpty Then fore = SystemColors.ControlText
            If align = CellHorizontalAlignment.General Then align = CellHorizontalAlignment.Center
            Using b As New SolidBrush(back)
                g.FillRectangle(b, rect)
            End Using
            DrawText(g, rect, text, If(cellFont, Font), fore, align, CellVerticalAlignment.Center, False)
            Using p As New Pen(SystemColors.ControlDark)
                g.DrawLine(p, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1)
                g.DrawLine(p, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1)
            End Using
        End Sub

        Private Shared Function CellFormat(wrap As Boolean) As StringFormat
            Dim sf As New StringFormat(If(wrap, 0, StringFormatFlags.NoWrap))
            sf.Trimming = StringTrimming.EllipsisCharacter
            Return sf
        End Function

        ''' <summary>Height (with a little padding) of text in a cell of the given width, as DrawText lays it out.</summary>
        Friend Shared Function TextHeight(g As Graphics, text As String, f As Font, width As Single, wrap As Boolean) As Single
            Using sf = CellFormat(wrap)
                Dim h = If(String.IsNullOrEmpty(text), f.GetHeight(g), g.MeasureString(text, f, New SizeF(Math.Max(1, width - 4), 100000), sf).Height)
                Return CSng(Math.Ceiling(h)) + 2
            End Using
        End Function

        ''' <summary>Draws the text in the cell, aligned to the point that the alignment gives and clipped to the cell (Mono's
        ''' printing drops a string drawn into a layout rectangle); wrapped text is first broken into the lines that fit.</summary>
        Private Shared Sub DrawText(g As Graphics, rect As Rectangle, text As String, f As Font, fore As Color,
                                    align As CellHorizontalAlignment, valign As CellVerticalAlignment, wrap As Boolean)
            If String.IsNullOrEmpty(text) Then Return
            Using sf = CellFormat(False), b As New SolidBrush(fore)
                sf.Alignment = If(align = CellHorizontalAlignment.Right, StringAlignment.Far,
                               If(align = CellHorizontalAlignment.Center, StringAlignment.Center, StringAlignment.Near))
                sf.LineAlignment = If(valign = CellVerticalAlignment.Top, StringAlignment.Near,
                                   If(valign = CellVerticalAlignment.Bottom, StringAlignment.Far, StringAlignment.Center))
                If wrap Then text = Wrapped(g, text, f, rect.Width - 4)
                Dim x = If(sf.Alignment = StringAlignment.Far, rect.Right - 2, If(sf.Alignment = StringAlignment.Center, rect.X + rect.Width / 2, rect.X + 2))
                Dim y = If(sf.LineAlignment = StringAlignment.Far, rect.Bottom, If(sf.LineAlignment = StringAlignment.Center, rect.Y + rect.Height / 2, rect.Y))
                Dim state = g.Save()
                g.SetClip(rect, Drawing2D.CombineMode.Intersect)
                g.DrawString(text, f, b, New PointF(x, y), sf)
                g.Restore(state)
            End Using
        End Sub

        ''' <summary>The text with a line break wherever the next character would pass width.</summary>
        Private Shared Function Wrapped(g As Graphics, text As String, f As Font, width As Single) As String
            Dim lines As New List(Of String)
            For Each para In text.Replace(vbCr, "").Split(CChar(vbLf))
                Dim line = ""
                For Each ch In para
                    If line <> "" AndAlso g.MeasureString(line & ch, f).Width > width Then lines.Add(line) : line = ""
                    line &= ch
                Next
                lines.Add(line)
            Next
            Return String.Join(vbLf, lines)
        End Function

#End Region

#Region "Mouse and keyboard"

        ''' <summary>Which area, row and column lie under a point of the control.</summary>
        Private Function HitTest(pt As Point, ByRef row As Integer, ByRef column As Integer) As Area
            Dim s = ActiveSheet
            row = -1 : column = -1
            If s Is Nothing OrElse pt.X >= DataRight OrElse pt.Y >= DataBottom Then Return Area.None
            Dim top = HeaderHeight(s), left = HeaderWidth(s)
            Dim inHeaderRow = pt.Y < top, inHeaderColumn = pt.X < left
            row = If(inHeaderRow, Locate(0, s.ColumnHeader.RowCount, AddressOf s.ColumnHeader.Rows.SizeOf, 0, pt.Y),
                                  Locate(_topRow, s.RowCount, AddressOf s.Rows.SizeOf, top, pt.Y))
            column = If(inHeaderColumn, Locate(0, s.RowHeader.ColumnCount, AddressOf s.RowHeader.Columns.SizeOf, 0, pt.X),
                                        Locate(_leftColumn, s.ColumnCount, AddressOf s.Columns.SizeOf, left, pt.X))
            If row < 0 OrElse column < 0 Then Return Area.None
            If inHeaderRow Then Return If(inHeaderColumn, Area.Corner, Area.ColumnHeader)
            Return If(inHeaderColumn, Area.RowHeader, Area.Data)
        End Function

        Private Shared Function Locate(first As Integer, count As Integer, sizeOf As Func(Of Integer, Single), start As Integer, pos As Integer) As Integer
            Dim p As Single = start
            For i = first To count - 1
                p += sizeOf(i)
                If pos < p Then Return i
            Next
            Return -1
        End Function

        Private Function ClickArgs(e As MouseEventArgs) As CellClickEventArgs
            Dim row, column As Integer
            Dim a = HitTest(e.Location, row, column)
            If a = Area.None OrElse a = Area.Corner Then Return Nothing
            Return New CellClickEventArgs(row, column, e.Button, a = Area.ColumnHeader, a = Area.RowHeader)
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            EndEdit(True)
            If CanFocus Then Focus()
            MyBase.OnMouseDown(e)
            Dim args = ClickArgs(e)
            If args Is Nothing Then Return
            Dim s = ActiveSheet
            Dim data = Not args.ColumnHeader AndAlso Not args.RowHeader
            If data AndAlso Not MoveActive(s, args.Row, args.Column) Then Return
            RaiseEvent CellClick(Me, args)
            If data AndAlso e.Button = MouseButtons.Left AndAlso TypeOf s.Cells(args.Row, args.Column).CellType Is Types.CheckBoxCellType Then
                ToggleCheck(s, args.Row, args.Column)
            End If
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim args = ClickArgs(e)
            If args Is Nothing Then Return
            RaiseEvent CellDoubleClick(Me, args)
            If Not args.ColumnHeader AndAlso Not args.RowHeader Then StartEdit(Nothing)
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown
                    Return True
                Case Keys.Enter
                    Return _editSheet Is Nothing AndAlso (keyData And Keys.Alt) = 0
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        ''' <summary>Enter, Tab, Escape and Alt+key (from the editor, or from the grid itself for Tab/Escape/Alt) raise DialogKey after
        ''' the editor is committed (cancelled for Escape); an unhandled Tab / Shift+Tab moves to the next / previous cell.</summary>
        Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
            Dim code = keyData And Keys.KeyCode
            Dim alt = (keyData And Keys.Alt) <> 0 AndAlso code <> Keys.Menu
            If Not (alt OrElse code = Keys.Enter OrElse code = Keys.Tab OrElse code = Keys.Escape) Then Return MyBase.ProcessDialogKey(keyData)
            Dim wasEditing = _editSheet IsNot Nothing
            EndEdit(code <> Keys.Escape)
            Dim e As New DialogKeyEventArgs(keyData)
            RaiseEvent DialogKey(Me, e)
            If e.Handled Then Return True
            Dim s = ActiveSheet
            If code = Keys.Tab AndAlso s IsNot Nothing AndAlso s.ColumnCount > 0 Then
                Dim n = s.RowCount * s.ColumnCount, i = s.ActiveRowIndex * s.ColumnCount + s.ActiveColumnIndex
                Do
                    i += If(e.Shift, -1, 1)
                Loop While i >= 0 AndAlso i < n AndAlso Not s.Columns(i Mod s.ColumnCount).TabStop
                If i >= 0 AndAlso i < n Then
                    MoveActive(s, i \ s.ColumnCount, i Mod s.ColumnCount)
                    Return True
                End If
            End If
            If code = Keys.Enter OrElse (code = Keys.Escape AndAlso wasEditing) Then Return True
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        ''' <summary>Raises KeyDown (an open editor is committed first for Enter and moving keys); unless a handler handled it,
        ''' arrow/page keys move the active cell and F2 opens the editor.</summary>
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            _shortcut = e.Alt OrElse e.Control
            Select Case e.KeyCode
                Case Keys.Enter, Keys.Up, Keys.Down, Keys.PageUp, Keys.PageDown, Keys.Left, Keys.Right : EndEdit(True)
            End Select
            MyBase.OnKeyDown(e)
            Dim s = ActiveSheet
            If e.Handled OrElse s Is Nothing OrElse s.RowCount = 0 OrElse s.ColumnCount = 0 Then Return
            Dim r = s.ActiveRowIndex, c = s.ActiveColumnIndex
            Dim page = Math.Max(1, _vbar.LargeChange)
            Select Case e.KeyCode
                Case Keys.Up : r -= 1
                Case Keys.Down : r += 1
                Case Keys.Left : c -= 1
                Case Keys.Right : c += 1
                Case Keys.PageUp : r -= page
                Case Keys.PageDown : r += page
                Case Keys.F2 : e.Handled = StartEdit(Nothing) : Return
                Case Else : Return
            End Select
            MoveActive(s, r, c)
            e.Handled = True
        End Sub

        ''' <summary>A typed character goes to the open editor, or opens one on the active cell (Space toggles a check box);
        ''' the character of a key pressed with Alt or Ctrl (a shortcut) does neither.</summary>
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            Dim s = ActiveSheet
            If e.Handled OrElse s Is Nothing OrElse Char.IsControl(e.KeyChar) OrElse _shortcut Then Return
            e.Handled = True
            If _editSheet IsNot Nothing Then
                Feed(e.KeyChar)
            ElseIf TypeOf s.Cells(s.ActiveRowIndex, s.ActiveColumnIndex).CellType Is Types.CheckBoxCellType Then
                If e.KeyChar = " "c Then ToggleCheck(s, s.ActiveRowIndex, s.ActiveColumnIndex)
            Else
                StartEdit(e.KeyChar)
            End If
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            EndEdit(True)
            MyBase.OnLeave(e)
        End Sub

        ''' <summary>Moves the active cell of s (clamped to the sheet): commits an open editor, raises LeaveCell unless the cell stays,
        ''' and scrolls it into view. False when a LeaveCell handler cancelled the move.</summary>
        Friend Function MoveActive(s As SheetView, row As Integer, column As Integer) As Boolean
            EndEditOf(s, True)
            If s.RowCount = 0 OrElse s.ColumnCount = 0 Then Return False
            row = Math.Max(0, Math.Min(row, s.RowCount - 1))
            column = Math.Max(0, Math.Min(column, s.ColumnCount - 1))
            If row <> s.ActiveRowIndex OrElse column <> s.ActiveColumnIndex Then
                Dim e As New LeaveCellEventArgs(Me, s.ActiveRowIndex, s.ActiveColumnIndex, row, column)
                RaiseEvent LeaveCell(Me, e)
                If e.Cancel Then Return False
                s.SetActive(row, column)
            End If
            If s Is ActiveSheet Then ShowCell(row, column)
            Return True
        End Function

        Private Sub ToggleCheck(s As SheetView, row As Integer, column As Integer)
            If Not s.CanChange(row, column) Then Return
            s.Cells(row, column).Value = Not Types.CheckBoxCellType.IsChecked(s.Cells(row, column).Value)
            RaiseEvent ButtonClicked(Me, New EditorNotifyEventArgs(Me, Nothing, row, column))
        End Sub

#End Region

#Region "In-place editor"

        Private _textEditor As TextBox
        Private _comboEditor As ComboBox
        Private _editor As Control
        Private _editSheet As SheetView
        Private _editRow, _editColumn As Integer
        Private _filling As Boolean
        Private _before As Object               ' the edited cell's value when the editor opened (Escape puts it back)

        ''' <summary>True: F2 / double-click select the whole text and a typed character replaces it; False: they keep it and append.</summary>
        Public Property EditModeReplace As Boolean

        ''' <summary>The workbook (the spread itself) that editor events name as their view.</summary>
        Public Function GetRootWorkbook() As Object
            Return Me
        End Function

        ''' <summary>The grid has a single viewport, which is always the active one.</summary>
        Public Sub SetActiveViewport(sheetIndex As Integer, rowViewportIndex As Integer, columnViewportIndex As Integer)
        End Sub

        ''' <summary>The open editor (a TextBox, or a ComboBox on a combo cell); Nothing when no cell is being edited.</summary>
        Public ReadOnly Property EditingControl As Control
            Get
                Return If(_editSheet Is Nothing, Nothing, _editor)
            End Get
        End Property

        ''' <summary>Whether a cell is being edited; True opens the editor on the active cell (when it may be changed), False commits it.</summary>
        Public Property EditMode As Boolean
            Get
                Return _editSheet IsNot Nothing
            End Get
            Set(v As Boolean)
                If v Then StartEdit(Nothing) Else EndEdit(True)
            End Set
        End Property

        Private Function EditArgs() As EditorNotifyEventArgs
            Return New EditorNotifyEventArgs(Me, _editor, _editRow, _editColumn)
        End Function

        Private Function EditType() As Types.BaseCellType
            Return If(_editSheet.Cells(_editRow, _editColumn).CellType, New Types.BaseCellType())
        End Function

        Private Function MakeEditor(Of T As Control)(ctl As T) As T
            ctl.Visible = False
            AddHandler ctl.TextChanged, Sub()
                                            If _filling OrElse _editSheet Is Nothing Then Return
                                            If _editor Is _comboEditor AndAlso _comboEditor.SelectedIndex >= 0 AndAlso _comboEditor.Text = CStr(_comboEditor.SelectedItem) Then Return
                                            RaiseEvent EditChange(Me, EditArgs())
                                        End Sub
            AddHandler ctl.KeyPress, AddressOf EditorKeyPress
            AddHandler ctl.Leave, Sub() EndEdit(True, False)
            Controls.Add(ctl)
            Return ctl
        End Function

        ''' <summary>Opens the editor on the active cell, with typed as the first key typed (Nothing for F2 / double-click / EditMode).</summary>
        Private Function StartEdit(typed As Char?) As Boolean
            Dim s = ActiveSheet
            If _editSheet IsNot Nothing OrElse s Is Nothing OrElse Not Enabled Then Return _editSheet IsNot Nothing
            Dim r = s.ActiveRowIndex, c = s.ActiveColumnIndex
            If Not s.CanChange(r, c) Then Return False
            Dim cell = s.Cells(r, c)
            Dim ct = If(cell.CellType, New Types.BaseCellType())
            If Not ct.CanEdit Then Return False
            ShowCell(r, c)
            _filling = True
            Dim combo = TryCast(ct, Types.ComboBoxCellType)
            If combo IsNot Nothing Then
                If _comboEditor Is Nothing Then
                    _comboEditor = MakeEditor(New ComboBox())
                    AddHandler _comboEditor.SelectedIndexChanged, AddressOf ComboPicked
                End If
                _comboEditor.DropDownStyle = If(combo.Editable, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
                _comboEditor.Items.Clear()
                _comboEditor.Items.AddRange(If(combo.Items, {}))
                _comboEditor.MaxDropDownItems = Math.Max(1, Math.Min(100, combo.MaxDrop))
                _comboEditor.DropDownWidth = Math.Max(1, If(combo.ListWidth > 0, combo.ListWidth, CInt(s.Columns.SizeOf(c))))
                _comboEditor.SelectedIndex = combo.IndexOf(cell.Value)
                If _comboEditor.SelectedIndex < 0 AndAlso combo.Editable Then _comboEditor.Text = cell.Text
                _editor = _comboEditor
            Else
                If _textEditor Is Nothing Then
                    _textEditor = MakeEditor(New TextBox With {.BorderStyle = BorderStyle.None, .AutoSize = False})
                    AddHandler _textEditor.KeyDown, Sub(o, k) If k.KeyCode = Keys.Up OrElse k.KeyCode = Keys.Down Then OnKeyDown(k)
                End If
                _textEditor.Text = If(typed.HasValue AndAlso EditModeReplace, "", ct.EditText(cell.Value))
                If EditModeReplace AndAlso Not typed.HasValue Then _textEditor.SelectAll() Else _textEditor.Select(_textEditor.TextLength, 0)
                _editor = _textEditor
            End If
            _editSheet = s : _editRow = r : _editColumn = c : _before = cell.Value
            _editor.Font = If(cell.Font, Font)
            PlaceEditor()
            _editor.Visible = True
            _editor.BringToFront()
            If Focused OrElse ContainsFocus Then _editor.Focus()
            _filling = False
            If typed.HasValue Then Feed(typed.Value)
            Return True
        End Function

        Private Sub PlaceEditor()
            Dim s = _editSheet
            If s Is Nothing OrElse s IsNot ActiveSheet Then Return
            Dim x = HeaderWidth(s) + If(_editColumn >= _leftColumn, s.Columns.Span(_leftColumn, _editColumn - _leftColumn), -s.Columns.Span(_editColumn, _leftColumn - _editColumn))
            Dim y = HeaderHeight(s) + If(_editRow >= _topRow, s.Rows.Span(_topRow, _editRow - _topRow), -s.Rows.Span(_editRow, _topRow - _editRow))
            _editor.SetBounds(x + 1, y + 1, Math.Max(1, CInt(s.Columns.SizeOf(_editColumn)) - 2), Math.Max(1, CInt(s.Rows.SizeOf(_editRow)) - 2))
        End Sub

        ''' <summary>Types one character into the open editor as the keyboard would.</summary>
        Private Sub Feed(ch As Char)
            Dim k As New KeyPressEventArgs(ch)
            EditorKeyPress(_editor, k)
            If k.Handled Then Return
            If _editor Is _textEditor Then
                _textEditor.SelectedText = ch
            ElseIf _comboEditor.DropDownStyle = ComboBoxStyle.DropDown Then
                _comboEditor.SelectedText = ch
            End If
        End Sub

        ''' <summary>Number cells take digits, sign and separators only; combo cells with AutoSearch (or not Editable) pick the next
        ''' item starting with the typed character.</summary>
        Private Sub EditorKeyPress(sender As Object, e As KeyPressEventArgs)
            If _editSheet Is Nothing OrElse Char.IsControl(e.KeyChar) Then Return
            Dim ct = EditType()
            Dim combo = TryCast(ct, Types.ComboBoxCellType)
            Dim num = TryCast(ct, Types.NumberCellType)
            If combo IsNot Nothing AndAlso (combo.AutoSearch <> Global.FarPoint.Win.AutoSearch.None OrElse Not combo.Editable) Then
                Dim n = _comboEditor.Items.Count
                For k = 1 To n
                    Dim i = (Math.Max(-1, _comboEditor.SelectedIndex) + k) Mod n
                    If CStr(_comboEditor.Items(i)).StartsWith(e.KeyChar, StringComparison.OrdinalIgnoreCase) Then
                        _comboEditor.SelectedIndex = i
                        Exit For
                    End If
                Next
                e.Handled = True
            ElseIf num IsNot Nothing Then
                e.Handled = Not (Char.IsDigit(e.KeyChar) OrElse e.KeyChar = "-"c OrElse e.KeyChar = "."c OrElse
                                 (num.Separator & num.DecimalSeparator).Contains(e.KeyChar))
            End If
        End Sub

        ''' <summary>A pick in the combo editor stores the item's value in the cell at once, then raises ComboSelChange.</summary>
        Private Sub ComboPicked(sender As Object, e As EventArgs)
            If _filling OrElse _editSheet Is Nothing OrElse _comboEditor.SelectedIndex < 0 Then Return
            _editSheet.Cells(_editRow, _editColumn).Value = DirectCast(EditType(), Types.ComboBoxCellType).ValueAt(_comboEditor.SelectedIndex)
            RaiseEvent ComboSelChange(Me, EditArgs())
        End Sub

        ''' <summary>Closes the editor; commit stores its text in the cell through the cell type (ParseText), else the value from before.</summary>
        Private Sub EndEdit(commit As Boolean, Optional refocus As Boolean = True)
            Dim s = _editSheet
            If s Is Nothing Then Return
            Dim cell = s.Cells(_editRow, _editColumn)
            Dim v = If(commit, EditType().ParseText(_editor.Text), _before)
            If Not Equals(v, cell.Value) Then cell.Value = v
            _editSheet = Nothing
            Dim hadFocus = _editor.ContainsFocus
            _editor.Visible = False
            If refocus AndAlso hadFocus AndAlso CanFocus Then Focus()
            Invalidate()
        End Sub

        Friend Sub EndEditOf(s As SheetView, commit As Boolean)
            If s Is _editSheet Then EndEdit(commit)
        End Sub

#End Region

    End Class

#End Region

End Namespace
