Imports cybeLio
Imports cybeLio.modSunap
Imports pelnodexModCommon.modCommon

''' <summary>The unpaid-balance settlement screen, frmMiSuNap, and its opening from the outpatient screen.</summary>
Public Class MiSuNapTests
  Implements IDisposable
  ''' <summary>
  ''' Holds the screen that Open created, so Dispose can close it after each test; it stays Nothing
  ''' in tests that never call Open.
  ''' </summary>
  Private frm As frmMiSuNap
  ''' <summary>
  ''' Payment table name: "sn" followed by the first four characters of Today. Settlement rows are
  ''' read back from this table.
  ''' </summary>
  Private ReadOnly sn As String = "sn" & Left(Today, 4)

  ''' <summary>
  ''' xUnit builds a new instance for each test, so every test starts with these tables emptied and
  ''' holds just one kt code and one patient.
  ''' </summary>
  Public Sub New()
    Start()
    ' The site flags are fixed before any screen opens, so each test sees the same settings.
    WSREC.Setup99 = "NNNN" : WSREC.Setup230 = "N" : WSREC.Setup3 = "N"
    ' The resident number goes in through Encryptsql, so code that reads wj_jumin decrypted gets
    ' the plain digits back.
    Exec("DELETE FROM misu", "DELETE FROM " & sn, "DELETE FROM kt", "DELETE FROM wj", "DELETE FROM tongjang", "DELETE FROM cash",
         "INSERT INTO kt (kt_code, kt_myung) VALUES ('2401', '외상')",
         "INSERT INTO wj (wj_chart, wj_suname, wj_jumin) VALUES ('00000001', '홍길동', " & Encryptsql("8001011234567") & ")")
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    ' Closes the form only if one was opened and is still alive.
    If frm IsNot Nothing AndAlso Not frm.IsDisposed Then frm.Close()
  End Sub

  ''' <summary>An outpatient payment of the patient that leaves misu unpaid, saved the way the screens save it.</summary>
  Private Sub Unpaid(misu As Double, Optional jinchal As String = "D01", Optional duty As String = "0")
    ' Clears snbR first so fields from an earlier call do not carry into this payment.
    snbR.Initialize()
    With snbR
      .Jobgubun = 2 : .Saup = "1" : .Weibgu = "2" : .Chart = "00000001" : .Suname = "홍길동" : .Yuhyung = "04" : .Jinchal = jinchal
      .snYmd = Today : .Sunapgu = "1" : .Magamgu = "2" : .jYmd = Today : .DutyYn = duty
      ' The total is three times the unpaid amount and the patient share equals it. For example,
      ' Unpaid(5000) saves a 15,000 total, which the Open test reads as 총금액.
      .chongKumak = misu * 3 : .boninKumak = misu : .User = "admin"
    End With
    Dim line As String = ""
    MakeSnbLine(line)
    ' MakeSnbLine gives a tab-separated line. Fields 31 and 33 are overwritten here, after it, so
    ' the saved payment carries the unpaid amount and the code "01".
    Dim f() As String = Split(line, vbTab)
    f(31) = CStr(misu) : f(33) = "01"
    ' The final 0 fills the argument through which YongsuSaveStart hands back the new sn_auto; the
    ' value is discarded here.
    Assert.True(YongsuSaveStart(Join(f, vbTab), "", "", 0))
  End Sub

  Private Function Open() As frmMiSuNap
    ' The arguments have the same shape as a start command: screen name, chart, "1" and Today.
    ' DoEvents lets the load handlers fill the grid before the asserts run.
    frm = Program.MiSuNapScreen({"MiSuNap", "00000001", "1", Today})
    frm.Show()
    Application.DoEvents()
    Return frm
  End Function

  ''' <summary>
  ''' Clicks the check box column at x=16. Rows are 20 pixels apart and row 0 sits at y=31, so row 2
  ''' is clicked at y=71.
  ''' </summary>
  Private Sub Check(row As Integer)
    ClickAt(frm.sprMisu, New Point(16, 31 + 20 * row))
  End Sub

  ''' <summary>
  ''' Finds the column by its header label, so the tests do not depend on column order. Returns the
  ''' displayed text, such as "5,000".
  ''' </summary>
  Private Function Cell(row As Integer, label As String) As String
    Return frm.sprMisu.Sheets(0).Cells(row, frm.sprMisu.Sheets(0).Columns(label).Index).Text
  End Function

  <Fact>
  Public Sub Open_ListsTheOpenBalancesWithTheirReasons()
    Unpaid(5000) : Unpaid(3000)
    Open()
    ' The two balances sum to 5000 + 3000 = 8,000, and the first saved balance comes first in the
    ' grid.
    Assert.Equal("8,000", frm.txtMisuKumak.Text)
    Assert.Equal(2, frm.sprMisu.Sheets(0).RowCount)
    Assert.Equal({"외래", "5,000", "외상", "1", "D01"}, {Cell(0, "외/입"), Cell(0, "미수금액"), Cell(0, "미수사유"), Cell(0, "사업"), Cell(0, "진찰")})
    Assert.Equal("15,000", Cell(0, "총금액"))
  End Sub

  <Fact>
  Public Sub Selection_FillsTheBalance_ClampsAmounts_AndRefusesMixedRows()
    ' Row 1 differs from row 0 in jinchal (D02). Row 2 matches row 0 in jinchal but is saved with
    ' duty "1".
    Unpaid(5000) : Unpaid(3000, "D02") : Unpaid(2000, "D01", "1")
    Open()
    Check(0)
    ' Checking a row puts its whole balance into cash and into the amount to collect.
    Assert.Equal({"5,000", "5,000"}, {Cell(0, "현금수납"), frm.txtSunapKumak.Text})
    TypeInto(frm.sprMisu, 0, 4, "9000")
    ' Typing 9000 against a 5000 balance is held to 5,000, leaving nothing unpaid. In the next
    ' step, 1000 leaves 5000 − 1000 = 4,000 unpaid.
    Assert.Equal({"5,000", ""}, {Cell(0, "현금수납"), Cell(0, "미납금액")})
    TypeInto(frm.sprMisu, 0, 4, "1000")
    Assert.Equal({"1,000", "4,000"}, {Cell(0, "현금수납"), Cell(0, "미납금액")})
    frm.sprMisu.Sheets(0).SetActiveCell(0, 4)
    ' ProcessDialogKey is protected, so reflection sends Alt+3 to the active cash cell; the amount
    ' moves to the card column.
    GetType(Control).GetMethod("ProcessDialogKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.sprMisu, {Keys.Alt Or Keys.D3})
    Assert.Equal({"", "5,000"}, {Cell(0, "현금수납"), Cell(0, "카드수납")})
    ' Answering collects the message boxes raised by the action. A row whose jinchal differs from
    ' the checked row is refused and stays unchecked.
    Assert.Contains("진료실이 다른", Answering(Sub() Check(1)).Single())
    Assert.False(CBool(frm.sprMisu.Sheets(0).Cells(1, 0).Value))
    ' A duty "1" row cannot join untaxed rows; the first row stays checked.
    Assert.Contains("과세 미수건은 한꺼번에", Answering(Sub() Check(2)).Single())
    Assert.Equal({True, False}, {CBool(frm.sprMisu.Sheets(0).Cells(0, 0).Value), CBool(frm.sprMisu.Sheets(0).Cells(2, 0).Value)})
  End Sub

  <Fact>
  Public Sub Selection_TakesACode99RowWithTheOthers()
    Unpaid(5000) : Unpaid(3000, "99")
    Open()
    Check(0)
    ' A jinchal of "99" raises no message and joins the D01 row, giving 5000 + 3000 = 8,000.
    Assert.Empty(Answering(Sub() Check(1)))
    Assert.Equal("8,000", frm.txtSunapKumak.Text)
  End Sub

  <Fact>
  Public Sub AltShortcut_LeavesNoDigitInTheCell()
    Unpaid(7000)
    Open()
    Check(0)
    frm.sprMisu.Sheets(0).SetActiveCell(0, 4)
    Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
    ' Alt+1 is sent three ways, followed by the stray "1" key press that WinForms would deliver.
    ' After Enter, the cell must still hold the full 7,000 and no typed digit.
    GetType(Control).GetMethod("ProcessDialogKey", flags).Invoke(frm.sprMisu, {Keys.Alt Or Keys.D1})   ' Alt+1 as WinForms delivers it
    Press(frm.sprMisu, Keys.Alt Or Keys.D1)
    GetType(Control).GetMethod("OnKeyPress", flags).Invoke(frm.sprMisu, {New KeyPressEventArgs("1"c)})
    GetType(Control).GetMethod("ProcessDialogKey", flags).Invoke(frm.sprMisu, {Keys.Enter})
    Assert.Equal({"7,000", ""}, {Cell(0, "현금수납"), Cell(0, "미납금액")})
  End Sub

  <Fact>
  Public Sub HeaderClick_SelectsEveryRow_AndTotalsVat()
    Unpaid(11000, "D01", "1") : Unpaid(22000, "D01", "1")
    Open()
    ' A click in the header row at y=10 checks every row. The 33,000 total (11000 + 22000) splits
    ' into 30,000 (33000 / 1.1) and a VAT of 3,000.
    ClickAt(frm.sprMisu, New Point(16, 10))
    Assert.True(CBool(frm.sprMisu.Sheets(0).Cells(0, 0).Value) And CBool(frm.sprMisu.Sheets(0).Cells(1, 0).Value))
    Assert.Equal({"33,000", "30,000", "3,000"}, {frm.txtSunapKumak.Text, frm.txtAmount.Text, frm.txtVat.Text})
  End Sub

  <Fact>
  Public Sub Save_SettlesTheSelection_ChainsTheMisuRows_AndReloads()
    Unpaid(5000)
    Open()
    ' With nothing checked, Save only asks for an amount.
    Assert.Contains("수납할 금액을 입력하세요", Answering(Sub() frm.cmdSave.PerformClick()).Single())
    Check(0)
    TypeInto(frm.sprMisu, 0, 4, "3000")
    ' The ms_snauto of the only misu row before settling. The new chained row must point back to
    ' it.
    Dim oldAuto As Double = CDbl(Rows("SELECT ms_snauto FROM misu").Rows(0)(0))
    Assert.Empty(Answering(Sub() frm.cmdSave.PerformClick()))
    ' The settlement is saved as a payment row with sn_sunapgu "6".
    Dim settle As DataRow = Rows("SELECT * FROM " & sn & " WHERE sn_sunapgu = '6'").Rows.Cast(Of DataRow).Single()
    Assert.Equal(3000.0, CDbl(settle("sn_cash")))
    ' The new misu row is linked to the settlement by ms_snauto. It points to the old row through
    ' ms_prevauto and keeps 5000 − 3000 = 2000 as its rest, while the old row is marked ended.
    Dim chain As DataRow = Rows("SELECT * FROM misu WHERE ms_snauto = " & settle("sn_auto")).Rows.Cast(Of DataRow).Single()
    Assert.Equal({"2", "0"}, {chain("ms_gubun"), chain("ms_end")})
    Assert.Equal({oldAuto, 2000.0}, {CDbl(chain("ms_prevauto")), CDbl(chain("ms_restkumak"))})
    Assert.Equal("1", Rows("SELECT ms_end FROM misu WHERE ms_snauto = " & oldAuto).Rows(0)(0))
    ' The screen reloads: the balance drops to 2,000 and one settlement is listed.
    Assert.Equal("2,000", Cell(0, "미수금액"))
    Assert.Equal(1, frm.sprSunap.Sheets(0).RowCount)
    Check(0)
    ' Settling the checked remainder leaves no open balance, and the newest misu row is ended.
    frm.cmdPrint.PerformClick()
    Assert.Equal(0, frm.sprMisu.Sheets(0).RowCount)
    Assert.Equal("1", Rows("SELECT ms_end FROM misu ORDER BY ms_auto DESC LIMIT 1").Rows(0)(0))
  End Sub

  <Fact>
  Public Sub InOutSwitch_LocksTheOtherKindsRows()
    Unpaid(5000)
    Open()
    ' OnClick on optIb through reflection switches to the inpatient kind. The outpatient row is
    ' locked, and clicking it leaves it unchecked.
    GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.optIb, {EventArgs.Empty})
    Assert.True(frm.sprMisu.Sheets(0).Rows(0).Locked)
    Check(0)
    Assert.False(CBool(frm.sprMisu.Sheets(0).Cells(0, 0).Value))
  End Sub

  <Fact>
  Public Sub OutpatientScreen_OpensTheSettlementWithItsUnpaidTotal()
    Unpaid(5000)
    Dim pay = Program.SuNapScreen({"SuNap", "1", "1", "00000001", "04", "D01", Today, "50000", "15000", "35000", "5000"})
    pay.Show()
    Dim shown As String = Nothing
    ' The inspect callback reads the settlement screen while it is shown, before Answering closes
    ' it.
    Answering(Sub() GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(pay.txtMisuTotal, {EventArgs.Empty}), inspect:=Sub(f) shown = CType(f, frmMiSuNap).txtMisuKumak.Text)
    pay.Close()
    Assert.Equal("5,000", shown)
  End Sub

  <Fact>
  Public Sub CashOnAVisitOver100000_AsksForTheCashReceipt()
    ' Unpaid(40000) saves a 120,000 total, so the visit is over 100,000 and a cash settlement
    ' triggers the cash-receipt question.
    Unpaid(40000)
    Open()
    Check(0)
    ' Cancel stops the save, so no settlement row is written.
    Assert.Contains("현금영수증 발행 의무화", Answering(Sub() frm.cmdSave.PerformClick(), DialogResult.Cancel).Single())
    Assert.Equal(0, Rows("SELECT * FROM " & sn & " WHERE sn_sunapgu = '6'").Rows.Count)
    frm.txtCheckNO.Text = ""
    ' With Yes but no identity number, the last message asks for one and still nothing is saved.
    Assert.Contains("신분확인번호를 입력하셔야합니다", Answering(Sub() frm.cmdSave.PerformClick(), DialogResult.Yes).Last())
    Assert.Equal(0, Rows("SELECT * FROM " & sn & " WHERE sn_sunapgu = '6'").Rows.Count)
    frm.txtCheckNO.Text = "8001011234567"
    Answering(Sub() frm.cmdSave.PerformClick(), DialogResult.Yes)
    Dim settle As DataRow = Rows("SELECT * FROM " & sn & " WHERE sn_sunapgu = '6'").Rows.Cast(Of DataRow).Single()
    ' With the number filled in, the 40,000 is stored as the cash-receipt amount rather than as
    ' cash, and one cash row is added.
    Assert.Equal({0.0, 40000.0}, {CDbl(settle("sn_cash")), CDbl(settle("sn_cashyongkumak"))})
    Assert.Equal(1, Rows("SELECT * FROM cash").Rows.Count)
  End Sub
End Class
