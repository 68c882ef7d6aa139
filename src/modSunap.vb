' Supports the payment screens. It keeps shared records for one payment: careR, snbR, saR and
' usrR. It defines structures for payments, unpaid balances and per-category detail amounts. It
' also provides helpers that build MySQL text and run it through My_SELECT or My_EXECUTE on myCon.
' To save a payment, YongsuBillSaveStart copies the screen's amounts into snbR, MakeSnbLine
' flattens snbR into one tab-separated line, and YongsuSaveStart hands that line to clsBill, which
' is loaded by reflection. Card results arrive as the pipe-delimited CardOutString, which
' CardApprovalSave and LogSave split into the card and cardlog tables. Every text value placed
' inside quotes first passes through SqlStr.
Imports System.Data.OleDb
Imports MySql.Data.Common
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon.csCombo
Imports pelnodexDrawPrint
Imports pelnodexModComSpread.modComSpread
Imports GrapeCity.Spreadsheet
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports pelnodexCalculateStructure
Imports pelnodexVarSetup

Module modSunap

#Region ":: // API 선언 - IniFile ... ////////////////////////////////////////////////////////////////////"
  ''' <summary>
  ''' ANSI entry point, so section, key, value and file name are converted to the system code page.
  ''' Only IniFileSave calls it.
  ''' </summary>
  Private Declare Ansi Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" _
                                              (ByVal lpApplicationName As String, _
                                               ByVal lpKeyName As String, _
                                               ByVal lpString As String, _
                                               ByVal lpFileName As String) As Long

  ''' <summary>
  ''' Fills the caller's preallocated lpReturnedString buffer with at most nSize - 1 characters
  ''' followed by a terminating null. IniFileRead calls it with an 80-character buffer.
  ''' </summary>
  Private Declare Ansi Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" _
                                            (ByVal lpApplicationName As String, _
                                             ByVal lpKeyName As String, _
                                             ByVal lpDefault As String, _
                                             ByVal lpReturnedString As String, _
                                             ByVal nSize As Integer, _
                                             ByVal lpFileName As String) As Long


#End Region

