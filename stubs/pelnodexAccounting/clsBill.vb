' Stand-in for the maker's accounting plug-in pelnodexAccounting.dll (clsBill): saves one payment
' line of the payment screens in one transaction (sn<year>, st<year>, misu, tongjang, cash and
' cashlog, card and cardlog), gets card and cash-receipt approvals from the stand-ins in
' Devices.vb and prints a plain receipt.
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports MySql.Data.MySqlClient

''' <summary>
''' saveStart splits the tab-separated payment line into trimmed fields and checks its date, chart
''' and amounts. It calls TableCreate for each table, then opens one transaction. Inside it, the
''' receipt is numbered from the month's highest sn_number, read with FOR UPDATE, and the sn row is
''' inserted; the st, misu, tongjang, cash and card rows are added when the fields call for them.
''' Ins and Scalar use the shared con and tx fields, so they only work once saveStart has set con. A
''' refused approval throws inside the transaction and rolls back every row, and the receipt prints
''' only after the commit.
''' </summary>
Public Class clsBill
  ' stbLine's category lines in their order (frmMiSuNap stbLineSetting), as st column stems:
  ' st_g<stem>, st_g<stem>chung, st_g<stem>all, st_b<stem>.
  Private Shared ReadOnly StCats As String() = Split("jin ib1 ib2 ib diet toyak2 toyak1 jusa2 jusa1 machi susul lab xray xraychiryo jaeryo ihak jong blood ct mri pet sono bo kita ldrg hansisul hanmulri hanchupyak below np ldrgchong wdrg drg chong _cert")
  ' stbLine's first line, field by field ("" = not stored).
  Private Shared ReadOnly StHead As String() = Split(",,drugmargin,schong,chongkumak,boninkumak,chungkumak,jangkumak,jiwonkumak,allkumak,bigupkumak,allchongkumak,achongkumak,bchongkumak,bchungkumak,pregkumak,pregbigup,daebul,sanghan", ",")
  Private Shared ReadOnly KindNames As String() = {"외래수납", "퇴원수납", "중간수납", "보증금", "환불", "미수수납"}

  Private con As MySqlConnection
  Private tx As MySqlTransaction

  ''' <summary>
  ''' Saves the payment of snbLine (modSunap.MakeSnbLine's fields) and, when given, the detail of
  ''' stbLine. snAuto gets the new sn_auto. False, after a message, when nothing was saved.
  ''' </summary>
  Public Function saveStart(myCon As MySqlConnection, WSREC As Object, WKSREC As Object, snbLine As String, stbLine As String, slbLine As String,
                            ByRef snAuto As Double, usrR As Object, Hanbang As Boolean, BasePath As String) As Boolean
    Dim f() As String = Split(snbLine & "", vbTab)
    If f.Length < 80 Then Return Fail("수납 자료의 항목이 모자랍니다 (" & f.Length & "/80).")
    For i As Integer = 0 To f.Length - 1 : f(i) = Trim(f(i)) : Next
    Dim saup = f(2), weibgu = f(3), chart = f(4), suname = f(5), yuhyung = f(6), jinchal = f(7)
    Dim snYmd = f(11), jymd = f(18), sunapgu = f(16), user = f(70), comName = f(76)
    Dim fymd = If(f(12) = "", snYmd, f(12)), lymd = If(f(13) = "", snYmd, f(13))
    If Not Regex.IsMatch(snYmd, "^\d{8}$") Then Return Fail("수납일자가 잘못되었습니다: " & snYmd)
    If chart = "" Then Return Fail("챠트번호가 없습니다.")
    Dim chong, chung, bonin, bigup, toCollect, cash, card, dc, misu, gong, vat, cashYong, notNapbu As Double, cashAuth As Integer
    Try
      chong = Num(f, 20) : chung = Num(f, 21) : bonin = Num(f, 22) : bigup = Num(f, 23) : toCollect = Num(f, 24)
      cash = Num(f, 25) : card = Num(f, 26) : dc = Num(f, 29) : misu = Num(f, 31) : gong = Num(f, 35) : vat = Num(f, 36)
      cashYong = Num(f, 38) : notNapbu = Num(f, 42) : cashAuth = CInt(Num(f, 72))
    Catch ex As FormatException
      Return Fail(ex.Message)
    End Try
    Dim cardAuth As Boolean = IsTrue(f(73)), authPrint As Boolean = IsTrue(f(75))
    Dim bank As Boolean = UCase(f(43)) = "Y"
    Dim cancel As String = If(sunapgu = "5", "1", "0")
    Dim snTable = "sn" & Left(snYmd, 4), stTable = "st" & Left(snYmd, 4)
    Dim enc As String = Fld(WSREC, "Setup237")

    con = myCon
    Dim number As Double, newAuto As Long, cardNum As String = "", cashNum As String = ""
    Try
      If con.State <> ConnectionState.Open Then con.Open()
      Dim db As String = Fld(WSREC, "DBDir")
      If db <> "" AndAlso con.Database <> db Then con.ChangeDatabase(db)
      ' CREATE TABLE ends a transaction, so every table is made before it starts.
      For Each t As String In {snTable, stTable, "misu", "tongjang", "cash", "cashlog", "card", "cardlog"}
        pelnodexModCommon.modCommon.TableCreate(con, "", db, t)
      Next
      If suname = "" Then suname = Scalar("SELECT wj_suname FROM wj WHERE wj_chart = @p0", chart) & ""
      Dim jAuto As Double = JrAuto(WSREC, WKSREC, Hanbang, saup, weibgu, chart, yuhyung, jinchal, jymd)
      Dim key As String = pelnodexModCommon.modCommon.EncKey

      tx = con.BeginTransaction()
      ' The receipt number: the month's highest + 1, the first of a month yyyyMM00001.
      number = CDbl(Scalar("SELECT IFNULL(MAX(sn_number), 0) FROM `" & snTable & "` WHERE sn_ymd LIKE @p0 FOR UPDATE", Left(snYmd, 6) & "%"))
      number = If(number = 0, CDbl(Left(snYmd, 6) & "00001"), number + 1)
      newAuto = Ins(snTable, "sn_ymd", snYmd, "sn_time", Format(Now, "HHmmss"), "sn_number", number, "sn_saup", saup, "sn_weibgu", weibgu,
                    "sn_chart", chart, "sn_suname", suname, "sn_yuhyung", yuhyung, "sn_jinchal", jinchal, "sn_jongbl", f(10), "sn_drgcode", f(8),
                    "sn_bscode", f(9), "sn_fymd", fymd, "sn_lymd", lymd, "sn_jymd", jymd, "sn_jauto", jAuto, "sn_sunapgu", sunapgu, "sn_magamgu", f(17),
                    "sn_chongkumak", chong, "sn_chungkumak", chung, "sn_boninkumak", bonin, "sn_bigupkumak", bigup, "sn_sunapkumak", toCollect,
                    "sn_cash", cash, "sn_card", card, "sn_cashyongkumak", cashYong, "sn_dckumak", dc, "sn_misukumak", misu, "sn_notnapbu", notNapbu,
                    "sn_dcsayu", f(30), "sn_misusayu", f(33), "sn_etc3", f(34), "sn_etc4", CStr(gong), "sn_etc5", CStr(vat),
                    "sn_tongyn", If(bank, "1", ""), "sn_user", user, "sn_comname", comName, "sn_memo", f(71))
      If Trim(stbLine & "") <> "" Then StInsert(stTable, stbLine, newAuto, snYmd, sunapgu, saup, weibgu, chart, yuhyung, jinchal)
      ' An unpaid settlement (6) gets its misu rows from frmMiSuNap's misuTableUpdate.
      If misu > 0 AndAlso sunapgu <> "6" Then
        Ins("misu", "ms_chart", chart, "ms_snauto", newAuto, "ms_ymd", snYmd, "ms_gubun", "0", "ms_misukumak", misu, "ms_restkumak", misu,
            "ms_jymd", jymd, "ms_jauto", jAuto, "ms_saup", saup, "ms_end", "", "ms_weibgu", weibgu, "ms_yuhyung", yuhyung, "ms_jinchal", jinchal,
            "ms_suname", suname, "ms_fymd", fymd, "ms_lymd", lymd, "ms_snymd", snYmd, "ms_etc1", f(34))
      End If
      If bank Then
        Ins("tongjang", "tj_snauto", newAuto, "tj_ymd", snYmd, "tj_chart", chart, "tj_suname", suname, "tj_code", f(44), "tj_bank", f(47),
            "tj_account", f(48), "tj_acctname", f(49), "tj_inname", f(45), "tj_inymd", f(46), "tj_inkumak", cash + cashYong, "tj_user", user)
      End If
      Dim keys As Object() = {"ca_ymd", snYmd, "ca_number", CStr(number), "ca_cancel", cancel, "ca_sunapgu", sunapgu, "ca_saup", saup, "ca_weibgu", weibgu,
                              "ca_chart", chart, "ca_yuhyung", yuhyung, "ca_jinchal", jinchal, "ca_suname", suname, "ca_authdate", Format(Now, "yyyyMMddHHmmss"),
                              "ca_username", user, "ca_enctype", enc}
      Dim logCols As Object() = {"ca_sysdate", Format(Now, "yyyyMMddHHmmss"), "ca_comname", comName}
      If cashAuth > 0 AndAlso cashYong > 0 Then
        cashNum = New CashReceiptService().Approve(f(41), cashYong)
        Dim row As Object() = keys.Concat({"ca_gubun", "0", "ca_amount", cashYong, "ca_authnum", cashNum, "ca_jumin", f(41), "@key", key,
                                           "ca_etc3", f(39), "ca_etc4", f(40), "ca_etc5", CStr(cashAuth)}).ToArray()
        Ins("cash", row)
        Ins("cashlog", row.Concat(logCols).ToArray())
      End If
      If cardAuth AndAlso card > 0 Then
        cardNum = New CardTerminal().Approve(card)
        Dim row As Object() = keys.Concat({"ca_amount", card, "ca_authnum", cardNum, "ca_halbu", "00", "ca_resmsg", If(cancel = "1", "취소승인", "정상승인")}).ToArray()
        Ins("card", row)
        Ins("cardlog", row.Concat(logCols).Concat({"ca_van", Fld(WSREC, "Setup234")}).ToArray())
      End If
      tx.Commit()
    Catch ex As Exception
      If tx IsNot Nothing Then Try : tx.Rollback() : Catch : End Try
      Return Fail(If(TypeOf ex Is MySqlException, "데이터베이스 오류: ", "") & ex.Message)
    Finally
      tx = Nothing
    End Try
    snAuto = newAuto

    If authPrint Then
      Dim site As String = ""
      Try : site = Fld(WKSREC(CInt(Val(saup))), "SangHo") : Catch : End Try
      Dim kind As Integer = CInt(Val(sunapgu))
      PrintReceipt(site, {"환자", suname & " (" & chart & ")", "수납일자", Format(Val(snYmd), "0000-00-00"), "영수증번호", CStr(number),
                          "수납구분", If(kind >= 1 And kind <= 6, KindNames(kind - 1), sunapgu), "진료기간", Format(Val(fymd), "0000-00-00") & " ~ " & Format(Val(lymd), "0000-00-00"),
                          "총진료비", Won(chong), "본인부담금", Won(bonin), "비급여", Won(bigup), "할인", Won(dc), "미수", Won(misu),
                          "현금", Won(cash), "카드", Won(card) & If(cardNum = "", "", "  승인 " & cardNum),
                          "현금영수증", Won(cashYong) & If(cashNum = "", "", "  승인 " & cashNum), "수납합계", Won(cash + card + cashYong),
                          "수납자", user, "발행", Format(Now, "yyyy-MM-dd HH:mm")})
    End If
    Return True
  End Function

  ''' <summary>The st row: stbLine's first line (totals) and its 35 category lines (Bon, Chung, All100, Bigup).</summary>
  Private Sub StInsert(table As String, stbLine As String, snAuto As Long, ymd As String, sunapgu As String, saup As String, weibgu As String,
                       chart As String, yuhyung As String, jinchal As String)
    Dim lines() As String = Split(Replace(stbLine, vbCr, ""), vbLf)
    Dim cv As New List(Of Object) From {"st_snauto", snAuto, "st_ymd", ymd, "st_sunapgu", sunapgu, "st_saup", saup, "st_weibgu", weibgu,
                                        "st_chart", chart, "st_yuhyung", yuhyung, "st_jinchal", jinchal}
    Dim head() As String = Split(lines(0), vbTab)
    If head.Length < StHead.Length Then Throw New FormatException("수납상세 자료의 첫 줄이 모자랍니다.")
    For i As Integer = 0 To StHead.Length - 1
      If StHead(i) <> "" Then cv.AddRange({"st_" & StHead(i), Num(head, i)})
    Next
    For k As Integer = 0 To Math.Min(StCats.Length, lines.Length - 1) - 1
      Dim v() As String = Split(lines(k + 1), vbTab)
      If Trim(lines(k + 1)) = "" Then Exit For
      If v.Length < 4 Then Throw New FormatException("수납상세 자료 " & (k + 2) & "번째 줄이 모자랍니다.")
      Dim c As String = StCats(k)
      cv.AddRange({"st_g" & c, Num(v, 0), "st_g" & c & "chung", Num(v, 1), "st_g" & c & "all", Num(v, 2), "st_b" & c, Num(v, 3)})
    Next
    Ins(table, cv.ToArray())
  End Sub

  ''' <summary>jr_auto of the visit (as modSunap.jrAutoSeek finds it), or 0.</summary>
  Private Function JrAuto(WSREC As Object, WKSREC As Object, Hanbang As Boolean, saup As String, weibgu As String, chart As String,
                          yuhyung As String, jinchal As String, jymd As String) As Double
    Try
      Dim db As String = Fld(WSREC, If(Hanbang, "MisDir", "JinryoDir")) & saup
      If Not Regex.IsMatch(jymd, "^\d{8}$") OrElse Not Regex.IsMatch(db, "^\w+$") Then Return 0
      Dim sql As String = "SELECT jr_auto FROM `" & db & "`.`jr" & Left(jymd, 6) & "` WHERE jr_saup = @p0 AND jr_weibgu = @p1 AND jr_chart = @p2 " &
                          "AND jr_yuhyung = @p3 AND jr_ymd = @p4 AND jr_dc <> '1'"
      Dim w As Object = WKSREC(CInt(Val(saup)))
      If UCase(Fld(w, "kSetup10")) = "M" Or UCase(Fld(w, "kSetup28")) = "Y" Then sql &= " AND jr_jinchal = @p5"
      Dim r As Object = Scalar(sql & " LIMIT 1", saup, weibgu, chart, yuhyung, jymd, jinchal)
      Return If(r Is Nothing OrElse IsDBNull(r), 0, CDbl(r))
    Catch
      Return 0
    End Try
  End Function

  ''' <summary>INSERT of column/value pairs, values as parameters; returns the new AUTO_INCREMENT id.
  ''' ca_jumin is stored encrypted the way modCommon.Encryptsql does, with the pair "@key".</summary>
  Private Function Ins(table As String, ParamArray cv() As Object) As Long
    Using cmd As New MySqlCommand("", con, tx)
      Dim cols As New List(Of String), vals As New List(Of String)
      For i As Integer = 0 To cv.Length - 1 Step 2
        Dim p As String = "@c" & (i \ 2)
        If CStr(cv(i)) = "@key" Then
          p = "@key"
        ElseIf CStr(cv(i)) = "ca_jumin" Then
          cols.Add("ca_jumin") : vals.Add("HEX(AES_ENCRYPT(" & p & ", @key))")
        Else
          cols.Add(CStr(cv(i))) : vals.Add(p)
        End If
        cmd.Parameters.AddWithValue(p, cv(i + 1))
      Next
      cmd.CommandText = "INSERT INTO `" & table & "` (" & String.Join(", ", cols) & ") VALUES (" & String.Join(", ", vals) & ")"
      cmd.ExecuteNonQuery()
      Return cmd.LastInsertedId
    End Using
  End Function

  Private Function Scalar(sql As String, ParamArray ps() As Object) As Object
    Using cmd As New MySqlCommand(sql, con, tx)
      For i As Integer = 0 To ps.Length - 1 : cmd.Parameters.AddWithValue("@p" & i, ps(i)) : Next
      Return cmd.ExecuteScalar()
    End Using
  End Function

  ''' <summary>A settings field read late-bound; "" when the record has no such field.</summary>
  Private Shared Function Fld(o As Object, name As String) As String
    Try
      Return CStr(CallByName(o, name, CallType.Get)) & ""
    Catch
      Return ""
    End Try
  End Function

  Private Shared Function Num(f() As String, i As Integer) As Double
    Dim s As String = Trim(f(i))
    If s = "" Then Return 0
    Dim d As Double
    If Double.TryParse(s, NumberStyles.Float Or NumberStyles.AllowThousands, CultureInfo.CurrentCulture, d) Then Return d
    Throw New FormatException("항목 " & i & "의 금액이 숫자가 아닙니다: " & s)
  End Function

  Private Shared Function IsTrue(s As String) As Boolean
    Return UCase(Trim(s)) = "TRUE" OrElse Trim(s) = "1"
  End Function

  Private Shared Function Won(v As Double) As String
    Return Format(v, "#,##0")
  End Function

  Private Shared Function Fail(msg As String) As Boolean
    MessageBox.Show(msg, "수납 저장", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    Return False
  End Function

  ''' <summary>Prints the receipt on the default printer: the institution's name, then label/value rows.</summary>
  Private Shared Sub PrintReceipt(site As String, rows As String())
    Try
      Using doc As New PrintDocument, font As New Font(FontFamily.GenericSansSerif, 10), big As New Font(FontFamily.GenericSansSerif, 14, FontStyle.Bold)
        doc.DocumentName = "영수증"
        doc.PrintController = New StandardPrintController
        AddHandler doc.PrintPage,
          Sub(s As Object, e As PrintPageEventArgs)
            Dim g As Graphics = e.Graphics, x As Single = e.MarginBounds.Left, y As Single = e.MarginBounds.Top
            g.DrawString(site & "  영수증", big, Brushes.Black, x, y)
            y += big.GetHeight(g) * 2
            For i As Integer = 0 To rows.Length - 2 Step 2
              g.DrawString(rows(i), font, Brushes.Black, x, y)
              g.DrawString(rows(i + 1), font, Brushes.Black, x + 360 - g.MeasureString(rows(i + 1), font).Width, y)
              y += font.GetHeight(g) * 1.4F
            Next
          End Sub
        doc.Print()
      End Using
    Catch ex As Exception
      MessageBox.Show("영수증을 인쇄하지 못했습니다: " & ex.Message, "수납 저장", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Try
  End Sub
End Class
