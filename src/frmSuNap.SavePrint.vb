' The three button handlers finish an outpatient payment, and each follows the same sequence. It
' fills snbR through snbRecodeSetting with a mode code (2 print, 4 cherPrint, 3 save). It stops on
' card amounts that must go through another path, and requires care admission for Yuhyung "05"
' patients. It then saves through YongsuBillSaveStart and runs wjUpdate and SdDelete after a
' successful save, then closes the form. spreadToStructure copies the fixed rows of sprSn's first
' column into the shared snbR record, which every handler reads afterwards together with snRec,
' WSREC and WKSREC.
Option Strict Off
Option Explicit On

Imports pelnodexModCommon

Partial Public Class frmSuNap
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click

        Dim rtn As Boolean

        ' The mode code 2 given here is the same one passed to YongsuBillSaveStart below; if
        ' building snbR fails, nothing else runs and the buttons are untouched.
        If Not snbRecodeSetting(2) Then Exit Sub

        If snbR.Card > 0 Then

            ' A card amount is refused when Setup99 has "Y" at position 3 and a non-blank value in
            ' positions 5 to 12; for example "abYx12345678" gives "Y" and "12345678", so the user
            ' is sent to the cash/card approval button instead.
            If UCase(Mid(WSREC.Setup99, 3, 1)) = "Y" And Trim(Mid(WSREC.Setup99, 5, 8)) <> "" Then
                MsgBox("카드란에 금액이 있습니다.!" & vbCrLf & vbCrLf & _
                        "[현금/카드 승인] 버튼을 이용하세요!!", MsgBoxStyle.Information, "예 시 시 스 템 (주)")
                Exit Sub
            End If

            ' When CardAuthCheck returns False, the message says a card approval already exists
            ' and must be cancelled from the receipt first.
            If Not CardAuthCheck() Then
                MsgBox(" 카드 승인 내역이 존재 합니다." & vbCrLf & vbCrLf & _
                       "영수증에서 카드승인 취소를 먼저 하세요!", MsgBoxStyle.Information, "예 시 시 스 템 (주)")
                Exit Sub
            End If
        End If

        ' Buttons are disabled from here on, so every later early exit re-enables them before
        ' leaving; the exits above this point need no re-enable.
        buttonEnabled(False)

        '2007년 7월 1일부터 의료급여환자(1종)은 원무과에서 진료확인을 받아야 한다..
        If Trim(snRec.Yuhyung) = "05" And Trim(snRec.Ymd) >= "20070701" And (Trim(snbR.Sunapgu) = "1" Or Trim(snbR.Sunapgu) = "5") Then
            ' Only a station whose Setup61 is "Y" can run careAdmission; any other station is told
            ' approval cannot be obtained on this computer and the payment stops.
            If UCase(WSREC.Setup61) = "Y" Then
                If careAdmission() = False Then
                    buttonEnabled(True)
                    Exit Sub
                End If
            Else
                buttonEnabled(True)
                MsgBox("2007년 7월 1일부터 의료급여환자는 진료승인을 받아야 합니다.!!" & vbCrLf & _
                        "현컴퓨터에서는 승인을 받을수 없습니다.!! 환경설정을 확인하세요.!!", MsgBoxStyle.Information, "예 시 시 스 템 (주)")
                Exit Sub
            End If
        End If

        ' Text comparison means Sunapgu "1" to "4" print the prescription and "5" or higher do
        ' not; the print happens before the save, so it is not undone if the save fails.
        If Trim(snbR.Sunapgu) < "5" Then
            If Not Hanbang Then
                Call PrescriptionPrint(False)
            End If
        End If


        ' The print handlers pass False as the twelfth argument, while cmdSave passes True; a
        ' False result leaves the form open with buttons restored.
        rtn = YongsuBillSaveStart(snRec, 2, snbR.Card, snbR.Cash, snbR.CashYongKumak, snbR.DcKum, snbR.dcSayu, snbR.misuKumak, snbR.misuSayu, _
                                    snbR.Sunapgu, snbR.Magamgu, False, snbR.Chamgo, snbR.CashYongGubun, snbR.sPinYn, snbR.SinbunNum, snbR.TongYN, snbR.TongJangNum, snbR.TongInname, snbR.TongInymd, _
                                    snbR.cardManual)


        If rtn = False Then
            buttonEnabled(True)
            Exit Sub
        End If

        ' wjUpdate receives SinbunNum, CashYongGubun and sPinYn joined by "|" (for example
        ' "X|Y|Z") keyed by chart, and only when chkChange is ticked and SinbunNum differs from
        ' the fixed value.
        If chkChange.Checked And Trim(snbR.SinbunNum) <> "0100001234" Then
            If chkChange.Checked And Trim(snbR.SinbunNum) <> "0100001234" Then
                Call wjUpdate(snbR.SinbunNum & "|" & snbR.CashYongGubun & "|" & snbR.sPinYn, snbR.Chart)
            End If
        End If

        ' SdDelete runs only after a successful save.
        Call SdDelete()

        buttonEnabled(True)

        ' For site snRec.Saup with kSetup10 "M" or kSetup28 "Y" and Weibgu "2", a remaining
        ' waiting-payment item for the same patient is only reported; the form still closes.
        If (UCase(Trim(WKSREC(snRec.Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(snRec.Saup).kSetup28)) = "Y") And Trim(snRec.Weibgu) = "2" Then
            If SdDuplicationCheck() Then
                MsgBox(saR.Suname & "( " & snRec.Chart & " ) 님의 수납대기 건이 존재합니다." & vbCrLf & vbCrLf & "확인하세요!", MsgBoxStyle.Information, "예 시 시 스 템 (주)")
            End If
        End If

        Me.Close()

    End Sub
    ''' <summary>
    ''' The sequence is the same as cmdPrint, except that it uses mode 4 and prints the prescription
    ''' for every Sunapgu when not Hanbang.
    ''' </summary>
    Private Sub cmdCherPrint_Click(sender As Object, e As EventArgs) Handles cmdCherPrint.Click

        Dim rtn As Boolean

        If Not snbRecodeSetting(4) Then Exit Sub

        If snbR.Card > 0 Then

            If UCase(Mid(WSREC.Setup99, 3, 1)) = "Y" And Trim(Mid(WSREC.Setup99, 5, 8)) <> "" Then
                MsgBox("카드란에 금액이 있습니다.!" & vbCrLf & vbCrLf & _
                        "[현금/카드 승인] 버튼을 이용하세요!!", MsgBoxStyle.Information, "예 시 시 스 템 (주)")
                Exit Sub
            End If


            If Not CardAuthCheck() Then
                MsgBox(" 카드 승인 내역이 존재 합니다." & vbCrLf & vbCrLf & _
                       "영수증에서 카드승인 취소를 먼저 하세요!", MsgBoxStyle.Information, "예 시 시 스 템 (주)")
                Exit Sub
            End If
        End If

        buttonEnabled(False)

        '2007년 7월 1일부터 의료급여환자(1종)은 원무과에서 진료확인을 받아야 한다..
        If Trim(snRec.Yuhyung) = "05" And Trim(snRec.Ymd) >= "20070701" And (Trim(snbR.Sunapgu) = "1" Or Trim(snbR.Sunapgu) = "5") Then
            If UCase(WSREC.Setup61) = "Y" Then
                If careAdmission() = False Then
                    buttonEnabled(True)
                    Exit Sub
                End If
            Else
                buttonEnabled(True)
                MsgBox("2007년 7월 1일부터 의료급여환자는 진료승인을 받아야 합니다.!!" & vbCrLf & _
                        "현컴퓨터에서는 승인을 받을수 없습니다.!! 환경설정을 확인하세요.!!", MsgBoxStyle.Information, "예 시 시 스 템 (주)")
                Exit Sub
            End If
        End If

        If Not Hanbang Then
            Call PrescriptionPrint(False)
        End If

        rtn = YongsuBillSaveStart(snRec, 4, snbR.Card, snbR.Cash, snbR.CashYongKumak, snbR.DcKum, snbR.dcSayu, snbR.misuKumak, snbR.misuSayu, _
                                    snbR.Sunapgu, snbR.Magamgu, False, snbR.Chamgo, snbR.CashYongGubun, snbR.sPinYn, snbR.SinbunNum, snbR.TongYN, snbR.TongJangNum, snbR.TongInname, snbR.TongInymd, _
                                    snbR.cardManual)

        If rtn = False Then
            buttonEnabled(True)
            Exit Sub
        End If

        If chkChange.Checked And Trim(snbR.SinbunNum) <> "0100001234" Then
            If chkChange.Checked And Trim(snbR.SinbunNum) <> "0100001234" Then
                Call wjUpdate(snbR.SinbunNum & "|" & snbR.CashYongGubun & "|" & snbR.sPinYn, snbR.Chart)
            End If
        End If


        Call SdDelete()

        buttonEnabled(True)

        If (UCase(Trim(WKSREC(snRec.Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(snRec.Saup).kSetup28)) = "Y") And Trim(snRec.Weibgu) = "2" Then
            If SdDuplicationCheck() Then
                MsgBox(saR.Suname & "( " & snRec.Chart & " ) 님의 수납대기 건이 존재합니다." & vbCrLf & vbCrLf & "확인하세요!", MsgBoxStyle.Information, "예 시 시 스 템 (주)")
            End If
        End If

        Me.Close()

    End Sub
    ''' <summary>
    ''' The sequence matches cmdPrint but uses mode 3, reports through Msg rather than MsgBox,
    ''' prints no prescription, and passes True to YongsuBillSaveStart.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click

        Dim rtn As Boolean

        With sprSn.Sheets(0)

            ' The cash-receipt amount in row 7 is taken before snbRecodeSetting runs; a
            ' non-numeric cell leaves the previous value in place.
            If IsNumeric(.Cells(7, 1).Value) = True Then
                snbR.CashYongKumak = .Cells(7, 1).Value
            End If

        End With

        If Not snbRecodeSetting(3) Then Exit Sub

        If snbR.Card > 0 Then

            If UCase(Mid(WSREC.Setup99, 3, 1)) = "Y" And Trim(Mid(WSREC.Setup99, 5, 8)) <> "" Then
                Call Msg("카드란에 금액이 있습니다.!" & vbCrLf & vbCrLf & _
                        "[현금/카드 승인] 버튼을 이용하세요!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If

            If Not CardAuthCheck() Then
                Call Msg(" 카드 승인 내역이 존재 합니다." & vbCrLf & vbCrLf & _
                       "영수증에서 카드승인 취소를 먼저 하세요!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
        End If

        buttonEnabled(False)

        '2007년 7월 1일부터 의료급여환자(1종)은 원무과에서 진료확인을 받아야 한다..
        If Trim(snRec.Yuhyung) = "05" And Trim(snRec.Ymd) >= "20070701" And (Trim(snbR.Sunapgu) = "1" Or Trim(snbR.Sunapgu) = "5") Then
            If UCase(WSREC.Setup61) = "Y" Then
                If careAdmission() = False Then
                    buttonEnabled(True)
                    Exit Sub
                End If
            Else
                buttonEnabled(True)
                Call Msg("2007년 7월 1일부터 의료급여환자는 진료승인을 받아야 합니다.!!" & vbCrLf & _
                        "현컴퓨터에서는 승인을 받을수 없습니다.!! 환경설정을 확인하세요.!!", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If
        End If


        rtn = YongsuBillSaveStart(snRec, 3, snbR.Card, snbR.Cash, snbR.CashYongKumak, snbR.DcKum, snbR.dcSayu, snbR.misuKumak, snbR.misuSayu, _
                                    snbR.Sunapgu, snbR.Magamgu, True, snbR.Chamgo, snbR.CashYongGubun, snbR.sPinYn, snbR.SinbunNum, snbR.TongYN, snbR.TongJangNum, snbR.TongInname, snbR.TongInymd, _
                                    snbR.cardManual)


        If rtn = False Then
            buttonEnabled(True)
            Exit Sub
        End If

        If chkChange.Checked And Trim(snbR.SinbunNum) <> "0100001234" Then
            If chkChange.Checked And Trim(snbR.SinbunNum) <> "0100001234" Then
                Call wjUpdate(snbR.SinbunNum & "|" & snbR.CashYongGubun & "|" & snbR.sPinYn, snbR.Chart)
            End If
        End If

        Call SdDelete()

        buttonEnabled(True)

        If (UCase(Trim(WKSREC(snRec.Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(snRec.Saup).kSetup28)) = "Y") And Trim(snRec.Weibgu) = "2" Then
            If SdDuplicationCheck() Then
                MsgBox(saR.Suname & "( " & snRec.Chart & " ) 님의 수납대기 건이 존재합니다." & vbCrLf & vbCrLf & "확인하세요!", MsgBoxStyle.Information, "예 시 시 스 템 (주)")
            End If
        End If

        Me.Close()

    End Sub
    ''' <summary>
    ''' Each numeric field is reset to 0 before its cell is read, so an empty or non-numeric cell
    ''' yields 0 rather than a stale value.
    ''' </summary>
    Private Sub spreadToStructure()

        '외래 수납내역을 구조체로 변환한다.

        With sprSn.ActiveSheet
            ' Only the first character of the cell is kept as the code.
            snbR.Sunapgu = Strings.Left(.Cells(5, 1).Value, 1)            '수납구분
            snbR.Magamgu = Strings.Left(.Cells(14, 1).Value, 1)            '마감구분
            ' The previous closing code comes from the Tag of the same row, not its Value, so both
            ' old and new values are available for comparison.
            snbR.prevMagamGu = Strings.Left(.Cells(14, 1).Tag, 1)

            snbR.yongsuKumak = 0
            If IsNumeric(.Cells(4, 1).Value) = True Then
                snbR.yongsuKumak = .Cells(4, 1).Value     '본인용수금액
            End If

            snbR.Card = 0
            If IsNumeric(.Cells(6, 1).Value) = True Then
                snbR.Card = .Cells(6, 1).Value         '카드결제금액
            End If

            snbR.CashYongKumak = 0
            If IsNumeric(.Cells(7, 1).Value) = True Then
                snbR.CashYongKumak = .Cells(7, 1).Value    '현금영수증 금액
            End If

            snbR.Cash = 0
            If IsNumeric(.Cells(8, 1).Value) = True Then
                snbR.Cash = .Cells(8, 1).Value         '현금결제금액
            End If

            ' The total is cash plus cash-receipt plus card, for example 10000 + 5000 + 20000 =
            ' 35000; the discount and unpaid amounts are not included.
            snbR.SnHap = snbR.Cash + snbR.CashYongKumak + snbR.Card       '총수납합계


            snbR.DcKum = 0
            If IsNumeric(.Cells(10, 1).Value) = True Then
                snbR.DcKum = .Cells(10, 1).Value          '할인금액
            End If

            ' The discount reason keeps its first two characters, and the unpaid reason on row 13
            ' does the same.
            snbR.dcSayu = Strings.Left(.Cells(11, 1).Value, 2)                '할인사유
            snbR.misuKumak = 0

            If IsNumeric(.Cells(12, 1).Value) = True Then
                snbR.misuKumak = .Cells(12, 1).Value         '미수금액
            End If

            snbR.misuSayu = Strings.Left(.Cells(13, 1).Value, 2)          '미수사유

            snbR.GongAmt = 0
            If IsNumeric(.Cells(17, 1).Value) = True Then
                snbR.GongAmt = .Cells(17, 1).Value        '급여공단부담
            End If

            snbR.Vat = 0
            If IsNumeric(.Cells(18, 1).Value) = True Then
                snbR.Vat = .Cells(18, 1).Value              '부가세
            End If

            ' The user name is trimmed, unlike the other text fields, which are cut with Left.
            snbR.User = Trim(.Cells(15, 1).Value)                '수납 사용자

        End With

    End Sub
End Class