#Region ":: ///  전역 모듈 //////////////////////////////////////////////////////////////////////////////"

  ''' <summary>
  ''' Filled by Message4Read from the first matching nmessage4 row. It is left untouched when no row
  ''' matches.
  ''' </summary>
  Friend careR As clsCalculateStructure.careSupplyRecord
  Public clsCareObject As Object
  Friend snRec As clsCalculateStructure.reSnRecord
  ''' <summary>
  ''' Module-level payment record. YongsuBillSaveStart overwrites only some of its fields, so every
  ''' other field MakeSnbLine reads keeps what the screen or an earlier payment left in it.
  ''' </summary>
  Friend snbR As SunapRec
  ''' <summary>
  ''' Totals for the visit. YongsuBillSaveStart copies chongKumak, chungKumak, bonKumak, bigupKumak
  ''' and sunapKumak from here into snbR.
  ''' </summary>
  Friend saR As sunapAppRecord
  ''' <summary>
  ''' Chooses MisDir over JinryoDir when jrAutoSeek builds the monthly table name. It is also handed
  ''' to clsBill.saveStart.
  ''' </summary>
  Friend Hanbang As Boolean
  ''' <summary>
  ''' Passed unchanged to clsBill.saveStart by YongsuSaveStart.
  ''' </summary>
  Friend usrR As clsVarSetup.userRecord


  ''' <summary>
  ''' Pipe-delimited card result. When it is blank, CardApprovalSave and LogSave return without
  ''' writing anything. Otherwise they read fields by position: field 1 holds the card number, field
  ''' 3 the approval date, and so on up to field 32.
  ''' </summary>
  Friend CardOutString As String               ' clsCard 참조변수
  Friend nDuty As String                       ' 급여체크 변수
  Friend SetCardSensing As String
  Friend Const encKey As String = "<ENCRYPTION_KEY>"
  ''' <summary>
  ''' One payment's values, which MakeSnbLine writes out in a fixed field order. Fields left as
  ''' Nothing become empty text in that line because VB concatenation treats Nothing strings as "".
  ''' </summary>
  Structure SunapRec
    Dim Jobgubun As Integer
    Dim btnGubun As Integer

    Dim Saup As String
    Dim Weibgu As String
    Dim snYmd As String
    Dim Number As String
    Dim Chart As String
    Dim Suname As String

    Dim Yuhyung As String
    Dim Jinchal As String
    Dim Kwamok As String
    Dim Gonghyu As String
    Dim drgCode As String
    Dim BsCode As String
    Dim Jongbl As String

    Dim jYmd As String
    Dim Symd As String
    Dim Eymd As String

    Dim Sunapgu As String
    Dim Magamgu As String
    Dim Reprint As Integer

    ''' <summary>
    ''' Cash and card amounts. MakeSnbLine writes them to line fields 25 and 26, and
    ''' YongsuBillSaveStart adds Cash to CashYongKumak to form TongKumak.
    ''' </summary>
    Dim Cash As Double
    Dim Card As Double
    Dim CashYongKumak As Double
    Dim DcKum As Double
    Dim misuKumak As Double
    Dim CashYongGubun As String

    Dim sPinYn As String
    Dim SinbunNum As String
    Dim CashYongNum As String
    Dim SnHap As Double

    Dim NotNapbu As String
    Dim TongYN As String
    Dim TongJangNum As String
    Dim TongInname As String
    Dim TongInymd As String
    Dim TongBank As String
    Dim TongAccount As String
    Dim TongAcctName As String
    Dim TongKumak As String

    Dim GongAmt As Double
    Dim Vat As Double
    Dim DutyYn As String

    Dim User As String
    Dim Memo As String
    Dim Chamgo As String

    Dim CashAuth As Integer
    Dim CardAuth As Boolean
    Dim AuthMsg As Boolean
    Dim AuthPrint As Boolean
    Dim ComputerName As String

    Dim dcSayu As String
    Dim misuSayu As String
    Dim yongsuKumak As Double
    Dim notPayKumak As Double

    Dim cardManual As String
    Dim chongKumak As Double
    Dim chungKumak As Double
    Dim boninKumak As Double
    Dim bigupKumak As Double
    Dim wonSunapKumak As Double
    Dim prevMagamGu As String

    ''' <summary>
    ''' Call before reusing snbR for a new payment, because snbR is shared module state. Strings
    ''' become "" and numbers 0, except cardManual, which starts at "1".
    ''' </summary>
    Public Sub Initialize()
      Jobgubun = 0        : btnGubun = 0      : Saup = ""
      Weibgu = ""         : snYmd = ""        : Number = ""
      Chart = ""          : Suname = ""       : Yuhyung = ""
      Jinchal = ""        : Kwamok = ""       : Gonghyu = ""
      drgCode = ""        : BsCode = ""       : Jongbl = ""
      jYmd = ""           : Symd = ""         : Eymd = ""
      Sunapgu = ""        : Magamgu = ""      : Reprint = 0
      Cash = 0            : Card = 0          : CashYongKumak = 0
      DcKum = 0           : misuKumak = 0     : CashYongGubun = ""
      sPinYn = ""         : SinbunNum = ""    : CashYongNum = ""
      SnHap = 0           : NotNapbu = ""     : TongYN = ""
      TongJangNum = ""    : TongInname = ""   : TongInymd = ""
      TongBank = ""       : TongAccount = ""  : TongAcctName = ""
      TongKumak = ""      : GongAmt = 0       : Vat = 0
      DutyYn = ""         : User = ""         : Memo = ""
      Chamgo = ""         : CashAuth = 0      : CardAuth = False
      AuthMsg = False     : AuthPrint = False : ComputerName = ""
      dcSayu = ""         : misuSayu = ""     : yongsuKumak = 0   : notPayKumak = 0
      cardManual = "1"
      chongKumak = 0.0#
      chungKumak = 0.0#
      boninKumak = 0.0#
      bigupKumak = 0.0#
      wonSunapKumak = 0.0#
      prevMagamGu = ""
    End Sub

  End Structure

  ''' <summary>
  ''' One other-receipt row (gb), or the running totals of a day or a list when Count adds up.
  ''' </summary>
  Structure gbRecord
    Dim Auto As Double
    Dim Ymd, Num, Gubun, Time, Chart, Yuhyung, Jongbl, Suname, Sex, bsCode As String
    Dim inKumak, inKumakCard, hbKumak, accKumak, totKumak As Double
    Dim inUser, hbUser, Memo, Etc1, Etc2, Etc3 As String
    Dim Count As Integer

    ''' <summary>
    ''' Clears the record before a row or a running total is accumulated into it. Count restarts at
    ''' 0, so totals built afterwards count only rows added after this call.
    ''' </summary>
    Public Sub Initialize()
      Auto = 0 : Ymd = "" : Num = "" : Gubun = "" : Time = "" : Chart = "" : Yuhyung = "" : Jongbl = ""
      Suname = "" : Sex = "" : bsCode = "" : inKumak = 0 : inKumakCard = 0 : hbKumak = 0 : accKumak = 0
      totKumak = 0 : inUser = "" : hbUser = "" : Memo = "" : Etc1 = "" : Etc2 = "" : Etc3 = "" : Count = 0
    End Sub
  End Structure

  ''' <summary>
  ''' One unpaid-balance row of the ms table, built by misuReadFromRs. chongKumak through bsCode
  ''' have no ms column there, so they stay at their Initialize values.
  ''' </summary>
  Structure misuRecord
    Dim Chart As String            ' 챠트번호
    Dim snAuto As Double           ' 수납일련번호
    Dim Ymd As String              ' 작업일자
    Dim prevAuto As Double         ' 전회수납일련번호
    Dim prevYmd As String          ' 전회수납일자
    Dim Gubun As String            ' 처방 Gubun
    Dim misuKumak As Double        ' 수납SN 미수금액
    Dim restKumak As Double        ' 처방SN 미수금액
    Dim Jymd As String             ' 처방일자
    Dim jAuto As Double            ' 처방일련번호
    Dim Saup As String             ' 사업장
    Dim Weibgu As String           ' 외래/입원구분   0:외래, 1:입원
    Dim Yuhyung As String          ' 유형구분
    Dim Jinchal As String          ' 의사
    Dim Suname As String           ' 수진자 명
    Dim Fymd As String             ' 입원일자
    Dim Lymd As String             ' 퇴원일자
    Dim snYmd As String            ' 수납일자
    Dim EndY As String
    Dim Cash As Double             ' 현금수납액
    Dim Card As Double             ' 카드수납액
    Dim Cashyong As Double         ' 현금영수증액
    Dim dcKumak As Double          ' DC금액
    Dim Tongjang As String         ' 통장번호
    Dim Etc1 As String
    Dim Etc2 As String
    Dim Etc3 As String
    Dim Etc4 As String
    Dim Etc5 As String
    Dim chongKumak As Double       ' 총금액
    Dim chungKumak As Double
    Dim boninKumak As Double
    Dim bigupKumak As Double
    Dim wonSunapKumak As Double
    Dim bsCode As String

    ''' <summary>
    ''' Resets every field to "" or 0. misuReadFromRs calls this before copying, so the fields it
    ''' does not read come back blank.
    ''' </summary>
    Public Sub Initialize()

      Chart = ""                 ' 챠트번호
      snAuto = 0                 ' 수납일련번호
      Ymd = ""                   ' 작업일자
      prevAuto = 0               ' 전회수납일련번호
      prevYmd = ""               ' 전회수납일자
      Gubun = ""                 ' 처방 Gubun
      misuKumak = 0              ' 수납SN 미수금액
      restKumak = 0              ' 처방SN 미수금액
      Jymd = ""                  ' 처방일자
      jAuto = 0                  ' 처방일련번호
      Saup = ""                  ' 사업장
      Weibgu = ""                ' 외래/입원구분   0:외래, 1:입원
      Yuhyung = ""               ' 유형구분
      Jinchal = ""               ' 의사
      Suname = ""                ' 수진자 명
      Fymd = ""                  ' 입원일자
      Lymd = ""                  ' 퇴원일자
      snYmd = ""                 ' 수납일자
      EndY = ""
      Cash = 0                   ' 현금수납액
      Card = 0                   ' 카드수납액
      Cashyong = 0               ' 현금영수증액
      dcKumak = 0                ' DC금액
      Tongjang = ""              ' 통장번호
      Etc1 = ""
      Etc2 = ""
      Etc3 = ""
      Etc4 = ""
      Etc5 = ""
      chongKumak = 0             ' 총금액
      chungKumak = 0
      boninKumak = 0
      bigupKumak = 0
      wonSunapKumak = 0
      bsCode = ""
    End Sub
  End Structure

  ''' <summary>
  ''' Type of saR. The prev* fields hold the figures and authorisation values of the previous
  ''' payment round, next to the current totals.
  ''' </summary>
  Structure sunapAppRecord
    Dim Suname As String           ' 수진자
    Dim misuTotal As Double        ' 총미수금
    Dim sunapKumak As Double
    Dim kinapKumak As Double
    Dim chongKumak As Double
    Dim chungKumak As Double
    Dim bonKumak As Double
    Dim bigupKumak As Double
    Dim jangKumak As Double
    Dim jiwonKumak As Double
    Dim misuKumak As Double
    Dim dcKumak As Double          ' 전체 DC
    Dim amountKumak As Double      ' 전체 구만원미만(급여인경우)
    Dim vatKumak As Double         ' 부가세
    Dim bigupDc As String
    Dim sunapGu As String           ' 수납구분
    Dim magamGu As String
    Dim dcPer As Integer          ' dcPer
    Dim Jupsu As Boolean
    Dim bohunGubun As String
    Dim Duty As String
    Dim Jumin As String
    Dim prevCashKumak As Double
    Dim prevCardKumak As Double
    Dim prevCashYongKumak As Double
    Dim prevDcKumak As Double
    Dim prevMisuKumak As Double
    Dim prevDcSayu As String
    Dim prevMisuSayu As String
    Dim prevSunapKumak As Double
    Dim prevBigupKumak As Double
    Dim prevDuty As String
    Dim prevAmountKumak As Double
    Dim prevVatKumak As Double
    Dim snNumber As Double
    Dim prevMisuCash As Double
    Dim prevMisuCard As Double
    Dim prevMisuCashYong As Double
    Dim prevMisuDc As Double
    Dim prevMisuMisu As Double
    Dim jAuto As Double
    Dim prevAuthNumber As String
    Dim prevCheckNO As String
    Dim prevCashGubun1 As String
    Dim prevCashGubun2 As String
    Dim prevMagamGu As String


    ''' <summary>
    ''' Clears current totals and previous-round values together. A caller that needs the previous
    ''' round must set the prev* fields again after this call.
    ''' </summary>
    Public Sub Initialize()
      Suname = ""           ' 수진자
      misuTotal = 0         ' 총미수금
      sunapKumak = 0
      kinapKumak = 0
      chongKumak = 0
      chungKumak = 0
      bonKumak = 0
      bigupKumak = 0
      jangKumak = 0
      jiwonKumak = 0
      misuKumak = 0
      dcKumak = 0           ' 전체 DC
      amountKumak = 0       ' 전체 구만원미만(급여인경우)
      vatKumak = 0          ' 부가세
      bigupDc = ""
      sunapGu = ""           ' 수납구분
      magamGu = ""
      dcPer = 0           ' dcPer
      Jupsu = False
      bohunGubun = ""
      Duty = ""
      Jumin = ""
      prevCashKumak = 0
      prevCardKumak = 0
      prevCashYongKumak = 0
      prevDcKumak = 0
      prevMisuKumak = 0
      prevDcSayu = ""
      prevMisuSayu = ""
      prevSunapKumak = 0
      prevBigupKumak = 0
      prevDuty = ""
      prevAmountKumak = 0
      prevVatKumak = 0
      snNumber = 0
      prevMisuCash = 0
      prevMisuCard = 0
      prevMisuCashYong = 0
      prevMisuDc = 0
      prevMisuMisu = 0
      jAuto = 0          ' 처방일련번호
      prevAuthNumber = ""    '저번회차 카드인증번호
      prevCheckNO = ""    '저번회차 수표번호
      prevCashGubun1 = ""    '저번회차 보험자현금영수증구분
      prevCashGubun2 = ""    '저번회차 비보험자현금영수증구분
      prevMagamGu = ""
    End Sub
  End Structure
  ''' <summary>
  ''' Five amounts per billing category. stReadFromRs fills them from the st_g&lt;cat&gt;,
  ''' st_g&lt;cat&gt;chung, st_g&lt;cat&gt;all, st_b&lt;cat&gt; and st_s_&lt;cat&gt; columns, in
  ''' that order.
  ''' </summary>
  Structure hKumakRecord
    Dim Bon As Double                                ' 의료급여비(공단)
    Dim Chung As Double                              ' 전액
    Dim All100 As Double                             ' 본부부담금
    Dim Bigup As Double                              ' 비급여
    Dim selectKumak As Double                        ' 선택진료금액

    Public Sub Initialize()
      Bon = 0.0#
      Chung = 0.0#
      All100 = 0.0#
      Bigup = 0.0#
      selectKumak = 0.0#
    End Sub

  End Structure
  ''' <summary>
  ''' Payment-detail parameters: one hKumakRecord per billing category plus overall sums. The gKumak
  ''' and bKumak arrays exist only after Initialize has run.
  ''' </summary>
  Structure stRecord   ' 수납상세에 대한 파라메타 구조
    Dim snAuto As Double
    Dim Ymd As String
    Dim sunapGu As String

    Dim jinR As hKumakRecord      '건강보험
    Dim ib1R As hKumakRecord      '건강(중증)
    Dim ib2R As hKumakRecord      '건강(유디)
    Dim ibR As hKumakRecord       '건강
    Dim dietR As hKumakRecord     '건강(체급관리)
    Dim toyak1R As hKumakRecord   '건강(특정고액약제)
    Dim toyak2R As hKumakRecord   '건강(약제)
    Dim jusa1R As hKumakRecord    '건강(Y,T주사)
    Dim jusa2R As hKumakRecord    '건강(기타주사)

    Dim machiR As hKumakRecord   '마취
    Dim susulR As hKumakRecord   '수술
    Dim labR As hKumakRecord     '검사
    Dim xrayR As hKumakRecord    'X-RAY
    Dim xraychiryoR As hKumakRecord '방사선치료
    Dim jaeryoR As hKumakRecord  '재활물리치료
    Dim ihakR As hKumakRecord    '이학요법
    Dim jongR As hKumakRecord    '종합병원관리료
    Dim bloodR As hKumakRecord   '혈액
    Dim ctR As hKumakRecord      'CT촬영
    Dim mriR As hKumakRecord     'MRI촬영
    Dim petR As hKumakRecord     'PET
    Dim sonoR As hKumakRecord    '초음파
    Dim boR As hKumakRecord      '보철료
    Dim kitaR As hKumakRecord    '기타항목
    Dim hsisulR As hKumakRecord  '행시술료
    Dim hmulriR As hKumakRecord  '행_물리치료
    Dim hchupyakR As hKumakRecord '행_침구
    Dim ldrgR As hKumakRecord    'L/D
    Dim certR As hKumakRecord    '증명료
    Dim belowR As hKumakRecord   '재료대비급여
    Dim npR As hKumakRecord      '비급여 NP
    Dim drgR As hKumakRecord     '선택진료전용 DRG
    Dim ldrgchongR As hKumakRecord  '선택진료전용 LDRG보험청구
    Dim wdrgR As hKumakRecord    '비급여DRG  
    Dim totalR As hKumakRecord   '총계    

    Dim bonIndex As String       '본인부담기호
    Dim Ilsu As Integer
    Dim Schong As Double
    Dim ChongKumak As Double       '총금액
    Dim bonKumak As Double       '본인부담금액
    Dim chungKumak As Double
    Dim bigupKumak As Double         '비급여금액
    Dim JangKumak As Double
    Dim jiwonKumak As Double
    Dim allKumak As Double       '본인부담금액 + 비급여금액 (bon+bigup)
    Dim AllChongKumak As Double
    Dim AChongKumak As Double       '본부부담금액
    Dim BChongKumak As Double       '전액본인부담금액
    Dim bChungKumak As Double
    Dim pregKumak As Double
    Dim pregBigup As Double
    Dim DaebulKumak As Double
    Dim sangKumak As Double
    Dim drugMargin As Double
    ''' <summary>
    ''' Arrays are references even inside a structure. Copying an stRecord copies the reference, so
    ''' both copies then share the same gKumak and bKumak elements.
    ''' </summary>
    Public gKumak() As Double
    Public bKumak() As Double
    Dim inCode As String                            ' 복합코드 일치 처방코드
    Dim inKumak As Double                           ' 복합금액
    Dim gasanYul As Double                          ' 가산율
    Dim gasanKumak As Double                        ' 가산금액
    Dim gasanKumakChung As Double                   ' 가산금액
    Dim g100 As Double
    Dim b100 As Double
    Dim gSun As Double
    Dim bSun As Double
    Dim gBon As Double
    Dim bBon As Double
    Dim gChung As Double                         ' 전액환자 의료급여비 금액.
    Dim BChung As Double                         ' 전액환자 일반환자 금액 저장.
    Dim Etc1 As Double
    Dim Etc2 As Double
    Dim Etc3 As Double
    Dim Etc4 As String
    Dim Etc5 As String
    Dim boBonKumak As Double
    Dim sBonKumak As Double                        'modCalculateVR 계산 보류
    Dim addBigup As Double
    Dim Gongsang As String
    Dim vCode As String

    ''' <summary>
    ''' Resets the listed category records and the sums, then allocates fresh arrays. Call it before
    ''' filling a new record, as stReadFromRs does.
    ''' </summary>
    Public Sub Initialize()
      snAuto = 0.0#
      Ymd = ""
      sunapGu = ""

      jinR.Initialize()      '건강보험
      ib1R.Initialize()      '건강(중증)
      ib2R.Initialize()      '건강(유디)
      ibR.Initialize()       '건강
      dietR.Initialize()     '건강(체급관리)
      toyak1R.Initialize()   '건강(특정고액약제)
      toyak2R.Initialize()   '건강(약제)
      jusa1R.Initialize()
      jusa2R.Initialize()

      machiR.Initialize()
      susulR.Initialize()
      labR.Initialize()        'LAB
      xrayR.Initialize()       'X-RAY
      xraychiryoR.Initialize() '방사선치료
      jaeryoR.Initialize()     '재활물리치료
      ihakR.Initialize()       '이학요법
      jongR.Initialize()       '종합병원관리료
      bloodR.Initialize()      '혈액
      ctR.Initialize()         'CT촬영
      mriR.Initialize()        'MRI
      petR.Initialize()        'PET
      sonoR.Initialize()       '초음파
      boR.Initialize()         '보철료
      kitaR.Initialize()       '기타항목
      hsisulR.Initialize()
      hmulriR.Initialize()
      hchupyakR.Initialize()
      ldrgR.Initialize()
      belowR.Initialize()
      npR.Initialize()
      drgR.Initialize()
      ldrgchongR.Initialize()
      wdrgR.Initialize()
      totalR.Initialize()

      bonIndex = ""
      Ilsu = 0
      Schong = 0
      ChongKumak = 0       '총금액
      bonKumak = 0         '본인부담금액
      chungKumak = 0
      bigupKumak = 0         '비급여금액
      JangKumak = 0
      jiwonKumak = 0
      allKumak = 0         '본인부담금액 + 비급여금액 (bon+bigup)
      AllChongKumak = 0
      AChongKumak = 0       '본부부담금액
      BChongKumak = 0       '전액본인부담금액
      bChungKumak = 0
      pregKumak = 0
      pregBigup = 0
      DaebulKumak = 0
      sangKumak = 0
      drugMargin = 0

      ' ReDim(5) gives six zeroed elements, indexes 0 to 5, replacing any array a copy might still
      ' share.
      ReDim gKumak(5)
      ReDim bKumak(5)
      inCode = ""                            ' 복합코드 일치 처방코드
      inKumak = 0                           ' 복합금액
      gasanYul = 0                          ' 가산율
      gasanKumak = 0                        ' 가산금액
      gasanKumakChung = 0                   ' 가산금액
      g100 = 0
      b100 = 0
      gSun = 0
      bSun = 0
      gBon = 0
      bBon = 0
      gChung = 0                           ' 전액환자 의료급여비 금액.
      BChung = 0                           ' 전액환자 일반환자 금액 저장.
      Etc1 = 0
      Etc2 = 0
      Etc3 = 0
      Etc4 = ""
      Etc5 = ""
      boBonKumak = 0
      sBonKumak = 0                        'modCalculateVR 계산 보류
      addBigup = 0
      Gongsang = ""
      vCode = ""
    End Sub

  End Structure

#End Region


