Imports cybeLio
Imports cybeLio.modSunap
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon

''' <summary>Outpatient screen: prescription print and preview, reason codes, screen layout.</summary>
Public Class SuNapPrintTests
  Implements IDisposable
  Private frm As frmSuNap
  Private ReadOnly kb As String

  Public Sub New()
    Start()
    ' Today is yyyyMMdd, so Left(Today, 6) keeps the year and month and the table name is a
    ' monthly one, ending in 1.kb followed by yyyyMM.
    kb = WSREC.JinryoDir & "1.kb" & Left(Today, 6)       ' the settings are read by Start
    ' These settings are fixed after Start has read them, so every test sees the same values
    ' whatever the settings file holds.
    WSREC.Setup99 = "NNNN" : WSREC.Setup230 = "N" : WSREC.Setup61 = "N"
    ' The two rows inserted into the kb table are for the same visit and differ only in kb_gyobu.
    ' That gives the screen two prescriptions, which is what makes btnOnlyChPrint ask its
    ' question. The kt codes '2300' and '2301' are what the reason combo is built from.
    Exec("DELETE FROM wj", "DELETE FROM doctor", "DELETE FROM kt", "DELETE FROM bl", "DELETE FROM sn" & Left(Today, 4), "DELETE FROM " & kb,
         "INSERT INTO wj (wj_chart, wj_suname, wj_jumin) VALUES ('00000001', '홍길동', " & Encryptsql("8001011234567") & ")",
         "INSERT INTO doctor (doctor_code, doctor_myung, doctor_name, doctor_meonheo, doctor_ymd) VALUES ('D01', '김의사', '김의사', '12345', '20200101')",
         "INSERT INTO kt (kt_code, kt_myung, kt_kita) VALUES ('2300', '할인사유', ''), ('2301', '직원할인', '10')",
         "INSERT INTO " & kb & " (kb_saup, kb_weibgu, kb_chart, kb_yuhyung, kb_jinchal, kb_ymd, kb_gyobu, kb_gigan) VALUES " &
         "('1', '1', '00000001', '04', 'D01', '" & Today & "', '00012', 3), ('1', '1', '00000001', '04', 'D01', '" & Today & "', '00013', 5)")
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    ' Tests that close and reopen the screen leave frm pointing at the last opening, so only that
    ' one may still need closing here.
    If frm IsNot Nothing AndAlso Not frm.IsDisposed Then frm.Close()
  End Sub

  Private Function Open() As frmSuNap
    ' This opening passes no twelfth element, unlike the Open in SuNapTests, which passes a stored
    ' amount.
    frm = Program.SuNapScreen({"SuNap", "1", "1", "00000001", "04", "D01", Today, "50000", "15000", "35000", "5000"})
    frm.Show()
    ' DoEvents lets the events queued by Show run before any assertion reads the screen.
    Application.DoEvents()
    Return frm
  End Function

  <Fact>
  Public Sub Prescriptions_PrintOneOrAll_PreviewAndPrintBeforeTheSave()
    Open()
    Dim before As Integer = PdfCount()
    ' With two prescriptions, one message box asks whether to print them all. Answering No prints
    ' one PDF, and answering Yes on the next click prints two.
    Assert.Contains("처방전이 2개이상", Answering(Sub() frm.btnOnlyChPrint.PerformClick(), DialogResult.No).Single())
    Assert.Equal(1, NewPdfs(before))
    before = PdfCount()
    Answering(Sub() frm.btnOnlyChPrint.PerformClick(), DialogResult.Yes)
    Assert.Equal(2, NewPdfs(before, 2))
    Dim preview As Form = Nothing
    ' The preview is a modal window, so Answering hands it to inspect and then closes it. That
    ' lets the test check its type afterwards.
    Answering(Sub() frm.cmdPerview.PerformClick(), DialogResult.No, inspect:=Sub(f) preview = f)
    Assert.IsType(Of PrintPreviewDialog)(preview)
    before = PdfCount()
    Answering(Sub() frm.cmdCherPrint.PerformClick(), DialogResult.No)
    Assert.Equal(1, NewPdfs(before))
    ' The print and preview clicks before this store no payment row; cmdCherPrint prints one sheet
    ' and stores exactly one row.
    Assert.Equal(1, Rows("SELECT * FROM sn" & Left(Today, 4)).Rows.Count)
  End Sub

  <Fact>
  Public Sub PrintKind_GivesEachSheetItsCopyLabel()
    Open()
    ' Each entry holds the cmbBoType value first, then the copy labels expected on its pages in
    ' order. Kind "3" gives two pages and kind "1" gives one.
    For Each kind In {({"3", "[환자보관용]", "[약국보관용]"}), ({"1", "[약국보관용]"})}
      csCombo.SelectedValue(frm.cmbBoType, 0) = kind(0)
      Dim before As Integer = PdfCount()
      Answering(Sub() frm.btnOnlyChPrint.PerformClick(), DialogResult.No)
      Assert.Equal(1, NewPdfs(before))
      ' The text before the first "<page " is the pdftotext header, so it is skipped and one chunk
      ' per page is left.
      Dim pages As String() = Split(NewestPdfWords(), "<page ").Skip(1).ToArray()
      ' Each page must hold exactly one of the labels as a whole word between tags, and the labels
      ' must come in the expected page order.
      Assert.Equal(kind.Skip(1), pages.Select(Function(p) kind.Skip(1).Single(Function(l) p.Contains(">" & l & "<"))))
    Next
  End Sub

  <Fact>
  Public Sub ClickingTheReasonLabel_OpensTheCodeWindow_AndTheComboReloads()
    Open()
    ' The click has to land 5 px into row 11, which holds the reason combo. For example, eleven
    ' rows of 20 px each give y = 225.
    Dim y As Integer = CInt(Enumerable.Range(0, 11).Sum(Function(r) frm.sprSn.Sheets(0).Rows(r).Height)) + 5
    ' The code window is only reached as an Object, so its members are called late-bound.
    Dim add = Sub(f As Object)
                f.NewCode()
                f.txtCode.Text = "03" : f.txtName.Text = "경로할인" : f.txtRate.Text = "20"
                Assert.True(f.Save())
              End Sub
    Answering(Sub() ClickAt(frm.sprSn, New Point(20, y)), DialogResult.OK, inspect:=add)
    ' Code "03" typed into the window is stored as kt_code '2303', with the rate in kt_kita.
    Assert.Equal("20", Rows("SELECT kt_kita FROM kt WHERE kt_code = '2303'").Rows(0)(0))
    ' The combo items read as the code followed by the name, which shows that the reason combo was
    ' reloaded after the save.
    Assert.Contains("03 경로할인", CType(frm.sprSn.Sheets(0).Cells(11, 1).CellType, FarPoint.Win.Spread.CellType.ComboBoxCellType).Items)
  End Sub

  <Fact>
  Public Sub ScreenLayout_IsSavedRestoredAndReset()
    Open()
    frm.Bounds = New Rectangle(40, 30, 900, 700)
    ' 화면저장 stores the bounds, so the next opening restores them, and 화면초기화 drops them again.
    frm.화면저장.PerformClick()
    frm.Close()
    Open()
    Assert.Equal(New Rectangle(40, 30, 900, 700), frm.Bounds)
    frm.화면초기화.PerformClick()
    frm.Close()
    Open()
    Assert.NotEqual(New Rectangle(40, 30, 900, 700), frm.Bounds)
  End Sub
End Class
