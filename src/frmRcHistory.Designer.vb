<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRcHistory
    Inherits DevComponents.DotNetBar.OfficeForm

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim SpreadSkin1 As FarPoint.Win.Spread.SpreadSkin = New FarPoint.Win.Spread.SpreadSkin()
        Dim NamedStyle1 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("HeaderDefault")
        Dim ColumnHeaderRenderer1 As FarPoint.Win.Spread.CellType.ColumnHeaderRenderer = New FarPoint.Win.Spread.CellType.ColumnHeaderRenderer()
        Dim NamedStyle2 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("RowHeaderDefault")
        Dim RowHeaderRenderer1 As FarPoint.Win.Spread.CellType.RowHeaderRenderer = New FarPoint.Win.Spread.CellType.RowHeaderRenderer()
        Dim NamedStyle3 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("DataAreaDefault")
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim NamedStyle4 As FarPoint.Win.Spread.NamedStyle = New FarPoint.Win.Spread.NamedStyle("FilterBarDefault")
        Dim FilterBarCellType1 As FarPoint.Win.Spread.CellType.FilterBarCellType = New FarPoint.Win.Spread.CellType.FilterBarCellType()
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim StatusBarSkin1 As FarPoint.Win.Spread.StatusBarSkin = New FarPoint.Win.Spread.StatusBarSkin()
        Dim DefaultScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Me.Spr = New FarPoint.Win.Spread.FpSpread()
        Me.Spr_Sheet1 = New FarPoint.Win.Spread.SheetView()
        CType(Me.Spr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Spr_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Spr
        '
        Me.Spr.AccessibleDescription = ""
        Me.Spr.BackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.Spr.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.Spr.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.Spr.HorizontalScrollBar.Name = ""
        Me.Spr.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.Spr.HorizontalScrollBar.TabIndex = 9
        Me.Spr.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.Spr.Location = New System.Drawing.Point(1, 9)
        Me.Spr.Name = "Spr"
        Me.Spr.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.Spr_Sheet1})
        Me.Spr.Size = New System.Drawing.Size(678, 236)
        NamedStyle1.BackColor = System.Drawing.SystemColors.Control
        NamedStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle1.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle1.NoteIndicatorColor = System.Drawing.Color.Red
        ColumnHeaderRenderer1.Name = ""
        ColumnHeaderRenderer1.PictureZoomEffect = False
        ColumnHeaderRenderer1.TextRotationAngle = 0.0R
        ColumnHeaderRenderer1.ZoomFactor = 1.0!
        NamedStyle1.Renderer = ColumnHeaderRenderer1
        NamedStyle1.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle1.VisualStyles = FarPoint.Win.VisualStyles.Auto
        SpreadSkin1.ColumnFooterDefaultStyle = NamedStyle1
        SpreadSkin1.ColumnHeaderDefaultStyle = NamedStyle1
        NamedStyle2.BackColor = System.Drawing.SystemColors.Control
        NamedStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle2.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle2.NoteIndicatorColor = System.Drawing.Color.Red
        RowHeaderRenderer1.Name = ""
        RowHeaderRenderer1.PictureZoomEffect = False
        RowHeaderRenderer1.TextRotationAngle = 0.0R
        RowHeaderRenderer1.ZoomFactor = 1.0!
        NamedStyle2.Renderer = RowHeaderRenderer1
        NamedStyle2.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle2.VisualStyles = FarPoint.Win.VisualStyles.Auto
        SpreadSkin1.CornerDefaultStyle = NamedStyle2
        NamedStyle3.BackColor = System.Drawing.SystemColors.Window
        NamedStyle3.CellType = GeneralCellType1
        NamedStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        NamedStyle3.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        NamedStyle3.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle3.Renderer = GeneralCellType1
        NamedStyle3.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        NamedStyle3.VisualStyles = FarPoint.Win.VisualStyles.Auto
        SpreadSkin1.DefaultStyle = NamedStyle3
        NamedStyle4.BackColor = System.Drawing.SystemColors.Control
        FilterBarCellType1.FormatString = ""
        NamedStyle4.CellType = FilterBarCellType1
        NamedStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        NamedStyle4.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        NamedStyle4.NoteIndicatorColor = System.Drawing.Color.Red
        NamedStyle4.Renderer = FilterBarCellType1
        NamedStyle4.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        NamedStyle4.VisualStyles = FarPoint.Win.VisualStyles.Auto
        SpreadSkin1.FilterBarDefaultStyle = NamedStyle4
        SpreadSkin1.FilterBarHeaderDefaultStyle = NamedStyle2
        SpreadSkin1.FocusRenderer = DefaultFocusIndicatorRenderer1
        SpreadSkin1.Name = "굴림"
        SpreadSkin1.RowHeaderDefaultStyle = NamedStyle2
        SpreadSkin1.ScrollBarRenderer = DefaultScrollBarRenderer2
        SpreadSkin1.SelectionRenderer = New FarPoint.Win.Spread.DefaultSelectionRenderer()
        StatusBarSkin1.BackColor = System.Drawing.SystemColors.Control
        StatusBarSkin1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        StatusBarSkin1.ForeColor = System.Drawing.SystemColors.ControlText
        StatusBarSkin1.Name = "Classic"
        StatusBarSkin1.ZoomButtonHoverColor = System.Drawing.SystemColors.ButtonHighlight
        StatusBarSkin1.ZoomSliderColor = System.Drawing.SystemColors.ControlDarkDark
        StatusBarSkin1.ZoomSliderHoverColor = System.Drawing.SystemColors.ControlDark
        StatusBarSkin1.ZoomSliderTrackColor = System.Drawing.SystemColors.ControlDarkDark
        SpreadSkin1.StatusBarSkin = StatusBarSkin1
        Me.Spr.Skin = SpreadSkin1
        Me.Spr.TabIndex = 0
        Me.Spr.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.Spr.VerticalScrollBar.Name = ""
        Me.Spr.VerticalScrollBar.Renderer = DefaultScrollBarRenderer3
        Me.Spr.VerticalScrollBar.TabIndex = 10
        Me.Spr.VisualStyles = FarPoint.Win.VisualStyles.Off
        '
        'Spr_Sheet1
        '
        Me.Spr_Sheet1.Reset()
        Me.Spr_Sheet1.SheetName = "Sheet1"
        Me.Spr_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.Spr_Sheet1.ColumnCount = 8
        Me.Spr_Sheet1.RowCount = 0
        Me.Spr_Sheet1.ActiveColumnIndex = -1
        Me.Spr_Sheet1.ActiveRowIndex = -1
        Me.Spr_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.Spr_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.Spr_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.Spr_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.Spr_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.Spr_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.Spr_Sheet1.ColumnFooterSheetCornerStyle.Parent = "RowHeaderDefault"
        Me.Spr_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 0).BackColor = System.Drawing.Color.SlateGray
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 0).ForeColor = System.Drawing.Color.White
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "날짜"
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 1).BackColor = System.Drawing.Color.SlateGray
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 1).ForeColor = System.Drawing.Color.White
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "일련번호"
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 2).BackColor = System.Drawing.Color.SlateGray
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 2).ForeColor = System.Drawing.Color.White
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "구분"
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 3).BackColor = System.Drawing.Color.SlateGray
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 3).ForeColor = System.Drawing.Color.White
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "차트"
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 4).BackColor = System.Drawing.Color.SlateGray
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 4).ForeColor = System.Drawing.Color.White
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "성명"
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 5).BackColor = System.Drawing.Color.SlateGray
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 5).ForeColor = System.Drawing.Color.White
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "병동"
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 6).BackColor = System.Drawing.Color.SlateGray
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 6).ForeColor = System.Drawing.Color.White
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 6).Value = "입금액"
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 7).BackColor = System.Drawing.Color.SlateGray
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 7).ForeColor = System.Drawing.Color.White
        Me.Spr_Sheet1.ColumnHeader.Cells.Get(0, 7).Value = "환불액"
        Me.Spr_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.Spr_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.Spr_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.Spr_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.Spr_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Spr_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_Sheet1.Columns.Get(0).Label = "날짜"
        Me.Spr_Sheet1.Columns.Get(0).Locked = True
        Me.Spr_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_Sheet1.Columns.Get(0).Width = 102.0!
        Me.Spr_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.White
        Me.Spr_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_Sheet1.Columns.Get(1).Label = "일련번호"
        Me.Spr_Sheet1.Columns.Get(1).Locked = True
        Me.Spr_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_Sheet1.Columns.Get(1).Width = 75.0!
        Me.Spr_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.White
        Me.Spr_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Spr_Sheet1.Columns.Get(2).Label = "구분"
        Me.Spr_Sheet1.Columns.Get(2).Locked = True
        Me.Spr_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_Sheet1.Columns.Get(2).Width = 42.0!
        Me.Spr_Sheet1.Columns.Get(3).BackColor = System.Drawing.Color.White
        Me.Spr_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_Sheet1.Columns.Get(3).Label = "차트"
        Me.Spr_Sheet1.Columns.Get(3).Locked = True
        Me.Spr_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_Sheet1.Columns.Get(3).Width = 91.0!
        Me.Spr_Sheet1.Columns.Get(4).BackColor = System.Drawing.Color.White
        Me.Spr_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.Spr_Sheet1.Columns.Get(4).Label = "성명"
        Me.Spr_Sheet1.Columns.Get(4).Locked = True
        Me.Spr_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_Sheet1.Columns.Get(4).Width = 67.0!
        Me.Spr_Sheet1.Columns.Get(5).BackColor = System.Drawing.Color.White
        Me.Spr_Sheet1.Columns.Get(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.Spr_Sheet1.Columns.Get(5).Label = "병동"
        Me.Spr_Sheet1.Columns.Get(5).Locked = True
        Me.Spr_Sheet1.Columns.Get(5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_Sheet1.Columns.Get(5).Width = 51.0!
        Me.Spr_Sheet1.Columns.Get(6).BackColor = System.Drawing.Color.White
        Me.Spr_Sheet1.Columns.Get(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.Spr_Sheet1.Columns.Get(6).Label = "입금액"
        Me.Spr_Sheet1.Columns.Get(6).Locked = True
        Me.Spr_Sheet1.Columns.Get(6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_Sheet1.Columns.Get(6).Width = 98.0!
        Me.Spr_Sheet1.Columns.Get(7).BackColor = System.Drawing.Color.White
        Me.Spr_Sheet1.Columns.Get(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.Spr_Sheet1.Columns.Get(7).Label = "환불액"
        Me.Spr_Sheet1.Columns.Get(7).Locked = True
        Me.Spr_Sheet1.Columns.Get(7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.Spr_Sheet1.Columns.Get(7).Width = 98.0!
        Me.Spr_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.Spr_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.Spr_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarDefault"
        Me.Spr_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.Spr_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.Spr_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.Spr_Sheet1.FilterBarHeaderStyle.Parent = "RowHeaderDefault"
        Me.Spr_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.Spr_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.Spr_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.Spr_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.Spr_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.Spr_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.Spr_Sheet1.SelectionForeColor = System.Drawing.Color.White
        Me.Spr_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.Spr_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.Spr_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.Spr_Sheet1.SheetCornerStyle.Parent = "RowHeaderDefault"
        Me.Spr_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.Spr_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'frmRcHistory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(681, 246)
        Me.Controls.Add(Me.Spr)
        Me.DoubleBuffered = True
        Me.Name = "frmRcHistory"
        Me.Text = "영수증 발행 내역"
        CType(Me.Spr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Spr_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Spr As FarPoint.Win.Spread.FpSpread
    Friend WithEvents Spr_Sheet1 As FarPoint.Win.Spread.SheetView
End Class
