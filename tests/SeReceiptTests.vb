Imports cybeLio
Imports cybeLio.modSunap
Imports pelnodexModCommon

''' <summary>The other-receipts screen, frmSeReceipt, opened as the start opens it.</summary>
Public Class SeReceiptTests
  Implements IDisposable
  Private frm As frmSeReceipt

  ''' <summary>
  ''' Kinds 5001 and 5002 appear in the combo as 01 and 02. There are two receipts for Today and one
  ''' older receipt, and the stored print message is set.
  ''' </summary>
  Public Sub New()
    Exec("DELETE FROM gb", "DELETE FROM kt", "DELETE FROM member", "DELETE FROM bl", "DELETE FROM loginlog",
         "DELETE FROM wj", "DELETE FROM bh", "DELETE FROM it", "DELETE FROM ich",
         "INSERT INTO kt (kt_code, kt_myung) VALUES ('5000', '기타수납'), ('5001', '간식비'), ('5002', '보호자식대')",
         "INSERT INTO member VALUES ('admin', '관리자')",
         "INSERT INTO gb (gb_ymd, gb_num, gb_gubun, gb_chart, gb_suname, gb_sex, gb_inkumak, gb_inkumakcard, gb_memo, gb_etc1, gb_etc2) VALUES " &
         "('" & Today & "', '00001', '01', '00000001', '홍길동', '남', 10000, 5000, '간식', '0', '2'), ('" & Today & "', '00002', '02', '00000002', '김철수', '남', 3000, 0, '', '2000', '1'), " &
         "('20200101', '00001', '01', '00000001', '홍길동', '남', 700, 0, '', '0', '2')")
    clsBaseList.Replace("기타수납", "출력메세지", "", "감사합니다")
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    If frm IsNot Nothing AndAlso Not frm.IsDisposed Then frm.Close()
  End Sub

  Private Function Open() As frmSeReceipt
    ' mUsrR must be set before Show, because the user name is shown on load.
    frm = New frmSeReceipt With {.mUsrR = usrR}
    frm.Show()
    Application.DoEvents()
    Return frm
  End Function

  ''' <summary>
  ''' Text of one column for every grid row.
  ''' </summary>
  Private Function Listed(col As Integer) As String()
    With frm.spr.Sheets(0)
      Return Enumerable.Range(0, .RowCount).Select(Function(r) .Cells(r, col).Text).ToArray()
    End With
  End Function

  Private Function Column(label As String) As Integer
    Return frm.spr.Sheets(0).Columns(label).Index
  End Function

  <Fact>
  Public Sub Open_ShowsUserKindsNextSerialTodaysListAndMessage_AndLogsTheLogin()
    Open()
    Assert.Equal("관리자", frm.TxtUser.Text)
    Assert.Equal({"01  간식비", "02  보호자식대"}, frm.CmbGubun.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray())
    ' Today already has 00001 and 00002, so the next serial is 00003.
    Assert.Equal("00003", frm.TxtNum.Text)
    ' The 합계 column adds gb_inkumak, gb_inkumakcard and gb_etc1: 10000 + 5000 = 15,000 and 3000 +
    ' 2000 = 5,000. These are followed by the day sum and the overall total, both 20,000.
    Assert.Equal({"15,000", "5,000", "20,000", "20,000"}, Listed(Column("합계")))
    Assert.Contains("2 건", Listed(Column("수납적요"))(2))
    Assert.Equal("감사합니다", frm.txtBigo.Text)
    Dim log As DataTable = Rows("SELECT ll_userid, ll_program, ll_out FROM loginlog")
    ' Opening adds a loginlog row with an empty ll_out, and closing fills it in.
    Assert.Equal({"admin", "기타수납", ""}, {log.Rows(0)(0), log.Rows(0)(1), log.Rows(0)(2)})
    frm.Close()
    Assert.NotEqual("", Rows("SELECT ll_out FROM loginlog").Rows(0)(0))
  End Sub

  <Fact>
  Public Sub Start_OpensTheScreenForTheUserOfTheSettings()
    Dim user As String = Nothing
    Answering(Sub() Program.Main({"SeReceipt"}), inspect:=Sub(f) user = CType(f, frmSeReceipt).TxtUser.Text)
    Assert.Equal("관리자", user)
  End Sub

  <Fact>
  Public Sub ChartEnter_FillsThePatient_OutpatientOrInpatient()
    Exec("INSERT INTO wj (wj_chart, wj_suname, wj_jumin) VALUES ('00000007', '이영희', " & Encryptsql("9001012345678") & ")",
         "INSERT INTO bh VALUES ('00000007', '05', '2', '20260101'), ('00000007', '04', '1', '20250101')",
         "INSERT INTO it (it_chart, it_ibymd, it_suname, it_jumin, it_bscode, it_tymd) VALUES ('00000008', '20261201', '박입원', " & Encryptsql("8001011234567") & ", 'W21', '')",
         "INSERT INTO ich VALUES ('00000008', '20261201', '04', '1', '20261201')")
    Open()
    ' "7" is padded to eight digits on Enter. The bh row with the later date supplies 05 and 2,
    ' and the sex comes from the decrypted resident number.
    frm.TxtChart.Text = "7"
    Press(frm.TxtChart, Keys.Enter)
    Assert.Equal({"00000007", "05 의료급여", "2. 2종", "이영희", "여"}, {frm.TxtChart.Text, frm.txtYuhyung.Text, frm.txtJongbl.Text, frm.TxtName.Text, frm.TxtSex.Text})
    ' With optIb checked, the chart is read from it and ich, including the ward.
    frm.optIb.Checked = True
    frm.TxtChart.Text = "8"
    Press(frm.TxtChart, Keys.Enter)
    Assert.Equal({"04 보    험", "1. 1종", "박입원", "남", "W21 병동 "}, {frm.txtYuhyung.Text, frm.txtJongbl.Text, frm.TxtName.Text, frm.TxtSex.Text, frm.txtBsCode.Text})
  End Sub

  <Fact>
  Public Sub PatientSearch_FillsThePickedPatient()
    Exec("INSERT INTO wj (wj_chart, wj_suname, wj_jumin) VALUES ('00000007', '이영희', " & Encryptsql("9001012345678") & ")",
         "INSERT INTO bh VALUES ('00000007', '05', '2', '20260101')")
    Open()
    ' Late-bound, because the dialog type is not named here: selects the first patient and
    ' accepts.
    Dim pick = Sub(f As Object)
                 f.lvList.Items(0).Selected = True
                 f.Accept()
               End Sub
    Answering(Sub() frm.CmdSearch.PerformClick(), inspect:=pick)
    Assert.Equal({"00000007", "05 의료급여", "이영희"}, {frm.TxtChart.Text, frm.txtYuhyung.Text, frm.TxtName.Text})
    frm.TxtName.Text = "그대로"
    ' With no inspect callback, the dialog closes without a pick.
    Answering(Sub() frm.CmdSearch.PerformClick())             ' cancelled: nothing changes
    Assert.Equal("그대로", frm.TxtName.Text)
  End Sub

  <Fact>
  Public Sub Save_AddsAReceipt_OverwritesAfterYes_AndRefusesBlankChartOrAmounts()
    Open()
    frm.CmbGubun.SelectedIndex = 1
    ' Checks run in this order: chart, then amount, then kind.
    Assert.Contains("차트번호를 확인하세요.", Answering(Sub() frm.cmdSave.PerformClick()).Single())
    frm.TxtChart.Text = "00000009"
    Assert.Contains("입금액을 확인하세요.", Answering(Sub() frm.cmdSave.PerformClick()).Single())
    frm.TxtName.Text = "최환자" : frm.TxtInKumak.Text = "12000" : frm.txtMemo.Text = "보호자 식대"
    ' Saved under the next serial with gb_etc2 "2". Afterwards the form is cleared and the serial
    ' advances to 00004.
    Assert.Empty(Answering(Sub() frm.cmdSave.PerformClick()))
    Dim row As DataRow = Rows("SELECT * FROM gb WHERE gb_num = '00003'").Rows.Cast(Of DataRow).Single()
    Assert.Equal({"02", "00000009", "최환자", "보호자 식대", "2"}, {row("gb_gubun"), row("gb_chart"), row("gb_suname"), row("gb_memo"), row("gb_etc2")})
    Assert.Equal(12000.0, CDbl(row("gb_inkumak")))
    Assert.Equal("", frm.TxtChart.Text)
    Assert.Equal("00004", frm.TxtNum.Text)

    frm.CmbGubun.SelectedIndex = 1 : frm.TxtNum.Text = "00003" : frm.TxtChart.Text = "00000009" : frm.TxtInKumak.Text = "9000"
    ' Saving over an existing number asks first. No keeps 12000, and Yes writes 9000.
    Assert.Contains("덮어 씌우시겠습니까", Answering(Sub() frm.cmdSave.PerformClick(), DialogResult.No).Single())
    Assert.Equal(12000.0, CDbl(Rows("SELECT gb_inkumak FROM gb WHERE gb_num = '00003'").Rows(0)(0)))
    Answering(Sub() frm.cmdSave.PerformClick(), DialogResult.Yes)
    Assert.Equal(9000.0, CDbl(Rows("SELECT gb_inkumak FROM gb WHERE gb_num = '00003'").Rows(0)(0)))
    frm.CmbGubun.SelectedIndex = -1 : frm.TxtChart.Text = "00000009"
    Assert.Contains("영수증구분을 확인하세요.", Answering(Sub() frm.cmdSave.PerformClick()).Single())
    ' Three seeded rows plus one new row. The refused save added nothing.
    Assert.Equal(4, Rows("SELECT * FROM gb").Rows.Count)

    frm.CmbGubun.SelectedIndex = 1 : frm.TxtNum.Text = "00004" : frm.TxtInKumak.Text = "5000" : frm.TxtHbKumak.Text = "-"
    ' Chooses an Etc/GMT zone (sign inverted by the POSIX convention) so the local hour is near
    ' 15. For example, at UTC hour 3, (15 − 3 + 36) Mod 24 − 12 = −12 gives Etc/GMT+12, which is
    ' 15:00 local time.
    Dim shift As Integer = (15 - Date.UtcNow.Hour + 36) Mod 24 - 12  ' a clock that reads 15:00 or so
    Environment.SetEnvironmentVariable("TZ", "Etc/GMT" & If(shift > 0, "-", "+") & Math.Abs(shift))
    TimeZoneInfo.ClearCachedData()
    Try
      Assert.Empty(Answering(Sub() frm.cmdSave.PerformClick()))
    Finally
      ' Restores the zone even if the save throws, so later tests use the real clock.
      Environment.SetEnvironmentVariable("TZ", Nothing)
      TimeZoneInfo.ClearCachedData()
    End Try
    Dim afternoon As DataRow = Rows("SELECT * FROM gb WHERE gb_num = '00004'").Rows(0)
    Assert.InRange(CInt(Left(afternoon("gb_time"), 2)), 13, 23)
    ' A refund typed as "-" is stored as 0.
    Assert.Equal(0.0, CDbl(afternoon("gb_hbkumak")))
  End Sub

  <Fact>
  Public Sub SaveAndPrint_PrintsTheReceipt_AndPreviewShowsIt()
    Open()
    frm.CmbGubun.SelectedIndex = 0 : frm.TxtChart.Text = "00000001" : frm.TxtInKumak.Text = "4000"
    Dim before As Integer = PdfCount()
    Assert.Empty(Answering(Sub() frm.cmdShow.PerformClick()))
    ' Saving with cmdShow also prints one PDF.
    Assert.Equal(1, NewPdfs(before))
    Dim words As String = NewestPdfWords()
    Assert.Contains("<page width=""841", words)
    For Each word In {"간식비", "00003", "00000001", "4,000", "관리자", Left(Today, 4) & "년", "가나다의원"}
      ' Each value appears twice, once on each copy, and each copy label appears once.
      Assert.Equal(2, Split(words, ">" & word & "<").Length - 1)
    Next
    Assert.Equal({1, 1}, {Split(words, ">환자보관용<").Length - 1, Split(words, ">병원보관용<").Length - 1})
    Assert.Equal(4, Rows("SELECT * FROM gb").Rows.Count)
    frm.CmbGubun.SelectedIndex = 0 : frm.TxtChart.Text = "00000001" : frm.TxtInKumak.Text = "5000"
    Dim preview As Form = Nothing
    Answering(Sub() frm.btnM_youngsuPrev.PerformClick(), inspect:=Sub(f) preview = f)
    Assert.IsType(Of PrintPreviewDialog)(preview)
    ' The preview saves the receipt too, so a fifth row appears.
    Assert.Equal(5, Rows("SELECT * FROM gb").Rows.Count)
    before = PdfCount()
    ' Accepting the printer dialog prints one more PDF.
    Answering(Sub() frm.cmdPrinter.PerformClick(), inspect:=Sub(f) f.DialogResult = DialogResult.OK)
    Assert.Equal(1, NewPdfs(before))
  End Sub

  <Fact>
  Public Sub List_ByPeriodOrPatient_WithOrWithoutDailySums_RemembersTheChoice()
    Open()
    frm.tdbdJo1.Value = "2020-01-01"
    frm.cmdJo.PerformClick()
    ' With the old row included, the list is 700 and its day sum 700, then today's rows and their
    ' sum 20,000, then 20,700 overall.
    Assert.Equal({"700", "700", "15,000", "5,000", "20,000", "20,700"}, Listed(Column("합계")))
    frm.chkNotDaySum.Checked = True
    frm.cmdJo.PerformClick()
    ' Without day sums, only the rows and the overall total remain.
    Assert.Equal({"700", "15,000", "5,000", "20,700"}, Listed(Column("합계")))
    frm.optGein.Checked = True
    frm.TxtChart.Text = "1"
    frm.cmdJo.PerformClick()
    ' By patient, chart "1" lists only chart 00000001: 700 + 15000 = 15,700.
    Assert.Equal({"700", "15,000", "15,700"}, Listed(Column("합계")))
    frm.TxtChart.Text = ""
    ' A patient search without a chart is refused and the grid is emptied.
    Assert.Contains("환자를 선택하시고", Answering(Sub() frm.cmdJo.PerformClick()).Single())
    Assert.Equal(0, frm.spr.Sheets(0).RowCount)
    frm.Close()
    Open()
    ' The choice of day sums survives reopening the screen.
    Assert.True(frm.chkNotDaySum.Checked)
  End Sub

  <Fact>
  Public Sub PickingAReceipt_FromTheListOrTheHistory_LoadsIt()
    Open()
    ClickAt(frm.spr, New Point(60, 70), twice:=True)           ' two header rows of 20, then row 1
    ' gb_etc1 fills txtAccKumak, and gb_etc2 "1" selects inpatient.
    Assert.Equal({"00002", "00000002", "김철수", "3,000", "2,000"}, {frm.TxtNum.Text, frm.TxtChart.Text, frm.TxtName.Text, frm.TxtInKumak.Text, frm.txtAccKumak.Text})
    Assert.True(frm.optIb.Checked)
    ' From the history screen, y=70 picks its third row, the old receipt, which loads its own
    ' date.
    Answering(Sub() frm.btnGb.PerformClick(), inspect:=Sub(f) ClickAt(CType(f, frmRcHistory).Spr, New Point(60, 70), twice:=True))
    Assert.Equal({"00001", "00000001", "2020-01-01", "700"}, {frm.TxtNum.Text, frm.TxtChart.Text, frm.tdbDate.Text, frm.TxtInKumak.Text})
  End Sub

  <Fact>
  Public Sub Delete_RemovesThePickedReceiptAfterYes_AndCancelClears()
    Open()
    ' Delete before any pick only asks for a double-click.
    Assert.Contains("더블클릭하여 선택", Answering(Sub() frm.cmdDelete.PerformClick()).Single())
    ClickAt(frm.spr, New Point(60, 50), twice:=True)
    Assert.Contains("삭제하시겠습니까", Answering(Sub() frm.cmdDelete.PerformClick(), DialogResult.No).Single())
    Assert.Equal(3, Rows("SELECT * FROM gb").Rows.Count)
    ' The Delete key in the grid follows the same confirm path as the button.
    Answering(Sub() Press(frm.spr, Keys.Delete), DialogResult.Yes)
    Assert.Equal(0, Rows("SELECT * FROM gb WHERE gb_ymd = '" & Today & "' AND gb_num = '00001'").Rows.Count)
    ClickAt(frm.spr, New Point(60, 50), twice:=True)
    ' Cancel clears the loaded receipt.
    frm.cmdCancel.PerformClick()
    Assert.Equal({"", "", ""}, {frm.TxtChart.Text, frm.TxtName.Text, frm.TxtInKumak.Text})
  End Sub

  <Fact>
  Public Sub ListPrint_Preview_AndExcel()
    Open()
    Dim before As Integer = PdfCount()
    Answering(Sub() frm.cmdList.PerformClick())
    Assert.Equal(1, NewPdfs(before))
    Dim words As String = NewestPdfWords()
    For Each word In {"출력일자", Format(Now, "yyyy-MM-dd"), "홍길동", "김철수", "00000002", "15,000", "3,000", "20,000"}
      Assert.Contains(">" & word & "<", words)
    Next
    Dim page As Image = Nothing
    Answering(Sub() frm.btnM_ListPrev.PerformClick(), inspect:=Sub(f)
                                                                   ' PreviewPrintController renders each page to an
                                                                   ' image, so the orientation can be checked without a
                                                                   ' printer.
                                                                   Dim shown As New Printing.PreviewPrintController()
                                                                   CType(f, PrintPreviewDialog).Document.PrintController = shown
                                                                   CType(f, PrintPreviewDialog).Document.Print()
                                                                   page = shown.GetPreviewPageInfo()(0).Image
                                                                 End Sub)
    Assert.True(page.Width > page.Height)
    Dim file As String = Path.Combine(Path.GetTempPath(), "기타수납.xlsx")
    If IO.File.Exists(file) Then IO.File.Delete(file)
    ' SaveAs fills the save dialog with the path. ClosedXML counts from 1, so row 2 is the first
    ' data row and the column index is shifted by one.
    Dim texts = Answering(Sub() frm.cmdListExcel.PerformClick(), inspect:=Sub(f) SaveAs(f, file))
    Assert.Contains("엑셀 파일로 저장", texts.Single())
    Using book As New ClosedXML.Excel.XLWorkbook(file)
      Assert.Equal("홍길동", book.Worksheet(1).Cell(2, Column("수진자명") + 1).GetString())
    End Using
  End Sub

  <Fact>
  Public Sub PrintMessage_IsSaved_AndResetToTheDefault()
    Open()
    frm.txtBigo.Text = ""
    ' An empty message is refused, and the stored one stays unchanged.
    Assert.Contains("출력메세지가 없습니다.", Answering(Sub() frm.btnMessageSave.PerformClick()).Single())
    Assert.Equal("감사합니다", clsBaseList.Seeks("기타수납", "출력메세지", "bl_etc1"))
    frm.txtBigo.Text = "영수증을 보관하세요"
    frm.btnMessageSave.PerformClick()
    Assert.Equal("영수증을 보관하세요", clsBaseList.Seeks("기타수납", "출력메세지", "bl_etc1"))
    ' Clear writes the default sentence back to the stored message.
    frm.btnMessageClear.PerformClick()
    Assert.Equal("영수인 및 환수인이 없는 영수증은 인정되지 않습니다.", clsBaseList.Seeks("기타수납", "출력메세지", "bl_etc1"))
  End Sub
End Class
