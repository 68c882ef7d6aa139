' Sets up the unpaid-balance form for one patient chart and fills its two grids from the database.
' firstSetting is the entry point: it fills the header fields from snRec, may prefill the receipt
' options, then calls comboSet, kichoTableCreate, SpreadSetCursor, listLoad and optWe_Click in
' that order. listLoad fills sprMisu with open misu rows and sprSunap with rows that carry a
' payment. Both lists read the misu table and look up visit detail in a per-year table, named "sn"
' plus the first four characters of a date. All queries go through the shared myCon connection and
' the WSREC.DBDir database, keyed by snRec.Chart.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports cybeLio.modSunap

Partial Public Class frmMiSuNap
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Always returns True. misuTotal is only displayed, with thousands separators, so 1234567
    ''' shows as "1,234,567".
    ''' </summary>
    Function firstSetting(misuTotal As Double) As Boolean
        Dim checkNo As String = ""
        Dim authGu1 As String = ""
        Dim authGu2 As String = ""

        Suname = wjSunameSeek(snRec.Chart)
        lblChart.Text = snRec.Chart & "( " & Suname & " ) 님의 미수 내역입니다. "
        txtMisuKumak.Text = Format(misuTotal, "#,##0")
        ' snRec.Ymd holds eight digits; myVal makes it a number and the "0000-00-00" mask inserts
        ' the dashes before the value goes to the picker.
        dtpYmd.Value = Format(myVal(snRec.Ymd), "0000-00-00")
        cmbSaup.Text = snRec.Saup & " 사업자"

        ' Unless Setup230 starts with "Y", the receipt options are prefilled from the stored
        ' record. If checkNo is blank, txtCheckNO falls back to wjJuminSeek.
        If Strings.Left(WSREC.Setup230, 1) <> "Y" Then
            WjEtc10Read(snRec.Chart, checkNo, authGu1, authGu2)
            ' Only a value that Val reads as 1 checks an option; any other value, blank included,
            ' leaves the option as it already was.
            If Val(authGu1) = 1 Then optCashGubun1_2.Checked = True
            If Val(authGu2) = 1 Then optCashGubun2_1.Checked = True

            txtCheckNO.Text = checkNo
            If Trim(checkNo) = "" Then
                txtCheckNO.Text = wjJuminSeek(snRec.Chart, "")
            End If
        End If
        txtDamdang.Text = USERNAME

        ' kichoTableCreate runs before listLoad because the list methods query misu and, through
        ' bankKumakSeek, tongjang.
        comboSet()
        kichoTableCreate()
        SpreadSetCursor(Me)
        listLoad()
        ' The handler is called directly with a Nothing event argument, so it must not rely on e.
        optWe_Click(optWe, Nothing)
        lblKey.Text = "※단축키 - 해당금액으로 설정" & vbCrLf & _
                      "         Alt+1 : 현금수납      Alt+2 : 현금영수증 " & vbCrLf & _
                      "         Alt+3 : 카드수납      Alt+4 : 할인금액"

        Return True
    End Function

    ''' <summary>
    ''' Runs TableCreate for each of the five payment-related tables in WSREC.DBDir before any list
    ''' query touches them.
    ''' </summary>
    Private Sub kichoTableCreate()
        '수납 관련 테이블 필드 조회 및 생성
        'tongjang cash cashlog card cardlog
        TableCreate(myCon, "", WSREC.DBDir, "tongjang")
        TableCreate(myCon, "", WSREC.DBDir, "cash")
        TableCreate(myCon, "", WSREC.DBDir, "cashlog")
        TableCreate(myCon, "", WSREC.DBDir, "card")
        TableCreate(myCon, "", WSREC.DBDir, "cardlog")
    End Sub

    ''' <summary>
    ''' The combo defaults to "2. 정상"; magamGubunSetting may then move it by the clock, and
    ''' bankComboSet fills cmbBank.
    ''' </summary>
    Private Sub comboSet()
        With cmbMagamgu
            .Items.Clear()
            .Items.Add("1. 심야2")
            .Items.Add("2. 정상")
            .Items.Add("3. 심야1")
            .Text = "2. 정상"
        End With
        magamGubunSetting()
        bankComboSet(cmbBank)
    End Sub

    ''' <summary>
    ''' Weekday with vbSunday returns 1 for Sunday through 7 for Saturday, so Saturday ends the
    ''' normal window at SMagam and every other day at PMagam2. PMagam holds two HH:mm times, at
    ''' characters 1-5 and 7-11. The times compare as zero-padded strings, so with PMagam1 "09:00"
    ''' and PMagam2 "18:00", "17:59" selects index 1 (정상), "18:30" selects index 2 (심야1), and
    ''' "08:00" selects index 0 (심야2). An HH:mm value never reaches "24:00", so that bound always
    ''' holds. Outside the Local "M" or Setup173 "Y" case the default from comboSet stays.
    ''' </summary>
    Private Sub magamGubunSetting()
        Dim weekNo As Integer = 0

        weekNo = Weekday(Date.Now(), vbSunday)
        Dim PMagam1 As String = Strings.Left(WSREC.PMagam, 5)
        Dim PMagam2 As String = Mid(WSREC.PMagam, 7, 5)
        Dim SMagam As String = Strings.Left(WSREC.SMagam, 5)

        Dim nowTime As String = Format(Date.Now, "HH:mm")

        If WSREC.Local = "M" Or UCase(WSREC.Setup173) = "Y" Then
            If weekNo <> 7 Then
                If nowTime >= PMagam1 And nowTime < PMagam2 Then
                    cmbMagamgu.SelectedIndex = 1
                ElseIf nowTime >= PMagam2 And nowTime < "24:00" Then
                    cmbMagamgu.SelectedIndex = 2
                Else
                    cmbMagamgu.SelectedIndex = 0
                End If
            ElseIf weekNo = 7 Then
                If nowTime >= PMagam1 And nowTime < SMagam Then
                    cmbMagamgu.SelectedIndex = 1
                ElseIf nowTime >= SMagam And nowTime < "24:00" Then
                    cmbMagamgu.SelectedIndex = 2
                Else
                    cmbMagamgu.SelectedIndex = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checking the box resets the bank date to today; unchecking clears the bank and depositor
    ''' text so no stale values remain once the controls are disabled.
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

    Private Sub listLoad()
        misuList()
        sunapList()
    End Sub

    ''' <summary>
    ''' Lists the chart's misu rows whose ms_end is not '1', with NULL treated as blank, oldest
    ''' first by ms_ymd. The grid is cleared first, so an empty result leaves it empty. The rows
    ''' have no fixed count, so RowCount grows by one per record.
    ''' </summary>
    Private Sub misuList()
        Dim SQL As String
        Dim Dt As DataTable
        Dim misuR As New misuRecord, nRow As Long

        sprMisu.ActiveSheet.RowCount = 0
        SQL = " SELECT * FROM misu "
        SQL &= " WHERE ms_chart = '" & MySqlHelper.EscapeString(snRec.Chart & "") & "' "
        SQL &= " AND IFNULL(ms_end, '') <> '1' "
        SQL &= " ORDER BY ms_ymd  "
        Dt = My_SELECT(myCon, SQL, WSREC.DBDir)

        If Dt.Rows.Count <= 0 Then
            Dt = Nothing
            Exit Sub
        End If

        nRow = -1
        With sprMisu.ActiveSheet
            For Each dRow As DataRow In Dt.Rows
                ' DoEvents lets the form repaint during the loop, since each row also runs further
                ' queries.
                Application.DoEvents()
                misuR = misuReadFromRs(dRow)
                ' Replaces the row's amounts and room code with the values from the per-year sn
                ' table before they are displayed.
                snKumakCheck(misuR)

                nRow = nRow + 1
                .RowCount = nRow + 1
                If Trim(misuR.Weibgu) = "1" Then
                    .Cells(nRow, .Columns("외/입").Index).Text = "입원"
                Else
                    .Cells(nRow, 1).Text = "외래"
                End If
                .Cells(nRow, .Columns("미수일자").Index).Text = Format(myVal(misuR.Ymd), "0000-00-00")
                .Cells(nRow, .Columns("미수금액").Index).Text = Format(misuR.restKumak, "#,###")
                .Cells(nRow, .Columns("미납금액").Index).Text = Format(misuR.restKumak, "#,###")
                .Cells(nRow, .Columns("미수사유").Index).Text = snMisuSayuSeek(misuR.Ymd, misuR.snAuto, misuR.prevAuto)
                .Cells(nRow, .Columns("사업").Index).Text = Trim(misuR.Saup)
                .Cells(nRow, .Columns("진찰").Index).Text = Trim(misuR.Jinchal)
                .Cells(nRow, .Columns("유형").Index).Text = Trim(misuR.Yuhyung)
                .Cells(nRow, .Columns("Snymd").Index).Text = Trim(misuR.snYmd)
                .Cells(nRow, .Columns("snAuto").Index).Text = misuR.snAuto
                .Cells(nRow, .Columns("msGu").Index).Text = misuR.Gubun
                .Cells(nRow, .Columns("prevYmd").Index).Text = misuR.prevYmd
                .Cells(nRow, .Columns("prevAuto").Index).Text = misuR.prevAuto
                .Cells(nRow, .Columns("sn_Fymd").Index).Text = misuR.Fymd
                .Cells(nRow, .Columns("sn_Lymd").Index).Text = misuR.Lymd
                .Cells(nRow, .Columns("Duty").Index).Text = misuR.Etc1
                .Cells(nRow, .Columns("Jymd").Index).Text = misuR.Jymd
                .Cells(nRow, .Columns("jAuto").Index).Text = misuR.jAuto
                .Cells(nRow, .Columns("총금액").Index).Text = Format(misuR.chongKumak, "#,###")
                .Cells(nRow, .Columns("청구액").Index).Text = Format(misuR.chungKumak, "#,###")
                .Cells(nRow, .Columns("본인부담").Index).Text = Format(misuR.boninKumak, "#,###")
                .Cells(nRow, .Columns("비급여액").Index).Text = Format(misuR.bigupKumak, "#,###")
                .Cells(nRow, .Columns("병실").Index).Text = misuR.bsCode

                ' An Etc1 value of "1", shown in the Duty column, colors the whole row blue across
                ' every column.
                If Trim(misuR.Etc1) = "1" Then
                    .Cells(nRow, 0, nRow, .ColumnCount - 1).ForeColor = Color.Blue
                End If
            Next

        End With
        Dt = Nothing
    End Sub

    ''' <summary>
    ''' Gubun "0" takes the misu date as the visit date; any other value takes snYmd. The year comes
    ''' from the first four characters, so a date starting "2023" reads sn2023. The match needs the
    ''' auto number, the chart and the date. With no match, misuR keeps the amounts it was read
    ''' with. The changes reach the caller because misuR is passed ByRef.
    ''' </summary>
    Private Sub snKumakCheck(ByRef misuR As misuRecord)
        Dim SQL As String
        Dim Dt As DataTable
        Dim snTable As String, snYmd As String

        If Trim(misuR.Gubun) = "0" Then
            snYmd = misuR.Ymd
        Else
            snYmd = misuR.snYmd
        End If
        snTable = "sn" & Strings.Left(snYmd, 4)

        SQL = " SELECT sn_chongkumak, sn_chungkumak, sn_boninkumak, sn_bigupkumak, sn_bscode FROM " & snTable & " "
        SQL &= " WHERE sn_auto = " & misuR.snAuto & " "
        SQL &= " AND sn_chart = '" & MySqlHelper.EscapeString(misuR.Chart & "") & "' "
        SQL &= " AND sn_ymd = '" & MySqlHelper.EscapeString(snYmd & "") & "' "

        Dt = My_SELECT(myCon, SQL, WSREC.DBDir)

        If Dt.Rows.Count <= 0 Then
            Dt = Nothing
            Exit Sub
        End If

        misuR.chongKumak = Dt.Rows(0)("sn_chongkumak")
        misuR.chungKumak = Dt.Rows(0)("sn_chungkumak")
        misuR.boninKumak = Dt.Rows(0)("sn_boninkumak")
        misuR.bigupKumak = Dt.Rows(0)("sn_bigupkumak")
        misuR.bsCode = Trim(Dt.Rows(0)("sn_bscode") & "")
        Dt = Nothing
    End Sub

    ''' <summary>
    ''' Lists the chart's misu rows with ms_gubun other than '0', newest first by ms_snymd. Rows
    ''' with a blank snYmd or an snAuto of 0 take the empty branch and get no grid row.
    ''' </summary>
    Private Sub sunapList()
        Dim SQL As String
        Dim Dt As DataTable
        Dim misuR As New misuRecord, nRow As Long
        Dim bankKumak As Double = 0

        sprSunap.ActiveSheet.RowCount = 0
        SQL = " SELECT * FROM misu "
        SQL &= " WHERE ms_chart = '" & MySqlHelper.EscapeString(snRec.Chart & "") & "' "
        SQL &= " AND ms_gubun <> '0' "
        SQL &= " ORDER BY ms_snymd DESC  "
        Dt = My_SELECT(myCon, SQL, WSREC.DBDir)

        If Dt.Rows.Count <= 0 Then
            Dt = Nothing
            Exit Sub
        End If

        nRow = -1
        With sprSunap.ActiveSheet
            For Each dRow As DataRow In Dt.Rows
                Application.DoEvents()
                misuR = misuReadFromRs(dRow)
                If Trim(misuR.snYmd) = "" Or misuR.snAuto = 0 Then
                    '미수수납인 경우
                Else
                    bankKumak = 0
                    ' A Tongjang value of "1" counts cash plus cash-receipt money as bank money,
                    ' so 30000 and 20000 show 50000 in the bank column.
                    If Trim(misuR.Tongjang) = "1" Then bankKumak = misuR.Cash + misuR.Cashyong
                    ' Only when the four payment amounts sum to zero does snCheck reload them from
                    ' the sn table; it may also replace bankKumak.
                    If misuR.Cash + misuR.Cashyong + misuR.Card + misuR.dcKumak = 0 Then
                        snCheck(misuR, bankKumak)
                    End If

                    nRow = nRow + 1
                    .RowCount = nRow + 1
                    .Cells(nRow, 0).Text = Format(myVal(misuR.snYmd), "0000-00-00")
                    .Cells(nRow, 1).Text = Format(misuR.Cash, "#,###")
                    .Cells(nRow, 2).Text = Format(misuR.Cashyong, "#,###")
                    .Cells(nRow, 3).Text = Format(misuR.Card, "#,###")
                    .Cells(nRow, 4).Text = Format(misuR.dcKumak, "#,###")
                    .Cells(nRow, 5).Text = Format(bankKumak, "#,###")
                    .Cells(nRow, 6).Text = Format(myVal(misuR.Ymd), "0000-00-00")
                    .Cells(nRow, 7).Text = Format(misuR.misuKumak, "#,###")
                    .Cells(nRow, 8).Text = Trim(misuR.Saup)
                    If Trim(misuR.Weibgu) = "1" Then
                        .Cells(nRow, 9).Text = "입원"
                    Else
                        .Cells(nRow, 9).Text = "외래"
                    End If
                    .Cells(nRow, 10).Text = Trim(misuR.Jinchal)
                    .Cells(nRow, 11).Text = Trim(misuR.Yuhyung)
                End If
            Next
        End With
        Dt = Nothing
    End Sub

    ''' <summary>
    ''' The table year comes from snYmd, and the row is matched on auto number and chart only. With
    ''' no row, both ByRef arguments come back unchanged. When sn_tongyn is "1", bankKumak is
    ''' replaced by the tongjang amount; otherwise it keeps the caller's value.
    ''' </summary>
    Private Sub snCheck(ByRef misuR As misuRecord, ByRef bankKumak As Double)
        Dim SQL As String
        Dim Dt As DataTable
        Dim snTable As String, Etc As String

        snTable = "sn" & Strings.Left(misuR.snYmd, 4)

        SQL = " SELECT sn_cash, sn_cashyongkumak, sn_card, sn_tongyn, sn_dckumak FROM " & snTable & " "
        SQL &= " WHERE sn_auto = " & misuR.snAuto & " "
        SQL &= " AND sn_chart = '" & MySqlHelper.EscapeString(misuR.Chart & "") & "' "

        Dt = My_SELECT(myCon, SQL, WSREC.DBDir)

        If Dt.Rows.Count <= 0 Then
            Dt = Nothing
            Exit Sub
        End If

        misuR.Cash = Dt.Rows(0)("sn_cash")
        misuR.Cashyong = Dt.Rows(0)("sn_cashyongkumak")
        misuR.Card = Dt.Rows(0)("sn_card")
        misuR.dcKumak = Dt.Rows(0)("sn_dckumak")
        Etc = Trim(Dt.Rows(0)("sn_tongyn") & "")
        Dt = Nothing

        If Trim(Etc) = "1" Then '통과금 처리된 경우 tongjang 해당 금액을 찾아서 표시
            bankKumak = bankKumakSeek(misuR.snAuto, misuR.snYmd)
        End If
    End Sub

    ''' <summary>
    ''' Returns tj_inkumak of the first tongjang row for the given auto number and date, or 0 when
    ''' none exists.
    ''' </summary>
    Private Function bankKumakSeek(snAuto As Double, Snymd As String) As Double
        Dim SQL As String
        Dim Dt As DataTable

        SQL = " SELECT * FROM tongjang "
        SQL &= " WHERE tj_snauto = " & snAuto & " "
        SQL &= " AND tj_ymd = '" & MySqlHelper.EscapeString(Snymd & "") & "' "
        Dt = My_SELECT(myCon, SQL, WSREC.DBDir)
        If Dt.Rows.Count <= 0 Then
            Dt = Nothing
            Return 0
        End If
        bankKumakSeek = Dt.Rows(0)("tj_inkumak")
        Dt = Nothing
    End Function

    ''' <summary>
    ''' A positive prevAuto takes precedence over snAuto as the row to read, and the table year
    ''' comes from Ymd. A missing row or a blank sn_misusayu yields "". Otherwise the code is
    ''' prefixed with "24" before the ktMyungSeek lookup, so a stored "03" is looked up as "2403".
    ''' </summary>
    Private Function snMisuSayuSeek(Ymd As String, snAuto As Double, prevAuto As Double) As String
        Dim SQL As String, Dt As DataTable, snTable As String, Etc As String
        Dim seekAuto As Double = snAuto

        If prevAuto > 0 Then seekAuto = prevAuto

        snTable = "sn" & Strings.Left(Ymd, 4)
        SQL = " SELECT sn_misusayu FROM " & snTable & " "
        SQL &= " WHERE sn_auto = " & seekAuto & " "

        Dt = My_SELECT(myCon, SQL, WSREC.DBDir)
        If Dt.Rows.Count <= 0 Then
            Dt = Nothing
            Return ""
        End If
        Etc = Trim(Dt.Rows(0)("sn_misusayu") & "")
        Dt = Nothing

        If Trim(Etc) = "" Then
            snMisuSayuSeek = ""
            Exit Function
        End If

        snMisuSayuSeek = ktMyungSeek("24" & Etc)
    End Function

End Class
