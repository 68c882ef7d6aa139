Imports cybeLio
Imports cybeLio.modSunap
Imports pelnodexModCommon.modCommon

''' <summary>Medical-aid approval on the outpatient screen.</summary>
Public Class CareTests
  Implements IDisposable
  ''' <summary>
  ''' The screen under test; Dispose closes it if it is still open, so a failed assertion does not
  ''' leave it running into the next test.
  ''' </summary>
  Private frm As frmSuNap
  ''' <summary>
  ''' Name of the yearly payment table: "sn" plus the first four characters of today's date text,
  ''' for example sn2026 when that text begins with the year.
  ''' </summary>
  Private ReadOnly sn As String = "sn" & Left(Today, 4)

  ''' <summary>
  ''' Each test starts with these settings and empty tables, apart from the one patient, 00000005.
  ''' </summary>
  Public Sub New()
    Start()
    WSREC.Setup99 = "NNNN" : WSREC.Setup230 = "N" : WSREC.Setup61 = "Y"
    WKSREC(1).kSetup10 = "" : WKSREC(1).kSetup28 = "N"
    ' The monthly table name joins JinryoDir, "1.kb" and the first six characters of today's date
    ' text. The resident number is stored through Encryptsql, with the same key that Message uses.
    Exec("DELETE FROM wj", "DELETE FROM nmessage4", "DELETE FROM carebalance", "DELETE FROM " & sn, "DELETE FROM sd",
         "DELETE FROM " & WSREC.JinryoDir & "1.kb" & Left(Today, 6),
         "INSERT INTO wj (wj_chart, wj_suname, wj_jumin) VALUES ('00000005', '이급여', " & Encryptsql("7001012345678") & ")")
  End Sub

  ''' <summary>
  ''' Closing here also covers tests that stopped before their own frm.Close.
  ''' </summary>
  Public Sub Dispose() Implements IDisposable.Dispose
    If frm IsNot Nothing AndAlso Not frm.IsDisposed Then frm.Close()
  End Sub

  ''' <summary>The visit's eligibility message: a type 1 patient claiming 1,000 of living cost.</summary>
  Private Sub Message(Optional skCode As String = "J00", Optional gubun As String = "0")
    ' The message row has a share of 1,000, a claim of 1,000 and a balance of 72,000. An empty
    ' skCode or a gubun other than "0" lets a test build the refused cases.
    Exec("INSERT INTO nmessage4 (msg4_saup, msg4_weibgu, msg4_chart, msg4_yuhyung, msg4_jinchal, msg4_ymd, msg4_gubun, msg4_jumin, msg4_suname, msg4_jongbl, msg4_bongubun, " &
         "msg4_skcode, msg4_ilsu, msg4_bonkumak, msg4_dmdkumak, msg4_dmdrest, msg4_m2dmdrest) VALUES ('1', '1', '00000005', '05', 'D01', '" & Today & "', '" & gubun & "', " &
         Encryptsql("7001012345678") & ", '이급여', '1', '0', '" & skCode & "', 1, 1000, 1000, 72000, 72000)")
  End Sub

  Private Function Open() As frmSuNap
    ' The arguments name the same chart, type 05 and doctor D01 as the message row, so the screen
    ' can find it.
    frm = Program.SuNapScreen({"SuNap", "1", "1", "00000005", "05", "D01", Today, "20000", "1000", "19000", "0"})
    frm.Show()
    ' DoEvents lets the messages the form posted while showing run before the test reads or clicks
    ' its controls.
    Application.DoEvents()
    Return frm
  End Function

  Private Function Stored() As DataRow
    ' Each test inserts at most one message row, so the first row is that visit's row.
    Return Rows("SELECT * FROM nmessage4").Rows(0)
  End Function

  <Fact>
  Public Sub Save_AsksForTheApprovalFirst_AndShowsIt()
    Message()
    Open()
    Dim texts = Answering(Sub() frm.cmdSave.PerformClick())
    Assert.Contains("승인완료", texts.Single())
    Assert.Equal("1", Stored()("msg4_gubun"))
    Assert.Contains(Stored()("msg4_admnumber").ToString(), texts.Single())
    Assert.Contains("71,000", texts.Single())
    Assert.Equal(1, Rows("SELECT * FROM " & sn).Rows.Count)
  End Sub

  <Fact>
  Public Sub AChangedClaim_IsCancelledAndSentAgain()
    Message()
    Open()
    Answering(Sub() frm.cmdSave.PerformClick())
    Dim first As String = Stored()("msg4_admnumber").ToString()
    Exec("DELETE FROM " & sn)
    Open()
    TypeInto(frm.sprCare, 1, 1, "500")
    Assert.Equal(500.0, careR.dmdKumak)
    Dim texts = Answering(Sub() frm.cmdSave.PerformClick())
    Assert.Contains("승인완료", texts.Last())
    Assert.NotEqual(first, Stored()("msg4_admnumber").ToString())
    Assert.Equal(2000.0, CDbl(Stored()("msg4_admdmdkumak")))    ' the claim is set again from the balance: the whole share
  End Sub

  <Fact>
  Public Sub EachRefusal_ShowsItsMessage_AndSavesNothing()
    careR = Nothing
    Open()
    Assert.Contains("진료확인 내역이 없습니다", Answering(Sub() frm.cmdSave.PerformClick()).Single())
    frm.Close()
    Message("")
    careR = Nothing
    Open()
    Assert.Contains("주상병코드", Answering(Sub() frm.cmdSave.PerformClick()).Single())
    careR.skCode = "J00" : careR.Gubun = "3"
    Assert.Contains("취소대기중", Answering(Sub() frm.cmdSave.PerformClick()).Single())
    WSREC.Setup61 = "N"
    Assert.Contains("승인을 받을수 없습니다", Answering(Sub() frm.cmdSave.PerformClick()).Single())
    Assert.Equal(0, Rows("SELECT * FROM " & sn).Rows.Count)
  End Sub

  <Fact>
  Public Sub CareCancel_CancelsTheApproval_AndTurnsItselfOff()
    Message()
    Open()
    Answering(Sub() frm.cmdSave.PerformClick())
    Open()
    Assert.True(frm.cmdCareCancel.Enabled)
    Answering(Sub() frm.cmdCareCancel.PerformClick())
    Assert.Equal({"0", ""}, {Stored()("msg4_gubun"), Stored()("msg4_admnumber")})
    Assert.False(frm.cmdCareCancel.Enabled)
    Assert.Equal("0", careR.Gubun)
  End Sub

  <Fact>
  Public Sub ClaimEntry_IsCheckedAgainstTheShareAndTheBalance()
    Message()
    Open()
    Assert.Contains("본인부담보다 큽니다", Answering(Sub() TypeInto(frm.sprCare, 1, 1, "5000")).Single())
    Assert.Equal(1000.0, careR.dmdKumak)
    frm.sprCare.Sheets(0).Cells(3, 0).Value = "300"
    Assert.Contains("잔액보다 큽니다", Answering(Sub() TypeInto(frm.sprCare, 1, 1, "800")).Single())
    TypeInto(frm.sprCare, 1, 1, "200")
    Assert.Equal({200.0, 100.0}, {careR.dmdKumak, careR.dmdRest})
  End Sub
End Class