#Region "  ///   메세지4 읽기                                                        /////"
  ''' <summary>
  ''' Loads the nmessage4 row for one visit into careR and returns True; it returns False and leaves
  ''' careR unchanged when no row matches. The doctor code joins the filter only when the site's
  ''' kSetup10 is "M" or kSetup28 is "Y". Only gubun 0, 1 and 2 qualify, and when several rows
  ''' match, the first one returned is used.
  ''' </summary>
  Public Function Message4Read(Saup As String, Weibgu As String, Chart As String, Yuhyung As String, Jinchal As String, Ymd As String) As Boolean

    Dim strSql As String
    Dim rs As DataTable


    ' Decryptsql adds a decrypted copy of the ID column under the alias msg4jumin. DecryptValue
    ' reads it later together with msg4_enctype.
    strSql = " SELECT *, " & Decryptsql("msg4_jumin", "msg4jumin") & " "
    strSql = (strSql & " FROM nmessage4 ")
    strSql = (strSql & " WHERE msg4_saup = '" & SqlStr(Saup) & "' ")
    strSql = (strSql & " AND msg4_weibgu = '" & SqlStr(Weibgu) & "' ")
    strSql = (strSql & " AND msg4_chart = '" & SqlStr(Chart) & "' ")
    strSql = (strSql & " AND msg4_yuhyung = '" & SqlStr(Yuhyung) & "' ")
    ' CInt(Saup) indexes WKSREC, so Saup must be a numeric site number inside that array's bounds.
    If UCase(Trim(WKSREC(CInt(Saup)).kSetup10)) = "M" Or UCase(Trim(WKSREC(CInt(Saup)).kSetup28)) = "Y" Then
      strSql = (strSql & "  AND msg4_jinchal = '" & SqlStr(Jinchal) & "' ")
    End If
    strSql = (strSql & "  AND msg4_ymd = '" & SqlStr(Ymd) & "' ")
    strSql = strSql & "  AND ( msg4_gubun = '0' OR msg4_gubun = '1' OR msg4_gubun = '2' ) "

    rs = My_SELECT(myCon, strSql, WSREC.DBDir)

    ' Returns before careR is touched, so the caller still sees the previous visit's values after
    ' a False result.
    If rs.Rows.Count = 0 Then
      rs = Nothing
      Return (False)
    End If

    With WKSREC(CInt(Saup))

      With careR
        ' CDbl and CInt throw on DBNull, so every numeric msg4 column read here must be non-null
        ' in the matched row. Text columns append "" first, so a null there becomes "".
        .Auto = CDbl(rs.Rows(0)("msg4_auto"))
        .Saup = Saup : .Weibgu = Weibgu : .Chart = Chart
        .Yuhyung = Yuhyung : .Jinchal = Jinchal
        .Ymd = Ymd
        .Kwamok = Trim(rs.Rows(0)("msg4_kwamok") & "")
        .Gubun = Trim(rs.Rows(0)("msg4_gubun") & "")

        ' Decrypts with the row's own encryption type, which lets rows stored under different
        ' schemes be read side by side.
        .Jumin = DecryptValue(Trim(rs.Rows(0)("msg4jumin") & ""), Trim(rs.Rows(0)("msg4_enctype") & ""))
        .Suname = Trim(rs.Rows(0)("msg4_suname") & "")
        .Jongbl = Trim(rs.Rows(0)("msg4_jongbl") & "")
        .m2Resymd = Trim(rs.Rows(0)("msg4_m2resymd") & "")
        .m2Specialcode = Trim(rs.Rows(0)("msg4_m2specialcode") & "")
        .m2dmdRest = CDbl(rs.Rows(0)("msg4_m2dmdrest"))
        .m2yKiho1 = Trim(rs.Rows(0)("msg4_m2ykiho1") & "")
        .m2yKiho2 = Trim(rs.Rows(0)("msg4_m2ykiho2") & "")
        .m2yKiho3 = Trim(rs.Rows(0)("msg4_m2ykiho3") & "")
        .m2yKiho4 = Trim(rs.Rows(0)("msg4_m2ykiho4") & "")
        .m2yMyung1 = Trim(rs.Rows(0)("msg4_m2ymyung1") & "")
        .m2yMyung2 = Trim(rs.Rows(0)("msg4_m2ymyung2") & "")
        .m2yMyung3 = Trim(rs.Rows(0)("msg4_m2ymyung3") & "")
        .m2yMyung4 = Trim(rs.Rows(0)("msg4_m2ymyung4") & "")
        .m2requestYn = Trim(rs.Rows(0)("msg4_m2requestyn") & "")
        .bonGubun = Trim(rs.Rows(0)("msg4_bongubun") & "")
        .Ilsu = CInt(rs.Rows(0)("msg4_ilsu"))
        .ToyakIlsu = CInt(rs.Rows(0)("msg4_toyakilsu"))
        .bonKumak = CDbl(rs.Rows(0)("msg4_bonkumak"))
        .dmdKumak = CDbl(rs.Rows(0)("msg4_dmdkumak"))
        .chungKumak = CDbl(rs.Rows(0)("msg4_chungkumak"))
        .dmdRest = CDbl(rs.Rows(0)("msg4_dmdrest"))
        .skCode = Trim(rs.Rows(0)("msg4_skcode") & "")
        .outKiho = Trim(rs.Rows(0)("msg4_outykiho") & "")                           '요양기관기호
        .inGubun = Trim(rs.Rows(0)("msg4_ingubun") & "")                            '입내원구분
        .GyobuYN = Trim(rs.Rows(0)("msg4_gyobuyn") & "")                            '교부여부
        .Gyobu = Trim(rs.Rows(0)("msg4_gyobu") & "")                                '교부번호
        .disNumber = Trim(rs.Rows(0)("msg4_disnumber") & "")
        .Specialcode = Trim(rs.Rows(0)("msg4_specialcode") & "")
        .requestYn = Trim(rs.Rows(0)("msg4_requestyn") & "")
        .clientInfo = Trim(rs.Rows(0)("msg4_clientinfo") & "")
        .clientJumin = Trim(rs.Rows(0)("msg4_clientjumin") & "")
        .sendDate = Trim(rs.Rows(0)("msg4_senddate") & "")
        .admType = Trim(rs.Rows(0)("msg4_admtype") & "")                       '최초자격정보_입원형태구분
        .admNumber = Trim(rs.Rows(0)("msg4_admnumber") & "")
        .admbonGubun = Trim(rs.Rows(0)("msg4_admbongubun") & "")               '본인부담금 유무
        .admIlsu = CInt(rs.Rows(0)("msg4_admilsu"))                            '입원일수
        .admToyakIlsu = CInt(rs.Rows(0)("msg4_admtoyakilsu"))                  '약제일수
        .admbonKumak = CDbl(rs.Rows(0)("msg4_admbonkumak"))                    '본인부담금액
        .admdmdKumak = CDbl(rs.Rows(0)("msg4_admdmdkumak"))                    '선택진비금액
        .admchungKumak = CDbl(rs.Rows(0)("msg4_admchungkumak"))                '전액본인부담금액
        .admdmdRest = CDbl(rs.Rows(0)("msg4_admdmdrest"))                      '선택진료횟수
        .admskCode = Trim(rs.Rows(0)("msg4_admskcode") & "")                  '입원해당진료과 진료과목코드
        .adminGubun = Trim(rs.Rows(0)("msg4_admingubun") & "")                 '입내원구분 2 입원  1 내원
        .admGyobuYN = Trim(rs.Rows(0)("msg4_admgyobuyn") & "")
        .admGyobu = Trim(rs.Rows(0)("msg4_admgyobu") & "")
        .admdisNumber = Trim(rs.Rows(0)("msg4_admdisnumber") & "")             '산정특례 등록번호
        .admSpecialcode = Trim(rs.Rows(0)("msg4_admspecialcode") & "")         '본인부담 특정기호
        .admrequestYn = Trim(rs.Rows(0)("msg4_admrequestyn") & "")             '확인요청유무
        .admDate = Trim(rs.Rows(0)("msg4_admdate") & "")
        .admProgram = Trim(rs.Rows(0)("msg4_admprogram") & "")
        .canType = Trim(rs.Rows(0)("msg4_cantype") & "")
        .candmdRest = CDbl(rs.Rows(0)("msg4_candmdrest"))
        .canDate = Trim(rs.Rows(0)("msg4_candate") & "")
        .canclientInfo = Trim(rs.Rows(0)("msg4_canclientinfo") & "")
        .canclientJumin = Trim(rs.Rows(0)("msg4_canclientjumin") & "")
        .Etc1 = Trim(rs.Rows(0)("msg4_etc1") & "")
        .Etc2 = Trim(rs.Rows(0)("msg4_etc2") & "")
        .Etc3 = Trim(rs.Rows(0)("msg4_etc3") & "")
        .Etc4 = Trim(rs.Rows(0)("msg4_etc4") & "")
        .Etc5 = Trim(rs.Rows(0)("msg4_etc5") & "")

        ' requestYn is kept only for special codes M001, M002, B001 and B002, compared
        ' case-insensitively; any other code forces it to "N". For example, "m001" keeps the
        ' stored value, while "V100" or "" becomes "N".
        If Not (UCase(.Specialcode) = "M001" Or UCase(.Specialcode) = "M002" _
             Or UCase(.Specialcode) = "B001" Or UCase(.Specialcode) = "B002") Then
          .requestYn = "N"
        End If
        .Baby = Trim(rs.Rows(0)("msg4_baby") & "")                                             '산모번호 & 이름
        .motherJumin = Trim(rs.Rows(0)("msg4_motherjumin") & "")
        .Etc6 = Trim(rs.Rows(0)("msg4_etc6") & "")
        .Etc7 = Trim(rs.Rows(0)("msg4_etc7") & "")
        .Etc8 = Trim(rs.Rows(0)("msg4_etc8") & "")
        .etc9 = Trim(rs.Rows(0)("msg4_etc9") & "")
        .etc10 = Trim(rs.Rows(0)("msg4_etc10") & "")
        .m2pregYn = Trim(rs.Rows(0)("msg4_m2pregyn") & "")
        .m2pregRest = CDbl(rs.Rows(0)("msg4_m2pregrest"))
        .pregYn = Trim(rs.Rows(0)("msg4_pregyn") & "")
        .pregKumak = CDbl(rs.Rows(0)("msg4_pregkumak"))
        .pregBigup = CDbl(rs.Rows(0)("msg4_pregbigup"))
        .pregRest = CDbl(rs.Rows(0)("msg4_pregrest"))
        .admpregYn = Trim(rs.Rows(0)("msg4_admpregyn") & "")
        .admpregKumak = CDbl(rs.Rows(0)("msg4_admpregkumak"))
        .admpregBigup = CDbl(rs.Rows(0)("msg4_admpregbigup"))
        .admpregRest = CDbl(rs.Rows(0)("msg4_admpregrest"))
        .Etc11 = Trim(rs.Rows(0)("msg4_etc11") & "")
        .Etc12 = Trim(rs.Rows(0)("msg4_etc12") & "")
        .Etc13 = Trim(rs.Rows(0)("msg4_etc13") & "")
        .Etc14 = Trim(rs.Rows(0)("msg4_etc14") & "")
        .Etc15 = Trim(rs.Rows(0)("msg4_etc15") & "")
      End With

    End With

    rs = Nothing
    Return (True)

  End Function

