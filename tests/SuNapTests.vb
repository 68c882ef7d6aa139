Imports cybeLio
Imports cybeLio.modSunap
Imports pelnodexModCommon

''' <summary>The outpatient payment screen, frmSuNap, and the accounting behind it.</summary>
Public Class SuNapTests
  Implements IDisposable
  Private frm As frmSuNap
  ''' <summary>
  ''' The payment table is a yearly one: "sn" followed by yyyy.
  ''' </summary>
  Private ReadOnly sn As String = "sn" & Left(Today, 4)

  Public Sub New()
    Start()
    ' KumakRound is cleared here because the rounding test changes it. Setup99 is set back because
    ' two tests change it to another value.
    WSREC.Setup99 = "NNNN" : WSREC.Setup230 = "N" : WSREC.Setup61 = "N" : WSREC.KumakRound = "" : WSREC.Setup1 = ""
    ' The fixture holds one sd row for the visit, which a save removes, and one br row, so cmbBank
    ' has a single item. In kt, the 23xx codes fill the reason combo on row 11, and '2401' is the
    ' only choice in the unpaid-reason combo on row 13.
    Exec("DELETE FROM wj", "DELETE FROM doctor", "DELETE FROM kt", "DELETE FROM br", "DELETE FROM sd", "DELETE FROM misu",
         "DELETE FROM " & sn, "DELETE FROM tongjang", "DELETE FROM cash", "DELETE FROM card", "DELETE FROM cardlog", "DELETE FROM bl",
         "DELETE FROM " & WSREC.JinryoDir & "1.kb" & Left(Today, 6),
         "INSERT INTO wj (wj_chart, wj_suname, wj_jumin) VALUES ('00000001', '홍길동', " & Encryptsql("8001011234567") & ")",
         "INSERT INTO doctor (doctor_code, doctor_myung, doctor_name, doctor_meonheo, doctor_ymd) VALUES ('D01', '김의사', '김의사', '12345', '20200101')",
         "INSERT INTO kt (kt_code, kt_myung, kt_kita) VALUES ('2301', '직원할인', '10'), ('2302', '기타할인', ''), ('2401', '외상', '')",
         "INSERT INTO br (br_code, br_myung, br_username, br_toyak) VALUES ('5001', '국민은행', '병원', '111-22')",
         "INSERT INTO sd (sd_saup, sd_weibgu, sd_chart, sd_yuhyung, sd_jinchal, sd_ymd) VALUES ('1', '1', '00000001', '04', 'D01', '" & Today & "')",
         "INSERT INTO " & WSREC.JinryoDir & "1.kb" & Left(Today, 6) & " (kb_saup, kb_weibgu, kb_chart, kb_yuhyung, kb_jinchal, kb_ymd, kb_gyobu, kb_gigan) VALUES ('1', '1', '00000001', '04', 'D01', '" & Today & "', '00012', 3)")
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    If frm IsNot Nothing AndAlso Not frm.IsDisposed Then frm.Close()
  End Sub

  ''' <summary>Opens the screen the way the start does for a visit: total 50,000, share 15,000, claim 35,000, non-covered 5,000.</summary>
  Private Function Open(Optional sunap As String = "") As frmSuNap
    ' The twelfth element is the stored amount. "" uses the share passed in, while "0" makes the
    ' screen compute the share itself.
    frm = Program.SuNapScreen({"SuNap", "1", "1", "00000001", "04", "D01", Today, "50000", "15000", "35000", "5000", sunap})
    frm.Show()
    Application.DoEvents()
    Return frm
  End Function

  Private Function Cell(row As Integer) As String
    ' Column 1 of the grid holds the amounts. By row: 6 card, 7 cash receipt, 8 cash, 10 discount,
    ' 11 reason, 12 unpaid, 13 unpaid reason, 14 closing kind, 19 earlier payments.
    Return frm.sprSn.Sheets(0).Cells(row, 1).Text
  End Function

  <Fact>
  Public Sub Open_ShowsTheVisitAmountsPrescriptionsAndChoices()
    Open()
    Assert.Equal({"00000001", "홍길동", "04", "김의사", "12345"}, {frm.txtChart.Text, frm.txtSuname.Text, frm.txtYuhyung.Text, frm.txtDoctor.Text, frm.txtMeonheo.Text})
    ' The number is yyyyMM followed by a five-digit sequence. The first payment of the month gets
    ' 00001, and after one save the next opening gets 00002.
    Assert.Equal(Left(Today, 6) & "00001", frm.txtNumber.Text.Replace("-", ""))
    ' Rows 0 to 4 show the total, share, claim and non-covered amounts, then the share again as
    ' the amount to pay.
    Assert.Equal({"50,000", "15,000", "35,000", "5,000", "15,000"}, {Cell(0), Cell(1), Cell(2), Cell(3), Cell(4)})
    Assert.Equal("15,000", Cell(8))                          ' cash, the card row when CardBase is on
    ' The ID number is filled from the wj row, read back from its encrypted form.
    Assert.Equal("8001011234567", frm.txtCheckNO.Text)
    Assert.Equal("00012", frm.cmbGyobu.Text)
    Assert.Equal({"01 직원할인", "02 기타할인"}, CType(frm.sprSn.Sheets(0).Cells(11, 1).CellType, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items)
    Assert.Equal(1, frm.cmbBank.Items.Count)
    ' Row 14 holds the closing kind, one of the values magamGubunSeek returns.
    Assert.StartsWith("2", Cell(14))
    frm.Close()
    Open("0")                                                ' no stored amount: the share is computed
    ' With "0" the computed share appears in column 2 of row 4 and is carried into the cash row.
    Assert.Equal({"15,000", "15,000"}, {frm.sprSn.Sheets(0).Cells(4, 2).Text, Cell(8)})
  End Sub

  <Fact>
  Public Sub AmountEntry_Recalculates_MergesAndDiscountReasonsRecompute()
    Open()
    TypeInto(frm.sprSn, 6, 1, "10000")                    ' card
    ' With 10,000 on the card, the rest of the 15,000 share goes to cash: 15,000 − 10,000 = 5,000.
    ' Row 9 then sums to 10,000 + 5,000 = 15,000.
    Assert.Equal({"10,000", "", "5,000", "15,000"}, {Cell(6), Cell(7), Cell(8), Cell(9)})
    ' cmdPlusCash moves every payment row into cash, so card and cash receipt drop to 0 and cash
    ' holds the whole 15,000.
    frm.cmdPlusCash.PerformClick()
    Assert.Equal({"0", "0", "15,000"}, {Cell(6), Cell(7), Cell(8)})
    Pick(frm.sprSn, 11, 1, 0)                              ' 직원할인 10 %
    ' A 10 % rate on 15,000 takes off 1,500, so the cash row becomes 13,500.
    Assert.Equal("13,500", Cell(8))
  End Sub

  <Fact>
  Public Sub Options_BankDepositAndPrintKind()
    Open()
    frm.chkBank.Checked = True
    Assert.True(frm.cmbBank.Enabled And frm.txtPerson.Enabled)
    csCombo.SelectedValue(frm.cmbBoType, 0) = "3"
    ' Print kind "3" prints two sheets, matching the two copy labels checked in SuNapPrintTests.
    Assert.Equal("2", frm.txtPages.Text)
    frm.chkBank.Checked = False
    Assert.False(frm.cmbBank.Enabled)
  End Sub

  Private Sub NoPrescription()
    ' Tests that expect no message box at all clear this month's kb table first.
    Exec("DELETE FROM " & WSREC.JinryoDir & "1.kb" & Left(Today, 6))
  End Sub

  Private Function Paid() As DataRow
    ' Single fails the test unless exactly one payment row exists.
    Return Rows("SELECT * FROM " & sn).Rows.Cast(Of DataRow).Single()
  End Function

  <Fact>
  Public Sub Save_StoresThePayment_RemovesTheWaitingRow_Closes_AndTheNextOpeningShowsIt()
    NoPrescription()
    Open()
    Assert.Empty(Answering(Sub() frm.cmdSave.PerformClick()))
    Dim r As DataRow = Paid()
    Assert.Equal({"1", "1", "2", "00000001", "홍길동"}, {r("sn_saup"), r("sn_sunapgu"), r("sn_magamgu"), r("sn_chart"), r("sn_suname")})
    ' The cash stored is the whole 15,000 share, since nothing was typed into the other payment
    ' rows.
    Assert.Equal({15000.0, 50000.0, 15000.0, 0.0}, {CDbl(r("sn_cash")), CDbl(r("sn_chongkumak")), CDbl(r("sn_boninkumak")), CDbl(r("sn_card"))})
    ' The save removes the visit's only sd row and disposes the form.
    Assert.Equal(0, Rows("SELECT * FROM sd").Rows.Count)
    Assert.True(frm.IsDisposed)
    Open()
    Assert.Equal("15,000", Cell(19))                       ' earlier payments
    Assert.Equal(Left(Today, 6) & "00002", frm.txtNumber.Text.Replace("-", ""))
  End Sub

  <Fact>
  Public Sub PrintAndSave_KeepsTheUnpaidPartWithItsReason_AndPrintsTheReceipt()
    NoPrescription()
    Open()
    TypeInto(frm.sprSn, 8, 1, "10000")                    ' cash: the rest goes to the discount row
    ' 15,000 − 10,000 cash leaves 5,000, which first lands in the discount row.
    Assert.Equal("5,000", Cell(10))
    TypeInto(frm.sprSn, 10, 1, "0")                       ' no discount: the rest is unpaid
    Assert.Equal("5,000", Cell(12))
    ' Index 0 is the only unpaid-reason choice, and it is stored as "01" in sn_misusayu.
    Pick(frm.sprSn, 13, 1, 0)
    Dim before As Integer = PdfCount()
    Assert.Empty(Answering(Sub() frm.cmdPrint.PerformClick()))
    Assert.Equal(1, NewPdfs(before))
    Dim r As DataRow = Paid()
    ' The 5,000 left unpaid is stored on the payment row and also as a misu row, whose total the
    ' next opening shows.
    Assert.Equal({10000.0, 5000.0}, {CDbl(r("sn_cash")), CDbl(r("sn_misukumak"))})
    Assert.Equal("01", r("sn_misusayu"))
    Dim m As DataRow = Rows("SELECT * FROM misu").Rows.Cast(Of DataRow).Single()
    Assert.Equal({"0", "00000001"}, {m("ms_gubun"), m("ms_chart")})
    Assert.Equal(5000.0, CDbl(m("ms_restkumak")))
    Open()
    Assert.Equal("5,000", frm.txtMisuTotal.Text)
  End Sub

  <Fact>
  Public Sub ApprovalAndSave_ApprovesTheCardOnTheTerminal()
    NoPrescription()
    ' With this Setup99 value, cmdCashBill approves the card amount. The approval leaves an
    ' authorisation number in the card table and one cardlog row.
    WSREC.Setup99 = "NNYN12345678"
    Open()
    TypeInto(frm.sprSn, 6, 1, "15000")
    Dim before As Integer = PdfCount()
    Assert.Empty(Answering(Sub() frm.cmdCashBill.PerformClick()))
    Assert.Equal(1, NewPdfs(before))
    Assert.Equal(15000.0, CDbl(Paid()("sn_card")))
    Dim card As DataRow = Rows("SELECT * FROM card").Rows.Cast(Of DataRow).Single()
    Assert.NotEqual("", card("ca_authnum"))
    Assert.Equal(1, Rows("SELECT * FROM cardlog").Rows.Count)
    ' The card row already approved for this visit makes cmdPrint refuse the second card amount,
    ' so no second payment row is stored.
    WSREC.Setup99 = "NNNN"                                  ' a second card payment of the visit
    Open()
    TypeInto(frm.sprSn, 6, 1, "1000")
    Assert.Contains("카드 승인 내역이 존재", Answering(Sub() frm.cmdPrint.PerformClick()).Single())
    Assert.Equal(1, Rows("SELECT * FROM " & sn).Rows.Count)
  End Sub

  <Fact>
  Public Sub PrescriptionAndSave_WithABankDepositAndACashReceipt()
    NoPrescription()
    Open()
    ' The 15,000 cash-receipt amount is stored as sn_cashyongkumak and gets an authorisation
    ' number in the cash table. The bank deposit takes the bank name and account from the br row
    ' and the depositor from txtPerson.
    TypeInto(frm.sprSn, 7, 1, "15000")                    ' cash receipt
    frm.chkBank.Checked = True
    frm.cmbBank.SelectedIndex = 0
    frm.txtPerson.Text = "홍길동"
    Assert.Empty(Answering(Sub() frm.cmdCherPrint.PerformClick()))
    Assert.Equal(15000.0, CDbl(Paid()("sn_cashyongkumak")))
    Dim tj As DataRow = Rows("SELECT * FROM tongjang").Rows.Cast(Of DataRow).Single()
    Assert.Equal({"국민은행", "111-22", "홍길동"}, {tj("tj_bank"), tj("tj_account"), tj("tj_inname")})
    Assert.Equal(15000.0, CDbl(tj("tj_inkumak")))
    Assert.NotEqual("", Rows("SELECT ca_authnum FROM cash").Rows(0)(0))
  End Sub

  <Fact>
  Public Sub CardOnAFirstPayment_WithoutATerminal_IsSaved()
    NoPrescription()
    Open()
    ' Without the terminal setting, the card amount is saved as entered and the remaining 5,000 of
    ' the share goes to cash.
    TypeInto(frm.sprSn, 6, 1, "10000")                    ' nothing paid before: the earlier-payments row is empty
    Assert.Empty(Answering(Sub() frm.cmdSave.PerformClick()))
    Assert.Equal({5000.0, 10000.0}, {CDbl(Paid()("sn_cash")), CDbl(Paid()("sn_card"))})
  End Sub

  <Fact>
  Public Sub EachCheck_RefusesItsCase_AndSavesNothing()
    ' Each save attempt below fixes the case refused just before it and breaks the next one. This
    ' works because the checks run in this order and the first failing check stops the save.
    NoPrescription()
    WSREC.Setup99 = "NNYN12345678"
    Open()
    TypeInto(frm.sprSn, 6, 1, "15000")
    Assert.Contains("카드란에 금액이 있습니다", Answering(Sub() frm.cmdSave.PerformClick()).Single())
    TypeInto(frm.sprSn, 8, 1, "15000")
    frm.chkBank.Checked = True
    ' Moving the whole 15,000 into the unpaid row while the bank deposit is checked makes the bank
    ' check refuse.
    frm.sprSn.Sheets(0).Cells(8, 1).Value = 0 : frm.sprSn.Sheets(0).Cells(6, 1).Value = 0 : frm.sprSn.Sheets(0).Cells(12, 1).Value = 15000
    Assert.Contains("통장입금으로 선택할 수 있습니다", Answering(Sub() frm.cmdSave.PerformClick()).Single())
    frm.chkBank.Checked = False
    frm.sprSn.Sheets(0).Cells(12, 1).Value = 0 : frm.sprSn.Sheets(0).Cells(7, 1).Value = 15000
    frm.txtCheckNO.Text = ""
    Assert.Contains("신분확인번호를 입력하셔야합니다", Answering(Sub() frm.cmdSave.PerformClick()).Single())
    frm.sprSn.Sheets(0).Cells(5, 1).Value = "3"
    Assert.Contains("수납구분을 확인하세요", Answering(Sub() frm.cmdSave.PerformClick()).Single())
    frm.sprSn.Sheets(0).Cells(5, 1).Value = "1"
    frm.sprSn.Sheets(0).Cells(14, 1).Value = "9"
    Assert.Contains("마감구분을 확인하세요", Answering(Sub() frm.cmdSave.PerformClick()).Single())
    frm.cmbSaup.Text = ""
    Assert.Contains("사업자가 잘 못되었습니다", Answering(Sub() frm.cmdSave.PerformClick()).Single())
    ' None of the refused saves stored a payment or removed the waiting sd row.
    Assert.Equal(0, Rows("SELECT * FROM " & sn).Rows.Count)
    Assert.Equal(1, Rows("SELECT * FROM sd").Rows.Count)
  End Sub

  <Fact>
  Public Sub Rules_RoundingByKumakRound_AndDiscountRates()
    Open()
    ' SnRound, DisCount and magamGubunSeek are private, so they are reached by reflection.
    Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
    Dim snRound = Function(way As String, v As Double) As Double
                    WSREC.KumakRound = way
                    Return CDbl(GetType(frmSuNap).GetMethod("SnRound", flags).Invoke(frm, {v}))
                  End Function
    ' The results show what each KumakRound value does. "010N" and "100N" cut down to tens and
    ' hundreds (15555 gives 15550 and 15500). "010Y" and "100Y" raise (15551 gives 15560, 15501
    ' gives 15600). "010R" and "100R" round half up (15555 gives 15560, 15550 gives 15600). ""
    ' leaves the value unchanged.
    Assert.Equal({15550.0, 15500.0, 15560.0, 15600.0, 15560.0, 15600.0, 15555.0},
                 {snRound("010N", 15555), snRound("100N", 15555), snRound("010Y", 15551), snRound("100Y", 15501), snRound("010R", 15555), snRound("100R", 15550), snRound("", 15555)})
    ' DisCount takes the rate, the amount and the discount, and Invoke copies the ByRef results
    ' back into args. A 10 % rate turns 15,000 into 13,500 with a 1,500 discount. 150 % is capped
    ' at the whole amount, giving 0 and 15,000. A rate of 0 leaves both values as they were.
    Dim args As Object() = {10, 15000.0, 0.0}
    GetType(frmSuNap).GetMethod("DisCount", flags).Invoke(frm, args)
    Assert.Equal({13500.0, 1500.0}, {CDbl(args(1)), CDbl(args(2))})
    args = {150, 15000.0, 0.0}
    GetType(frmSuNap).GetMethod("DisCount", flags).Invoke(frm, args)
    Assert.Equal({0.0, 15000.0}, {CDbl(args(1)), CDbl(args(2))})
    args = {0, 15000.0, 7.0}
    GetType(frmSuNap).GetMethod("DisCount", flags).Invoke(frm, args)
    Assert.Equal({15000.0, 7.0}, {CDbl(args(1)), CDbl(args(2))})
  End Sub

  <Fact>
  Public Sub ClosingKind_FollowsTheClockOnlyWhenTheSiteSaysSo()
    Open()
    Dim seek = Function(local As String, pMagam As String) As String
                 WSREC.Local = local : WSREC.Setup173 = "" : WSREC.PMagam = pMagam
                 Return CStr(GetType(frmSuNap).GetMethod("magamGubunSeek", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, Nothing))
               End Function
    snRec.Ymd = "20261214"                                   ' a Monday
    ' Without Local "M" the result is "2" whatever PMagam holds. With "M" the current time is
    ' compared to both PMagam times: before both gives "1", between them gives "2", and at or
    ' after both gives "3".
    Assert.Equal({"2", "2", "3", "1"}, {seek("", "23:59 23:59"), seek("M", "00:00 23:59"), seek("M", "00:00 00:00"), seek("M", "23:59 23:59")})
    ' Local is set back so later tests do not see "M", but this line is not reached if an
    ' assertion above fails.
    WSREC.Local = ""
  End Sub
End Class
