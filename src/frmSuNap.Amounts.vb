' Drives the payment grid sprSn and the records behind it. Enter, click and cell-leave handlers
' move the cursor through fixed rows of column 1, and kumakCalculate is run for the amount rows.
' kumakCalculate reads the charge, prior amounts and the three payment rows (card, cash receipt,
' cash), then writes back the total, discount, unpaid, refund and VAT rows. kumakMerge moves all
' three payments into one row for the three merge buttons. CardAuthCheck matches the grid against
' a year-named sn table and the card table, and Message4Resave inserts or updates the nmessage4
' row for the visit held in careR.
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports Microsoft.Win32
Imports pelnodexModCommon
Partial Public Class frmSuNap
    Inherits DevComponents.DotNetBar.OfficeForm

    '''<summary> 
    ''' SQL 문자열 리터럴에 넣을 값을 이스케이프한다.
    ''' </summary> 
    Private Shared Function SqlText(ByVal value As Object) As String
        ' Convert.ToString turns Nothing into an empty string, so a missing field is written as
        ' ''. EscapeString escapes quotes and backslashes so the value can sit inside the single
        ' quotes the callers add. Numeric fields in this file are concatenated without quotes and
        ' do not pass through here.
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(Convert.ToString(value))
    End Function

    '''<summary> 
    ''' 환자의 진료가 Message4에 등록되어 있으면 수납금액을 변경하고
    ''' 등록되어 있지않으면 수납금액을 Message4에 등록을 수행한다.
    ''' </summary> 
    ''' <remarks></remarks> 
    Private Sub Message4Resave()
        Dim rsData As DataTable
        Dim sqlDoc As String = ""
        Dim MSg4Auto As Double

        ' The lookup key is the visit's saup, weibgu, chart, yuhyung and ymd, read from careR.
        sqlDoc &= vbLf & "SELECT * FROM nmessage4 "
        sqlDoc &= vbLf & "WHERE msg4_saup = '" & SqlText(careR.Saup) & "' "
        sqlDoc &= vbLf & "  AND msg4_weibgu = '" & SqlText(careR.Weibgu) & "' "
        sqlDoc &= vbLf & "  AND msg4_chart = '" & SqlText(careR.Chart) & "' "
        sqlDoc &= vbLf & "  AND msg4_yuhyung = '" & SqlText(careR.Yuhyung) & "' "
        ' jinchal joins the key only when kSetup10 of the WKSREC entry for careR.Saup is "M" after
        ' trimming and upper-casing. Otherwise rows for every jinchal of the visit match.
        If UCase(Trim(WKSREC(careR.Saup).kSetup10)) = "M" Then
            sqlDoc &= "  AND msg4_jinchal = '" & SqlText(careR.Jinchal) & "' "
        End If
        sqlDoc &= vbLf & "  AND msg4_ymd = '" & SqlText(careR.Ymd) & "' "

        ' Only gubun values 0, 1 and 2 count as an existing row. A visit whose only rows have
        ' another gubun falls into the insert branch below.
        sqlDoc &= vbLf & "  AND ( msg4_gubun = '0' OR msg4_gubun = '1' OR msg4_gubun = '2' ) "
        rsData = My_SELECT(myCon, sqlDoc, WSREC.DBDir)

        ' With no match, a full row is built from careR. With one or more matches, only the amount
        ' and preg columns of the first matching row are rewritten.
        If rsData.Rows.Count = 0 Then
            With careR
                sqlDoc = ""
                ' REPLACE INTO acts as a plain INSERT unless the new row collides with an existing
                ' primary or unique key, in which case MySQL deletes that row and inserts this
                ' one.
                sqlDoc &= vbLf & "REPLACE INTO nmessage4 "
                sqlDoc &= vbLf & " ( msg4_auto, msg4_saup, msg4_weibgu, msg4_chart, msg4_yuhyung, msg4_jinchal, msg4_ymd, msg4_kwamok, msg4_gubun, msg4_jumin, " &
                                        "msg4_suname, msg4_jongbl, msg4_m2resymd, msg4_m2specialcode, "
                sqlDoc &= vbLf & " msg4_m2dmdrest, msg4_m2ykiho1, msg4_m2ykiho2 , msg4_m2ykiho3, msg4_m2ykiho4, msg4_m2ymyung1, msg4_m2ymyung2, msg4_m2ymyung3, " &
                                        "msg4_m2ymyung4, msg4_m2requestyn, msg4_bongubun, msg4_ilsu, "
                sqlDoc &= vbLf & " msg4_toyakilsu, msg4_bonkumak, msg4_dmdkumak, msg4_chungkumak, msg4_dmdrest, msg4_skcode, msg4_outykiho, msg4_ingubun, " &
                                        "msg4_gyobuyn, msg4_gyobu, msg4_disnumber, msg4_specialcode, "
                sqlDoc &= vbLf & " msg4_requestyn, msg4_clientinfo, msg4_clientjumin, msg4_senddate, msg4_admtype, msg4_admnumber, msg4_admbongubun, " &
                                        "msg4_admilsu, msg4_admtoyakilsu, msg4_admbonkumak, msg4_admdmdkumak, "
                sqlDoc &= vbLf & " msg4_admchungkumak, msg4_admdmdrest, msg4_admskcode, msg4_admingubun, msg4_admgyobuyn, msg4_admgyobu, msg4_admdisnumber, " &
                                        "msg4_admspecialcode, msg4_admrequestyn, msg4_admdate, "
                sqlDoc &= vbLf & " msg4_admprogram, msg4_cantype, msg4_candmdrest, msg4_candate, msg4_canclientinfo, msg4_canclientjumin, msg4_etc1, msg4_etc2, " &
                                         "msg4_etc3, msg4_etc4, msg4_etc5, msg4_baby, msg4_motherjumin, "
                sqlDoc &= vbLf & " msg4_etc6, msg4_etc7, msg4_etc8, msg4_etc9, msg4_etc10, msg4_m2pregyn, msg4_m2pregrest, msg4_pregyn, msg4_pregkumak, msg4_pregbigup, " &
                                        "msg4_pregrest, msg4_admpregyn, msg4_admpregkumak, "
                sqlDoc &= vbLf & " msg4_admpregbigup, msg4_admpregrest, msg4_canpregrest, msg4_etc11, msg4_etc12, msg4_etc13, msg4_etc14, msg4_etc15, msg4_enctype )"
                sqlDoc &= vbLf & " VALUES ( "
                ' Values are positional and must follow the column list above one for one.
                ' msg4_auto is sent as NULL, and a new column needs a value at the same position.
                sqlDoc &= vbLf & " NULL, '" & SqlText(.Saup) & "', '" & SqlText(.Weibgu) & "', '" & SqlText(.Chart) & "', '" & SqlText(.Yuhyung) & "', '" & SqlText(.Jinchal) & "', "
                ' msg4_gubun is always written as '0' here. The Jumin value is placed bare, with
                ' no quotes added, so Encryptsql's result is inserted as the whole SQL expression.
                sqlDoc &= vbLf & " '" & SqlText(.Ymd) & "', '" & SqlText(.Kwamok) & "', '0', " & Encryptsql(.Jumin) & ", '" & SqlText(.Suname) & "', '" & SqlText(.Jongbl) & "', "
                sqlDoc &= vbLf & " '" & SqlText(.m2Resymd) & "', '" & SqlText(.m2Specialcode) & "', " & .m2dmdRest & ", '" & SqlText(.m2yKiho1) & "', '" & SqlText(.m2yKiho2) & "', "
                sqlDoc &= vbLf & " '" & SqlText(.m2yKiho3) & "', '" & SqlText(.m2yKiho4) & "', '" & SqlText(.m2yMyung1) & "', '" & SqlText(.m2yMyung2) & "', '" & SqlText(.m2yMyung3) & "', "
                sqlDoc &= vbLf & " '" & SqlText(.m2yMyung4) & "', '" & SqlText(.m2requestYn) & "', '" & SqlText(.bonGubun) & "', " & .Ilsu & ", " & .ToyakIlsu & ", "
                sqlDoc &= vbLf & " " & .bonKumak & ", " & .dmdKumak & ", " & .chungKumak & ", " & .dmdRest & ", '" & SqlText(.skCode) & "', "
                sqlDoc &= vbLf & " '" & SqlText(.outKiho) & "', '" & SqlText(.inGubun) & "', '" & SqlText(.GyobuYN) & "', '" & SqlText(.Gyobu) & "', ' ', '" & SqlText(.Specialcode) & "', "
                ' After requestyn, the client and adm fields start as blanks or zeros. The
                ' exceptions are msg4_admingubun, set to '9', and msg4_admgyobuyn, set to 'N'.
                sqlDoc &= vbLf & " '" & SqlText(.requestYn) & "', ' ', ' ', ' ', ' ', ' ', ' ', 0, 0, 0, 0, 0, 0, ' ', '9', 'N', ' ', ' ', ' ', ' ', ' ', "
                sqlDoc &= vbLf & " '" & SqlText(.admProgram) & "', ' ', 0, ' ', ' ', ' ', '" & SqlText(.Etc1) & "', '" & SqlText(.Etc2) & "', '" & SqlText(.Etc3) & "', '" & SqlText(.Etc4) & "', "
                sqlDoc &= vbLf & " '" & SqlText(.Etc5) & "', '" & SqlText(.Baby) & "', '" & SqlText(.motherJumin) & "', ' ', ' ', ' ', ' ', ' ', '" & SqlText(.m2pregYn) & "', "
                sqlDoc &= vbLf & " " & .m2pregRest & ", '" & SqlText(.pregYn) & "', " & .pregKumak & ", " & .pregBigup & ", " & .pregRest & ", "
                ' The last value fills msg4_enctype from WSREC.Setup237, not from careR.
                sqlDoc &= vbLf & " ' ', 0, 0, 0, 0, '" & SqlText(.Etc11) & "', '" & SqlText(.Etc12) & "', '" & SqlText(.Etc13) & "', '" & SqlText(.Etc14) & "', '" & SqlText(.Etc15) & "', '" & SqlText(WSREC.Setup237) & "' ) "
                My_EXECUTE(myCon, sqlDoc, WSREC.DBDir)

            End With


        Else
            ' The first row in the DataTable's order supplies msg4_auto. Any further matching rows
            ' are left untouched by the update.
            MSg4Auto = rsData.Select()(0)("msg4_auto")
            With careR
                sqlDoc = ""
                ' Only seven columns change: bonkumak, dmdkumak, dmdrest and the four preg fields.
                ' Keys, chungkumak and every other column keep their earlier values.
                sqlDoc &= vbLf & "UPDATE nmessage4 SET "
                sqlDoc &= vbLf & " msg4_bonkumak = " & .bonKumak & ", "
                sqlDoc &= vbLf & " msg4_dmdkumak = " & .dmdKumak & ", "
                sqlDoc &= vbLf & " msg4_dmdrest = " & .dmdRest & ", "
                sqlDoc &= vbLf & " msg4_pregyn = '" & SqlText(.pregYn) & "', "
                sqlDoc &= vbLf & " msg4_pregkumak = " & .pregKumak & ", "
                sqlDoc &= vbLf & " msg4_pregbigup = " & .pregBigup & ", "
                sqlDoc &= vbLf & " msg4_pregrest = " & .pregRest & " "
                sqlDoc &= vbLf & " WHERE msg4_auto = " & MSg4Auto & " "
                My_EXECUTE(myCon, sqlDoc, WSREC.DBDir)
            End With

        End If
        rsData = Nothing
    End Sub

    '''<summary> 
    ''' 카드사용번호 검증(?)
    ''' </summary> 
    ''' <returns></returns> 
    ''' <remarks></remarks> 
    Private Function CardAuthCheck() As Boolean
        ' Returns True when no receipt matches, or when the matching receipt's number has no
        ' uncancelled card row. It returns False only when both a receipt and an uncancelled card
        ' row exist.
        Dim rsData As DataTable
        Dim sqlDoc As String
        Dim Sunapgu As String
        Dim cardNumber As String
        Dim Money As Double
        '======> 수납구분을 구한다.
        Sunapgu = Mid(sprSn.Sheets(0).Cells(5, 1).Value, 1, 2)
        Money = CDbl(sprSn.Sheets(0).Cells(19, 1).Value)   '실수령액
        sqlDoc = ""
        ' The table name is built from the first four characters of snRec.Ymd, so each year reads
        ' its own sn table.
        sqlDoc &= vbLf & "SELECT * FROM sn" & Mid(snRec.Ymd, 1, 4)
        sqlDoc &= vbLf & "WHERE sn_ymd = '" & SqlText(snRec.Ymd) & "' AND sn_chart ='" & SqlText(snRec.Chart) & "'"
        sqlDoc &= vbLf & "  AND sn_weibgu = '" & SqlText(snRec.Weibgu) & "' AND sn_jinchal = '" & SqlText(snRec.Jinchal) & "'"
        sqlDoc &= vbLf & "  AND sn_yuhyung = '" & SqlText(snRec.Yuhyung) & "' AND sn_sunapgu ='" & SqlText(Sunapgu) & "'"
        ' A receipt matches only if its cash, card and cash-receipt amounts add up to the received
        ' total shown in row 19.
        sqlDoc &= vbLf & "  AND sn_cash + sn_card + sn_cashyongkumak = " & Money & ""
        rsData = My_SELECT(myCon, sqlDoc, WSREC.DBDir)
        If rsData.Rows.Count > 0 Then
            ' If several receipts match, only the first one's trimmed sn_number is checked against
            ' the card table.
            cardNumber = Trim(rsData.Select()(0)("sn_number"))
        Else
            CardAuthCheck = True    '통과
            Exit Function
        End If

        rsData = Nothing
        sqlDoc = ""
        sqlDoc &= vbLf & "SELECT * FROM card "
        sqlDoc &= vbLf & "WHERE ca_ymd = '" & SqlText(snRec.Ymd) & "' AND ca_chart ='" & SqlText(snRec.Chart) & "' "
        sqlDoc &= vbLf & "  AND ca_weibgu = '" & SqlText(snRec.Weibgu) & "' AND ca_jinchal = '" & SqlText(snRec.Jinchal) & "' "
        sqlDoc &= vbLf & "  AND ca_yuhyung = '" & SqlText(snRec.Yuhyung) & "' AND ca_sunapgu ='" & SqlText(Sunapgu) & "' "
        ' ca_cancel '0' limits the check to card records that are not cancelled.
        sqlDoc &= vbLf & "  AND ca_number= '" & SqlText(cardNumber) & "' AND ca_cancel ='0'  "
        rsData = My_SELECT(myCon, sqlDoc, WSREC.DBDir)
        If rsData.Rows.Count > 0 Then
            CardAuthCheck = False   '통과안됨.
        Else
            CardAuthCheck = True    '통과
        End If

        rsData = Nothing
    End Function

    '''<summary> 
    ''' 셀클릭시 발생
    ''' </summary> 
    ''' <param name="sender"></param> 
    ''' <param name="e"></param> 
    ''' <remarks></remarks> 
    Private Sub sprSn_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprSn.CellClick
        ' Column 0 clicks on rows 11 and 13 open the code window after an OK confirmation. Column
        ' 1 clicks on rows 5, 11, 13 and 14 show help text in txtInfo.
        Select Case e.Column
            Case 0
                Select Case e.Row
                    Case 11  '할인사유 코드 창
                        If MsgBox("할인사유를 등록하시겠습니까?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                            ' Kt is loaded from pelnodexKicho.dll through DllReflection with code
                            ' group "23". Then sayuComboSet refills cell (11,1) from the same
                            ' group.
                            DllReflection("pelnodexKicho.dll", "clsKicho").Kt(WSREC, myCon, "23", "", usrR)
                            sayuComboSet(11, 1, "23")
                        End If
                    Case 13  '미수사유 코드 창
                        If MsgBox("미수사유를 등록하시겠습니까?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                            DllReflection("pelnodexKicho.dll", "clsKicho").Kt(WSREC, myCon, "24", "", usrR)
                            sayuComboSet(13, 1, "24")
                        End If
                End Select
            Case 1
                Select Case e.Row
                    Case 5
                        txtInfo.Text = "<수납구분>" & vbCrLf _
                         & "1 :외래수납 , 2: 퇴원수납," & vbCrLf _
                         & "3: 중간수납 , 4 :보증금  , " & vbCrLf _
                         & "5: 환 불 "
                    Case 11
                        txtInfo.Text = " * 오른쪽 마우스 클릭하면 할인사유가 조회됩니다.!!!"
                    Case 13
                        txtInfo.Text = " * 오른쪽 마우스 클릭하면 미수사유가 조회됩니다.!!!"
                    Case 14
                        ' PMagam is cut at characters 1–5 and 7–11, so it is read as two HH:MM
                        ' times with one separator. For example, "09:00-18:00" yields the bands
                        ' 00:00–09:00, 09:00–18:00 and 18:00–24:00.
                        txtInfo.Text = "<마감구분>" & vbCrLf _
                     & "00:00 ~" & Mid(WSREC.PMagam, 1, 5) & "-> 3.심야2" & vbCrLf _
                     & Mid(WSREC.PMagam, 1, 5) & " ~" & Mid(WSREC.PMagam, 7, 5) & "-> 2.정상" & vbCrLf _
                     & Mid(WSREC.PMagam, 7, 5) & "~ 24:00-> 3:심야1"

                    Case Else
                End Select
            Case Else

        End Select
    End Sub

    '''<summary> 
    ''' 수납창을 닫는다.
    ''' </summary> 
    ''' <param name="sender"></param> 
    ''' <param name="e"></param> 
    ''' <remarks></remarks> 
    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    '''<summary> 
    ''' 엔터반응
    ''' </summary> 
    ''' <param name="sender"></param> 
    ''' <param name="e"></param> 
    ''' <remarks></remarks> 
    Private Sub sprSn_DialogKey(sender As System.Object, e As FarPoint.Win.Spread.DialogKeyEventArgs) Handles sprSn.DialogKey

        ' This handler and sprSn_KeyDown contain the same Enter routing. Keep the two in step so
        ' Enter moves the same way from either event.
        Dim Row As Integer = 0
        Dim Col As Integer = 0
        Dim t As FarPoint.Win.Spread.SheetView

        t = sprSn.ActiveSheet

        Select Case e.KeyCode
            Case Keys.Enter
                Row = t.ActiveRowIndex
                Col = t.ActiveColumnIndex

                ' From column 0, or from any row of column 1 outside 6–13, Enter returns to the
                ' card row (6,1).
                Select Case Col
                    Case 0

                        t.SetActiveCell(6, 1)
                    Case 1
                        Select Case Row
                            Case 0 To 5
                                t.SetActiveCell(6, 1)
                            ' The editable amount rows 6, 7, 10 and 12 are recalculated before the
                            ' cursor moves down one row.
                            Case 6, 7, 10, 12
                                kumakCalculate(Row, Col)
                                t.SetActiveCell(Row + 1, 1)
                            ' Row 8 recalculates and then jumps to row 10, skipping total row 9,
                            ' which kumakCalculate fills.
                            Case 8
                                kumakCalculate(Row, Col)
                                t.SetActiveCell(10, 1)

                            ' Rows 9, 11 and 13 only move down without recalculating. Row 13 leads
                            ' to row 14, and the next Enter from 14 goes back to row 6.
                            Case 9, 11, 13
                                t.SetActiveCell(Row + 1, 1)
                            Case Else
                                t.SetActiveCell(6, 1)
                        End Select
                    Case Else

                End Select

        End Select
        t = Nothing
    End Sub

    '''<summary> 
    ''' 엔터반응
    ''' </summary> 
    ''' <param name="sender"></param> 
    ''' <param name="e"></param> 
    ''' <remarks></remarks> 
    Private Sub sprSn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprSn.KeyDown
        Dim Row As Integer = 0
        Dim Col As Integer = 0
        Dim t As FarPoint.Win.Spread.SheetView

        t = sprSn.ActiveSheet

        ' Uses the same routing as sprSn_DialogKey: rows 6, 7, 10 and 12 recalculate and move
        ' down, row 8 jumps to 10, and everything else returns to (6,1).
        Select Case e.KeyCode
            Case Keys.Enter
                Row = t.ActiveRowIndex
                Col = t.ActiveColumnIndex

                Select Case Col
                    Case 0

                        t.SetActiveCell(6, 1)
                    Case 1
                        Select Case Row
                            Case 0 To 5
                                t.SetActiveCell(6, 1)
                            Case 6, 7, 10, 12
                                kumakCalculate(Row, Col)
                                t.SetActiveCell(Row + 1, 1)
                            Case 8
                                kumakCalculate(Row, Col)
                                t.SetActiveCell(10, 1)

                            Case 9, 11, 13
                                t.SetActiveCell(Row + 1, 1)
                            Case Else
                                t.SetActiveCell(6, 1)
                        End Select
                    Case Else

                End Select

        End Select
        t = Nothing
    End Sub

    '''<summary> 
    ''' 셀이동시 계산한다.
    ''' </summary> 
    ''' <param name="sender"></param> 
    ''' <param name="e"></param> 
    ''' <remarks></remarks> 
    Private Sub sprSn_LeaveCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles sprSn.LeaveCell
        Dim t As FarPoint.Win.Spread.SheetView
        t = sprSn.ActiveSheet

        ' Leaving rows 6, 7, 8, 10 or 12 recalculates, whatever the column. Other rows leave the
        ' computed cells as they are.
        Select Case e.Row
            Case 6, 7, 8, 10, 12
                kumakCalculate(e.Row, e.Column)

        End Select
    End Sub
    '''<summary> 
    ''' 보험에서 인정된 환자부담금에서 보험파트(보증,가불)의 금액을 뺀금액을 보험창구(환자부담금액)에 놓는다.
    ''' </summary> 
    ''' <param name="bonKumak">환자부담금액</param> 
    ''' <param name="srcKumak">보험수납금액</param> 
    ''' <param name="Kumak1">보증금</param> 
    ''' <param name="Kumak2">가불금</param> 
    ''' <returns></returns> 
    ''' <remarks></remarks> 
    Private Function sunapKumakCalculate(ByVal bonKumak As Double, ByRef srcKumak As Double, ByRef Kumak1 As Double, ByRef Kumak2 As Double) As Double
        ' srcKumak is kept as given. Kumak1, then Kumak2, are cut down through ByRef so the three
        ' add up to no more than bonKumak. If srcKumak alone covers bonKumak, both are zeroed. For
        ' example, bonKumak 10,000, src 3,000, Kumak1 5,000 and Kumak2 4,000 leave a rest of
        ' 7,000, then 2,000. Kumak2 becomes 2,000 and the result is 10,000.
        Dim restKumak As Double
        restKumak = bonKumak - srcKumak
        If restKumak > 0 Then
            If restKumak >= Kumak1 Then
                restKumak = restKumak - Kumak1
            Else
                Kumak1 = restKumak
                restKumak = 0
            End If
            '======> 가불금
            If restKumak > 0 Then
                If restKumak >= Kumak2 Then
                    restKumak = restKumak - Kumak2
                Else
                    Kumak2 = restKumak
                    restKumak = 0
                End If
            End If
        Else
            ' When srcKumak is already 12,000 against 10,000 due, the other two become 0 and the
            ' result is 12,000, so the return can exceed bonKumak.
            Kumak1 = 0
            Kumak2 = 0
        End If
        sunapKumakCalculate = srcKumak + Kumak1 + Kumak2
    End Function
    '''<summary> 
    ''' 수납금액을 계산한다.
    ''' </summary> 
    ''' <param name="Row">0 ~</param> 
    ''' <param name="Col">1 ~ 1</param> 
    ''' <remarks></remarks> 
    Private Sub kumakCalculate(ByVal Row As Integer, ByVal Col As Integer)
        ' The grid rows are fixed: 4 is the charge, 6 card, 7 cash receipt, 8 cash, 9 total, 10
        ' discount, 12 unpaid, 17 net, 18 VAT, 19 already received, 20 prior discount, 21 prior
        ' unpaid and 22 refund. Row is the edited row and decides which value stays fixed. Col is
        ' not used.
        Dim ActualSunap As Double = 0       '실제수령금액
        Dim cashYongKumak As Double = 0    '현금영수증
        Dim cashKumak As Double = 0       '현금수납
        Dim hwanBul As Double = 0             '환불금액
        Dim misuKumak As Double = 0
        Dim bonKumak As Double = 0         '환자부담금'

        Dim sunapKumak As Double = 0
        Dim cardKumak As Double = 0
        Dim dcKumak As Double = 0
        Dim vatKumak As Double = 0
        Dim prevMisuKumak As Double = 0
        Dim prevDcKumak As Double = 0
        Dim amountKumak As Double = 0
        Dim t As FarPoint.Win.Spread.SheetView
        t = sprSn.ActiveSheet

        '***************** Get Data    ************
        If IsNumeric(t.Cells(4, 1).Value) Then      '병원부담금
            bonKumak = CDbl(t.Cells(4, 1).Value)
        End If
        If IsNumeric(t.Cells(19, 1).Value) Then     '실수령액
            ActualSunap = CDbl(t.Cells(19, 1).Value)
        End If
        If IsNumeric(t.Cells(20, 1).Value) Then     '기납할인금액
            prevDcKumak = CDbl(t.Cells(20, 1).Value)
        End If
        If IsNumeric(t.Cells(21, 1).Value) Then     '기납미수금액
            prevMisuKumak = CDbl(t.Cells(21, 1).Value)
        End If

        If IsNumeric(t.Cells(6, 1).Value) Then      '카드수납
            cardKumak = CDbl(t.Cells(6, 1).Value)
        End If

        If IsNumeric(t.Cells(7, 1).Value) Then      '현금영수증
            cashYongKumak = CDbl(t.Cells(7, 1).Value)
        End If

        If IsNumeric(t.Cells(8, 1).Value) Then      '현금수납
            cashKumak = CDbl(t.Cells(8, 1).Value)
        End If
        If IsNumeric(t.Cells(10, 1).Value) Then
            dcKumak = CDbl(t.Cells(10, 1).Value)
        End If
        If IsNumeric(t.Cells(12, 1).Value) Then
            misuKumak = CDbl(t.Cells(12, 1).Value)
        End If
        If IsNumeric(t.Cells(22, 1).Value) Then
            hwanBul = CDbl(t.Cells(12, 1).Value)
        End If

        t = Nothing
        ' The earlier discount (row 20) and unpaid amount (row 21) already count as received
        ' before the split is done.
        ActualSunap = ActualSunap + prevDcKumak + prevMisuKumak
        ' For rows 6, 7 and 8, the edited payment is kept and the other two are trimmed in a fixed
        ' order. Row 6 trims the cash receipt, then cash. Row 7 trims card, then cash. Row 8 trims
        ' card, then cash receipt.
        Select Case Row
            Case 6
                ' Example: charge 50,000 and 10,000 received leave 40,000 due. A card entry of
                ' 30,000, with a cash receipt of 5,000 and cash of 10,000, keeps the 5,000 and
                ' cuts cash to 5,000. The total is 40,000 and the discount is 0.
                sunapKumak = sunapKumakCalculate(bonKumak - ActualSunap, cardKumak, cashYongKumak, cashKumak)    'c199
                ' The discount takes whatever the payments leave. A card entry of 25,000 alone
                ' gives a discount of 15,000. It turns negative when the kept payment exceeds what
                ' is due.
                dcKumak = bonKumak - ActualSunap - sunapKumak
                misuKumak = 0
            Case 7
                sunapKumak = sunapKumakCalculate(bonKumak - ActualSunap, cashYongKumak, cardKumak, cashKumak)
                dcKumak = bonKumak - ActualSunap - sunapKumak
                misuKumak = 0
            Case 8
                sunapKumak = sunapKumakCalculate(bonKumak - ActualSunap, cashKumak, cardKumak, cashYongKumak)
                dcKumak = bonKumak - ActualSunap - sunapKumak
                misuKumak = 0
            Case 10

                ' When the discount is edited, the payments stay as typed and the unpaid amount
                ' takes the rest. For example, 40,000 due, 30,000 paid and a 4,000 discount give
                ' 6,000 unpaid.
                sunapKumak = (cashKumak + cashYongKumak + cardKumak)
                misuKumak = bonKumak - ActualSunap - (sunapKumak + dcKumak)
                If misuKumak < 0 Then
                    misuKumak = 0
                End If
            Case 12
                ' When unpaid is edited, the payments are summed and the typed discount and unpaid
                ' values are kept unchanged.
                sunapKumak = (cashKumak + cashYongKumak + cardKumak)
        End Select
        ' After rows 6, 7 and 8 this is always 0, because the discount already took the remainder.
        ' It differs from 0 only after edits to rows 10 or 12. For example, 40,000 due with 45,000
        ' paid and no discount gives -5,000.
        hwanBul = bonKumak - ActualSunap - (sunapKumak + dcKumak + misuKumak)

        ' VAT is split out only when Duty is "1"; otherwise rows 17 and 18 stay 0. Example:
        ' sunapKumak 11,000 gives 11,000 / 1.1 = 10,000, so VAT is 1,000 and the net amount is
        ' 10,000.
        If Trim(saR.Duty) = "1" Then     '부가세 사용 
            vatKumak = sunapKumak - Round(sunapKumak / 1.1, 0)
            amountKumak = sunapKumak - vatKumak
        End If

        With sprSn.ActiveSheet
            ' "#,###" renders 0 as an empty string, so zero cells show blank and read back as 0 on
            ' the next pass.
            .Cells(6, 1).Text = Format(cardKumak, "#,###")
            .Cells(7, 1).Text = Format(cashYongKumak, "#,###")
            .Cells(8, 1).Text = Format(cashKumak, "#,###")
            ' Row 9 always shows the sum of the three payment rows as they stand after trimming.
            .Cells(9, 1).Text = Format(sunapKumak, "#,###")
            .Cells(10, 1).Text = Format(dcKumak, "#,###")
            .Cells(12, 1).Text = Format(misuKumak, "#,###")
            .Cells(17, 1).Text = Format(amountKumak, "#,###")
            .Cells(18, 1).Text = Format(vatKumak, "#,###")
            .Cells(22, 1).Text = Format(hwanBul, "#,###")

        End With
    End Sub

    '''<summary> 
    ''' 수납금액을 머지한다.합해서 한쪽에 놓는다.
    ''' </summary> 
    ''' <param name="sender"></param> 
    ''' <param name="e"></param> 
    ''' <remarks></remarks> 
    Private Sub cmdPlusCard_Click(sender As System.Object, e As System.EventArgs) Handles cmdPlusCard.Click
        ' Index 0 moves every payment into the card row, 6.
        kumakMerge(0)

    End Sub
    '''<summary> 
    ''' 수납금을 머지한다. 합해서 한쪽에 놓는다.
    ''' </summary> 
    ''' <param name="sender"></param> 
    ''' <param name="e"></param> 
    ''' <remarks></remarks> 
    Private Sub cmdPlusCash_Click(sender As System.Object, e As System.EventArgs) Handles cmdPlusCash.Click
        ' Index 2 takes the Case Else branch in kumakMerge, which moves everything into the cash
        ' row, 8.
        kumakMerge(2)

    End Sub
    '''<summary> 
    ''' 수납금액을 머지한다. 지정한곳 Index에 몰아놓는다.
    ''' </summary> 
    ''' <param name="sender"></param> 
    ''' <param name="e"></param> 
    ''' <remarks></remarks> 
    Private Sub cmdPlusCashYong_Click(sender As System.Object, e As System.EventArgs) Handles cmdPlusCashYong.Click
        ' Index 1 moves every payment into the cash-receipt row, 7.
        kumakMerge(1)

    End Sub
    ''' <summary>
    ''' Payments are read from the cells' Text, with non-numeric text counted as 0. If all three are
    ''' 0, the grid is left unchanged. For example, card 10,000 and cash 5,000 merged with Index 2
    ''' become cash 15,000 with the other two rows at 0.
    ''' </summary>
    Private Sub kumakMerge(ByVal Index As Integer)
        Dim cardKumak As Double
        Dim cashYongKumak As Double
        Dim cashKumak As Double
        Dim sunapKumak As Double
        Dim t As FarPoint.Win.Spread.SheetView

        t = sprSn.ActiveSheet
        cardKumak = 0
        If IsNumeric(t.Cells(6, 1).Text) Then           '카드수납
            cardKumak = CDbl(t.Cells(6, 1).Text)
        End If
        cashYongKumak = 0
        If IsNumeric(t.Cells(7, 1).Text) Then           '현금영수증
            cashYongKumak = CDbl(t.Cells(7, 1).Text)
        End If
        cashKumak = 0
        If IsNumeric(t.Cells(8, 1).Text) Then           '현금수납
            cashKumak = CDbl(t.Cells(8, 1).Text)
        End If

        t = Nothing
        If cardKumak = 0 And cashYongKumak = 0 And cashKumak = 0 Then
            Return
        End If
        sunapKumak = cardKumak + cashYongKumak + cashKumak
        Select Case Index
            Case 0
                With sprSn.ActiveSheet
                    ' "#,##0" writes an explicit 0 rather than a blank. The sum does not change,
                    ' so rows 9 onward are not recalculated here.
                    .Cells(6, 1).Text = Format(sunapKumak, "#,##0")           '카드액
                    .Cells(7, 1).Text = 0
                    .Cells(8, 1).Text = 0
                End With
            Case 1
                With sprSn.ActiveSheet
                    .Cells(6, 1).Text = 0           '카드액
                    .Cells(7, 1).Text = Format(sunapKumak, "#,##0")
                    .Cells(8, 1).Text = 0
                End With
            Case Else
                With sprSn.ActiveSheet
                    .Cells(6, 1).Text = 0          '카드액
                    .Cells(7, 1).Text = 0
                    .Cells(8, 1).Text = Format(sunapKumak, "#,##0")
                End With

        End Select
    End Sub
End Class