#End Region

  ''' <summary>
  ''' Looks up the name of a code in the br table under the prefix "08". sCode "3" searches br_code
  ''' '083'. The result is "" when no row exists.
  ''' </summary>
  Public Function bonGubunMyungSeek(sCode As String) As String
    bonGubunMyungSeek = ""
    Dim strSql As String
    Dim rs As DataTable
    strSql = " SELECT br_myung FROM br "
    strSql = (strSql & " WHERE br_code = '08" & SqlStr(sCode) & "' ")

    rs = My_SELECT(myCon, strSql, WSREC.DBDir)
    If rs.Rows.Count = 0 Then
    Else
      bonGubunMyungSeek = Trim(rs.Rows(0)("br_myung") & "")
    End If
    rs = Nothing
  End Function

  ''' <summary>
  ''' Writes one card approval into the card table, taking every card detail from CardOutString.
  ''' REPLACE INTO overwrites any row with the same key. ca_cancel is fixed at '0', and ca_enctype
  ''' takes WSREC.Setup237.
  ''' </summary>
  Public Sub CardApprovalSave(snYmd As String, Chart As String, Saup As String, Weibgu As String, Yuhyung As String, Jinchal As String,
                              snNo As Double, Card As Double, Sunapgu As String, Suname As String)

    If Trim(CardOutString) = "" Then Exit Sub

    Dim strSql As String
    ' Fields are addressed by absolute index. CardOutString must split into at least 17 parts, 30
    ' when Setup234 is neither blank nor "1", and 33 when it is "3" or "4"; otherwise indexing
    ' throws.
    Dim aStr() As String = Split(CardOutString, "|")

    strSql = ""
    strSql = (strSql & vbLf & "REPLACE INTO card ")
    strSql = (strSql & vbLf & " (ca_ymd, ca_number,ca_cancel,ca_sunapgu, ca_saup, ca_weibgu, ca_chart, ca_yuhyung, ca_jinchal, ca_suname, ")
    strSql = (strSql & vbLf & " ca_amount,  ca_authdate, ca_authnum,  ca_cardno, ca_endterm, ca_halbu, ca_membernum, ca_ddcflag, ca_ddcnumber,ca_resmsg, ")
    strSql = (strSql & vbLf & " ca_cardnm, ca_balgub, ca_balgubmyung, ca_meaib, ca_meaibmyung, ca_notice, ca_ocbrescode, ca_boradmsg, ca_username, ")
    strSql = (strSql & vbLf & " ca_accttype, ca_smcode, ca_custid, ca_draft, ca_tax, ca_servfee, ca_track21, ca_track22, ca_cardinfo, ca_msg1, ca_customname, ca_msg2  ")

    ' The column list and the VALUES list must grow together: Setup234 "3" or "4" adds trackdata,
    ' gift and junmun in both places.
    If WSREC.Setup234 = "3" Or WSREC.Setup234 = "4" Then
      strSql = (strSql & vbLf & " ,ca_trackdata, ca_gift, ca_junmun, ca_enctype ) ")
    Else
      strSql = (strSql & vbLf & ", ca_enctype ) ")
    End If
    strSql = (strSql & vbLf & " VALUES ( ")
    strSql = (strSql & vbLf & " '" & SqlStr(snYmd) & "', " & snNo & ",'0', '" & SqlStr(Sunapgu) & "','" & SqlStr(Saup) & "','" & SqlStr(Weibgu) & "','" & SqlStr(Chart) & "','" & SqlStr(Yuhyung) & "', ")
    strSql = (strSql & vbLf & " '" & SqlStr(Jinchal) & "',  '" & SqlStr(Suname) & "', " & Card & ", ")
    If WSREC.Setup234 = "3" Or WSREC.Setup234 = "4" Then
      ' ca_authdate joins the first two digits of the current year to field 3. With Setup234 "3"
      ' or "4" it also appends the current HHmmss, taken as characters 9 to 14 of the
      ' yyyyMMddHHmmss stamp. For example, century "20" and field "YYMMDD" give "20YYMMDD".
      strSql = (strSql & vbLf & " '" & Left(Format(Now(), "yyyyMMddHHmmss"), 2) & SqlStr(aStr(3)) & Mid(Format(Now(), "yyyyMMddHHmmss"), 9, 6) & "', ")  '1
    Else
      strSql = (strSql & vbLf & " '" & Left(Format(Now(), "yyyyMMddHHmmss"), 2) & SqlStr(aStr(3)) & "', ")  '1
    End If
    strSql = (strSql & vbLf & " '" & SqlStr(aStr(4)) & "', ")                        '2
    ' The first 16 characters of field 1 go to ca_cardno and characters 18 to 21 go to ca_endterm,
    ' both through Encryptsql. Character 17 of field 1 is not stored.
    strSql = (strSql & vbLf & " " & Encryptsql(Left(aStr(1), 16)) & ", ")   '3 13
    strSql = (strSql & vbLf & " " & Encryptsql(Mid(aStr(1), 18, 4)) & ", ") '3 13

    strSql = (strSql & vbLf & " '" & SqlStr(aStr(5)) & "', ")                        '4
    strSql = (strSql & vbLf & " '" & SqlStr(aStr(6)) & "', ")                        '5
    strSql = (strSql & vbLf & " '" & SqlStr(aStr(7)) & "', ")                        '6
    strSql = (strSql & vbLf & " '" & SqlStr(aStr(8)) & "', ")                        '7
    strSql = (strSql & vbLf & " '" & SqlStr(aStr(9)) & "', ")                        '8
    ' Field 2 is written to ca_cardnm after fields 5 to 9, which fill halbu, membernum, ddcflag,
    ' ddcnumber and resmsg. The VALUES order therefore differs from the field numbers.
    strSql = (strSql & vbLf & " '" & SqlStr(aStr(2)) & "', ")                        '9
    strSql = (strSql & vbLf & " '" & SqlStr(aStr(10)) & "', ")                        '10
    strSql = (strSql & vbLf & " '" & SqlStr(aStr(11)) & "', ")                        '11
    strSql = (strSql & vbLf & " '" & SqlStr(aStr(12)) & "', ")                        '12
    strSql = (strSql & vbLf & " '" & SqlStr(aStr(13)) & "', ")                        '13
    strSql = (strSql & vbLf & " '" & SqlStr(aStr(14)) & "', ")                        '14
    strSql = (strSql & vbLf & " '" & SqlStr(aStr(15)) & "', ")                        '15
    strSql = (strSql & vbLf & " '" & SqlStr(aStr(16)) & "', ")                        '16
    strSql = (strSql & vbLf & " '" & USERNAME & "', ")                      '17
    ' With Setup234 blank or "1", twelve empty strings fill ca_accttype through ca_msg2. Otherwise
    ' fields 17 to 22 and 24 to 29 fill them, and field 23 is not written.
    If WSREC.Setup234 = "" Or WSREC.Setup234 = "1" Then
      strSql = (strSql & vbLf & " '', '', '', '', '', '', '', '', '', '', '', '',  ")
    Else
      strSql = (strSql & vbLf & " '" & SqlStr(aStr(17)) & "',  ")
      strSql = (strSql & vbLf & " '" & SqlStr(aStr(18)) & "',  ")
      strSql = (strSql & vbLf & " '" & SqlStr(aStr(19)) & "',  ")
      strSql = (strSql & vbLf & " '" & SqlStr(aStr(20)) & "',  ")
      strSql = (strSql & vbLf & " '" & SqlStr(aStr(21)) & "',  ")
      strSql = (strSql & vbLf & " '" & SqlStr(aStr(22)) & "',  ")
      strSql = (strSql & vbLf & " '" & SqlStr(aStr(24)) & "',  ")
      strSql = (strSql & vbLf & " '" & SqlStr(aStr(25)) & "',  ")
      strSql = (strSql & vbLf & " '" & SqlStr(aStr(26)) & "',  ")
      strSql = (strSql & vbLf & " '" & SqlStr(aStr(27)) & "',  ")
      strSql = (strSql & vbLf & " '" & SqlStr(aStr(28)) & "',  ")
      strSql = (strSql & vbLf & " '" & SqlStr(aStr(29)) & "',  ")
    End If
    If WSREC.Setup234 = "3" Or WSREC.Setup234 = "4" Then
      ' For Setup234 "3" or "4", field 30 is encrypted into ca_trackdata and fields 31 and 32 fill
      ' gift and junmun, before the closing enctype value.
      strSql = (strSql & vbLf & " " & Encryptsql(aStr(30)) & ", '" & SqlStr(aStr(31)) & "', '" & SqlStr(aStr(32)) & "', '" & WSREC.Setup237 & "' ) ")
    Else
      strSql = (strSql & vbLf & " '" & WSREC.Setup237 & "' ) ")
    End If

    My_EXECUTE(myCon, strSql, WSREC.DBDir)

  End Sub


  ''' <summary>
  ''' Same field mapping as CardApprovalSave, but it writes to cardlog. Gubun is stored as ca_van
  ''' and takes the place of Setup234 in choosing the optional columns. The row also records the
  ''' server time in ca_sysdate and the workstation name in ca_comname.
  ''' </summary>
  Public Sub LogSave(Gubun As String, snYmd As String, Chart As String, Saup As String, Weibgu As String, Yuhyung As String, Jinchal As String,
                       snNo As Double, Card As Double, Sunapgu As String, Suname As String)

    If Trim(CardOutString) = "" Then Exit Sub

    Dim strSql As String
    Dim aStr() As String = Split(CardOutString, "|")

    strSql = ""
    strSql = strSql & vbLf & "REPLACE INTO cardlog "
    strSql = strSql & vbLf & " ( ca_van, ca_ymd, ca_number,ca_cancel,ca_sunapgu, ca_saup, ca_weibgu, ca_chart, ca_yuhyung, ca_jinchal, ca_suname, "
    strSql = strSql & vbLf & " ca_amount,  ca_authdate, ca_authnum,  ca_cardno, ca_endterm, ca_halbu, ca_membernum, ca_ddcflag, ca_ddcnumber,ca_resmsg, "
    strSql = strSql & vbLf & " ca_cardnm, ca_balgub, ca_balgubmyung, ca_meaib, ca_meaibmyung, ca_notice, ca_ocbrescode, ca_boradmsg, ca_username, "
    strSql = strSql & vbLf & " ca_accttype, ca_smcode, ca_custid, ca_draft, ca_tax, ca_servfee, ca_track21, ca_track22, ca_cardinfo, ca_msg1, ca_customname, ca_msg2,  "
    ' Gubun "3" or "4" adds the three track/gift/junmun columns. The matching values are added
    ' where Gubun is tested again further down.
    If Gubun = "3" Or Gubun = "4" Then
      strSql = strSql & vbLf & " ca_trackdata,  ca_gift,  ca_junmun, "
    End If

    strSql = strSql & vbLf & " ca_sysdate, ca_comname, ca_enctype ) "
    strSql = strSql & vbLf & " VALUES ( "
    strSql = strSql & vbLf & " '" & SqlStr(Gubun) & "', '" & SqlStr(snYmd) & "', " & snNo & ",'0', '" & SqlStr(Sunapgu) & "','" & SqlStr(Saup) & "','" & SqlStr(Weibgu) & "','" & SqlStr(Chart) & "','" & SqlStr(Yuhyung) & "', "
    strSql = strSql & vbLf & " '" & SqlStr(Jinchal) & "',  '" & SqlStr(Suname) & "', " & Card & ", "

    If Gubun = "3" Or Gubun = "4" Then
      strSql = strSql & vbLf & " '" & Left(Format(Now(), "yyyyMMddHHmmss"), 2) & SqlStr(aStr(3)) & Mid(Format(Now(), "yyyyMMddHHmmss"), 9, 6) & "', "  '1
    Else
      strSql = strSql & vbLf & " '" & Left(Format(Now(), "yyyyMMddHHmmss"), 2) & SqlStr(aStr(3)) & "', "  '1
    End If

    strSql = strSql & vbLf & " '" & SqlStr(aStr(4)) & "', "                         '2

    strSql = strSql & vbLf & " " & Encryptsql(Left(aStr(1), 16)) & ", "   '3 13
    strSql = strSql & vbLf & " " & Encryptsql(Mid(aStr(1), 18, 4)) & ", " '3 13

    strSql = strSql & vbLf & " '" & SqlStr(aStr(5)) & "', "                       '4
    strSql = strSql & vbLf & " '" & SqlStr(aStr(6)) & "', "                      '5
    strSql = strSql & vbLf & " '" & SqlStr(aStr(7)) & "', "                      '6
    strSql = strSql & vbLf & " '" & SqlStr(aStr(8)) & "', "                     '7
    strSql = strSql & vbLf & " '" & SqlStr(aStr(9)) & "', "                      '8
    strSql = strSql & vbLf & " '" & SqlStr(aStr(2)) & "', "                      '9
    strSql = strSql & vbLf & " '" & SqlStr(aStr(10)) & "', "                      '10
    strSql = strSql & vbLf & " '" & SqlStr(aStr(11)) & "', "                      '11
    strSql = strSql & vbLf & " '" & SqlStr(aStr(12)) & "', "                      '12
    strSql = strSql & vbLf & " '" & SqlStr(aStr(13)) & "', "                      '13
    strSql = strSql & vbLf & " '" & SqlStr(aStr(14)) & "', "                      '14
    strSql = strSql & vbLf & " '" & SqlStr(aStr(15)) & "', "                      '15
    strSql = strSql & vbLf & " '" & SqlStr(aStr(16)) & "', "                      '16
    strSql = strSql & vbLf & " '" & USERNAME & "', "                      '17
    ' Gubun blank or "1" writes empty strings for the twelve middle columns, so only fields up to
    ' 16 of CardOutString must exist.
    If Gubun = "" Or Gubun = "1" Then
      strSql = strSql & vbLf & " '', '', '', '', '', '', '', '', '', '', '', '', "
    Else
      strSql = strSql & vbLf & " '" & SqlStr(aStr(17)) & "', "                     '17
      strSql = strSql & vbLf & " '" & SqlStr(aStr(18)) & "', "                    '18
      strSql = strSql & vbLf & " '" & SqlStr(aStr(19)) & "', "                    '19
      strSql = strSql & vbLf & " '" & SqlStr(aStr(20)) & "', "                    '20
      strSql = strSql & vbLf & " '" & SqlStr(aStr(21)) & "', "                    '21
      strSql = strSql & vbLf & " '" & SqlStr(aStr(22)) & "', "                    '22
      strSql = strSql & vbLf & " '" & SqlStr(aStr(24)) & "', "                    '23
      strSql = strSql & vbLf & " '" & SqlStr(aStr(25)) & "', "                    '24
      strSql = strSql & vbLf & " '" & SqlStr(aStr(26)) & "', "                    '25
      strSql = strSql & vbLf & " '" & SqlStr(aStr(27)) & "', "                    '26
      strSql = strSql & vbLf & " '" & SqlStr(aStr(28)) & "', "                    '27
      strSql = strSql & vbLf & " '" & SqlStr(aStr(29)) & "', "                    '28
    End If

    If Gubun = "3" Or Gubun = "4" Then
      strSql = strSql & vbLf & " " & Encryptsql(aStr(30)) & ", '" & SqlStr(aStr(31)) & "', '" & SqlStr(aStr(32)) & "', "     '29
    End If

    ' ca_sysdate comes from MySQL NOW() formatted as yyyyMMddHHmmss, so it reflects the database
    ' server's clock rather than this PC's.
    strSql = strSql & vbLf & " DATE_FORMAT(NOW(), '%Y%m%d%H%i%S'), '" & COMNAME & "', '" & WSREC.Setup237 & "' ) "    '31

    My_EXECUTE(myCon, strSql, WSREC.DBDir)
  End Sub

  ''' <summary>
  ''' Turns a string of hex digit pairs into characters: "4142" becomes "AB". Each pair is read at
  ''' offset zz, which starts at 0 and advances by 2 per pass.
  ''' </summary>
  Public Function SetCommand(ByVal Str As String) As String
    ' A pair that Chr cannot convert raises an error. Resume Next then skips that character but
    ' still advances zz, so "41ZZ42" yields "AB".
    On Error GoTo L0
    Dim zStr As String
    Dim ii, zz As Integer

    zStr = ""
    For ii = 1 To (Len(Str) / 2)
      zStr = zStr & Chr("&H" & Mid(Str, zz + 1, 2))
      zz = zz + 2
    Next ii

    SetCommand = zStr
    Exit Function
