' Builds the settlement data for the selected receivables and turns it into tab-separated text.
' snbRecodeSetting fills the shared snbR record from snRec, skR, WSREC settings and the form's
' controls, checks the amounts and the cash-receipt identity, and calls MakeSnbLine only after
' every check passes. CashYong30Check reads the checked rows of sprMisu and queries the yearly sn
' tables to decide whether the mandatory cash-receipt prompt appears. stbLineSetting reads an st
' record for each checked row, adds them up through stRecordSum, and writes one header line
' followed by 35 detail lines.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports pelnodexModCommon

Partial Public Class frmMiSuNap
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Returns False, without calling MakeSnbLine, when there is nothing to settle,
    ''' CashCardAuthCheck fails, the user cancels, or the identity number is empty. Fields already
    ''' written to snbR stay as they are after a False return.
    ''' </summary>
    Private Function snbRecodeSetting(btnGubun As Integer, ByRef snbLine As String) As Boolean

        Dim dret As Integer = 0
        Dim cashYongAuth As Boolean = False


        With snbR

            .Jobgubun = 1
            .btnGubun = btnGubun
            .Saup = snRec.Saup
            ' A checked optWe gives "2", otherwise "1". Later steps test "1" to fill BsCode and
            ' "2" to move all cash into the cash-receipt amount.
            .Weibgu = IIf(optWe.CheckState = CheckState.Checked, "2", "1")
            .Chart = snRec.Chart
            .Suname = Suname
            .Yuhyung = snRec.Yuhyung
            .Jinchal = snRec.Jinchal
            .Gonghyu = ""
            .drgCode = ""
            .BsCode = ""
            If Trim(.Weibgu) = "1" Then
                .BsCode = bsCodeInsert()
            End If
            .Symd = ""
            .Eymd = ""
            .snYmd = Format(dtpYmd.Value, "yyyyMMdd")
            ' Symd and Eymd are cleared just before termSeek receives them, so no earlier value
            ' carries in.
            Call termSeek(.Symd, .Eymd)

            .Sunapgu = "6"
            ' Only the first character of the combo text is kept.
            .Magamgu = Microsoft.VisualBasic.Left(cmbMagamgu.Text, 1)
            .Reprint = 0
            .Cash = 0
            ' Empty or non-numeric text leaves the amount at 0 instead of letting CDbl raise an
            ' error.
            If IsNumeric(txtCashKumak.Text) Then .Cash = CDbl(txtCashKumak.Text)

            .Card = 0
            If IsNumeric(txtCardKumak.Text) Then .Card = CDbl(txtCardKumak.Text)

            .CashYongKumak = 0
            If IsNumeric(txtCashYongKumak.Text) Then .CashYongKumak = CDbl(txtCashYongKumak.Text)

            .DcKum = 0
            If IsNumeric(txtDcKumak.Text) Then .DcKum = CDbl(txtDcKumak.Text)

            .SnHap = 0
            If IsNumeric(txtSunapKumak.Text) Then .SnHap = CDbl(txtSunapKumak.Text)

            ' The value parsed from txtSunapKumak is replaced here. SnHap is always Cash +
            ' CashYongKumak + Card, with the discount left out. For example, 5000 cash, 0 receipt
            ' cash and 20000 card give 25000.
            .SnHap = .Cash + .CashYongKumak + .Card

            ' The method stops only when both the total and the discount are zero, so a settlement
            ' made of discount alone goes through.
            If .SnHap = 0 And .DcKum = 0 Then
                Msg("수납할 금액을 입력하세요.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If


            ' For btnGubun 1, CashCardAuthCheck decides CardAuth and this branch does not assign
            ' CashAuth. For any other value, CardAuth follows the third character of Setup99
            ' (either case of Y) and CashAuth starts at 0.
            Select Case btnGubun
                Case 1
                    If Not CashCardAuthCheck(.CashYongKumak, .Card, cashYongAuth, .CardAuth) Then
                        Return False
                    End If
                Case Else
                    .CardAuth = False
                    If .Card > 0 And UCase(Mid(WSREC.Setup99, 3, 1)) = "Y" Then
                        .CardAuth = True
                    End If

                    .CashAuth = 0

            End Select

            ' Cash-receipt handling runs only when cash or receipt cash is present and Setup230 is
            ' not Y in either case. Otherwise CashAuth keeps the value set above.
            If (.Cash > 0 Or .CashYongKumak > 0) And UCase(WSREC.Setup230) <> "Y" Then
                If .Cash > 0 Then
                    ' With Weibgu "2" and Setup3 Y, all cash is moved without a prompt. For
                    ' example, Cash 30000 and CashYongKumak 10000 become 0 and 40000, with
                    ' CashAuth 3.
                    If Trim(.Weibgu) = "2" And _
                          UCase(WSREC.Setup3) = "Y" Then
                        .CashYongKumak = .CashYongKumak + .Cash
                        .Cash = 0

                        .CashAuth = 3
                    ElseIf CashYong30Check() Then
                        ' Yes and No both move the cash into the receipt amount and set CashAuth
                        ' 2. Only No also changes the identity field.
                        dret = MsgBox(
                                "2014년 7월 1일 부터 진료총액 10만원이상 금액은 현금영수증 발행 의무화 대상입니다." & vbCrLf &
                                 "환자의 신분확인번호로 현금영수증을 발행하시겠습니까?" & vbCrLf & vbCrLf &
                                 " ( `Yes` => 환자 주민번호로 승인 " & vbCrLf &
                                  "  `No` => 국세청 대표 번호(010-000-1234)로 승인" & vbCrLf &
                                  "  `Cancel` => 수납취소 )", MsgBoxStyle.YesNoCancel, "샘 플 시 스 템 (주)")

                        ' Cancel abandons the settlement before any cash is moved.
                        If dret = MsgBoxResult.Cancel Then Return False

                        .CashYongKumak = .CashYongKumak + .Cash
                        .Cash = 0
                        ' No puts the number named in the prompt into the identity field that is
                        ' read below.
                        If dret = MsgBoxResult.No Then
                            txtCheckNO.Text = "0100001234"
                        End If
                        ' CashAuth is 2 here, so the CashAuth > 0 block below sets these two
                        ' fields again from the option buttons.
                        .CashYongGubun = "0"
                        .sPinYn = "1"
                        .CashAuth = 2
                    ' No prompt was needed but a receipt amount was typed, so the receipt is
                    ' issued for that amount alone.
                    ElseIf .CashYongKumak > 0 Then
                        .CashAuth = 1
                    End If

                ElseIf .CashYongKumak > 0 Then
                    .CashAuth = 1
                End If
            End If

            ' Any CashAuth of 1, 2 or 3 needs an identity number. At 0, the three receipt fields
            ' are cleared.
            If .CashAuth > 0 Then
                .SinbunNum = Trim(txtCheckNO.Text)
                ' When the identity number is empty this returns False before MakeSnbLine runs, so
                ' the settlement stops.
                If Trim(.SinbunNum) = "" Then
                    MsgBox("현금영수증인경우 신분확인번호를 입력하셔야합니다.!!", MsgBoxStyle.Information, "샘 플 시 스 템 (주)")
                    Return False
                End If

                .CashYongGubun = "0"
                If optCashGubun1_2.Checked Then .CashYongGubun = "1"

                .sPinYn = "0"
                If optCashGubun2_1.Checked Then .sPinYn = "1"
            Else
                .CashYongGubun = ""
                .sPinYn = ""
                .SinbunNum = ""
            End If

            .NotNapbu = 0
            .TongYN = ""
            .TongJangNum = ""
            .TongInname = ""
            .TongInymd = ""
            ' The bank amount is Cash + CashYongKumak after any conversion above, so card money is
            ' never included. The account details come from TongJangInfoSearch, which is given the
            ' selected bank key.
            If chkBank.Checked Then
                .TongYN = "Y"
                .TongJangNum = csCombo.SelectedValue(cmbBank, 0)
                .TongInname = Trim(txtPerson.Text)
                .TongInymd = Format(dtpBankDate.Value, "yyyyMMdd")
                TongJangInfoSearch(.TongJangNum, .TongBank, .TongAccount, .TongAcctName)
                .TongKumak = .Cash + .CashYongKumak
            End If

            .GongAmt = 0
            ' The text is assigned through implicit conversion here, not through CDbl as with the
            ' amounts above.
            If IsNumeric(txtAmount.Text) Then .GongAmt = txtAmount.Text

            .Vat = 0
            If IsNumeric(txtVat.Text) Then .Vat = txtVat.Text

            .DutyYn = nDuty
            .User = USERNAME
            .Chamgo = Trim(txtChamgo.Text)

            .AuthMsg = True
            .AuthPrint = False
            ' For example, btnGubun 3 with CashAuth 1 gives False, while CashAuth 2 gives True for
            ' any button.
            If .CashAuth = 2 Or (.btnGubun = 1 Or .btnGubun = 2) Then
                .AuthPrint = True
            End If

            .ComputerName = COMNAME

            .Reprint = 0
            .CashYongNum = ""

            .chongKumak = skR.chongKumak
            .chungKumak = skR.chungKumak
            .boninKumak = skR.boninKumak
            .bigupKumak = skR.bigupKumak
            .wonSunapKumak = skR.wonSunapKumak
            ' This replaces the 0 that NotNapbu was set to earlier.
            .NotNapbu = skR.notNapbu
        End With
        ' snbLine is built only once every validation above has passed.
        Call MakeSnbLine(snbLine)
        Return True

    End Function
    ''' <summary>
    ''' Returns True when the stored totals of the checked rows with a positive snAuto reach the
    ''' mandatory cash-receipt limit.
    ''' </summary>
    Private Function CashYong30Check() As Boolean
        ' Rows are collected only when the 선택 cell is True and snAuto is numeric and positive.
        ' With no such row, the function returns False without querying.
        CashYong30Check = False

        Dim sAutoArr As New List(Of String)
        Dim snYmdArr As New List(Of String)

        Dim sView As SheetView = sprMisu.Sheets(0)
        Dim i As Integer
        Dim sAuto As String

        For i = 0 To sView.RowCount - 1

            If sView.Cells(i, sView.Columns("선택").Index).Value = True Then
                sAuto = Trim(sView.Cells(i, sView.Columns("snAuto").Index).Value)
                If IsNumeric(sAuto) AndAlso CDec(sAuto) > 0 Then
                    ' Removing hyphens turns a dash-separated date into the eight-digit form that
                    ' the limit comparison below needs.
                    Dim snYmd = Replace(sView.Cells(i, sView.Columns("미수일자").Index).Value, "-", "")
                    snYmdArr.Add(snYmd)
                    sAutoArr.Add(sAuto)
                End If
            End If
        Next i
        sView = Nothing

        If snYmdArr.Count = 0 Then
            Return False
        End If

        ' One query runs per collected row, against the sn table for that row's year. Every query
        ' sums all collected snAuto values, not only that row's, and the row's date picks the
        ' limit. For example, two 2014 rows of 60000 and 50000, with the first dated 20140801, sum
        ' to 110000 and return True.
        For i = 0 To snYmdArr.Count - 1
            Dim snYmd = snYmdArr(i)
            Dim DbNm As String = "sn" & Microsoft.VisualBasic.Left(snYmd, 4)
            Dim SqlString As String = " SELECT ifnull(SUM(sn_chongkumak),0) as chongkumak FROM " & DbNm
            ' The snAuto strings are all numeric, so joining them with commas gives a plain IN
            ' list.
            SqlString &= " WHERE sn_auto in  (" & Join(sAutoArr.ToArray, ",") & ") "

            Dim MyList As DataTable = My_SELECT(myCon, SqlString, WSREC.DBDir)


            If MyList.Rows.Count > 0 Then

                ' Both dates are 8-digit yyyyMMdd strings, so text comparison follows date order.
                ' From 20140701 the limit is 100000, before it 300000, and a sum from the limit up
                ' counts; e.g. 100000 on 20140701 returns True.
                If CDbl(MyList.Rows(0).Item("chongkumak")) >= IIf(snYmd >= "20140701", 100000, 300000) Then
                    CashYong30Check = True
                    Exit For
                Else
                    CashYong30Check = False
                End If
                MyList.Dispose()
            End If
            MyList = Nothing


        Next i
        Return CashYong30Check
    End Function

    ''' <summary>
    ''' Each checked row up to the last data row is read from st{year} and added into sumstR. The
    ''' text then gets one line of 20 tab-separated values, starting and ending with 0, and 35 lines
    ''' of Bon, Chung, All100 and Bigup.
    ''' </summary>
    Private Sub stbLineSetting(ByRef stbLine As String)
        Dim rowi As Integer = 0

        Dim snYmd As String

        Dim stAuto As Double
        Dim stR As New stRecord
        Dim sumstR As New stRecord

        sumstR.Initialize()

        With sprMisu.ActiveSheet
            ' The loop stops at the last row holding data, so empty rows at the end are never
            ' read.
            Dim fIndex As Integer = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)

            rowi = 0
            Do While rowi <= fIndex

                If .Cells(rowi, Sp1.체크).Value <> False Then
                    ' Only the year is kept. It names the st table and is passed to
                    ' stReadFromAuto, which takes its first four characters again.
                    snYmd = Microsoft.VisualBasic.Left(.Cells(rowi, Sp1.수납일자).Value, 4)
                    ' TableCreate runs for each checked row before that row's table is read.
                    Call TableCreate(myCon, "sunap", WSREC.DBDir, "st" & Mid(snYmd, 1, 4))

                    Dim ilsu As String = Trim(.Cells(rowi, Sp1.일수).Value)
                    stAuto = 0
                    ' When 일수 is "2", the key comes from the 수납금액 column, otherwise from 미수액. A
                    ' zero or non-numeric value skips the row.
                    If Trim(ilsu) = "2" Then
                        If IsNumeric(.Cells(rowi, Sp1.수납금액).Value) Then
                            stAuto = CDbl(.Cells(rowi, Sp1.수납금액).Value)
                        End If
                    Else
                        If IsNumeric(.Cells(rowi, Sp1.미수액).Value) Then
                            stAuto = CDbl(.Cells(rowi, Sp1.미수액).Value)
                        End If
                    End If
                    If Not stAuto = 0 Then
                        If stReadFromAuto(stAuto, snYmd, stR) Then
                            ' A key with no matching st row adds nothing to the totals.
                            Call stRecordSum(sumstR, stR, snbR.snYmd)
                        End If
                    End If
                End If

                rowi = rowi + 1
            Loop
        End With

        stbLine = 0 & vbTab &
                sumstR.gasanYul & vbTab &
                sumstR.drugMargin & vbTab &
                sumstR.Schong & vbTab &
                sumstR.ChongKumak & vbTab &
                sumstR.bonKumak & vbTab &
                sumstR.chungKumak & vbTab

        stbLine = stbLine &
                sumstR.JangKumak & vbTab &
                sumstR.jiwonKumak & vbTab &
                sumstR.allKumak & vbTab &
                sumstR.bigupKumak & vbTab &
                sumstR.AllChongKumak & vbTab &
                sumstR.AChongKumak & vbTab

        stbLine = stbLine &
                sumstR.BChongKumak & vbTab &
                sumstR.bChungKumak & vbTab &
                sumstR.pregKumak & vbTab &
                sumstR.pregBigup & vbTab &
                sumstR.DaebulKumak & vbTab &
                sumstR.sangKumak & vbTab &
                0


        stbLine = stbLine & vbCrLf

        ' The order of these calls sets the line order of the text. It differs from the order in
        ' stRecordSum, which only adds fields and so does not depend on order.
        Call stbSubLineSetting(stbLine, sumstR.jinR)
        Call stbSubLineSetting(stbLine, sumstR.ib1R)
        Call stbSubLineSetting(stbLine, sumstR.ib2R)
        Call stbSubLineSetting(stbLine, sumstR.ibR)
        Call stbSubLineSetting(stbLine, sumstR.dietR)

        Call stbSubLineSetting(stbLine, sumstR.toyak2R)
        Call stbSubLineSetting(stbLine, sumstR.toyak1R)
        Call stbSubLineSetting(stbLine, sumstR.jusa2R)
        Call stbSubLineSetting(stbLine, sumstR.jusa1R)
        Call stbSubLineSetting(stbLine, sumstR.machiR)

        Call stbSubLineSetting(stbLine, sumstR.susulR)
        Call stbSubLineSetting(stbLine, sumstR.labR)
        Call stbSubLineSetting(stbLine, sumstR.xrayR)
        Call stbSubLineSetting(stbLine, sumstR.xraychiryoR)
        Call stbSubLineSetting(stbLine, sumstR.jaeryoR)

        Call stbSubLineSetting(stbLine, sumstR.ihakR)
        Call stbSubLineSetting(stbLine, sumstR.jongR)
        Call stbSubLineSetting(stbLine, sumstR.bloodR)
        Call stbSubLineSetting(stbLine, sumstR.ctR)
        Call stbSubLineSetting(stbLine, sumstR.mriR)

        Call stbSubLineSetting(stbLine, sumstR.petR)
        Call stbSubLineSetting(stbLine, sumstR.sonoR)
        Call stbSubLineSetting(stbLine, sumstR.boR)
        Call stbSubLineSetting(stbLine, sumstR.kitaR)
        Call stbSubLineSetting(stbLine, sumstR.ldrgR)

        Call stbSubLineSetting(stbLine, sumstR.hsisulR)
        Call stbSubLineSetting(stbLine, sumstR.hmulriR)
        Call stbSubLineSetting(stbLine, sumstR.hchupyakR)
        Call stbSubLineSetting(stbLine, sumstR.belowR)
        Call stbSubLineSetting(stbLine, sumstR.npR)

        Call stbSubLineSetting(stbLine, sumstR.ldrgchongR)
        Call stbSubLineSetting(stbLine, sumstR.wdrgR)
        Call stbSubLineSetting(stbLine, sumstR.drgR)
        Call stbSubLineSetting(stbLine, sumstR.totalR)
        Call stbSubLineSetting(stbLine, sumstR.certR)
    End Sub

    ''' <summary>
    ''' Appends one line ending in CRLF. selectKumak is added in stSubRecordSum but is not written
    ''' here.
    ''' </summary>
    Private Sub stbSubLineSetting(ByRef stbLine As String, ByVal subR As hKumakRecord)
        stbLine = stbLine & subR.Bon & vbTab &
                    subR.Chung & vbTab &
                    subR.All100 & vbTab &
                    subR.Bigup & vbCrLf
    End Sub

    ''' <summary>
    ''' stR is initialized first, so a False return leaves the caller with an empty record. Only the
    ''' first matching row is converted.
    ''' </summary>
    Private Function stReadFromAuto(ByVal snAuto As Double, ByVal Snymd As String, ByRef stR As stRecord) As Boolean
        stR.Initialize()

        Dim DbNm As String = "st" & Microsoft.VisualBasic.Left(Snymd, 4)
        Dim SqlString As String
        SqlString = " SELECT * FROM " & DbNm & " "
        ' The Double key is joined straight into the SQL text, so its string form decides the
        ' match.
        SqlString = SqlString & " WHERE st_snauto = " & snAuto & " "


        Dim MyList As DataTable

        MyList = My_SELECT(myCon, SqlString, WSREC.DBDir)

        If MyList.Rows.Count <= 0 Then Return False

        stR = stReadFromRs(MyList.Rows(0))
        MyList = Nothing
        Return True
    End Function
    ''' <summary>
    ''' Adds each of the four amounts and selectKumak into the running total.
    ''' </summary>
    Private Sub stSubRecordSum(ByRef tsubR As hKumakRecord, ByVal subR As hKumakRecord)
        tsubR.Bon += subR.Bon
        tsubR.Chung += subR.Chung
        tsubR.All100 += subR.All100
        tsubR.Bigup += subR.Bigup
        tsubR.selectKumak += subR.selectKumak
    End Sub
    Private Sub stRecordSum(ByRef tstR As stRecord, ByVal stR As stRecord, ByVal Ymd As String)

        Call stSubRecordSum(tstR.jinR, stR.jinR)
        Call stSubRecordSum(tstR.ib1R, stR.ib1R)
        Call stSubRecordSum(tstR.ib2R, stR.ib2R)
        Call stSubRecordSum(tstR.ibR, stR.ibR)
        Call stSubRecordSum(tstR.dietR, stR.dietR)

        Call stSubRecordSum(tstR.toyak1R, stR.toyak1R)
        Call stSubRecordSum(tstR.toyak2R, stR.toyak2R)
        Call stSubRecordSum(tstR.jusa1R, stR.jusa1R)
        Call stSubRecordSum(tstR.jusa2R, stR.jusa2R)
        Call stSubRecordSum(tstR.machiR, stR.machiR)

        Call stSubRecordSum(tstR.susulR, stR.susulR)
        Call stSubRecordSum(tstR.labR, stR.labR)
        Call stSubRecordSum(tstR.xrayR, stR.xrayR)
        Call stSubRecordSum(tstR.xraychiryoR, stR.xraychiryoR)
        Call stSubRecordSum(tstR.jaeryoR, stR.jaeryoR)

        Call stSubRecordSum(tstR.ihakR, stR.ihakR)
        Call stSubRecordSum(tstR.jongR, stR.jongR)
        Call stSubRecordSum(tstR.ctR, stR.ctR)
        Call stSubRecordSum(tstR.mriR, stR.mriR)
        Call stSubRecordSum(tstR.petR, stR.petR)

        Call stSubRecordSum(tstR.sonoR, stR.sonoR)
        Call stSubRecordSum(tstR.boR, stR.boR)
        Call stSubRecordSum(tstR.bloodR, stR.bloodR)
        Call stSubRecordSum(tstR.kitaR, stR.kitaR)
        Call stSubRecordSum(tstR.hsisulR, stR.hsisulR)

        Call stSubRecordSum(tstR.hmulriR, stR.hmulriR)
        Call stSubRecordSum(tstR.hchupyakR, stR.hchupyakR)
        Call stSubRecordSum(tstR.ldrgR, stR.ldrgR)
        Call stSubRecordSum(tstR.certR, stR.certR)
        Call stSubRecordSum(tstR.belowR, stR.belowR)

        Call stSubRecordSum(tstR.npR, stR.npR)
        Call stSubRecordSum(tstR.drgR, stR.drgR)
        Call stSubRecordSum(tstR.ldrgchongR, stR.ldrgchongR)
        Call stSubRecordSum(tstR.wdrgR, stR.wdrgR)
        Call stSubRecordSum(tstR.totalR, stR.totalR)

        tstR.Ilsu += stR.Ilsu
        tstR.Schong += stR.Schong
        tstR.ChongKumak += stR.ChongKumak
        tstR.bonKumak += stR.bonKumak
        tstR.chungKumak += stR.chungKumak
        tstR.bigupKumak += stR.bigupKumak
        tstR.JangKumak += stR.JangKumak
        tstR.jiwonKumak += stR.jiwonKumak
        tstR.allKumak += stR.allKumak

        tstR.AllChongKumak += stR.AllChongKumak
        tstR.AChongKumak += stR.AChongKumak
        tstR.BChongKumak += stR.BChongKumak
        tstR.bChungKumak += stR.bChungKumak

        tstR.pregKumak += stR.pregKumak
        tstR.pregBigup += stR.pregBigup

        tstR.DaebulKumak += stR.DaebulKumak
        tstR.sangKumak += stR.sangKumak
        tstR.drugMargin += stR.drugMargin
        ' gasanYul is not added but overwritten, so the last record summed wins. For example, 15
        ' then 20 leaves 20.
        tstR.gasanYul = stR.gasanYul
    End Sub


End Class
