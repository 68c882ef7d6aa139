Imports cybeLio
Imports cybeLio.modSunap
Imports pelnodexModCommon.modCommon

''' <summary>The inpatient interim payment screen, frmIbSuNap.</summary>
Public Class IbSuNapTests
  Implements IDisposable
  ''' <summary>
  ''' The screen under test; Dispose closes it when a test leaves it open.
  ''' </summary>
  Private frm As frmIbSuNap
  ''' <summary>
  ''' Yearly payment table name, "sn" plus the first four characters of today's date text.
  ''' </summary>
  Private ReadOnly sn As String = "sn" & Left(Today, 4)

  ''' <summary>
  ''' Two doctors are set up, 01 for ordinary medicine and 02 for Korean medicine (doctor_hanbang
  ''' Y), together with a single bank row for the deposit test.
  ''' </summary>
  Public Sub New()
    Start()
    WSREC.Setup99 = "NNNN" : WSREC.Setup230 = "N"
    snbR.Initialize()                                        ' as in a new run of the program
    Exec("DELETE FROM wj", "DELETE FROM doctor", "DELETE FROM br", "DELETE FROM " & sn, "DELETE FROM tongjang", "DELETE FROM cash",
         "INSERT INTO doctor (doctor_code, doctor_myung, doctor_saup, doctor_hanbang, doctor_ymd) VALUES ('01', '김의사', '1', 'N', '20200101'), ('02', '박한의', '1', 'Y', '20200101')",
         "INSERT INTO br (br_code, br_myung, br_username, br_toyak) VALUES ('5001', '국민은행', '병원', '111-22')")
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    If frm IsNot Nothing AndAlso Not frm.IsDisposed Then frm.Close()
  End Sub

  ''' <summary>
  ''' The arguments give chart 00000003, admission date 20261201 and ward code 101020301. The last
  ''' one, duty, defaults to "1"; with "0" the amounts test sees no VAT split.
  ''' </summary>
  Private Function Open(Optional duty As String = "1") As frmIbSuNap
    frm = Program.IbSuNapScreen({"IbSuNap", "00000003", "04", "김입원", "20261201", "101020301", "1", "01", "1", "", "IM", "8001011234567", duty})
    frm.Show()
    Application.DoEvents()
    Return frm
  End Function

  Private Sub Leave(box As Control)
    ' Calls the protected OnLostFocus through reflection to raise LostFocus, because setting Text
    ' by code never moves the focus.
    GetType(Control).GetMethod("OnLostFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {EventArgs.Empty})
  End Sub

  <Fact>
  Public Sub Open_ShowsTheAdmissionReceiptNumberDoctorsAndIdentity()
    Open()
    ' The ward code 101020301 is shown as "101/0203/01" and the admission date as "2026-12-01".
    Assert.Equal({"00000003", "김입원", "2026-12-01", "101/0203/01", "01 김의사"}, {frm.txtChart.Text, frm.txtSuname.Text, frm.txtIbymd.Text, frm.txtBsCode.Text, frm.cmbJinchal.Text})
    ' With the payment table emptied, the receipt number is the first six characters of today's
    ' date text followed by 00001.
    Assert.Equal(Left(Today, 6) & "00001", frm.txtNumber.Text.Replace("-", ""))
    ' Only doctor 01 is listed, since doctor 02 is a Korean-medicine doctor.
    Assert.Equal({"01 김의사"}, frm.cmbJinchal.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
    Assert.Equal("8001011234567", frm.txtCheckNO.Text)
    Assert.Equal("2026-12-01", frm.dtpSymd.Text)
    Assert.Equal({"3. 중간수납", "2. 정상", "admin"}, {frm.cmbSunapgu.Text, frm.cmbMagamgu.Text, frm.txtDamdang.Text})
    Assert.Equal(1, frm.cmbBank.Items.Count)
  End Sub

  <Fact>
  Public Sub Amounts_AddUp_WithTheVatSplitOnlyWhenTaxed()
    Open()
    ' Cash 100,000 plus card 10,000 gives 110,000, which is split into 100,000 of amount and
    ' 10,000 of VAT, one tenth of the amount.
    frm.txtCashKumak.Text = "100000" : frm.txtCardKumak.Text = "10000"
    Leave(frm.txtCardKumak)
    Assert.Equal({"110,000", "100,000", "10,000"}, {frm.txtSunapKumak.Text, frm.txtAmount.Text, frm.txtVat.Text})
    frm.Close()
    Open("0")
    frm.txtCardKumak.Text = "10000"
    Leave(frm.txtCardKumak)
    Assert.Equal({"10,000", ""}, {frm.txtSunapKumak.Text, frm.txtVat.Text})
  End Sub

  <Fact>
  Public Sub Save_StoresTheInterimPayment_AndRefusesZeroAnUnknownDoctorOrACashReceiptWithoutId()
    Open()
    ' Saving zero is refused. A cash-receipt amount with no identity number is then refused as
    ' well, and the form stays open.
    Assert.Contains("수납할 금액을 입력하세요", Answering(Sub() frm.cmdSave.PerformClick()).Single())
    frm.txtCashYongKumak.Text = "50000" : frm.txtCheckNO.Text = ""
    Assert.Contains("신분확인번호를 입력하셔야합니다", Answering(Sub() frm.cmdSave.PerformClick()).Last())
    Assert.False(frm.IsDisposed)
    frm.txtCashYongKumak.Text = ""
    frm.txtCardKumak.Text = "50000"
    ' An unknown doctor stops the save, so no payment row is written.
    frm.cmbJinchal.Text = "99 없음"
    Answering(Sub() frm.cmdSave.PerformClick())
    Assert.Equal(0, Rows("SELECT * FROM " & sn).Rows.Count)
    frm.cmbJinchal.Text = "01 김의사"
    ' A valid save shows no message, stores one interim row with sunapgu "3" and the card amount,
    ' and closes the form.
    Assert.Empty(Answering(Sub() frm.cmdSave.PerformClick()))
    Dim r As DataRow = Rows("SELECT * FROM " & sn).Rows.Cast(Of DataRow).Single()
    Assert.Equal({"3", "20261201", Today, "00000003", "1010203"}, {r("sn_sunapgu"), r("sn_fymd"), r("sn_lymd"), r("sn_chart"), Left(r("sn_bscode"), 7)})
    Assert.Equal(50000.0, CDbl(r("sn_card")))
    Assert.True(frm.IsDisposed)
  End Sub

  <Fact>
  Public Sub DepositPrint_WithABankDeposit_IssuesTheCashReceiptAndPrints()
    Open()
    ' Index 1 is saved as sunapgu "4". Answering Yes to the cash-receipt question prints one PDF
    ' and writes one bank-book row of 200,000 and one cash row.
    frm.cmbSunapgu.SelectedIndex = 1
    frm.txtCashKumak.Text = "200000"
    frm.chkBank.Checked = True
    frm.cmbBank.SelectedIndex = 0
    frm.txtPerson.Text = "김보호"
    Dim before As Integer = PdfCount()
    Assert.Contains("현금영수증 발행 의무화", Answering(Sub() frm.cmdPrint.PerformClick(), DialogResult.Yes).Single())
    Assert.Equal(1, NewPdfs(before))
    Dim r As DataRow = Rows("SELECT * FROM " & sn).Rows.Cast(Of DataRow).Single()
    Assert.Equal("4", r("sn_sunapgu"))
    Assert.Equal(200000.0, CDbl(r("sn_cashyongkumak")))
    Assert.Equal(200000.0, CDbl(Rows("SELECT tj_inkumak FROM tongjang").Rows(0)(0)))
    Assert.Equal(1, Rows("SELECT * FROM cash").Rows.Count)
  End Sub

  <Fact>
  Public Sub KoreanMedicineSwitch_ReloadsTheDoctors()
    Open()
    ' Each switch reloads the combo with the doctors of that kind only.
    frm.optHan.Checked = True
    Assert.Equal({"02 박한의"}, frm.cmbJinchal.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
    frm.optYang.Checked = True
    Assert.Equal({"01 김의사"}, frm.cmbJinchal.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
  End Sub
End Class
