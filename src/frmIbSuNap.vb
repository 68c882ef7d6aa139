' Takes an interim payment, deposit or refund for an admitted patient chart and hands it to the
' shared receipt-saving routine. The caller must run firstSetting first, because it fills the
' display fields and the Saup, Jinchal, Jongbl, Drg and Kwamok fields that later steps read. The
' three amount boxes feed sunapKumakCalculate, which shows the total and splits out VAT. Each
' action button passes its own btnGubun code to snbRecodeSetting, which checks the input, fills
' the module-level snbR record and builds snbLine. YongsuSaveStart then saves that line, and the
' form closes only when it reports success.
Imports cybeLio.modSunap
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon.csCombo
Imports pelnodexModComSpread.modComSpread
Imports pelnodexDrawPrint
Imports DevComponents.DotNetBar

Public Class frmIbSuNap
    Public Saup As String
    Public Jinchal As String
    Public Jongbl As String
    Public Drg As String
    Public Kwamok As String
    Public Jumin As String
    Private Hanbang As Boolean

    ''' <summary>
    ''' Returns True unconditionally once the form is populated. Ibymd and bsCode are numeric
    ''' strings that get display masks here, so an 8-digit yyyyMMdd value gains dashes.
    ''' snbRecodeSetting strips those dashes and slashes again before saving.
    ''' </summary>
    Public Function firstSetting(ByVal Chart As String, ByVal Yuhyung As String _
    , ByVal Suname As String, ByVal Ibymd As String, ByVal bsCode As String _
    , ByVal tSaup As String, ByVal tJinchal As String, ByVal tJongbl As String, ByVal tDrg As String _
    , ByVal tKwamok As String, ByVal tJumin As String) As Boolean
        Dim CheckNo As String = ""
        Dim AuthGu1 As String = ""
        Dim AuthGu2 As String = ""

        txtChart.Text = Chart
        txtYuhyung.Text = Yuhyung
        txtSuname.Text = Suname
        txtIbymd.Text = Format(myVal(Ibymd), "0000-00-00")
        txtBsCode.Text = Format(myVal(bsCode), "000/0000/00")

        Saup = tSaup
        Jinchal = tJinchal
        Jongbl = tJongbl
        Drg = tDrg
        Kwamok = tKwamok

        ' Hanbang comes from the per-Saup setup flag and decides which list jinchalComboSet
        ' builds.
        Hanbang = (UCase(WKSREC(Saup).kSetup11) = "Y")

        ' The stored receipt settings for the chart are loaded only when the first character of
        ' Setup230 is not "Y". When no identity number is stored, the passed-in tJumin fills the
        ' box instead.
        If Strings.Left(WSREC.Setup230, 1) <> "Y" Then
            Call WjEtc10Read(Chart, CheckNo, AuthGu1, AuthGu2)

            If Val(AuthGu1) = 1 Then
                optCashGubun1_2.Checked = True
            End If

            If Val(AuthGu2) = 1 Then
                optCashGubun2_1.Checked = True
            End If

            txtCheckNO.Text = CheckNo
            If Trim(CheckNo) = "" Then txtCheckNO.Text = tJumin
        End If

        txtDamdang.Text = USERNAME

        ' The period runs from the admission date to today, and the receipt date defaults to
        ' today.
        dtpSymd.Value = Format(myVal(Ibymd), "0000-00-00")
        dtpEymd.Value = Format(Date.Now, "yyyy-MM-dd")
        dtpYmd.Value = Format(Date.Now, "yyyy-MM-dd")

        comboSet()
        SpreadSetCursor(Me)
        ' The receipt number is looked up for today's yyyyMMdd date.
        txtNumber.Text = maxYongsuNumberSeek(Format(Date.Now, "yyyyMMdd"))

        jinchalComboSet(Format(Now, "yyyyMMdd"), cmbJinchal, False, Hanbang)
        ' The combo text is the two-character code followed by the looked-up name, because
        ' snbRecodeSetting reads the code back with Left(...,2).
        cmbJinchal.Text = Jinchal & " " & jinchalMyungSeek(Jinchal, Format(dtpYmd.Value, "yyyyMMdd"), "")
        optHan.Checked = Hanbang

        ' The Jinchal selector panel is shown only when Setup100 is not "T" and one of the two
        ' Han-flag combinations holds. Otherwise it keeps its designer visibility.
        If UCase(WSREC.Setup100) <> "T" Then
            If ((WSREC.HanLocalYn = False) And (WSREC.HanbangYn = True)) Or ((WSREC.HanLocalYn = True) And (UCase(WSREC.Setup18) = "Y")) Then
                spnlYH.Visible = True
                lblJinchal.Visible = True
                cmbJinchal.Visible = True
            End If
        End If

        firstSetting = True
    End Function

    ''' <summary>
    ''' Fills the fixed type and closing lists, which both carry a one-digit code before ". ". That
    ''' code is saved through Left(...,1). It then lets magamGubunSetting override the default "2.
    ''' 정상".
    ''' </summary>
    Private Sub comboSet()

        With cmbSunapgu
            .Items.Clear()
            .Items.Add("3. 중간수납")
            .Items.Add("4. 보증금")
            .Items.Add("5. 환 불")
            .Text = "3. 중간수납"
        End With

        With cmbMagamgu
            .Items.Clear()
            .Items.Add("1. 심야2")
            .Items.Add("2. 정상")
            .Items.Add("3. 심야1")
            .Text = "2. 정상"
        End With
        Call magamGubunSetting()

        bankComboSet(cmbBank)
    End Sub

    ''' <summary>
    ''' Picks the closing slot from the current clock time. Weekday with Sunday as the first day
    ''' returns 7 for Saturday. Saturday compares the time against SMagam, and other days compare it
    ''' against the time in characters 7–11 of PMagam. "HH:mm" strings are zero-padded, so text
    ''' comparison orders them correctly. For example, with PMagam starting "09:00" and a second
    ''' time of "18:00", a weekday at 20:15 gives index 2, 10:00 gives index 1, and 07:30 gives
    ''' index 0. When neither the Local nor the Setup173 condition holds, the default stays.
    ''' </summary>
    Private Sub magamGubunSetting()
        Dim nowWeekDay As Integer
        Dim PMagam As String
        Dim PMakamTime As String
        Dim SMagam As String
        Dim ViewTime As String

        nowWeekDay = Weekday(Date.Now, FirstDayOfWeek.Sunday)

        PMagam = Strings.Left(WSREC.PMagam, 5)
        PMakamTime = Mid(WSREC.PMagam, 7, 5)
        SMagam = Strings.Left(WSREC.SMagam, 5)

        ViewTime = Format(Date.Now, "HH:mm")

        If WSREC.Local = "M" Or (UCase(WSREC.Setup173) = "Y") Then
            If nowWeekDay = 7 Then
                If ViewTime >= PMagam And ViewTime < SMagam Then
                    cmbMagamgu.SelectedIndex = 1
                ElseIf ViewTime >= SMagam And ViewTime < "24:00" Then
                    cmbMagamgu.SelectedIndex = 2
                Else
                    cmbMagamgu.SelectedIndex = 0
                End If
            ElseIf nowWeekDay <> 7 Then
                If ViewTime >= PMagam And ViewTime < PMakamTime Then
                    cmbMagamgu.SelectedIndex = 1
                ElseIf ViewTime >= PMakamTime And ViewTime < "24:00" Then
                    cmbMagamgu.SelectedIndex = 2
                Else
                    cmbMagamgu.SelectedIndex = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unticking clears and locks the bank inputs. snbRecodeSetting reads them only when the box is
    ''' ticked.
    ''' </summary>
    Private Sub chkBank_CheckedChanged(sender As Object, e As EventArgs) Handles chkBank.CheckedChanged
        If chkBank.Checked = True Then
            cmbBank.Enabled = True
            dtpBankDate.Enabled = True
            txtPerson.Enabled = True
            dtpBankDate.Value = Format(Date.Now, "yyyy-MM-dd")
        Else
            cmbBank.Text = ""
            txtPerson.Text = ""
            cmbBank.Enabled = False
            dtpBankDate.Enabled = False
            txtPerson.Enabled = False
        End If
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter (13) or Down (40) recalculates and moves to the next control, and Up (38) moves back
    ''' with Shift+Tab.
    ''' </summary>
    Private Sub txtCashKumak_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCardKumak.KeyDown, txtCashYongKumak.KeyDown, txtCashKumak.KeyDown
        Select Case e.KeyCode
            Case 13, 40
                '계산
                Call sunapKumakCalculate()
                SendKeys.Send("{TAB}")
            Case 38
                SendKeys.Send("+{TAB}")
        End Select
    End Sub

    Private Sub txtCashKumak_LostFocus(sender As Object, e As EventArgs) Handles txtCardKumak.LostFocus, txtCashYongKumak.LostFocus, txtCashKumak.LostFocus
        Call sunapKumakCalculate()
    End Sub

    ''' <summary>
    ''' Non-numeric or empty boxes count as zero. VAT is split out only when nDuty is "1", treating
    ''' the total as 10% inclusive. For example, 11,000 gives 11,000/1.1 = 10,000, so VAT is 1,000
    ''' and the supply amount is 10,000. A zero total formats as an empty string under "#,###".
    ''' </summary>
    Private Sub sunapKumakCalculate()
        Dim CashKumak As Double = 0
        Dim CashYongKumak As Double = 0
        Dim cardKumak As Double = 0
        Dim SumKumak As Double = 0
        Dim Vat As Double = 0
        Dim Gongaek As Double = 0

        CashKumak = 0
        If IsNumeric(txtCashKumak.Text) Then CashKumak = CDbl(txtCashKumak.Text)

        CashYongKumak = 0
        If IsNumeric(txtCashYongKumak.Text) Then CashYongKumak = CDbl(txtCashYongKumak.Text)

        cardKumak = 0
        If IsNumeric(txtCardKumak.Text) Then cardKumak = CDbl(txtCardKumak.Text)

        SumKumak = CashKumak + CashYongKumak + cardKumak

        txtSunapKumak.Text = Format(SumKumak, "#,###")

        If nDuty = "1" Then
            Vat = SumKumak - Round((SumKumak) / 1.1, 0, False, "")
            Gongaek = SumKumak - Vat
            txtAmount.Text = Format(Gongaek, "#,###")
            txtVat.Text = Format(Vat, "#,###")
        End If
    End Sub

    Private Sub txtNumber_KeyDown(sender As Object, e As KeyEventArgs) Handles txtNumber.KeyDown, txtChamgo.KeyDown _
    , dtpBankDate.KeyDown, cmbBank.KeyDown, txtPerson.KeyDown, cmbSunapgu.KeyDown, cmbMagamgu.KeyDown _
    , dtpYmd.KeyDown, dtpEymd.KeyDown, dtpSymd.KeyDown, txtCheckNO.KeyDown, txtAmount.KeyDown, txtVat.KeyDown _
    , txtDamdang.KeyDown, txtSunapKumak.KeyDown

        Select Case e.KeyCode
            Case 13, 40
                '계산
                Call sunapKumakCalculate()
                SendKeys.Send("{TAB}")
            Case 38
                SendKeys.Send("+{TAB}")
        End Select
    End Sub

    ''' <summary>
    ''' btnGubun 3 saves without the card-approval step.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Dim snbLine As String = ""
        If snbRecodeSetting(3, snbLine) Then
            If YongsuSaveStart(snbLine, "", "", 0) Then
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' btnGubun 1 runs the card and cash approval check. After a successful save, the receipt
    ''' settings are written back for the chart only when chkChange is ticked and the number is not
    ''' the fixed national-tax number set by the No answer.
    ''' </summary>
    Private Sub cmdCashCardAuth_Click(sender As Object, e As EventArgs) Handles cmdCashCardAuth.Click
        Dim snbLine As String = ""

        If snbRecodeSetting(1, snbLine) Then
            If YongsuSaveStart(snbLine, "", "", 0) Then
                If chkChange.Checked = True And Trim(snbR.SinbunNum) <> "0100001234" Then
                    Call wjUpdate(snbR.SinbunNum & "|" & snbR.CashYongGubun & "|" & snbR.sPinYn, snbR.Chart)
                End If
                Me.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' btnGubun 2 saves and sets AuthPrint.
    ''' </summary>
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Dim snbLine As String = ""

        If snbRecodeSetting(2, snbLine) Then
            If YongsuSaveStart(snbLine, "", "", 0) Then
                Me.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns False and leaves snbLine untouched on any validation failure. On success it fills
    ''' the shared snbR record and has MakeSnbLine serialise it.
    ''' </summary>
    Private Function snbRecodeSetting(ByVal btnGubun As Integer, ByRef snbLine As String) As Boolean
        Dim AuthReturn As Boolean = False

        ' A code of "00" is accepted. Any other code must be numeric and at least 1, and the
        ' resolved Saup must also be at least 1.
        Jinchal = Strings.Left(cmbJinchal.Text, 2)

        If Trim(Jinchal) <> "00" Then
            If Val(Jinchal) < 1 Then snbRecodeSetting = False : Exit Function
        End If
        Saup = DoctorSaupSeek3(Jinchal, Format(dtpYmd.Value, "yyyyMMdd"), Kwamok)
        If Val(Saup) < 1 Then snbRecodeSetting = False : Exit Function

        With snbR
            .Jobgubun = 4
            .btnGubun = btnGubun

            .Saup = Trim(Saup)
            .Weibgu = "1"
            .Chart = Trim(txtChart.Text)
            .Suname = Trim(txtSuname.Text)
            .Yuhyung = Trim(txtYuhyung.Text)
            .Jinchal = Trim(Jinchal)
            .Kwamok = Trim(Kwamok)
            .Gonghyu = ""
            .drgCode = ""
            .BsCode = Replace(txtBsCode.Text, "/", "")
            .Jongbl = Trim(Jongbl)

            .snYmd = Format(dtpYmd.Value, "yyyyMMdd")
            .Symd = Format(dtpSymd.Value, "yyyyMMdd")
            .Eymd = Format(dtpEymd.Value, "yyyyMMdd")
            .Sunapgu = Strings.Left(cmbSunapgu.Text, 1)
            .Magamgu = Strings.Left(cmbMagamgu.Text, 1)
            .jYmd = Replace(txtIbymd.Text, "-", "")
            .Reprint = 0
            .CashAuth = 0

            .Cash = 0
            If IsNumeric(txtCashKumak.Text) Then .Cash = CDbl(txtCashKumak.Text)
            .Card = 0
            If IsNumeric(txtCardKumak.Text) Then .Card = CDbl(txtCardKumak.Text)
            .CashYongKumak = 0
            If IsNumeric(txtCashYongKumak.Text) Then .CashYongKumak = CDbl(txtCashYongKumak.Text)

            ' The total is rebuilt from the boxes rather than taken from txtSunapKumak, so it
            ' holds even if the total box was not refreshed.
            .SnHap = .Cash + .CashYongKumak + .Card
            If .SnHap = 0 Then
                Msg("수납할 금액을 입력하세요.!!", MessageBoxButtons.OK, 1, "")
                snbRecodeSetting = False
                Exit Function
            End If

            Select Case btnGubun
                Case 1
                    If Not CashCardAuthCheck(.CashYongKumak, .Card, AuthReturn, .CardAuth) Then
                        snbRecodeSetting = False
                        Exit Function
                    End If
                Case Else
            End Select

            ' Unless Setup230 starts with "Y", plain cash is turned into a cash-receipt amount.
            ' For example, cash 50,000 with 20,000 already marked for a receipt becomes 70,000
            ' receipt cash and 0 cash, with CashAuth 2. Cancel aborts the whole payment.
            If (.Cash > 0 Or .CashYongKumak > 0) And UCase(Strings.Left(WSREC.Setup230, 1)) <> "Y" Then
                If .Cash > 0 Then
                    Dim retVal As Integer
                    retVal = MsgBox("2014년 7월 1일 부터 진료총액 10만원이상 금액은 현금영수증 발행 의무화 대상입니다." & vbNewLine & _
                                    "환자의 신분확인번호로 현금영수증을 발행하시겠습니까?" & vbNewLine & vbNewLine & _
                                    " ( `Yes` => 환자 주민번호로 승인 " & vbNewLine & _
                                    "  `No` => 국세청 대표 번호(010-000-1234)로 승인" & vbNewLine & _
                                    "  `Cancel` => 수납취소 )", vbYesNoCancel, "예 시 회 사 (주)")

                    If retVal = vbCancel Then
                        snbRecodeSetting = False
                        Exit Function
                    End If

                    .CashYongKumak = .CashYongKumak + .Cash
                    .Cash = 0

                    If retVal = vbNo Then
                        txtCheckNO.Text = "0100001234"
                    End If

                    .CashYongGubun = "0"
                    .sPinYn = "1"
                    .CashAuth = 2

                ElseIf .CashYongKumak > 0 Then
                    .CashAuth = 1
                End If
            End If

            ' An identity number already present in snbR is kept. Otherwise the text box supplies
            ' it, and an empty value aborts. The radio buttons then set CashYongGubun and sPinYn,
            ' replacing the values assigned in the prompt branch.
            If .CashAuth > 0 Then
                If Trim(.SinbunNum) = "" Then
                    .SinbunNum = Trim(txtCheckNO.Text)
                    If Trim(.SinbunNum) = "" Then
                        MsgBox("현금영수증인경우 신분확인번호를 입력하셔야합니다.!!", vbInformation, "예 시 회 사 (주)")
                        snbRecodeSetting = False
                        Exit Function
                    End If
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

            .DcKum = 0
            .NotNapbu = 0
            .TongYN = ""
            .TongJangNum = ""
            .TongInname = ""
            .TongInymd = ""

            ' A bank transfer records the selected account, the depositor and the date. TongKumak
            ' is taken after the cash move above, so it includes cash that was turned into a
            ' receipt amount.
            If chkBank.Checked = True Then
                .TongYN = "Y"
                .TongJangNum = SelectedValue(cmbBank, 0)
                .TongInname = Trim(txtPerson.Text)
                .TongInymd = Format(dtpBankDate.Value, "yyyyMMdd")

                Call TongJangInfoSearch(.TongJangNum, .TongBank, .TongAccount, .TongAcctName)

                .TongKumak = CStr(.Cash + .CashYongKumak)
            End If

            .GongAmt = 0
            If IsNumeric(txtAmount.Text) Then .GongAmt = CDbl(txtAmount.Text)
            .Vat = 0
            If IsNumeric(txtVat.Text) Then .Vat = CDbl(txtVat.Text)

            .DutyYn = nDuty
            .User = Trim(txtDamdang.Text)

            ' Reprint was set to 0 above, so the note gets the type label, taken from character 3
            ' onward of the combo text, ahead of the user's note.
            If .Reprint = 0 Then
                .Chamgo = "⊙ " & Mid(cmbSunapgu.Text, 3) & vbNewLine & Trim(txtChamgo.Text)
            Else
                .Chamgo = Trim(txtChamgo.Text)
            End If

            .AuthMsg = True
            .AuthPrint = False
            ' A receipt is printed for button codes 1 and 2, or for save when the prompt produced
            ' CashAuth 2.
            If .CashAuth = 2 Or (.btnGubun = 1 Or .btnGubun = 2) Then
                .AuthPrint = True
            End If
            .ComputerName = COMNAME
        End With

        Call MakeSnbLine(snbLine)
        snbRecodeSetting = True

    End Function

    ''' <summary>
    ''' Reformats the amount with thousands separators. IsNumeric and CDbl still accept the commas,
    ''' so the later parsing keeps working. The late-bound sender.text relies on Option Strict being
    ''' off.
    ''' </summary>
    Private Sub txtCashKumak_Leave(sender As Object, e As EventArgs) Handles txtCashKumak.Leave, txtCashYongKumak.Leave, txtCardKumak.Leave
        If IsNumeric(sender.text) Then
            sender.text = Format(CDbl(sender.text), "#,##0")
        End If
    End Sub
    ''' <summary>
    ''' Reads the Han option rather than optYang itself, then rebuilds the Jinchal list for the
    ''' selected receipt date.
    ''' </summary>
    Private Sub optYang_CheckedChanged(sender As Object, e As EventArgs) Handles optYang.CheckedChanged
        Hanbang = optHan.Checked
        jinchalComboSet(Format(dtpYmd.Value, "yyyyMMdd"), cmbJinchal, False, Hanbang)
    End Sub

End Class