L0:
    Resume Next
  End Function

  ''' <summary>
  ''' Thin wrapper that reorders the arguments into the API's section, key, value, file order. A
  ''' missing section or key is created by the API.
  ''' </summary>
  Public Sub IniFileSave(iniFile As String, IniSec As String, IniCode As String, IniValue As String)
    WritePrivateProfileString(IniSec, IniCode, IniValue, iniFile)
  End Sub
  ''' <summary>
  ''' Returns the trimmed value, or "" when the key is missing, because the default is a single
  ''' space. Values longer than 79 characters come back cut short by the 80-character buffer.
  ''' </summary>
  Public Function IniFileRead(iniFile As String, IniSec As String, IniCode As String) As String
    Dim retStr As String
    Dim strDefault As String

    retStr = Space(80)
    strDefault = " "

    GetPrivateProfileString(IniSec, IniCode, strDefault, retStr, 80, iniFile)
    IniFileRead = Trim(GetStr(retStr, 80))
  End Function

  ''' <summary>
  ''' Reads print layout for section Prog from SuClient.ini in the startup folder. A missing or zero
  ''' 가로칸수 gives Row "140", and a missing or zero 세로칸수 gives Col "100". The margins become "0" when
  ''' absent, since Val("") is 0. An entry 가로칸수=120 gives Row "120".
  ''' </summary>
  Public Sub PageSetupRead(Prog As String, ByRef Row As String, ByRef Col As String, Optional ByRef pTop As String = "", Optional ByRef pLeft As String = "")
    Dim pFile As String = (Application.StartupPath & "\SuClient.ini")

    If Val(IniFileRead(pFile, Prog, "가로칸수")) = 0 Then
      Row = 140
    Else
      Row = Val(IniFileRead(pFile, Prog, "가로칸수"))
    End If

    If Val(IniFileRead(pFile, Prog, "세로칸수")) = 0 Then
      Col = 100
    Else
      Col = Val(IniFileRead(pFile, Prog, "세로칸수"))
    End If

    pTop = Val(IniFileRead(pFile, Prog, "위여백"))
    pLeft = Val(IniFileRead(pFile, Prog, "왼쪽여백"))
  End Sub

  ''' <summary>
  ''' Escapes text for a single-quoted MySQL literal: ' becomes \' and \ becomes \\, and NUL
  ''' characters are dropped. For example, a'b\c becomes a\'b\\c. StrSize 0 means the whole string.
  ''' A positive StrSize processes only that many leading characters and must not exceed Len(Myung),
  ''' because Asc throws on the empty result of Mid past the end. An empty Myung returns "".
  ''' </summary>
  Public Function SqlStr(Myung As String, Optional ByVal StrSize As Integer = 0) As String
    If StrSize = 0 Then StrSize = Len(Myung)
    Dim i As Integer
    Dim STR(StrSize) As String
    Dim StrAll As String

    StrAll = ""

    For i = 1 To StrSize
      STR(i) = Mid(Myung, i, 1)
      If Asc(STR(i)) = 0 Then
        STR(i) = ""
      ElseIf STR(i) = "'" Then
        STR(i) = "\'"
      ElseIf STR(i) = "\" Then
        STR(i) = "\\"
      End If
      StrAll = StrAll & STR(i)
    Next

    SqlStr = StrAll

  End Function

  ''' <summary>
  ''' Returns True when piinformation has a row for this institution code whose stored ID equals
  ''' Encryptsql(Jumin) and whose pi_chk2 is 'T'. TableCreate runs first so the query has a table to
  ''' read. The ByRef arguments are not changed.
  ''' </summary>
  Public Function PIInfoSeek3(ByRef Yoyangkiho As String, ByRef Jumin As String) As Boolean
    TableCreate(myCon, "", WSREC.DBDir, "piinformation")
    Dim strSQL As String
    Dim rs As DataTable
    strSQL = " SELECT " & Decryptsql("pi_jumin", "") & " FROM piinformation "
    strSQL = strSQL & " WHERE pi_yoyangkiho = '" & SqlStr(Yoyangkiho) & "' "
    strSQL = strSQL & " AND pi_jumin = " & Encryptsql(Jumin) & " "
    strSQL = strSQL & " AND pi_chk2 = 'T' "
    rs = My_SELECT(myCon, strSQL, WSREC.DBDir)
    If rs.Rows.Count = 0 Then
      PIInfoSeek3 = False
    Else
      PIInfoSeek3 = True
    End If
  End Function

  ''' <summary>
  ''' Hands the three prepared lines to clsBill.saveStart in pelnodexAccounting.dll. snAuto is passed
  ''' ByRef so the method can set it.
  ''' </summary>
  Public Function YongsuSaveStart(snbLine As String, stbLine As String, slbLine As String, ByRef snAuto As Double) As Boolean
    ' clsBill is created by reflection and called late-bound. The argument list of saveStart is
    ' therefore checked only when this line runs.
    Dim bill As Object = DllReflection("pelnodexAccounting.dll", "clsBill")
    Return bill.saveStart(myCon, WSREC, WKSREC, snbLine, stbLine, slbLine, snAuto, usrR, Hanbang, BasePath)
  End Function

  ''' <summary>
  ''' Saves one payment of the visit for the outpatient screen: snbR (already filled by the screen)
  ''' takes the visit, these amounts and saR's totals; the line is MakeSnbLine's, with the discount
  ''' reason, the unpaid amount and the unpaid reason in its open slots 30, 31 and 33, and
  ''' clsBill saves it. SaveOnly comes from the plain save button, the one path that prints no
  ''' receipt.
  ''' </summary>
  Public Function YongsuBillSaveStart(vRec As clsCalculateStructure.reSnRecord, btnGubun As Integer, Card As Double, Cash As Double, CashYongKumak As Double,
                                      DcKum As Double, dcSayu As String, misuKumak As Double, misuSayu As String, Sunapgu As String, Magamgu As String,
                                      SaveOnly As Boolean, Chamgo As String, CashYongGubun As String, sPinYn As String, SinbunNum As String,
                                      TongYN As String, TongJangNum As String, TongInname As String, TongInymd As String, cardManual As String) As Boolean
    With snbR
      ' jYmd comes from the visit record, while snYmd, Weibgu and Suname are not assigned here and
      ' keep whatever snbR already held.
      .btnGubun = btnGubun : .Saup = vRec.Saup : .Chart = vRec.Chart : .Yuhyung = vRec.Yuhyung : .Jinchal = vRec.Jinchal : .jYmd = vRec.Ymd
      .Card = Card : .Cash = Cash : .CashYongKumak = CashYongKumak : .DcKum = DcKum : .dcSayu = dcSayu : .misuKumak = misuKumak : .misuSayu = misuSayu
      .Sunapgu = Sunapgu : .Magamgu = Magamgu : .Chamgo = Chamgo : .CashYongGubun = CashYongGubun : .sPinYn = sPinYn : .SinbunNum = SinbunNum
      .TongYN = TongYN : .TongJangNum = TongJangNum : .TongInname = TongInname : .TongInymd = TongInymd : .cardManual = cardManual
      ' For a bankbook payment, the bank, account and holder come from the br "50" rows. TongKumak
      ' is the cash plus the cash-receipt amount as text: Cash 10000 and CashYongKumak 5000 give
      ' "15000".
      If .TongYN = "Y" Then
        TongJangInfoSearch(.TongJangNum, .TongBank, .TongAccount, .TongAcctName)
        .TongKumak = CStr(.Cash + .CashYongKumak)
      End If
      .chongKumak = saR.chongKumak : .chungKumak = saR.chungKumak : .boninKumak = saR.bonKumak : .bigupKumak = saR.bigupKumak
      .wonSunapKumak = saR.sunapKumak : .User = USERNAME
      ' Only clears AuthPrint. When SaveOnly is False, AuthPrint keeps the value snbR already had.
      If SaveOnly Then .AuthPrint = False
    End With
    Dim Line As String = ""
    MakeSnbLine(Line)
    Dim f() As String = Split(Line, vbTab)
    ' MakeSnbLine writes fields 30, 31 and 33 as empty strings. Filling them after the split
    ' leaves the other 77 fields of the 80-field line exactly as built.
    f(30) = dcSayu : f(31) = CStr(misuKumak) : f(33) = misuSayu
    ' Passes empty lines for the second and third arguments. Because snAuto is the literal 0, any
    ' serial number saveStart assigns is not returned to this caller.
    Return YongsuSaveStart(Join(f, vbTab), "", "", 0)
  End Function

  ''' <summary>
  ''' Clears all three outputs first, so an unknown Num leaves them blank instead of holding stale
  ''' values. Rows are br entries whose code starts with "50" and whose remainder equals Num.
  ''' br_myung is read as the bank, br_username as the holder and br_toyak as the account.
  ''' </summary>
  Public Sub TongJangInfoSearch(Num As String, ByRef Bank As String, ByRef Account As String, ByRef AcctName As String)
    Dim strSql As String
    Dim rs As DataTable

    Bank = ""
    Account = ""
    AcctName = ""

    strSql = ""

    strSql = strSql & vbLf & "SELECT  mid(br_code,3) as code, br_myung, br_username, br_toyak"
    strSql = strSql & vbLf & "FROM br"
    strSql = strSql & vbLf & "WHERE left(br_code,2) ='50' "
    strSql = (strSql & vbLf & "  AND mid(br_code,3) ='" & SqlStr(Num) & "' ")

    rs = My_SELECT(myCon, strSql, WSREC.DBDir)
    If rs.Rows.Count > 0 Then
      Bank = Trim(rs.Rows(0)("br_myung") & "")
      AcctName = Trim(rs.Rows(0)("br_username") & "")
      Account = Trim(rs.Rows(0)("br_toyak") & "")
    End If
    rs = Nothing

  End Sub

  ''' <summary>
  ''' Builds an 80-field tab-separated line from snbR, fields 0 to 79. Fields 0 to 18 hold job and
  ''' visit identity and dates, 20 to 24 the totals, 25 and 26 cash and card, 29 DcKum, 34 to 36
  ''' DutyYn, GongAmt and Vat, and 38 to 50 the cash-receipt and bankbook data. Fields 51 to 69 are
  ''' nineteen zeros, and 70 to 79 hold user, notes, auth flags, computer name, reprint count,
  ''' receipt number and notPayKumak.
  ''' </summary>
  Public Sub MakeSnbLine(ByRef Line As String)
    Line = snbR.Jobgubun & vbTab & snbR.btnGubun & vbTab & snbR.Saup & vbTab & snbR.Weibgu & vbTab & snbR.Chart & vbTab & snbR.Suname & vbTab & snbR.Yuhyung
    Line = Line & vbTab & snbR.Jinchal & vbTab & snbR.drgCode & vbTab & snbR.BsCode & vbTab & snbR.Jongbl

    Line = Line & vbTab & snbR.snYmd & vbTab & snbR.Symd & vbTab & snbR.Eymd & vbTab & 0 & vbTab & snbR.Gonghyu & vbTab & snbR.Sunapgu & vbTab & snbR.Magamgu
    Line = Line & vbTab & snbR.jYmd & vbTab & 0 & vbTab & snbR.chongKumak & vbTab & snbR.chungKumak & vbTab & snbR.boninKumak & vbTab & snbR.bigupKumak & vbTab & snbR.wonSunapKumak
    ' Leaves empty fields 28, 30, 31 and 33 between the fixed zeros. YongsuBillSaveStart relies on
    ' 30, 31 and 33 being empty so it can fill them after splitting.
    Line = Line & vbTab & snbR.Cash & vbTab & snbR.Card & vbTab & 0 & vbTab _
                & vbTab & snbR.DcKum & vbTab & vbTab _
                & vbTab & 0 & vbTab _
                & vbTab & snbR.DutyYn & vbTab & snbR.GongAmt & vbTab & snbR.Vat & vbTab & 0
    Line = Line & vbTab & snbR.CashYongKumak & vbTab & snbR.CashYongGubun & vbTab & snbR.sPinYn & vbTab & snbR.SinbunNum
    Line = Line & vbTab & snbR.NotNapbu
    Line = Line & vbTab & snbR.TongYN & vbTab & snbR.TongJangNum & vbTab & snbR.TongInname & vbTab & snbR.TongInymd & vbTab _
                & snbR.TongBank & vbTab & snbR.TongAccount & vbTab & snbR.TongAcctName & vbTab & snbR.TongKumak
    Line = Line & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0 _
                & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0

    Line = Line & vbTab & snbR.User & vbTab & snbR.Chamgo
    ' Booleans are written as "True" or "False" and Doubles in the current culture's number
    ' format, so the reader of this line must parse those forms.
    Line = Line & vbTab & snbR.CashAuth & vbTab & snbR.CardAuth & vbTab & snbR.AuthMsg & vbTab & snbR.AuthPrint & vbTab & snbR.ComputerName & vbTab & snbR.Reprint & vbTab & snbR.CashYongNum & vbTab & snbR.notPayKumak
  End Sub

  ''' <summary>
  ''' Decides whether cash-receipt and card authorisation should run. CardKind is character 3 of
  ''' Setup99 and the terminal number is characters 5 to 12. Every False path first shows a message
  ''' box. For example, Setup230 "" with CardKind "Y", CashYong 0 and Card 30000 sets CardAuth True,
  ''' leaves CashAuth as passed, and returns True.
  ''' </summary>
  Public Function CashCardAuthCheck(CashYong As Double, Card As Double, Optional ByRef CashAuth As Boolean = False, Optional ByRef CardAuth As Boolean = False) As Boolean
    Dim CardKind As String
    Dim CardNum As String
    CardKind = UCase(Mid(WSREC.Setup99, 3, 1))
    ' Setup230 "Y" without card linkage is rejected before any amount is examined.
    If UCase(WSREC.Setup230) = "Y" And CardKind <> "Y" Then
      MsgBox("현금영수증이나 카드연동을 사용하지 않습니다.!!", vbInformation + vbOKOnly, "가나다 정보 (주)")
      CashCardAuthCheck = False
      Exit Function
    End If
    CardNum = Trim(Mid(WSREC.Setup99, 5, 8))
    If UCase(CardKind) = "Y" Then
      ' A blank terminal number stops the check only when Setup234 is neither "3" nor "4". For
      ' those two values no terminal number is required here.
      If WSREC.Setup234 <> "3" And WSREC.Setup234 <> "4" Then
        If Trim(CardNum) = "" Then
          MsgBox("단말기번호를 입력하세요." + vbCrLf + vbCrLf + "Client 환경설정 83번을 확인 하세요", vbOKOnly + vbInformation, "가나다 정보 (주)")
          CashCardAuthCheck = False
          Exit Function
        End If
      End If
    End If
    If UCase(WSREC.Setup230) <> "Y" And UCase(CardKind) = "Y" Then
      If CashYong = 0 And Card = 0 Then
        MsgBox("현금영수증 발행 금액과 카드금액이 모두 0원입니다. ", vbOKOnly + vbInformation, "가나다 정보 (주)")
        CashAuth = False
        CardAuth = False
        CashCardAuthCheck = False
        Exit Function

      Else
        ' CashAuth is set to True when CashYong is non-zero but never set to False on this path,
        ' so the caller's incoming value survives a zero cash amount.
        If CashYong <> 0 Then
          CashAuth = True
        End If
        If Card <> 0 Then
          CardAuth = True
        Else
          CardAuth = False
        End If

      End If
    ElseIf UCase(WSREC.Setup230) <> "Y" And UCase(CardKind) <> "Y" Then
      ' Without card linkage only the cash receipt is considered and Card is ignored, so a
      ' card-only amount returns False.
      If CashYong = 0 Then
        MsgBox("현금영수증 발행 금액이 0원입니다. " & vbCrLf & vbCrLf & "저장 버튼을 이용하세요 ", vbOKOnly + vbInformation, "가나다 정보 (주)")
        CashAuth = False
        CashCardAuthCheck = False
        Exit Function
      Else
        CashAuth = True      '현금무조건발행
      End If
    ElseIf UCase(WSREC.Setup230) = "Y" And UCase(CardKind) = "Y" Then
      ' Setup230 "Y" with card linkage checks only Card. CashAuth stays as passed.
      If Card = 0 Then
        MsgBox("카드 금액이 0원입니다." + vbCrLf + vbCrLf + " 금액을 확인하세요!", vbOKOnly + vbInformation, "가나다 정보 (주)")
        CardAuth = False
        CashCardAuthCheck = False
        Exit Function
      Else
        CardAuth = True
      End If
    End If
    CashCardAuthCheck = True
  End Function


  ''' <summary>
  ''' Rewrites a patient's wj row: it sets wj_etc9 to '1' and stores etc10, then records the change
  ''' in wjlog. Order matters: the row is read before the update, existing wjlog rows for that auto
  ''' number and chart are set to wj_chk 0, and then a new snapshot is inserted with wj_chk 1. That
  ''' leaves one current log row. WjEtc10Read reads etc10 back as "CheckNo|AuthGu1|AuthGu2".
  ''' </summary>
  Public Sub wjUpdate(etc10 As String, Chart As String)

    Dim strSql As String
    Dim rs As DataTable
    Dim rx As DataRow()

    Dim wj As New clsCalculateStructure.wjRecord

    With wj

      strSql = ""
      strSql = strSql & vbLf & "SELECT *, " & Decryptsql("wj_jumin", "wjjumin") & ""
      strSql = strSql & vbLf & "FROM wj "
      strSql = strSql & vbLf & "WHERE wj_chart = '" & SqlStr(Chart) & "' "

      rs = My_SELECT(myCon, strSql, WSREC.DBDir)

      If rs.Rows.Count > 0 Then

        rx = rs.Select()
        .Auto = Trim(rx(0)("wj_auto"))
        .Chart = Chart
        .Suname = Trim(rx(0)("wj_suname") & "")
        ' The ID is decrypted with the row's enctype here and re-encrypted with Encryptsql when
        ' the log row is written.
        .Jumin = DecryptValue(Trim(rx(0)("wjjumin") & ""), Trim(rx(0)("wj_enctype") & ""))
        .Tel = Trim(rx(0)("wj_tel") & "")
        .Post = Trim(rx(0)("wj_post") & "")
        .Bunji = Trim(rx(0)("wj_bunji") & "")
        .Gongje = Trim(rx(0)("wj_gongje") & "")
        .Fymd = Trim(rx(0)("wj_fymd") & "")
        .Lymd = Trim(rx(0)("wj_lymd") & "")
        .Chamgo = Trim(rx(0)("wj_chamgo") & "")                 ' 참고사항.
        .Kwamok = Trim(rx(0)("wj_kwamok") & "")
        .Jinchal = Trim(rx(0)("wj_jinchal") & "")
        .Xray = Trim(rx(0)("wj_xray") & "")
        .ibDC = Trim(rx(0)("wj_ibdc") & "")

        .weDC = Trim(rx(0)("wj_wedc") & "")

        .Mansung = Trim(rx(0)("wj_mansung") & "")
        .hpTel = Trim(rx(0)("wj_hptel") & "")
        .Email = Trim(rx(0)("wj_email") & "")
        .Hanbang = Trim(rx(0)("wj_hanbang") & "")
        .bigupChk = Trim(rx(0)("wj_etc1") & "")
        .Marry = Trim(rx(0)("wj_etc2") & "")
        .motherJumin = Trim(rx(0)("wj_etc3") & "")
        .Etc4 = Trim(rx(0)("wj_etc4") & "")
        .Etc5 = Trim(rx(0)("wj_etc5") & "")
        .motherName = Trim(rx(0)("wj_etc6") & "")
        .Pregnant = Trim(rx(0)("wj_etc7") & "")
        .Etc8 = Trim(rx(0)("wj_etc8") & "")
        .Etc9 = Trim(rx(0)("wj_etc9") & "")

        .Etc10 = Trim(rx(0)("wj_etc10") & "")
        .Etc11 = Trim(rx(0)("wj_etc11") & "")
        .Etc12 = Trim(rx(0)("wj_etc12") & "")
        .Etc13 = Trim(rx(0)("wj_etc13") & "")
        .Etc14 = Trim(rx(0)("wj_etc14") & "")
        .Etc15 = Trim(rx(0)("wj_etc15") & "")
        .Um = Trim(rx(0)("wj_um") & "")                        ' 경부암검사 기간
        .Black = Trim(rx(0)("wj_black") & "")                  ' 흑백.
        .Memo = Trim(rx(0)("wj_memo") & "")
        .Wekuk = Trim(rx(0)("wj_wekuk") & "")                  ' WK여부
        .birthDay = Trim(rx(0)("wj_birthday") & "")
        .ptSeq = Val(Trim(rx(0)("wj_ptseq") & ""))
        .Juso = Trim(rx(0)("wj_juso") & "")
      End If
      rs = Nothing

      strSql = ""
      strSql = strSql & vbLf & "UPdate wj SET "
      strSql = strSql & vbLf & "   wj_etc9 = '1', "
      strSql = strSql & vbLf & "   wj_etc10 = '" & SqlStr(etc10) & "', "
      strSql = strSql & vbLf & "   wj_username = '" & USERNAME & "' "
      strSql = strSql & vbLf & "WHERE wj_auto = '" & .Auto & "'  "
      strSql = strSql & vbLf & "  AND wj_chart = '" & SqlStr(.Chart) & "' "

      My_EXECUTE(myCon, strSql, WSREC.DBDir)

      strSql = ""
      strSql = strSql & vbLf & "UPDATE wjlog SET"
      strSql = strSql & vbLf & "       wj_chk =0 "
      strSql = strSql & vbLf & "      ,wj_logtime = DATE_FORMAT(now(),'%Y%m%d%H%i%s') "
      strSql = strSql & vbLf & " WHERE wj_auto = " & .Auto
      strSql = strSql & vbLf & " AND wj_chart = '" & SqlStr(.Chart) & "' "

      My_EXECUTE(myCon, strSql, WSREC.DBDir)

      strSql = ""
      strSql = strSql & vbLf & " REPLACE INTO wjlog "
      strSql = strSql & vbLf & " ( wj_logauto, wj_logtime,  wj_auto, wj_chk, wj_chart, wj_suname, wj_jumin, wj_tel, wj_post, wj_bunji, wj_gongje, wj_fymd, wj_lymd, wj_chamgo, wj_kwamok, wj_jinchal,  "
      strSql = strSql & vbLf & " wj_xray, wj_ibdc, wj_wedc, wj_mansung, wj_username, wj_hptel, wj_email, wj_hanbang, wj_etc1, wj_etc2, wj_etc3, wj_um, wj_black, wj_memo, wj_wekuk, wj_birthday, "
      strSql = strSql & vbLf & " wj_etc4, wj_etc5, wj_etc6, wj_etc7, wj_etc8, wj_juso, wj_ptseq, wj_comname, wj_etc9, wj_etc10, wj_enctype ) "
      strSql = strSql & vbLf & " VALUES ( "
      ' wj_logauto is NULL so the database assigns it. wj_chk 1 marks this snapshot as the current
      ' one after the earlier rows were cleared.
      strSql = strSql & vbLf & " NULL, DATE_FORMAT(now(),'%Y%m%d%H%i%s'), " & .Auto & ", 1, '" & SqlStr(.Chart) & "', '" & SqlStr(.Suname) & "', " & Encryptsql(.Jumin) & ", '" & SqlStr(.Tel) & "', '" & SqlStr(.Post) & "', '" & SqlStr(.Bunji) & "', '" & SqlStr(.Gongje) & "', '" & SqlStr(.Fymd) & "', "
      strSql = strSql & vbLf & " '" & SqlStr(.Lymd) & "', '" & SqlStr(.Chamgo) & "', '" & SqlStr(.Kwamok) & "', '" & SqlStr(.Jinchal) & "', '" & SqlStr(.Xray) & "', '" & SqlStr(.ibDC) & "', '" & SqlStr(.weDC) & "', '" & SqlStr(.Mansung) & "', '" & USERNAME & "', "
      strSql = strSql & vbLf & " '" & SqlStr(.hpTel) & "', '" & SqlStr(.Email) & "', '" & SqlStr(.Hanbang) & "', '" & SqlStr(.bigupChk) & "', '" & SqlStr(.Marry) & "', '" & SqlStr(.motherJumin) & "', '" & SqlStr(.Um) & "', '" & SqlStr(.Black) & "', '" & SqlStr(.Memo) & "', "
      strSql = strSql & vbLf & " '" & SqlStr(.Wekuk) & "', '" & SqlStr(.birthDay) & "', '" & SqlStr(.Etc4) & "', '" & SqlStr(.Etc5) & "', '" & SqlStr(.motherName) & "', '" & SqlStr(.Pregnant) & "', '" & SqlStr(.Etc8) & "',  "
      ' wj_juso in the log holds Juso and Bunji joined by a space, while Bunji is also kept in its
      ' own column. wj_ptseq is written unquoted because it comes from Val.
      strSql = strSql & vbLf & " '" & SqlStr(.Juso & " " & .Bunji) & "', " & .ptSeq & ", '" & COMNAME & "', '1', '" & SqlStr(etc10) & "', '" & WSREC.Setup237 & "' ) "
      My_EXECUTE(myCon, strSql, WSREC.DBDir)

    End With

  End Sub


  ''' <summary>
  ''' Reads the etc10 value that wjUpdate stores, but only when wj_etc9 is "1"; otherwise the
  ''' outputs are left untouched. Three pipe parts set all outputs: "A|1|0" gives CheckNo "A",
  ''' AuthGu1 "1" and AuthGu2 "0". Any other count keeps only the first part and sets "0" and "1":
  ''' "A" gives "A", "0" and "1".
  ''' </summary>
  Public Sub WjEtc10Read(Chart As String, ByRef CheckNo As String, ByRef AuthGu1 As String, ByRef AuthGu2 As String)
    Dim strSql As String
    Dim rs As DataTable
    Dim Etc10 As String = ""
    strSql = ""
    strSql = strSql & vbLf & " SELECT * FROM wj "
    strSql = strSql & vbLf & "WHERE wj_chart = '" & SqlStr(Chart) & "' "
    rs = My_SELECT(myCon, strSql, WSREC.DBDir)

    If rs.Rows.Count > 0 Then
      Dim rx() As DataRow = rs.Select()
      If Trim(rx(0)("wj_etc9") & "") = "1" Then
        Etc10 = Trim(rx(0)("wj_etc10") & "")
      End If
    End If
    rs = Nothing
    If Etc10 <> "" Then
      Dim aEtc10() As String = Split(Etc10, "|")

      CheckNo = aEtc10(0)
      If UBound(aEtc10) = 2 Then
        AuthGu1 = aEtc10(1)
        AuthGu2 = aEtc10(2)
      Else
        AuthGu1 = "0"
        AuthGu2 = "1"
      End If
    End If

  End Sub

  ''' <summary>
  ''' Maps an insurance-type code to its printed label. Unknown or blank codes get the same label as
  ''' "06".
  ''' </summary>
  Public Function yuhyungNameSeek(Yuhyung As String) As String
    Select Case Trim(Yuhyung)
      Case "04"
        Return ("보    험")
      Case "05"
        Return ("의   급")
      Case "06"
        Return ("일   반")
      Case "08"
        Return ("산   재")
      Case "07"
        Return ("자   보")
      Case "09"
        Return ("보험100%")
      Case Else
        Return ("일   반")
    End Select
  End Function

  ''' <summary>
  ''' Returns the name of the doctor whose period covers Ymd: the start date is on or before Ymd and
  ''' the end date is blank or on or after Ymd. The latest start date wins, and the result is ""
  ''' when none covers Ymd. Dates are compared as text, so they must share one fixed-width format.
  ''' </summary>
  Public Function doctorMyungSeek(Jinchal As String, Ymd As String) As String
    Dim strSql As String
    Dim rs As DataTable
    Dim rx As DataRow()

    strSql = ""
    strSql = strSql & vbLf & "SELECT doctor_myung"
    strSql = strSql & vbLf & "FROM doctor "
    strSql = strSql & vbLf & "WHERE doctor_code = '" & SqlStr(Jinchal) & "' "
    strSql = strSql & vbLf & "  AND (( doctor_jungji = '' AND doctor_ymd <= '" & SqlStr(Ymd) & "' ) "
    strSql = strSql & vbLf & "      OR ( doctor_jungji <> '' AND doctor_ymd <= '" & SqlStr(Ymd) & "' AND doctor_jungji >= '" & SqlStr(Ymd) & "' )) "
    strSql = strSql & vbLf & "ORDER BY doctor_ymd DESC "
    rs = My_SELECT(myCon, strSql, WSREC.DBDir)
    If rs.Rows.Count = 0 Then
      Return ("")
    End If

    rx = rs.Select()
    Return (Trim(rx(0)("doctor_myung") & ""))
  End Function

  ''' <summary>
  ''' Uses the seventh character of Jumin: odd digits return "M", even digits "F", and anything else
  ''' "". A value written with a hyphen after six digits has "-" there and returns "".
  ''' </summary>
  Public Function sexSeek(Jumin As String) As String
    Select Case Mid(Jumin, 7, 1)
      Case "1", "3", "5", "7", "9"
        Return ("M")
      Case "0", "2", "4", "6", "8"
        Return ("F")
      Case Else
        Return ("")
    End Select
  End Function

  ''' <summary>
  ''' Returns the jr_auto of the matching record in the monthly jr table, or 0 when none matches or
  ''' any error occurs, such as a missing table. The table name joins the directory, Saup, ".jr" and
  ''' the first six characters of Ymd. For example, Saup "1" and Ymd "YYYYMMDD" give
  ''' &lt;dir&gt;1.jrYYYYMM. Records with jr_dc '1' are excluded.
  ''' </summary>
  Public Function jrAutoSeek(Saup As String, Weibgu As String, Chart As String, Yuhyung As String, Jinchal As String, Ymd As String, Optional ByVal bohunGubun As String = "") As Double
    Dim rs As DataTable
    Dim strSql, jrTableName As String

    If Hanbang = True Then
      jrTableName = WSREC.MisDir & Saup & ".jr" & Left(Ymd, 6)
    Else
      jrTableName = WSREC.JinryoDir & Saup & ".jr" & Left(Ymd, 6)
    End If
    ' Error trapping starts after the table name is built, so failures from the query, CInt(Saup)
    ' or the conversion below all end in 0.
    On Error GoTo L0
    strSql = ""
    strSql = strSql & vbLf & "SELECT jr_auto"
    strSql = strSql & vbLf & "FROM " & jrTableName & " "
    strSql = strSql & vbLf & "WHERE jr_saup = '" & SqlStr(Saup) & "' "
    strSql = (strSql & vbLf & " AND jr_weibgu = '" & SqlStr(Weibgu) & "' ")
    strSql = (strSql & vbLf & " AND jr_chart = '" & SqlStr(Chart) & "' ")
    strSql = (strSql & vbLf & " AND jr_yuhyung = '" & SqlStr(Yuhyung) & "' ")
    If UCase(Trim(WKSREC(CInt(Saup)).kSetup10)) = "M" Or UCase(Trim(WKSREC(CInt(Saup)).kSetup28)) = "Y" Then
      strSql = (strSql & vbLf & " AND jr_jinchal = '" & SqlStr(Jinchal) & "' ")
    End If
    strSql = (strSql & vbLf & " AND jr_ymd = '" & SqlStr(Ymd) & "' ")
    ' bohunGubun narrows the search only for Weibgu "2", types "04" or "05", and both Setup122 and
    ' Setup189 set to "Y".
    If Trim(Weibgu) = "2" And UCase(WSREC.Setup122) = "Y" And UCase(WSREC.Setup189) = "Y" Then
      If Trim(Yuhyung) = "04" Or Trim(Yuhyung) = "05" Then
        strSql = (strSql & vbLf & " AND jr_bohungubun = '" & SqlStr(bohunGubun) & "' ")
      End If
    End If
    strSql = strSql & " AND jr_dc <> '1' "

    rs = My_SELECT(myCon, strSql, WSREC.DBDir)
    If rs.Rows.Count = 0 Then
      jrAutoSeek = 0
    Else
      jrAutoSeek = CDbl(rs.Rows(0)("jr_auto"))
    End If
    rs = Nothing
    On Error GoTo 0   ' Turn error detection back on.
    Exit Function

