Imports cybeLio.modSunap
Imports pelnodexModCommon.modCommon

''' <summary>The shared module's public calls against the database.</summary>
Public Class ModSunapTests
  ''' <summary>
  ''' kSetup10 is left blank so Message4Read does not key by doctor until the message test sets "M".
  ''' </summary>
  Public Sub New()
    Start()
    WSREC.Setup234 = "1" : WSREC.Setup237 = "1" : WSREC.Setup99 = "N" : WSREC.Setup230 = "N"
    WKSREC(1).kSetup10 = "" : WKSREC(1).kSetup28 = "N"
  End Sub

  <Fact>
  Public Sub Message4Read_LoadsTheVisitsMessage_AndKeysByDoctorOnlyWhenTheSiteSaysSo()
    Exec("DELETE FROM nmessage4",
         "INSERT INTO nmessage4 (msg4_saup, msg4_weibgu, msg4_chart, msg4_yuhyung, msg4_jinchal, msg4_ymd, msg4_gubun, msg4_jumin, msg4_suname, msg4_specialcode, msg4_requestyn, msg4_dmdrest, msg4_ilsu) " &
         "VALUES ('1', '1', '00000001', '05', 'D01', '20261214', '0', " & Encryptsql("8001011234567") & ", '홍길동', 'V001', 'Y', 5000, 3)")
    ' Another chart finds nothing. The same chart with jinchal D99 still matches while kSetup10 is
    ' blank, and the encrypted resident number comes back decrypted into careR.
    Assert.False(Message4Read("1", "1", "00000002", "05", "D01", "20261214"))
    Assert.True(Message4Read("1", "1", "00000001", "05", "D99", "20261214"))
    Assert.Equal("8001011234567", careR.Jumin)
    Assert.Equal("홍길동", careR.Suname)
    Assert.Equal(5000.0, careR.dmdRest)
    Assert.Equal(3, careR.Ilsu)
    Assert.Equal("N", careR.requestYn)          ' kept only for M001, M002, B001, B002
    WKSREC(1).kSetup10 = "M"
    ' With kSetup10 set to "M", the jinchal must match too, so D99 no longer finds the row.
    Assert.False(Message4Read("1", "1", "00000001", "05", "D99", "20261214"))
  End Sub

  ''' <summary>
  ''' Builds 33 pipe-separated fields named "F0".."F32", so any field a layout reads shows up by its
  ''' index. Fields 1, 3 and 4 carry real-looking card data.
  ''' </summary>
  Private Shared Function ApprovalLine() As String
    Dim f(32) As String
    For i As Integer = 0 To 32 : f(i) = "F" & i : Next
    f(1) = "1234567812345678=2812" : f(3) = "261214" : f(4) = "A0001"
    Return String.Join("|", f)
  End Function

  <Fact>
  Public Sub CardApprovalSave_AndLogSave_StoreTheApprovalInEachLayout()
    Exec("DELETE FROM card", "DELETE FROM cardlog")
    ' With an empty CardOutString, CardApprovalSave writes no card row.
    CardOutString = ""
    CardApprovalSave("20261214", "00000001", "1", "1", "04", "D01", 7, 15000, "1", "홍길동")
    Assert.Equal(0, Rows("SELECT * FROM card").Rows.Count)

    CardOutString = ApprovalLine()
    ' Each pass sets Setup234 to the layout and uses the layout as the number, so rows ordered by
    ' ca_number line up with layouts 1, 2 and 3.
    For Each layout As String In {"1", "2", "3"}
      WSREC.Setup234 = layout
      CardApprovalSave("20261214", "00000001", "1", "1", "04", "D01", CDbl(layout), 15000, "1", "홍길동")
      LogSave(layout, "20261214", "00000001", "1", "1", "04", "D01", CDbl(layout), 15000, "1", "홍길동")
    Next
    ' Decryptsql returns each decrypted column under the given alias, cardno or endterm.
    Dim card As DataTable = Rows("SELECT ca_number, ca_authnum, ca_authdate, ca_amount, ca_accttype, ca_gift, " & Decryptsql("ca_cardno", "cardno") & ", " & Decryptsql("ca_endterm", "endterm") & " FROM card ORDER BY ca_number")
    Assert.Equal(3, card.Rows.Count)
    Assert.Equal("A0001", card.Rows(0)("ca_authnum"))
    ' Field 1 is split at "=" into the card number and the end term.
    Assert.Equal("1234567812345678", card.Rows(0)("cardno"))
    Assert.Equal("2812", card.Rows(0)("endterm"))
    Assert.Equal(15000.0, CDbl(card.Rows(0)("ca_amount")))
    ' Layout 1 leaves ca_accttype empty and starts ca_authdate with the date from field 3. Layout
    ' 2 takes ca_accttype from field 17. Layout 3 stores a 14-character ca_authdate and ca_gift
    ' from field 31.
    Assert.Equal("", card.Rows(0)("ca_accttype"))
    Assert.Equal("F17", card.Rows(1)("ca_accttype"))
    Assert.Equal("20261214", Left(card.Rows(0)("ca_authdate"), 8))
    Assert.Equal(14, Len(card.Rows(2)("ca_authdate")))
    Assert.Equal("F31", card.Rows(2)("ca_gift"))
    Dim log As DataTable = Rows("SELECT ca_van, ca_comname FROM cardlog ORDER BY ca_number")
    ' Each cardlog row keeps the layout as ca_van, along with COMNAME.
    Assert.Equal({"1", "2", "3"}, log.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("ca_van"))).ToArray())
    Assert.Equal(COMNAME, log.Rows(0)("ca_comname"))
  End Sub

  <Fact>
  Public Sub IniFiles_AreWrittenAndReadBack_WithKoreanKeys()
    Dim ini As String = Application.StartupPath & "\SuClient.ini"
    IniFileSave(ini, "영수증", "가로칸수", "120")
    IniFileSave(ini, "영수증", "위여백", "7")
    ' A key that was never written reads back as an empty string.
    Assert.Equal("120", IniFileRead(ini, "영수증", "가로칸수"))
    Assert.Equal("", IniFileRead(ini, "영수증", "없는키"))
    Dim row As String = "", col As String = "", top As String = "", lft As String = ""
    PageSetupRead("영수증", row, col, top, lft)
    ' PageSetupRead returns the saved width 120 and top 7, plus 100 and 0 for the two keys not
    ' written here.
    Assert.Equal({"120", "100", "7", "0"}, {row, col, top, lft})
  End Sub

  <Fact>
  Public Sub SetCommand_TurnsHexPairsIntoCharacters_AndDropsBadPairs()
    ' Each pair of hex digits becomes one character, 41 → "A". A pair that is not hex, such as
    ' "ZZ", is skipped, so "41ZZ43" gives "AC".
    Assert.Equal("AB", SetCommand("4142"))
    Assert.Equal("AC", SetCommand("41ZZ43"))
  End Sub

  <Fact>
  Public Sub NameLookups_GiveTheDisplayNames()
    Assert.Equal("의   급", yuhyungNameSeek("05"))
    ' An unknown code falls back to the general name.
    Assert.Equal("일   반", yuhyungNameSeek("99"))
    ' The sex comes from the seventh digit (1 → M, 2 → F). The hyphenated form gives "".
    Assert.Equal("M", sexSeek("8001011234567"))
    Assert.Equal("F", sexSeek("8001012234567"))
    Assert.Equal("", sexSeek("800101-1234567"))
    Assert.Equal("미수수납", sunapGubunNameSeek("6"))
    ' An empty kind reads as an outpatient payment.
    Assert.Equal("외래수납", sunapGubunNameSeek(""))
    Assert.Equal("심야1", magamGubunNameSeek("3"))
    Assert.Equal("정상", magamGubunNameSeek("2"))
  End Sub

  <Fact>
  Public Sub DatabaseLookups_FindTheRowsTheirRulesSelect()
    ' br codes are looked up by their last two digits under a fixed prefix: "01" finds 0801, while
    ' "02" and the bank list use the 50xx rows.
    Exec("DELETE FROM br", "DELETE FROM doctor", "DELETE FROM wj", "DELETE FROM piinformation",
         "INSERT INTO br (br_code, br_myung, br_username, br_toyak) VALUES ('0801', '차상위', '', ''), ('5001', '국민은행', '병원', '111-22'), ('5002', '신한은행', '의원', '333-44')",
         "INSERT INTO doctor (doctor_code, doctor_myung, doctor_ymd, doctor_jungji) VALUES ('D01', '김의사', '20200101', '20251231'), ('D01', '이의사', '20260101', '')",
         "INSERT INTO wj (wj_chart, wj_suname) VALUES ('00000001', '홍길동')",
         "INSERT INTO piinformation VALUES ('12345678', 'T', " & Encryptsql("8001011234567") & "), ('12345678', 'F', " & Encryptsql("9001011234567") & ")")
    Assert.Equal("차상위", bonGubunMyungSeek("01"))
    Assert.Equal("", bonGubunMyungSeek("02"))
    ' A doctor code maps to the name whose doctor_ymd..doctor_jungji range holds the date. A date
    ' before both ranges gives "".
    Assert.Equal("김의사", doctorMyungSeek("D01", "20250601"))
    Assert.Equal("이의사", doctorMyungSeek("D01", "20261214"))
    Assert.Equal("", doctorMyungSeek("D01", "20190101"))
    Assert.Equal("홍길동", wjSunameSeek("00000001"))
    Assert.Equal("", wjSunameSeek("00000009"))
    ' Only the row flagged "T" confirms the resident number.
    Assert.True(PIInfoSeek3("12345678", "8001011234567"))
    Assert.False(PIInfoSeek3("12345678", "9001011234567"))
    Dim bank As String = "", account As String = "", holder As String = ""
    TongJangInfoSearch("02", bank, account, holder)
    Assert.Equal({"신한은행", "333-44", "의원"}, {bank, account, holder})
    Dim cmb As New ComboBox
    bankComboSet(cmb)
    ' Only the two 50xx bank rows are listed, each shown as two-digit code / bank / holder /
    ' account.
    Assert.Equal(2, cmb.Items.Count)
    Assert.Equal("01 / 국민은행 / 병원 / 111-22", cmb.Items(0).ToString())
  End Sub

  <Fact>
  Public Sub VisitAndReceiptNumbers_FollowTheirTables()
    ' The visit table name is JinryoDir, then "1.jr", then the first six characters of Today.
    Dim jr As String = WSREC.JinryoDir & "1.jr" & Left(Today, 6)
    Exec("DELETE FROM " & jr, "DELETE FROM sn" & Left(Today, 4),
         "INSERT INTO " & jr & " (jr_saup, jr_weibgu, jr_chart, jr_yuhyung, jr_jinchal, jr_ymd, jr_dc) VALUES ('1', '1', '00000001', '04', 'D01', '" & Today & "', ''), ('1', '1', '00000002', '04', 'D01', '" & Today & "', '1')")
    ' A different jinchal still finds the chart's visit. A row with jr_dc "1" and another date
    ' both give 0.
    Assert.True(jrAutoSeek("1", "1", "00000001", "04", "D02", Today) > 0)
    Assert.Equal(0.0, jrAutoSeek("1", "1", "00000002", "04", "D01", Today))
    Assert.Equal(0.0, jrAutoSeek("1", "1", "00000001", "04", "D01", "19990101"))
    ' An empty payment table starts at the month prefix plus "00001". After number …00012 the next
    ' one is …00013, one above the largest.
    Assert.Equal(Left(Today, 6) & "00001", maxYongsuNumberSeek(Today))
    Exec("INSERT INTO sn" & Left(Today, 4) & " (sn_ymd, sn_number) VALUES ('" & Today & "', " & Left(Today, 6) & "00012)")
    Assert.Equal(Left(Today, 6) & "00013", maxYongsuNumberSeek(Today))
  End Sub

  <Fact>
  Public Sub WjUpdate_MarksThePatientAndLogsASnapshot_ThatWjEtc10ReadReadsBack()
    Exec("DELETE FROM wj", "DELETE FROM wjlog",
         "INSERT INTO wj (wj_chart, wj_suname, wj_jumin) VALUES ('00000001', '홍길동', " & Encryptsql("8001011234567") & ")")
    Dim checkNo As String = "x", gu1 As String = "x", gu2 As String = "x"
    WjEtc10Read("00000001", checkNo, gu1, gu2)
    ' A patient without saved values leaves the ByRef arguments untouched.
    Assert.Equal("x", checkNo)
    ' Each wjUpdate writes a pipe-separated triple. The second call's triple is read back, and
    ' each call logs one snapshot, with wj_chk 0 and then 1.
    wjUpdate("C1|0|1", "00000001")
    wjUpdate("C2|1|0", "00000001")
    WjEtc10Read("00000001", checkNo, gu1, gu2)
    Assert.Equal({"C2", "1", "0"}, {checkNo, gu1, gu2})
    Dim log As DataTable = Rows("SELECT wj_chk, wj_etc10, " & Decryptsql("wj_jumin", "jumin") & " FROM wjlog ORDER BY wj_logauto")
    Assert.Equal(2, log.Rows.Count)
    Assert.Equal({0, 1}, {CInt(log.Rows(0)("wj_chk")), CInt(log.Rows(1)("wj_chk"))})
    Assert.Equal("8001011234567", log.Rows(1)("jumin"))
  End Sub

  <Fact>
  Public Sub CashCardAuthCheck_FollowsEachRule()
    Dim cash As Boolean, card As Boolean, ok As Boolean
    ' Sets both flags and clears the cash and card outputs before each call, then returns the
    ' messages raised.
    Dim check = Function(setup230 As String, setup99 As String, cashYong As Double, cardKumak As Double) As List(Of String)
                  WSREC.Setup230 = setup230 : WSREC.Setup99 = setup99 : cash = False : card = False
                  Return Answering(Sub() ok = CashCardAuthCheck(cashYong, cardKumak, cash, card))
                End Function
    ' Setup230 "Y" with a card flag of "N" refuses.
    Assert.Contains("카드연동을 사용하지", check("Y", "NNNN", 100, 100).Single())
    Assert.False(ok)
    ' With Setup234 "1", a card flag without a number after it asks for the terminal number.
    ' Layout "3" accepts the same flags for cash only.
    Assert.Contains("단말기번호", check("N", "NNYN", 100, 100).Single())
    WSREC.Setup234 = "3"
    Assert.Empty(check("N", "NNYN", 100, 0))
    Assert.True(ok And cash And Not card)
    WSREC.Setup234 = "1"
    ' With a terminal number, two zero amounts are refused and neither output is set. A card
    ' amount alone sets only card.
    Assert.Contains("모두 0원", check("N", "NNYN12345678", 0, 0).Single())
    Assert.False(ok Or cash Or card)
    Assert.Empty(check("N", "NNYN12345678", 0, 500))
    Assert.True(ok And card And Not cash)
    ' Without card linkage, a zero cash amount is refused, and a positive one sets cash.
    Assert.Contains("현금영수증 발행 금액이 0원", check("N", "NNNN", 0, 500).Single())
    Assert.False(ok)
    Assert.Empty(check("N", "NNNN", 300, 0))
    Assert.True(ok And cash)
    ' With Setup230 "Y", a zero card amount is refused even when cash is present.
    Assert.Contains("카드 금액이 0원", check("Y", "NNYN12345678", 300, 0).Single())
    Assert.False(ok)
    Assert.Empty(check("Y", "NNYN12345678", 0, 700))
    Assert.True(ok And card And Not cash)
  End Sub

  <Fact>
  Public Sub YongsuSaveStart_HandsTheLineToTheAccountingPlugIn_WhichSavesThePayment()
    Dim sn As String = "sn" & Left(Today, 4)
    Exec("DELETE FROM " & sn, "DELETE FROM misu")
    snbR.Initialize()
    With snbR
      .Jobgubun = 2 : .Saup = "1" : .Weibgu = "2" : .Chart = "00000003" : .Suname = "김입원" : .Yuhyung = "04" : .Jinchal = "D01"
      ' An inpatient payment (Sunapgu "3") with a start date, so sn_fymd can be checked.
      .snYmd = Today : .Symd = "20261201" : .Eymd = Today : .Sunapgu = "3" : .Magamgu = "2" : .jYmd = Today
      .chongKumak = 90000 : .boninKumak = 30000 : .Cash = 20000 : .Card = 10000 : .User = "admin"
    End With
    Dim line As String = ""
    MakeSnbLine(line)
    ' The line MakeSnbLine builds has 80 tab-separated fields.
    Assert.Equal(80, Split(line, vbTab).Length)
    Dim snAuto As Double
    ' snAuto comes back as the sn_auto of the saved row.
    Assert.True(YongsuSaveStart(line, "", "", snAuto))
    Dim r As DataRow = Rows("SELECT * FROM " & sn).Rows(0)
    Assert.Equal(snAuto, CDbl(r("sn_auto")))
    Assert.Equal({"3", "20261201", "00000003"}, {r("sn_sunapgu"), r("sn_fymd"), r("sn_chart")})
    Assert.Equal({20000.0, 10000.0, 90000.0}, {CDbl(r("sn_cash")), CDbl(r("sn_card")), CDbl(r("sn_chongkumak"))})
    ' Replacing the tab-bounded 20000 value with "x" makes the save fail with an amount message.
    Assert.Contains("금액", Answering(Sub() Assert.False(YongsuSaveStart(line.Replace(vbTab & "20000" & vbTab, vbTab & "x" & vbTab), "", "", snAuto))).Single())
  End Sub
End Class
