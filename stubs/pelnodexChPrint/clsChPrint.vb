' Stand-in for the maker's prescription printer pelnodexChPrint.dll (clsChPrint): prints, or shows
' in a preview window, the visit's prescription (처방전) on the default printer, one sheet per copy.
Imports System.Drawing.Printing
Imports System.IO
Imports MySql.Data.MySqlClient

Public Class clsChPrint
  ''' <summary>Label and value cells of the last sheet, row by row (2 or 4 cells a row).</summary>
  Public ReadOnly Property Rows As New List(Of String())
  ''' <summary>Copy label of each sheet of the last print ("" when unlabelled).</summary>
  Public Property Copies As String() = {}

  ''' <summary>
  ''' Prints the prescription gyobuGigan of the visit snRec (Saup, Weibgu, Chart, Yuhyung, Jinchal, Ymd),
  ''' usable for tmpUse days, in pages copies labelled by cptBogubun ("1" pharmacy, "2" patient,
  ''' "3" patient + pharmacy, "4" patient + pharmacy + hospital); with inPreview it is only previewed.
  ''' p6, skOption and p12-p14 are accepted and not used. False, after a message, when it failed.
  ''' </summary>
  Public Function chPrint(myCon As MySqlConnection, WSREC As Object, WKSREC As Object, snRec As Object, usrR As Object,
                          p6 As Boolean, gyobuGigan As Long, tmpUse As Integer, pages As Integer, skOption As Object,
                          inPreview As Boolean, Optional p12 As Object = Nothing, Optional p13 As Object = Nothing,
                          Optional p14 As Object = Nothing, Optional cptBogubun As String = "0") As Boolean
    Try
      Dim saup = Fld(snRec, "Saup"), chart = Fld(snRec, "Chart"), ymd = Fld(snRec, "Ymd")
      Dim site As Object = Nothing
      Try
        site = WKSREC(CInt(Val(saup)))
      Catch
      End Try
      Dim name = "", jumin = "", doctor = "", jong = "", meonheo = ""
      If myCon.State <> ConnectionState.Open Then myCon.Open()
      Dim db As String = Fld(WSREC, "DBDir")
      If db <> "" AndAlso myCon.Database <> db Then myCon.ChangeDatabase(db)
      Using cmd As New MySqlCommand("SELECT wj_suname, CAST(AES_DECRYPT(UNHEX(wj_jumin), @k) AS CHAR) AS jumin FROM wj WHERE wj_chart = @c", myCon)
        cmd.Parameters.AddWithValue("@k", pelnodexModCommon.modCommon.EncKey)
        cmd.Parameters.AddWithValue("@c", chart)
        Using r = cmd.ExecuteReader()
          If r.Read() Then name = r(0) & "" : jumin = r(1) & ""
        End Using
      End Using
      Using cmd As New MySqlCommand("SELECT IF(doctor_name <> '', doctor_name, doctor_myung), doctor_jong, doctor_meonheo FROM doctor" &
                                    " WHERE doctor_code = @d AND doctor_ymd <= @y AND (doctor_jungji = '' OR doctor_jungji >= @y)" &
                                    " ORDER BY doctor_ymd DESC LIMIT 1", myCon)
        cmd.Parameters.AddWithValue("@d", Fld(snRec, "Jinchal"))
        cmd.Parameters.AddWithValue("@y", ymd)
        Using r = cmd.ExecuteReader()
          If r.Read() Then doctor = r(0) & "" : jong = r(1) & "" : meonheo = r(2) & ""
        End Using
      End Using
      If jumin Like "#############" Then jumin = jumin.Insert(6, "-")

      Rows.Clear()
      Rows.Add({"교부번호", YmdText(ymd) & "  제 " & Format(gyobuGigan, "00000") & " 호"})
      Rows.Add({"환자 성명", name, "의료기관명", Fld(site, "SangHo")})
      Rows.Add({"주민등록번호", jumin, "요양기관번호", Fld(site, "Yoyangno")})
      Rows.Add({"처방의료인", doctor, "면허종별", If(jong = "", "의사", jong)})
      Rows.Add({"면허번호", meonheo, "챠트번호", chart})
      Rows.Add({"사용기간", "교부일부터 (" & tmpUse & ")일간"})
      Rows.Add({"교부일자", YmdText(ymd)})
      Copies = CopyLabels(cptBogubun, Math.Max(1, pages))

      Using doc As New PrintDocument
        doc.DocumentName = "chPrint_" & chart & "_" & ymd & "_" & gyobuGigan
        doc.PrintController = New StandardPrintController
        Dim copy As Integer
        AddHandler doc.BeginPrint, Sub() copy = 0
        AddHandler doc.PrintPage,
          Sub(s As Object, e As PrintPageEventArgs)
            DrawSheet(e.Graphics, e.MarginBounds, Copies(copy), doc.PrintController.IsPreview)
            copy += 1
            e.HasMorePages = copy < Copies.Length
          End Sub
        If inPreview Then
          Using dlg As New PrintPreviewDialog With {.Document = doc, .Width = 800, .Height = 900}
            dlg.ShowDialog(Form.ActiveForm)
          End Using
        Else
          doc.Print()
        End If
      End Using
      Return True
    Catch ex As Exception
      MessageBox.Show("처방전을 출력하지 못했습니다: " & ex.Message, "처방전", MessageBoxButtons.OK, MessageBoxIcon.Warning)
      Return False
    End Try
  End Function

  ''' <summary>The label of each of pages copies for the print kind; a single-label kind labels every copy.</summary>
  Public Shared Function CopyLabels(kind As String, pages As Integer) As String()
    Dim names As String()
    Select Case Trim(kind & "")
      Case "1" : names = {"약국보관용"}
      Case "2" : names = {"환자보관용"}
      Case "3" : names = {"환자보관용", "약국보관용"}
      Case "4" : names = {"환자보관용", "약국보관용", "병원보관용"}
      Case Else : names = {}
    End Select
    Dim result(pages - 1) As String
    For i As Integer = 0 To pages - 1
      result(i) = If(i < names.Length, names(i), If(names.Length = 1, names(0), ""))
    Next
    Return result
  End Function

  ''' <summary>Title, copy label, then one box per cell of Rows (sizes in 1/100 inch). Mono's printer places text
  ''' in points whatever the page unit, so a real print draws in points; a preview takes the default unit.</summary>
  Private Sub DrawSheet(g As Graphics, margins As Rectangle, label As String, preview As Boolean)
    Dim k As Single = 1
    If Not preview Then g.PageUnit = GraphicsUnit.Point : k = 0.72F
    Dim area As New RectangleF(margins.X * k, margins.Y * k, margins.Width * k, margins.Height * k)
    Using title As New Font(FontFamily.GenericSansSerif, 20, FontStyle.Bold), font As New Font(FontFamily.GenericSansSerif, 10)
      Dim y As Single = area.Top
      Put(g, "처 방 전", title, New RectangleF(area.Left, y, area.Width, 42 * k), True)
      If label <> "" Then Put(g, "[" & label & "]", font, New RectangleF(area.Left, y + 42 * k, area.Width, 20 * k), True)
      y += 76 * k
      Dim lw As Single = 125 * k, h As Single = 32 * k
      For Each row As String() In Rows
        Dim cellW As Single = If(row.Length = 2, area.Width - lw, area.Width / 2 - lw)
        Dim x As Single = area.Left
        For i As Integer = 0 To row.Length - 1 Step 2
          Dim lr As New RectangleF(x, y, lw, h), vr As New RectangleF(x + lw, y, cellW, h)
          g.FillRectangle(Brushes.Gainsboro, lr)
          g.DrawRectangle(Pens.Black, lr.X, lr.Y, lr.Width, lr.Height)
          g.DrawRectangle(Pens.Black, vr.X, vr.Y, vr.Width, vr.Height)
          Put(g, row(i), font, lr, True)
          vr.Inflate(-6 * k, 0)
          Put(g, row(i + 1), font, vr, False)
          x += lw + cellW
        Next
        y += h
      Next
    End Using
  End Sub

  ''' <summary>Draws text vertically centred in box, centred or left-aligned, at a point (Mono's printer drops text given a layout box).</summary>
  Private Shared Sub Put(g As Graphics, text As String, font As Font, box As RectangleF, centered As Boolean)
    Dim size As SizeF = g.MeasureString(text, font)
    g.DrawString(text, font, Brushes.Black, If(centered, box.X + (box.Width - size.Width) / 2, box.X), box.Y + (box.Height - size.Height) / 2)
  End Sub

  Private Shared Function YmdText(ymd As String) As String
    If Not ymd Like "########" Then Return ymd
    Return ymd.Substring(0, 4) & "년 " & ymd.Substring(4, 2) & "월 " & ymd.Substring(6, 2) & "일"
  End Function

  Private Shared Function Fld(o As Object, name As String) As String
    Try
      Return Trim(CStr(CallByName(o, name, CallType.Get)) & "")
    Catch
      Return ""
    End Try
  End Function
End Class