L0:
    On Error GoTo 0
    jrAutoSeek = 0
  End Function

  ''' <summary>
  ''' Proposes the next receipt number for the month of Ymd from the yearly table sn plus the first
  ''' four characters of Ymd. With no number yet, the result is the first six characters of Ymd
  ''' followed by "00001". Otherwise it is the month's largest sn_number plus one: 12345 gives
  ''' "12346".
  ''' </summary>
  Public Function maxYongsuNumberSeek(Ymd As String) As String
    Dim rs As DataTable
    Dim strSql As String
    Dim Bunho As String

    strSql = ""
    strSql = strSql & " SELECT IFNULL(MAX(sn_number), 0) AS snnumber"
    strSql = (strSql & " FROM sn" & Mid(Ymd, 1, 4) & " ")
    strSql = (strSql & " WHERE sn_ymd LIKE '" & SqlStr(Left(Ymd, 6)) & "%' ")

    rs = My_SELECT(myCon, strSql, WSREC.DBDir)

    If rs.Rows.Count = 0 Then
      Bunho = Left(Ymd, 6) & "00001"
    ElseIf IsDBNull(rs.Rows(0)("snNumber")) Or rs.Rows(0)("snNumber") = 0 Then
      Bunho = Left(Ymd, 6) & "00001"
    Else
      Bunho = rs.Rows(0)("snNumber") + 1
    End If

    rs = Nothing

    maxYongsuNumberSeek = Bunho
  End Function

  ''' <summary>
  ''' Refills the combo from the br "50" rows in code order. The combo stays empty when none exist.
  ''' Each item shows the code padded or cut to 7 by HLeft, then bank, holder and account separated
  ''' by " / ". ItemsAdd also receives the four values separately.
  ''' </summary>
  Public Sub bankComboSet(ByRef cmbObj As Object)
    cmbObj.Items.Clear()

    Dim rs As DataTable
    Dim strSql As String
    strSql = " SELECT MID(br_code, 3) AS bankCode, br_myung AS bankName, br_username AS acctName, br_toyak AS acctNumber "
    strSql = strSql & vbNewLine & " FROM br "
    strSql = strSql & vbNewLine & " WHERE LEFT(br_code, 2) = '50' "
    strSql = strSql & vbNewLine & " ORDER BY br_code ASC "
    rs = My_SELECT(myCon, strSql, "")
    If rs.Rows.Count = 0 Then
      rs = Nothing
      Exit Sub
    End If

    Dim cKey As String
    Dim title As String
    Dim acctName As String
    Dim acctNumber As String
    Dim arr As New Dictionary(Of String, String)

    For Each dr As DataRow In rs.Rows
      cKey = Trim(dr("bankCode") & "")
      title = Trim(dr("bankname") & "")
      acctName = Trim(dr("acctname") & "")
      acctNumber = Trim(dr("acctnumber") & "")
      ItemsAdd(cmbObj, HLeft(cKey, 7, False) & " / " & title & " / " & acctName & " / " & acctNumber, cKey, title, acctName, acctNumber)
    Next

    rs = Nothing
  End Sub

  ''' <summary>
  ''' Returns the name from the first wj row for Chart, or "" when the chart has no row.
  ''' </summary>
  Public Function wjSunameSeek(Chart As String) As String
    Dim rs As DataTable
    Dim strSql As String
    strSql = " SELECT wj_suname FROM wj "
    strSql = (strSql & " WHERE wj_chart = '" & SqlStr(Chart) & "' ")
    rs = My_SELECT(myCon, strSql, WSREC.DBDir)
    If rs.Rows.Count <= 0 Then
      Return ("")
    Else
      Return (Trim(rs.Rows(0)("wj_suname") & ""))
    End If
  End Function

  ''' <summary>
  ''' Copies one ms row into a fresh misuRecord. Every numeric ms column must be non-null, because
  ''' CDbl throws on DBNull. ms_end is stored in EndY.
  ''' </summary>
  Public Function misuReadFromRs(dR As DataRow) As misuRecord
    Dim m As New misuRecord
    m.Initialize()
    m.Chart = Trim(dR("ms_chart") & "")
    m.snAuto = CDbl(dR("ms_snauto"))
    m.Ymd = Trim(dR("ms_ymd") & "")
    m.prevAuto = CDbl(dR("ms_prevauto"))
    m.prevYmd = Trim(dR("ms_prevymd") & "")
    m.Gubun = Trim(dR("ms_gubun") & "")
    m.misuKumak = CDbl(dR("ms_misukumak"))
    m.restKumak = CDbl(dR("ms_restKumak"))
    m.Jymd = Trim(dR("ms_jymd") & "")
    m.jAuto = CDbl(dR("ms_jauto"))
    m.Saup = Trim(dR("ms_saup") & "")
    m.Weibgu = Trim(dR("ms_weibgu") & "")
    m.Yuhyung = Trim(dR("ms_yuhyung") & "")
    m.Jinchal = Trim(dR("ms_jinchal") & "")
    m.Suname = Trim(dR("ms_suname") & "")
    m.Fymd = Trim(dR("ms_fymd") & "")
    m.Lymd = Trim(dR("ms_lymd") & "")
    m.snYmd = Trim(dR("ms_snymd") & "")
    m.EndY = Trim(dR("ms_end") & "")
    m.Cash = CDbl(dR("ms_cash"))
    m.Card = CDbl(dR("ms_card"))
    m.Cashyong = CDbl(dR("ms_cashyong"))
    m.dcKumak = CDbl(dR("ms_dckumak"))
    m.Tongjang = Trim(dR("ms_tongjang") & "")
    m.Etc1 = Trim(dR("ms_etc1") & "")
    m.Etc2 = Trim(dR("ms_etc2") & "")
    m.Etc3 = Trim(dR("ms_etc3") & "")
    m.Etc4 = Trim(dR("ms_etc4") & "")
    m.Etc5 = Trim(dR("ms_etc5") & "")
    Return m
  End Function

  ''' <summary>
  ''' Copies one st row into an stRecord. Initialize runs first, so the arrays exist and the fields
  ''' not read here stay zero. Column names are matched regardless of case, so mixed spellings such
  ''' as st_gldrgChong resolve. Every numeric column must be non-null, because CDbl and CInt throw
  ''' on DBNull.
  ''' </summary>
  Public Function stReadFromRs(dR As DataRow) As stRecord
    Dim t As New stRecord
    t.Initialize()

    t.snAuto = CDbl(dR("st_snauto"))
    t.Ymd = Trim(dR("st_ymd") & "")
    t.sunapGu = Trim(dR("st_sunapgu") & "")

    t.jinR.Bon = CDbl(dR("st_gjin"))
    t.jinR.Chung = CDbl(dR("st_gjinchung"))
    t.jinR.All100 = CDbl(dR("st_gjinall"))
    t.jinR.Bigup = CDbl(dR("st_bjin"))
    t.jinR.selectKumak = CDbl(dR("st_s_jin"))

    t.ib1R.Bon = CDbl(dR("st_gib1"))
    t.ib1R.Chung = CDbl(dR("st_gib1chung"))
    t.ib1R.All100 = CDbl(dR("st_gib1all"))
    t.ib1R.Bigup = CDbl(dR("st_bib1"))
    t.ib1R.selectKumak = CDbl(dR("st_s_ib1"))

    t.ib2R.Bon = CDbl(dR("st_gib2"))
    t.ib2R.Chung = CDbl(dR("st_gib2chung"))
    t.ib2R.All100 = CDbl(dR("st_gib2all"))
    t.ib2R.Bigup = CDbl(dR("st_bib2"))
    t.ib2R.selectKumak = CDbl(dR("st_s_ib2"))

    t.ibR.Bon = CDbl(dR("st_gib"))
    t.ibR.Chung = CDbl(dR("st_gibchung"))
    t.ibR.All100 = CDbl(dR("st_giball"))
    t.ibR.Bigup = CDbl(dR("st_bib"))
    t.ibR.selectKumak = CDbl(dR("st_s_ib"))

    t.dietR.Bon = CDbl(dR("st_gdiet"))
    t.dietR.Chung = CDbl(dR("st_gdietchung"))
    t.dietR.All100 = CDbl(dR("st_gdietall"))
    t.dietR.Bigup = CDbl(dR("st_bdiet"))
    t.dietR.selectKumak = CDbl(dR("st_s_diet"))

    t.toyak1R.Bon = CDbl(dR("st_gtoyak1"))
    t.toyak1R.Chung = CDbl(dR("st_gtoyak1chung"))
    t.toyak1R.All100 = CDbl(dR("st_gtoyak1all"))
    t.toyak1R.Bigup = CDbl(dR("st_btoyak1"))
    t.toyak1R.selectKumak = CDbl(dR("st_s_toyak1"))

    t.toyak2R.Bon = CDbl(dR("st_gtoyak2"))
    t.toyak2R.Chung = CDbl(dR("st_gtoyak2chung"))
    t.toyak2R.All100 = CDbl(dR("st_gtoyak2all"))
    t.toyak2R.Bigup = CDbl(dR("st_btoyak2"))
    t.toyak2R.selectKumak = CDbl(dR("st_s_toyak2"))

    t.jusa1R.Bon = CDbl(dR("st_gjusa1"))
    t.jusa1R.Chung = CDbl(dR("st_gjusa1chung"))
    t.jusa1R.All100 = CDbl(dR("st_gjusa1all"))
    t.jusa1R.Bigup = CDbl(dR("st_bjusa1"))
    t.jusa1R.selectKumak = CDbl(dR("st_s_jusa1"))

    t.jusa2R.Bon = CDbl(dR("st_gjusa2"))
    t.jusa2R.Chung = CDbl(dR("st_gjusa2chung"))
    t.jusa2R.All100 = CDbl(dR("st_gjusa2all"))
    t.jusa2R.Bigup = CDbl(dR("st_bjusa2"))
    t.jusa2R.selectKumak = CDbl(dR("st_s_jusa2"))

    t.machiR.Bon = CDbl(dR("st_gmachi"))
    t.machiR.Chung = CDbl(dR("st_gmachichung"))
    t.machiR.All100 = CDbl(dR("st_gmachiall"))
    t.machiR.Bigup = CDbl(dR("st_bmachi"))
    t.machiR.selectKumak = CDbl(dR("st_s_machi"))

    t.susulR.Bon = CDbl(dR("st_gsusul"))
    t.susulR.Chung = CDbl(dR("st_gsusulchung"))
    t.susulR.All100 = CDbl(dR("st_gsusulall"))
    t.susulR.Bigup = CDbl(dR("st_bsusul"))
    t.susulR.selectKumak = CDbl(dR("st_s_susul"))

    t.labR.Bon = CDbl(dR("st_glab"))
    t.labR.Chung = CDbl(dR("st_glabchung"))
    t.labR.All100 = CDbl(dR("st_glaball"))
    t.labR.Bigup = CDbl(dR("st_blab"))
    t.labR.selectKumak = CDbl(dR("st_s_lab"))

    t.xrayR.Bon = CDbl(dR("st_gxray"))
    t.xrayR.Chung = CDbl(dR("st_gxraychung"))
    t.xrayR.All100 = CDbl(dR("st_gxrayall"))
    t.xrayR.Bigup = CDbl(dR("st_bxray"))
    t.xrayR.selectKumak = CDbl(dR("st_s_xray"))

    t.xraychiryoR.Bon = CDbl(dR("st_gxraychiryo"))
    t.xraychiryoR.Chung = CDbl(dR("st_gxraychiryochung"))
    t.xraychiryoR.All100 = CDbl(dR("st_gxraychiryoall"))
    t.xraychiryoR.Bigup = CDbl(dR("st_bxraychiryo"))
    t.xraychiryoR.selectKumak = CDbl(dR("st_s_xraychiryo"))

    t.jaeryoR.Bon = CDbl(dR("st_gjaeryo"))
    t.jaeryoR.Chung = CDbl(dR("st_gjaeryochung"))
    t.jaeryoR.All100 = CDbl(dR("st_gjaeryoall"))
    t.jaeryoR.Bigup = CDbl(dR("st_bjaeryo"))
    t.jaeryoR.selectKumak = CDbl(dR("st_s_jaeryo"))

    t.ihakR.Bon = CDbl(dR("st_gihak"))
    t.ihakR.Chung = CDbl(dR("st_gihakchung"))
    t.ihakR.All100 = CDbl(dR("st_gihakall"))
    t.ihakR.Bigup = CDbl(dR("st_bihak"))
    t.ihakR.selectKumak = CDbl(dR("st_s_ihak"))

    t.jongR.Bon = CDbl(dR("st_gjong"))
    t.jongR.Chung = CDbl(dR("st_gjongchung"))
    t.jongR.All100 = CDbl(dR("st_gjongall"))
    t.jongR.Bigup = CDbl(dR("st_bjong"))
    t.jongR.selectKumak = CDbl(dR("st_s_jong"))

    t.ctR.Bon = CDbl(dR("st_gct"))
    t.ctR.Chung = CDbl(dR("st_gctchung"))
    t.ctR.All100 = CDbl(dR("st_gctall"))
    t.ctR.Bigup = CDbl(dR("st_bct"))
    t.ctR.selectKumak = CDbl(dR("st_s_ct"))

    t.mriR.Bon = CDbl(dR("st_gmri"))
    t.mriR.Chung = CDbl(dR("st_gmrichung"))
    t.mriR.All100 = CDbl(dR("st_gmriall"))
    t.mriR.Bigup = CDbl(dR("st_bmri"))
    t.mriR.selectKumak = CDbl(dR("st_s_mri"))

    t.petR.Bon = CDbl(dR("st_gpet"))
    t.petR.Chung = CDbl(dR("st_gpetchung"))
    t.petR.All100 = CDbl(dR("st_gpetall"))
    t.petR.Bigup = CDbl(dR("st_bpet"))
    t.petR.selectKumak = CDbl(dR("st_s_pet"))

    t.sonoR.Bon = CDbl(dR("st_gsono"))
    t.sonoR.Chung = CDbl(dR("st_gsonochung"))
    t.sonoR.All100 = CDbl(dR("st_gsonoall"))
    t.sonoR.Bigup = CDbl(dR("st_bsono"))
    t.sonoR.selectKumak = CDbl(dR("st_s_sono"))

    t.boR.Bon = CDbl(dR("st_gbo"))
    t.boR.Chung = CDbl(dR("st_gbochung"))
    t.boR.All100 = CDbl(dR("st_gboall"))
    t.boR.Bigup = CDbl(dR("st_bbo"))
    t.boR.selectKumak = CDbl(dR("st_s_bo"))

    t.bloodR.Bon = CDbl(dR("st_gblood"))
    t.bloodR.Chung = CDbl(dR("st_gbloodchung"))
    t.bloodR.All100 = CDbl(dR("st_gbloodall"))
    t.bloodR.Bigup = CDbl(dR("st_bblood"))
    t.bloodR.selectKumak = CDbl(dR("st_s_blood"))

    t.kitaR.Bon = CDbl(dR("st_gkita"))
    t.kitaR.Chung = CDbl(dR("st_gkitachung"))
    t.kitaR.All100 = CDbl(dR("st_gkitaall"))
    t.kitaR.Bigup = CDbl(dR("st_bkita"))
    t.kitaR.selectKumak = CDbl(dR("st_s_kita"))

    t.hsisulR.Bon = CDbl(dR("st_ghansisul"))
    t.hsisulR.Chung = CDbl(dR("st_ghansisulchung"))
    t.hsisulR.All100 = CDbl(dR("st_ghansisulall"))
    t.hsisulR.Bigup = CDbl(dR("st_bhansisul"))
    t.hsisulR.selectKumak = CDbl(dR("st_s_hansisul"))

    t.hmulriR.Bon = CDbl(dR("st_ghanmulri"))
    t.hmulriR.Chung = CDbl(dR("st_ghanmulrichung"))
    t.hmulriR.All100 = CDbl(dR("st_ghanmulriall"))
    t.hmulriR.Bigup = CDbl(dR("st_bhanmulri"))
    t.hmulriR.selectKumak = CDbl(dR("st_s_hanmulri"))

    t.hchupyakR.Bon = CDbl(dR("st_ghanchupyak"))
    t.hchupyakR.Chung = CDbl(dR("st_ghanchupyakchung"))
    t.hchupyakR.All100 = CDbl(dR("st_ghanchupyakall"))
    t.hchupyakR.Bigup = CDbl(dR("st_bhanchupyak"))
    t.hchupyakR.selectKumak = CDbl(dR("st_s_hanchupyak"))

    t.ldrgR.Bon = CDbl(dR("st_gldrg"))
    t.ldrgR.Chung = CDbl(dR("st_gldrgchung"))
    t.ldrgR.All100 = CDbl(dR("st_gldrgall"))
    t.ldrgR.Bigup = CDbl(dR("st_bldrg"))
    t.ldrgR.selectKumak = CDbl(dR("st_s_ldrg"))

    ' certR columns follow the st_g_cert / st_b_cert pattern, with an underscore after g and b
    ' unlike the other categories.
    t.certR.Bon = CDbl(dR("st_g_cert"))
    t.certR.Chung = CDbl(dR("st_g_certchung"))
    t.certR.All100 = CDbl(dR("st_g_certall"))
    t.certR.Bigup = CDbl(dR("st_b_cert"))
    t.certR.selectKumak = CDbl(dR("st_s_cert"))

    t.belowR.Bon = CDbl(dR("st_gbelow"))
    t.belowR.Chung = CDbl(dR("st_gbelowchung"))
    t.belowR.All100 = CDbl(dR("st_gbelowall"))
    t.belowR.Bigup = CDbl(dR("st_bbelow"))
    t.belowR.selectKumak = CDbl(dR("st_s_below"))

    t.npR.Bon = CDbl(dR("st_gnp"))
    t.npR.Chung = CDbl(dR("st_gnpchung"))
    t.npR.All100 = CDbl(dR("st_gnpall"))
    t.npR.Bigup = CDbl(dR("st_bnp"))
    t.npR.selectKumak = CDbl(dR("st_s_np"))

    t.drgR.Bon = CDbl(dR("st_gdrg"))
    t.drgR.Chung = CDbl(dR("st_gdrgchung"))
    t.drgR.All100 = CDbl(dR("st_gdrgall"))
    t.drgR.Bigup = CDbl(dR("st_bdrg"))
    t.drgR.selectKumak = CDbl(dR("st_s_drg"))

    t.ldrgchongR.Bon = CDbl(dR("st_gldrgChong"))
    t.ldrgchongR.Chung = CDbl(dR("st_gldrgchongchung"))
    t.ldrgchongR.All100 = CDbl(dR("st_gldrgChongall"))
    t.ldrgchongR.Bigup = CDbl(dR("st_bldrgChong"))
    t.ldrgchongR.selectKumak = CDbl(dR("st_s_ldrgChong"))

    t.wdrgR.Bon = CDbl(dR("st_gwdrg"))
    t.wdrgR.Chung = CDbl(dR("st_gwdrgchung"))
    t.wdrgR.All100 = CDbl(dR("st_gwdrgall"))
    t.wdrgR.Bigup = CDbl(dR("st_bwdrg"))
    t.wdrgR.selectKumak = CDbl(dR("st_s_wdrg"))

    t.totalR.Bon = CDbl(dR("st_gchong"))
    t.totalR.Chung = CDbl(dR("st_gchongchung"))
    t.totalR.All100 = CDbl(dR("st_gchongall"))
    t.totalR.Bigup = CDbl(dR("st_bchong"))
    t.totalR.selectKumak = CDbl(dR("st_s_chong"))

    ' bonIndex is not stored in st and is set to "" on every read.
    t.bonIndex = ""                              '본인부담지표
    t.Ilsu = CInt(dR("st_ilsu"))                             '일수
    t.Schong = CDbl(dR("st_schong"))                         '총량
    t.ChongKumak = CDbl(dR("st_chongkumak"))                 '총금액
    t.bonKumak = CDbl(dR("st_boninkumak"))                   '본인부담금액
    t.chungKumak = CDbl(dR("st_chungkumak"))
    t.bigupKumak = CDbl(dR("st_bigupkumak"))                 '비급여금액
    t.JangKumak = CDbl(dR("st_jangkumak"))
    t.jiwonKumak = CDbl(dR("st_jiwonkumak"))
    t.allKumak = CDbl(dR("st_allkumak"))                     '본인+비급여금액
    t.AllChongKumak = CDbl(dR("st_allchongkumak"))
    t.AChongKumak = CDbl(dR("st_achongkumak"))               '총본부부담금액
    t.BChongKumak = CDbl(dR("st_bchongkumak"))
    t.bChungKumak = CDbl(dR("st_bchungkumak"))
    t.pregKumak = CDbl(dR("st_pregkumak"))
    t.pregBigup = CDbl(dR("st_pregbigup"))
    t.DaebulKumak = CDbl(dR("st_daebul"))                    '대불금액
    t.sangKumak = CDbl(dR("st_sanghan"))
    t.drugMargin = CDbl(dR("st_drugmargin"))

    Return t
  End Function

  ''' <summary>
  ''' Maps payment-type codes "2" to "6" to their labels. Any other value, including "1" and "",
  ''' returns the outpatient label "외래수납".
  ''' </summary>
  Public Function sunapGubunNameSeek(sunapGu As String) As String
    Select Case Trim(sunapGu)
      Case "2"
        Return ("퇴원수납")
      Case "3"
        Return ("중간수납")
      Case "4"
        Return ("보증금")
      Case "5"
        Return ("환불")
      Case "6"
        Return ("미수수납")
      Case Else
        Return ("외래수납")
    End Select
  End Function

  ''' <summary>
  ''' Only "1" and "3" get their own labels. Every other value, including "", returns "정상".
  ''' </summary>
  Public Function magamGubunNameSeek(sunapGu As String) As String
    Select Case Trim(sunapGu)
      Case "1"
        Return ("심야2")
      Case "3"
        Return ("심야1")
      Case Else
        Return ("정상")
    End Select
  End Function

End Module
