' Stand-in for the maker's print-drawing library pelnodexDrawPrint (clsDrawPrint): draws text and
' lines on a print page laid out as a grid of column and row units.
Imports System.Drawing.Printing

Namespace pelnodexDrawPrint
  Public Class clsDrawPrint
    Private _g As Graphics
    Private _x0, _y0, _cw, _rh As Double
    Private _font As New System.Drawing.Font("돋움", 10)

    ''' <summary>Lays a grid of cols units across and rows units down over the whole page, shifted by offX/offY
    ''' hundredths of an inch: the preview's page image, or the paper as it prints (Mono reports a landscape
    ''' page's PageBounds upright).</summary>
    Public Sub Set_Position(e As PrintPageEventArgs, cols As Integer, rows As Integer, offX As Integer, offY As Integer)
      _g = e.Graphics
      Dim r As RectangleF = _g.VisibleClipBounds
      Dim paper As PaperSize = e.PageSettings.PaperSize
      If r.IsEmpty Then r = If(e.PageSettings.Landscape, New RectangleF(0, 0, paper.Height, paper.Width), New RectangleF(0, 0, paper.Width, paper.Height))
      FarPoint.Win.Spread.PrinterPage.UseHundredths(_g)
      _x0 = r.Left + offX
      _y0 = r.Top + offY
      _cw = r.Width / Math.Max(cols, 1)
      _rh = r.Height / Math.Max(rows, 1)
    End Sub

    ''' <summary>Sets the font for the following text; charSet and vertical go to the Font as is.</summary>
    Public Sub Font(name As String, size As Single, style As FontStyle, unit As GraphicsUnit, charSet As Integer, vertical As Boolean)
      Dim old As System.Drawing.Font = _font
      _font = New System.Drawing.Font(name, size, style, unit, CByte(charSet And 255), vertical)
      old.Dispose()
    End Sub

    Private Function Cell(row1 As Double, row2 As Double, col1 As Double, col2 As Double) As RectangleF
      Return New RectangleF(CSng(_x0 + col1 * _cw), CSng(_y0 + row1 * _rh),
                            CSng((col2 - col1) * _cw), CSng((row2 - row1) * _rh))
    End Function

    ''' <summary>Draws text on one line in the cell rows row1-row2, columns col1-col2, aligned "L", "C" or "R"
    ''' and vertically centred, at the point the alignment gives (Mono's printing drops a string drawn into a
    ''' rectangle). The other parameters are not used.</summary>
    Public Sub myCelText_ForVB(text As String, row1 As Double, row2 As Double, col1 As Double, col2 As Double, align As String,
                               p7 As Integer, p8 As Integer, p9 As Object, p10 As Integer, p11 As Boolean, p12 As Single)
      Dim r As RectangleF = Cell(row1, row2, col1, col2)
      Using sf As New StringFormat(StringFormatFlags.NoWrap)
        Select Case UCase(Trim(align & ""))
          Case "C" : sf.Alignment = StringAlignment.Center
          Case "R" : sf.Alignment = StringAlignment.Far
          Case Else : sf.Alignment = StringAlignment.Near
        End Select
        sf.LineAlignment = StringAlignment.Center
        Dim x As Single = If(sf.Alignment = StringAlignment.Center, r.X + r.Width / 2, If(sf.Alignment = StringAlignment.Far, r.Right, r.X))
        _g.DrawString(text & "", _font, Brushes.Black, New PointF(x, r.Y + r.Height / 2), sf)
      End Using
    End Sub

    ''' <summary>Draws a line when the two points share a row or a column, otherwise a rectangle.</summary>
    Public Sub myDrawBox(col1 As Double, row1 As Double, col2 As Double, row2 As Double)
      Dim r As RectangleF = Cell(Math.Min(row1, row2), Math.Max(row1, row2), Math.Min(col1, col2), Math.Max(col1, col2))
      If row1 = row2 OrElse col1 = col2 Then
        _g.DrawLine(Pens.Black, r.Left, r.Top, r.Right, r.Bottom)
      Else
        _g.DrawRectangle(Pens.Black, r.X, r.Y, r.Width, r.Height)
      End If
    End Sub
  End Class
End Namespace
