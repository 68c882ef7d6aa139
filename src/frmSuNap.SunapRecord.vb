' Builds the outpatient payment record in snbR from the form's controls and the spread, then
' checks it and asks the user to confirm before saving. snbRecodeSetting resets snbR, fills it,
' and returns False as soon as a check fails or the user declines a prompt; a True result leaves
' snbR fully populated. The cash-receipt and bank-deposit steps must run in their fixed order,
' because later steps read values set by earlier ones. The rest of the file holds a print-preview
' handler, a helper that switches the action buttons on or off together, and a query that tells
' whether an sd row already exists for snRec's chart and date.
Option Strict Off
Option Explicit On

Imports cybeLio.modSunap
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon.csCombo
Imports pelnodexCalculateStructure.modCalc
Imports pelnodexVarSetup.modVarSetup
Imports pelnodexModCommon.modWinAPI
Imports pelnodexVarSetup
Imports pelnodexModCommon
Imports MySql.Data.MySqlClient

Partial Public Class frmSuNap
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' btnGubun is stored on the record and decides two things later on: value 1 adds the cash/card
    ''' authorisation check, and values 1 or 2 turn on AuthPrint.
    ''' </summary>
    Private Function snbRecodeSetting(ByVal btnGubun As Integer) As Boolean
        Dim nAns As Integer
        Dim cardFlg As Boolean = False

        snbR.Initialize()

        With snbR
            .Jobgubun = 2
            .btnGubun = btnGubun

            ' Only the first two characters of the combo text are kept as the business code, so a
            ' blank selection stops the save here.
            .Saup = Microsoft.VisualBasic.Left(cmbSaup.Text, 2)
            If Trim(.Saup) = "" Then
                Msg("사업자가 잘 못되었습니다.!!", MessageBoxButtons.OK, 1, "")
                Return False
            End If

            .Weibgu = "1"    '# 1.외래, 2.입원
            .Chart = Trim(txtChart.Text)
            .Suname = Trim(txtSuname.Text)
            .Yuhyung = Trim(txtYuhyung.Text)
            .Jinchal = Microsoft.VisualBasic.Left(cmbJinchal.Text, 2)
            .snYmd = Format(dtpSnymd.Value, "yyyyMMdd")
            .Symd = .snYmd
            .Eymd = .snYmd

            ' This runs before the Sunapgu and Magamgu checks, which read fields that this method
            ' does not set above.
            spreadToStructure()

            If Trim(.Sunapgu) <> "1" And Trim(.Sunapgu) <> "5" Then
                Msg("수납구분을 확인하세요", MessageBoxButtons.OK, 1, "")
                Return False
            End If
            ' Val returns 0 for blank or non-numeric text, so anything outside 1 to 3 is rejected.
            If Val(.Magamgu) < 1 Or Val(.Magamgu) > 3 Then
                Msg("마감구분을 확인하세요", MessageBoxButtons.OK, 1, "")
                Return False
            End If

            '마감시점에서 개별적인 수납시 다른 마감구분으로 중복수납을 막기위한 안내메세지 표시
            If WSREC.Local = "M" OrElse UCase(WSREC.Setup173) = "Y" Then
                ' The previous closing code is compared as a string, so this is a lexical range
                ' test rather than a numeric one.
                If Trim(.prevMagamGu) >= "1" And Trim(.prevMagamGu) <= "3" Then
                    If Trim(.Magamgu) <> Trim(.prevMagamGu) Then
                        If MsgBox("해당건은 마감구분이 `" & .prevMagamGu & " " & magamGubunNameSeek(.prevMagamGu) & "`으로 수납된 건이 존재합니다.!!" & vbCrLf & _
                                  "그래도, 계속하시겠습니까?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "예 시 정 보 (주)") = MsgBoxResult.No Then
                            Return False
                        End If
                    End If
                End If
            End If

            ' The sum covers the current card, cash, cash-receipt, discount and unpaid amounts
            ' plus the earlier amounts in saR. For example, a receipt of 50000 paid as 30000 card
            ' and 20000 cash matches. A mismatch only warns, and the user can still go on.
            If .yongsuKumak <> .Card + .Cash + .CashYongKumak + .DcKum + .misuKumak + saR.prevSunapKumak + saR.prevMisuKumak + saR.prevDcKumak Then
                nAns = MsgBox("영수금액과 수납금액이 맞지 않습니다!" & vbCrLf & " 수납금액을 확인 하세요!" & vbCrLf & vbCrLf & "그래도, 계속하시겠습니까?", MsgBoxStyle.YesNo, "예 시 정 보 (주)")
                If nAns = MsgBoxResult.No Then
                    Return False
                End If
            End If
            Select Case btnGubun
                Case 1   'cmdFastSave
                    ' A False result from the authorisation check cancels the whole record.
                    If Not CashCardAuthCheck(.CashYongKumak, .Card, cardFlg, .CardAuth) Then Return False
            End Select

            '# 현금영수기 관련
            If (.Cash > 0 Or .CashYongKumak > 0) And UCase(WSREC.Setup230) <> "Y" Then
                ' When cash is paid and the total or the patient share is 100000 or more, Cancel
                ' aborts. Yes and No both move the cash into the receipt amount. For example, Cash
                ' 30000 becomes CashYongKumak 30000, Cash becomes 0, and CashAuth is set to 2.
                If .Cash > 0 Then
                    If saR.chongKumak >= 100000 Or saR.bonKumak >= 100000 Then
                        '# 2014년 7월 1일부로 총액 10만원 이상 현금영수증 발행및 고지 의무대상
                        nAns = MsgBox("2014년 7월 1일 부터 진료총액 10만원이상 금액은 현금영수증 발행 의무화 대상입니다." & vbCrLf & _
                                      "환자의 신분확인번호로 현금영수증을 발행하시겠습니까?" & vbCrLf & vbCrLf & _
                                      " ( `Yes` => 환자 주민번호로 승인 " & vbCrLf & _
                                      "  `No` => 국세청 대표 번호(010-000-1234)로 승인" & vbCrLf & _
                                      "  `Cancel` => 수납취소 )", MsgBoxStyle.YesNoCancel, "예 시 정 보 (주)")
                        Select Case nAns
                            Case MsgBoxResult.Cancel
                                Return False
                        End Select
                        .CashYongKumak += .Cash
                        .Cash = 0
                        '# 만약 사용자가 '아니오'를 하게되면 국세청 대표 번호를 신분확인번호로 설정하고 결제를 한다
                        If nAns = MsgBoxResult.No Then txtCheckNO.Text = "0100001234"

                        .CashYongGubun = "0"
                        .sPinYn = "1"    '# 소득 공제용
                        .CashAuth = 2
                    Else
                        ' Below the threshold, a receipt is requested (CashAuth 1) only if a
                        ' receipt amount was already entered.
                        If .CashYongKumak > 0 Then .CashAuth = 1
                    End If
                ElseIf .CashYongKumak > 0 Then
                    .CashAuth = 1
                End If
            End If


            ' When a receipt is requested, CashYongGubun and sPinYn are set again from the option
            ' buttons, which replaces the values set in the threshold branch.
            If .CashAuth > 0 Then
                If Trim(.SinbunNum) = "" Then
                    .SinbunNum = Trim(txtCheckNO.Text)

                    If Trim(.SinbunNum) = "" Then
                        MsgBox("현금영수증인경우 신분확인번호를 입력하셔야합니다.!!", MsgBoxStyle.Information, "예 시 정 보 (주)")
                        Return False
                    End If
                End If
                .CashYongGubun = "0"
                If optCashGubun1_2.Checked = True Then
                    .CashYongGubun = "1"
                End If

                .sPinYn = "0" '# 소득 공제용
                If optCashGubun2_1.Checked = True Then
                    .sPinYn = "1"    '# 소득 공제용
                End If
            Else
                ' With no receipt requested, the receipt fields are cleared so stale values are
                ' not saved.
                .CashYongGubun = ""
                .sPinYn = ""
                .SinbunNum = ""
            End If

            .cardManual = "0"
            If chkCardManual.Checked = True Then .cardManual = "1"

            ' The bank fields are cleared first, so leaving the bank box unchecked saves them
            ' blank.
            .TongYN = ""
            .TongJangNum = ""
            .TongInname = ""
            .TongInymd = ""

            If chkBank.Checked = True Then
                If (.Cash + .CashYongKumak) <= 0 Then
                    MsgBox("현금이나 현금영수증 금액이 존재하는 경우만 통장입금으로 선택할 수 있습니다.!!", MsgBoxStyle.Information, "예 시 정 보 (주)")
                    Return False
                End If

                .TongYN = "Y"
                .TongJangNum = CStr(csCombo.SelectedValue(cmbBank, 0))
                .TongInname = Trim(txtPerson.Text)
                .TongInymd = Format(dtpBankDate.Value, "yyyyMMdd")

                If Trim(.TongJangNum) = "" Then
                    MsgBox("통장을 선택하셔야합니다.!!", MsgBoxStyle.Information, "예 시 정 보 (주)")
                    Return False
                End If
                If Trim(.TongInname) = "" Then
                    MsgBox("통장 입금자를 입력하셔야합니다.!!", MsgBoxStyle.Information, "예 시 정 보 (주)")
                    Return False
                End If
                ' The yyyyMMdd digits are reshaped to yyyy-MM-dd so IsDate can check that they
                ' form a real date.
                If Not IsDate(Format(Val(.TongInymd), "0000-00-00")) Then
                    MsgBox("통장 입금일자를 확인하세요.!!", MsgBoxStyle.Information, "예 시 정 보 (주)")
                    Return False
                End If
            End If

            .DutyYn = saR.Duty

            .Chamgo = Trim(txtMemo.Text)

            '# 수납후 창을 닫았을때 메세지 출력?
            .AuthMsg = True

            '# 처방출력 여부
            .AuthPrint = False

            ' A receipt raised by the threshold prompt or a save through button 1 or 2 asks for
            ' the prescription to be printed.
            If .CashAuth = 2 Or .btnGubun = 1 Or .btnGubun = 2 Then
                .AuthPrint = True
            End If

            .ComputerName = COMNAME

        End With

        Return True

    End Function

    Private Sub cmdPerview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPerview.Click
        ' In Hanbang mode the preview does nothing.
        If Hanbang = True Then
            Exit Sub
        End If

        PrescriptionPrint(True)

    End Sub

    ''' <summary>
    ''' Enables or disables the five action buttons together.
    ''' </summary>
    Private Sub buttonEnabled(ByVal nEnabled As Boolean)

        cmdCashBill.Enabled = nEnabled
        cmdPrint.Enabled = nEnabled
        cmdCherPrint.Enabled = nEnabled
        cmdSave.Enabled = nEnabled
        cmdExit.Enabled = nEnabled

    End Sub

    ''' <summary>
    ''' Returns True when the sd table has any row with snRec's chart and Ymd, and False when the
    ''' query returns no rows; both values are escaped before they go into the SQL.
    ''' </summary>
    Private Function SdDuplicationCheck() As Boolean

        Dim sqlstmt As String
        Dim rsResult As DataTable

        SdDuplicationCheck = False

        sqlstmt = " SELECT * FROM sd "
        sqlstmt = sqlstmt & " WHERE sd_chart = '" & MySqlHelper.EscapeString(snRec.Chart & "") & "' "
        sqlstmt = sqlstmt & " AND sd_ymd = '" & MySqlHelper.EscapeString(snRec.Ymd & "") & "' "
        rsResult = My_SELECT(myCon, sqlstmt, WSREC.DBDir)

        If rsResult.Rows.Count <> 0 Then SdDuplicationCheck = True

    End Function

End Class
