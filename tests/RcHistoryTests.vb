Imports cybeLio

''' <summary>The receipt history screen and the start that opens it.</summary>
Public Class RcHistoryTests
  Public Sub New()
    ' Three receipts over two days: two of gubun 01 and one of 02, on wards W1, W2 and W3, with
    ' one refund-only row.
    Exec("DELETE FROM gb",
         "INSERT INTO gb (gb_ymd, gb_num, gb_gubun, gb_chart, gb_suname, gb_bscode, gb_inkumak, gb_hbkumak) VALUES " &
         "('20261201', '1', '01', '00000005', '홍길동', 'W1', 12000, 0), ('20261202', '1', '02', '00000007', '김철수', 'W2', 0, 3000), " &
         "('20261202', '2', '01', '00000003', '홍길순', 'W3', 500, 0)")
  End Sub

  ''' <summary>
  ''' Runs DataQuery on a new form and returns "date/number" from columns 0 and 1 for each row.
  ''' Using disposes the form.
  ''' </summary>
  Private Shared Function Listed(gubun As String, code As String) As String()
    Using frm As New frmRcHistory
      frm.DataQuery(gubun, code)
      With frm.Spr.Sheets(0)
        Return Enumerable.Range(0, .RowCount).Select(Function(r) .Cells(r, 0).Text & "/" & .Cells(r, 1).Text).ToArray()
      End With
    End Using
  End Function

  <Fact>
  Public Sub DataQuery_ListsTheRowsOfEachGubun()
    ' Rows come newest date first, then by number.
    Assert.Equal({"2026-12-02/1", "2026-12-02/2", "2026-12-01/1"}, Listed("", ""))
    Assert.Equal({"2026-12-02/1", "2026-12-02/2"}, Listed("날짜", "20261202"))
    Assert.Equal({"2026-12-02/2", "2026-12-01/1"}, Listed("구분", "01"))
    ' Chart and ward searches list rows from the given value upward: chart 00000004 finds charts 5
    ' and 7, and ward W2 finds W2 and W3. A name search matches by its start.
    Assert.Equal({"2026-12-01/1", "2026-12-02/1"}, Listed("차트", "00000004"))
    Assert.Equal(2, Listed("수진자명", "홍길").Length)
    Assert.Equal({"2026-12-02/1", "2026-12-02/2"}, Listed("병동", "W2"))
    Using frm As New frmRcHistory
      ' DataQuery returns False when nothing is found.
      Assert.False(frm.DataQuery("날짜", "19990101"))
      Assert.True(frm.DataQuery("", ""))
      Assert.Equal("12,000", frm.Spr.Sheets(0).Cells(2, 6).Text)
      ' 12000 is shown as "12,000", while a 0 refund is shown blank.
      Assert.Equal("", frm.Spr.Sheets(0).Cells(2, 7).Text)
    End Using
  End Sub

  <Fact>
  Public Sub DoubleClick_ReturnsThatRowsDateAndNumber_AndCloses()
    Using frm As New frmRcHistory
      frm.DataQuery("", "")
      ' The double-click at y=50 lands on the second listed row. Its date and number are kept in
      ' sYmd and sNum, and the form hides.
      Answering(Sub() frm.ShowDialog(), inspect:=Sub(f) ClickAt(frm.Spr, New Point(60, 50), twice:=True))
      Assert.Equal("20261202", frm.sYmd)
      Assert.Equal("2", frm.sNum)
      Assert.False(frm.Visible)
    End Using
  End Sub

  <Fact>
  Public Sub Start_OpensTheHistoryForTheGubunItNames()
    Dim shown As String() = Nothing
    Dim texts = Answering(Sub() Program.Main({"RcHistory", "구분", "02"}),
                          inspect:=Sub(f) shown = Enumerable.Range(0, CType(f, frmRcHistory).Spr.Sheets(0).RowCount).Select(Function(r) CType(f, frmRcHistory).Spr.Sheets(0).Cells(r, 4).Text).ToArray())
    Assert.Equal({"김철수"}, shown)
    Assert.Empty(texts)
    ' An unknown screen name only raises a message that names RcHistory.
    Assert.Contains("RcHistory", Answering(Sub() Program.Main({"Nothing"})).Single())
  End Sub
End Class
