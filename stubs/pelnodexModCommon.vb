' Stand-in for the maker's common library pelnodexModCommon (modCommon, csCombo): the program's
' shared state (connection, settings records, user) and its database, encryption and plug-in helpers.
Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports MySql.Data.MySqlClient

Namespace pelnodexModCommon

  ''' <summary>Site-wide settings (SuClient.ini section WSREC).</summary>
  Public Class WSRecord
    Public DBDir, JinryoDir, MisDir, Local, PMagam, SMagam, Gigan, KumakRound, ChurbangPrtProg As String
    Public Setup1, Setup3, Setup18, Setup61, Setup62, Setup63, Setup99, Setup100, Setup118, Setup122, Setup158, Setup159, Setup160 As String
    Public Setup173, Setup189, Setup230, Setup234, Setup237 As String
    Public CityYn, HanbangYn, HanLocalYn As Boolean
  End Class

  ''' <summary>Settings of one business site (SuClient.ini sections WKSREC1, WKSREC2, ...).</summary>
  Public Class WKSRecord
    Public kSetup10, kSetup11, kSetup28, SangHo, Yoyangno, Hanbang As String
  End Class

  Public Module modCommon
    Public myCon As MySqlConnection
    Public WSREC As New WSRecord
    Public WKSREC() As WKSRecord
    Public USERNAME As String = ""
    Public COMNAME As String = ""
    Public BasePath As String = ""
    ''' <summary>Key of the encrypted columns (AES_ENCRYPT / AES_DECRYPT), from the settings.</summary>
    Public EncKey As String = ""

    Friend Sub UseDatabase(con As MySqlConnection, db As String)
      If con.State <> ConnectionState.Open Then con.Open()
      If Trim(db) <> "" AndAlso con.Database <> db Then con.ChangeDatabase(db)
    End Sub

    Public Function My_SELECT(con As MySqlConnection, sql As String, db As String) As DataTable
      UseDatabase(con, db)
      Dim dt As New DataTable
      Using da As New MySqlDataAdapter(sql, con)
        da.Fill(dt)
      End Using
      Return dt
    End Function

    Public Function My_EXECUTE(con As MySqlConnection, sql As String, db As String) As Integer
      UseDatabase(con, db)
      Using cmd As New MySqlCommand(sql, con)
        Return cmd.ExecuteNonQuery()
      End Using
    End Function

    Public Function Encryptsql(value As String) As String
      Return "HEX(AES_ENCRYPT('" & MySqlHelper.EscapeString(value & "") & "', '" & MySqlHelper.EscapeString(EncKey) & "'))"
    End Function

    Public Function Decryptsql(column As String, asName As String) As String
      Dim s As String = "CAST(AES_DECRYPT(UNHEX(" & column & "), '" & MySqlHelper.EscapeString(EncKey) & "') AS CHAR)"
      If Trim(asName) <> "" Then s &= " AS " & asName
      Return s
    End Function

    ''' <summary>The column is decrypted by Decryptsql in the query; this hands the plain value on.</summary>
    Public Function DecryptValue(value As String, encType As String) As String
      Return value & ""
    End Function

    ''' <summary>
    ''' Creates a table from schema.sql beside the program: by its own name, or for a yearly or
    ''' monthly table (sn2026, jr202612) from the statement of its prefix. Db names the database.
    ''' </summary>
    Public Sub TableCreate(con As MySqlConnection, kind As String, db As String, name As String)
      Dim prefix As String = Regex.Replace(name, "\d+$", "")
      Dim schema As String = File.ReadAllText(Path.Combine(BasePath, "schema.sql"))
      Dim m As Match = Regex.Match(schema, "CREATE TABLE IF NOT EXISTS (" & Regex.Escape(name) & "|" & Regex.Escape(prefix) & ")\s*\(([^;]*);", RegexOptions.IgnoreCase)
      If Not m.Success Then Throw New ArgumentException("schema.sql has no table " & name)
      If Trim(db) <> "" Then My_EXECUTE(con, "CREATE DATABASE IF NOT EXISTS `" & db & "`", "")
      My_EXECUTE(con, "CREATE TABLE IF NOT EXISTS `" & name & "` (" & m.Groups(2).Value, db)
    End Sub

    ''' <summary>Loads a plug-in DLL from BasePath and creates its class.</summary>
    Public Function DllReflection(dllName As String, className As String) As Object
      Dim asm As Assembly = Assembly.LoadFrom(Path.Combine(BasePath, dllName))
      Dim t As Type = asm.GetTypes().First(Function(x) x.Name = className)
      Return Activator.CreateInstance(t)
    End Function

    ''' <summary>The text of a fixed-size buffer up to its first NUL, at most size characters.</summary>
    Public Function GetStr(buffer As String, size As Integer) As String
      Dim s As String = Strings.Left(buffer & "", size)
      Dim i As Integer = s.IndexOf(Chr(0))
      Return If(i >= 0, s.Substring(0, i), s)
    End Function

    ''' <summary>Left part of a text by print width (a Hangul or other wide character counts 2); Fill pads it to the width.</summary>
    Public Function HLeft(text As String, width As Integer, fill As Boolean) As String
      Dim sb As New System.Text.StringBuilder
      Dim w As Integer = 0
      For Each ch As Char In text & ""
        Dim cw As Integer = If(AscW(ch) > 127, 2, 1)
        If w + cw > width Then Exit For
        sb.Append(ch) : w += cw
      Next
      If fill Then sb.Append(" "c, width - w)
      Return sb.ToString()
    End Function

    Public Function Clamp(value As Single, min As Single, max As Single) As Single
      Return Math.Max(min, Math.Min(max, value))
    End Function

    Public Function userNameSeek(userId As String) As String
      Return clsBaseList.First("SELECT user_name FROM member WHERE user_id = @s", userId)
    End Function

    ''' <summary>Records that the user opened a program; returns the log number for LoginLogInsert_Out.</summary>
    Public Function LoginLogInsert(user As pelnodexVarSetup.clsVarSetup.userRecord, program As String) As Double
      Return CDbl(clsBaseList.Query("INSERT INTO loginlog (ll_userid, ll_program, ll_comname, ll_in) VALUES (@s, @k, @v, DATE_FORMAT(NOW(), '%Y%m%d%H%i%s')); SELECT LAST_INSERT_ID()", user.ID, program, COMNAME).Rows(0)(0))
    End Function

    Public Sub LoginLogInsert_Out(logAuto As Integer)
      clsBaseList.Query("UPDATE loginlog SET ll_out = DATE_FORMAT(NOW(), '%Y%m%d%H%i%s') WHERE ll_auto = @s", logAuto)
    End Sub

    ''' <summary>The number in a text, commas and other non-numeric characters aside ("1,500" gives 1500).</summary>
    Public Function myVal(text As String) As Double
      Return Val(System.Text.RegularExpressions.Regex.Replace(text & "", "[^0-9.\-]", ""))
    End Function

    ''' <summary>Rounds at a digit: with byPlace digits counts whole places (1 = tens, 2 = hundreds),
    ''' else decimal places; way "-" cuts down, "+" rounds up, anything else rounds half up.</summary>
    Public Function RoundD(value As Double, digits As Short, byPlace As Boolean, way As String) As Double
      Dim unit As Double = If(byPlace, 10 ^ digits, 10 ^ -digits)
      Dim q As Double = Math.Round(Math.Abs(value) / unit, 9)
      q = If(way = "-", Math.Floor(q), If(way = "+", Math.Ceiling(q), Math.Floor(q + 0.5)))
      Return Math.Sign(value) * Math.Round(q * unit, 9)
    End Function

    Public Function Round(value As Double, Optional digits As Integer = 0, Optional byPlace As Boolean = False, Optional way As String = "") As Double
      Return RoundD(value, CShort(digits), byPlace, way)
    End Function

    ''' <summary>Appends a time-stamped line to ErrLog.txt beside the program.</summary>
    Public Sub ErrLog2(text As String, flag As Boolean)
      File.AppendAllText(Path.Combine(BasePath, "ErrLog.txt"), Format(Now, "yyyy-MM-dd HH:mm:ss") & " " & text & vbNewLine)
    End Sub

    ''' <summary>The doctor's name valid on ymd ("" when none is).</summary>
    Public Function jinchalMyungSeek(jinchal As String, ymd As String, Optional kind As String = "") As String
      Dim dt As DataTable = Doctors(ymd, "doctor_code = @v", jinchal)
      Return If(dt.Rows.Count = 0, "", dt.Rows(0)("doctor_myung") & "")
    End Function

    ''' <summary>The business site of the doctor on ymd for the department ("" when none).</summary>
    Public Function DoctorSaupSeek3(jinchal As String, ymd As String, kwamok As String) As String
      Dim dt As DataTable = Doctors(ymd, "doctor_code = @v AND (doctor_kwamok = '' OR doctor_kwamok = @w)", jinchal, kwamok)
      Return If(dt.Rows.Count = 0, "", dt.Rows(0)("doctor_saup") & "")
    End Function

    ''' <summary>Fills the combo with "code name" of the doctors valid on ymd, of Korean medicine when hanbang.</summary>
    Public Sub jinchalComboSet(ymd As String, cmb As Object, withBlank As Boolean, hanbang As Boolean)
      cmb.Items.Clear()
      If withBlank Then cmb.Items.Add("")
      For Each r As DataRow In Doctors(ymd, "doctor_hanbang = @v", If(hanbang, "Y", "N")).Rows
        cmb.Items.Add(r("doctor_code") & " " & r("doctor_myung"))
      Next
    End Sub

    Private Function Doctors(ymd As String, where As String, v As String, Optional w As String = "") As DataTable
      Return clsBaseList.Query("SELECT * FROM doctor WHERE " & where & " AND doctor_ymd <= @s AND (doctor_jungji = '' OR doctor_jungji >= @s) ORDER BY doctor_code, doctor_ymd DESC", ymd, "", v, w)
    End Function

    ''' <summary>The patient's resident number, decrypted.</summary>
    Public Function wjJuminSeek(chart As String, format As String) As String
      Return clsBaseList.First("SELECT " & Decryptsql("wj_jumin", "jumin") & " FROM wj WHERE wj_chart = @s", chart)
    End Function

    Public Function ktMyungSeek(code As String) As String
      Return KtRepository.GetKtMyung(code)
    End Function

    ''' <summary>Settings kept in the base list, by group.</summary>
    Public ReadOnly Property BaseListR As New BaseListRecord

    ''' <summary>Keeps the form's size and place under key (table bl, section Layout).</summary>
    Public Sub SaveLayout(frm As Form, key As String)
      clsBaseList.Replace("Layout", key, "", String.Join(",", frm.Left, frm.Top, frm.Width, frm.Height))
    End Sub

    Public Sub LoadLayout(frm As Form, key As String)
      Dim v() As String = clsBaseList.Seeks("Layout", key, "bl_etc1").Split(","c)
      If v.Length <> 4 Then Return
      frm.StartPosition = FormStartPosition.Manual
      frm.Bounds = New Rectangle(CInt(v(0)), CInt(v(1)), CInt(v(2)), CInt(v(3)))
    End Sub

    Public Sub ClearLayout(frm As Form, key As String)
      clsBaseList.Query("DELETE FROM bl WHERE bl_section = 'Layout' AND bl_key = @s", key)
    End Sub

    Public Function Msg(text As String, Optional buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional icon As Integer = 1, Optional caption As String = "") As DialogResult
      Dim ic As MessageBoxIcon = If(icon = 2, MessageBoxIcon.Warning, If(icon = 3, MessageBoxIcon.Error, MessageBoxIcon.Information))
      If buttons = MessageBoxButtons.YesNo OrElse buttons = MessageBoxButtons.YesNoCancel Then ic = MessageBoxIcon.Question
      Return MessageBox.Show(text, caption, buttons, ic)
    End Function
  End Module

  ''' <summary>Stored settings, one row per section and key (table bl).</summary>
  Public Class clsBaseList
    Public Shared Function Seeks(section As String, key As String, column As String) As String
      Return First("SELECT `" & column.Replace("`", "") & "` FROM bl WHERE bl_section = @s AND bl_key = @k", section, key)
    End Function

    ''' <summary>Stores value under the section and key; column names the bl column, bl_etc1 when blank.</summary>
    Public Shared Sub Replace(section As String, key As String, column As String, value As String)
      If Trim(column) = "" Then column = "bl_etc1"
      column = column.Replace("`", "")
      Query("INSERT INTO bl (bl_section, bl_key, `" & column & "`) VALUES (@s, @k, @v) ON DUPLICATE KEY UPDATE `" & column & "` = @v", section, key, value)
    End Sub

    ''' <summary>The first value the query gives, "" when it gives no row.</summary>
    Friend Shared Function First(sql As String, ParamArray values As Object()) As String
      Dim dt As DataTable = Query(sql, values)
      Return If(dt.Rows.Count = 0, "", dt.Rows(0)(0) & "")
    End Function

    ''' <summary>Runs sql on myCon in the settings' database with the values as @s, @k, @v.</summary>
    Friend Shared Function Query(sql As String, ParamArray values As Object()) As DataTable
      UseDatabase(myCon, WSREC.DBDir)
      Using cmd As New MySqlCommand(sql, myCon)
        Dim names As String() = {"@s", "@k", "@v", "@w"}
        For i As Integer = 0 To values.Length - 1
          cmd.Parameters.AddWithValue(names(i), values(i))
        Next
        Dim dt As New DataTable
        Using da As New MySqlDataAdapter(cmd)
          da.Fill(dt)
        End Using
        Return dt
      End Using
    End Function
  End Class

  ''' <summary>Yes/no options remembered between runs (kept in bl under section SettingsBool).</summary>
  Public Class SettingsBool
    Public Shared Property 기타수납_일계표시안함 As Boolean
      Get
        Return clsBaseList.Seeks("SettingsBool", "기타수납_일계표시안함", "bl_etc1") = "1"
      End Get
      Set(value As Boolean)
        clsBaseList.Replace("SettingsBool", "기타수납_일계표시안함", "", If(value, "1", "0"))
      End Set
    End Property
  End Class

  ''' <summary>Names of the other codes (kt).</summary>
  Public Class KtRepository
    Public Shared Function GetKtMyung(code As String) As String
      Return clsBaseList.First("SELECT kt_myung FROM kt WHERE kt_code = @s", code)
    End Function
  End Class

  Public Class CsString
    ''' <summary>Breaks text into the lines that fit width pixels in font, at a space where it can.</summary>
    Public Shared Function SplitWidth(text As String, font As Font, width As Integer) As List(Of String)
      Dim lines As New List(Of String)
      For Each para As String In (text & "").Replace(vbCr, "").Split(CChar(vbLf))
        Dim line As String = ""
        For Each ch As Char In para
          If line <> "" AndAlso TextRenderer.MeasureText(line & ch, font).Width > width Then
            Dim cut As Integer = line.LastIndexOf(" "c)
            If cut <= 0 Then cut = line.Length
            lines.Add(line.Substring(0, cut))
            line = line.Substring(cut).TrimStart()
          End If
          line &= ch
        Next
        lines.Add(line)
      Next
      Return lines
    End Function
  End Class

  Public Class BaseListRecord
    Public ReadOnly Property CardBase As New CardBaseRecord
  End Class

  ''' <summary>Whether the amount to collect goes to the card row first (bl CardBase / 사용 = "Y").</summary>
  Public Class CardBaseRecord
    Public ReadOnly Property 사용 As Boolean
      Get
        Return clsBaseList.Seeks("CardBase", "사용", "bl_etc1") = "Y"
      End Get
    End Property
  End Class

  ''' <summary>One combo entry: the text shown and the values kept with it.</summary>
  Public Class ComboItem
    Public Text As String
    Public Values As String()
    Public Overrides Function ToString() As String
      Return Text
    End Function
  End Class

  Public Module csCombo
    Public Sub ItemsAdd(cmb As Object, text As String, value As String, Optional value2 As String = "", Optional value3 As String = "", Optional value4 As String = "")
      cmb.Items.Add(New ComboItem With {.Text = text, .Values = {value, value2, value3, value4}})
    End Sub

    ''' <summary>Value number index of the selected entry; setting it selects the entry holding that value.</summary>
    Public Property SelectedValue(cmb As Object, index As Integer) As String
      Get
        Dim it As ComboItem = TryCast(cmb.SelectedItem, ComboItem)
        Return If(it Is Nothing, "", it.Values(index))
      End Get
      Set(value As String)
        For i As Integer = 0 To cmb.Items.Count - 1
          Dim it As ComboItem = TryCast(cmb.Items(i), ComboItem)
          If it IsNot Nothing AndAlso it.Values(index) = value Then cmb.SelectedIndex = i : Exit Property
        Next
      End Set
    End Property
  End Module

End Namespace

Namespace pelnodexModComSpread
  Public Module modComSpread
    ''' <summary>The cell of the row in the column with that label.</summary>
    Public Function CellX(sheet As FarPoint.Win.Spread.SheetView, row As Integer, label As String) As FarPoint.Win.Spread.Cell
      Return sheet.Cells(row, sheet.Columns(label).Index)
    End Function

    ''' <summary>Gives every grid on the form the ordinary arrow cursor.</summary>
    Public Sub SpreadSetCursor(frm As Control)
      For Each c As Control In frm.Controls
        If TypeOf c Is FarPoint.Win.Spread.FpSpread Then c.Cursor = Cursors.Default
        SpreadSetCursor(c)
      Next
    End Sub
  End Module
End Namespace

Namespace pelnodexVarSetup
  Public Class clsVarSetup
    Public Structure userRecord
      Public ID As String
      Public plogAuto As Double
    End Structure
  End Class
End Namespace
