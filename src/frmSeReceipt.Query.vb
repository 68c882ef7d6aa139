' Loads receipt records from the gb table, either a single receipt into the entry controls or a
' date range into the spread grid with daily and grand subtotals. GbQuery fills the text boxes and
' calls KtQuery to resolve the receipt category name. cmdJo_Click strips dashes from the two date
' pickers and hands them to SprReset. SprReset turns each row into a gbRecord with gbReadFromDr,
' writes it with spreadInsert and accumulates totals with kumakJoin. Every value placed into SQL
' here goes through SqlEscape first.
Option Strict Off
Option Explicit On

Imports FarPoint.Win.Spread
Imports DevExpress.XtraEditors
Imports pelnodexCalculateStructure
Imports pelnodexVarSetup
Imports pelnodexModCommon
Imports pelnodexDrawPrint

Partial Public Class frmSeReceipt
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "변   수"
    ''' <summary>
    ''' Looks up one receipt by date and number and copies only the first matching row into the form
    ''' controls. Ymd is expected as eight digits, since it is reformatted to a dashed date for
    ''' tdbDate.
    ''' </summary>
    Public Sub GbQuery(ByVal Ymd As String, ByVal Num As String)
        Dim AdoRs As DataTable = Nothing
        Dim SQL As String = ""

        SQL = " SELECT * FROM gb "
        SQL = SQL & " WHERE gb_ymd = '" & SqlEscape(Ymd) & "' "
        SQL = SQL & " AND gb_num = '" & SqlEscape(Num) & "' "
        AdoRs = My_SELECT(myCon, SQL, WSREC.DBDir)

        ' When nothing matches, every control keeps whatever it showed before.
        If AdoRs.Rows.Count <> 0 Then
            TxtNum.Text = Num

            '수납분류
            Call KtQuery(Trim(AdoRs.Rows(0).Item("gb_gubun") & ""))

            '유형
            If AdoRs.Rows(0).Item(Trim("gb_yuhyung")) = "04" Then
                txtYuhyung.Text = "04 보    험"
            ElseIf AdoRs.Rows(0).Item(Trim("gb_yuhyung")) = "05" Then
                txtYuhyung.Text = "05 의료급여"
            ElseIf AdoRs.Rows(0).Item(Trim("gb_yuhyung")) = "06" Then
                txtYuhyung.Text = "06 일    반"
            ElseIf AdoRs.Rows(0).Item(Trim("gb_yuhyung")) = "07" Then
                txtYuhyung.Text = "07 자    보"
            ElseIf AdoRs.Rows(0).Item(Trim("gb_yuhyung")) = "08" Then
                txtYuhyung.Text = "08 산    재"
            ElseIf AdoRs.Rows(0).Item(Trim("gb_yuhyung")) = "09" Then
                txtYuhyung.Text = "09 보험100%"
            End If

            '종별
            If AdoRs.Rows(0).Item(Trim("gb_jongbl")) = "1" Then
                txtJongbl.Text = "1. 1종"
            ElseIf AdoRs.Rows(0).Item(Trim("gb_jongbl")) = "2" Then
                txtJongbl.Text = "2. 2종"
            ElseIf AdoRs.Rows(0).Item(Trim("gb_jongbl")) = "4" Then
                txtJongbl.Text = "4. 행려"
            ElseIf AdoRs.Rows(0).Item(Trim("gb_jongbl")) = "7" Then
                txtJongbl.Text = "7. 2종장애"
            ElseIf AdoRs.Rows(0).Item(Trim("gb_jongbl")) = "9" Then
                txtJongbl.Text = "9. 노숙자 및 외국인"
            ElseIf AdoRs.Rows(0).Item(Trim("gb_jongbl")) = "" Then
                txtJongbl.Text = ""
            End If

            TxtChart.Text = AdoRs.Rows(0).Item(Trim("gb_chart"))
            TxtName.Text = AdoRs.Rows(0).Item(Trim("gb_suname"))
            TxtSex.Text = AdoRs.Rows(0).Item(Trim("gb_sex"))

            ' A non-empty ward code gets the " 병동" suffix appended, and an empty one clears the
            ' box.
            If AdoRs.Rows(0).Item(Trim("gb_bscode")) <> "" Then
                txtBsCode.Text = AdoRs.Rows(0).Item(Trim("gb_bscode")) & " 병동"
            Else
                txtBsCode.Text = ""
            End If

            ' The "#,###" format renders zero as an empty string, so a zero amount shows a blank
            ' box, while 1234567 shows as "1,234,567".
            TxtInKumak.Text = Format(AdoRs.Rows(0).Item(Trim("gb_inkumak")), "#,###")
            TxtUser.Text = AdoRs.Rows(0).Item(Trim("gb_inuser"))
            TxtHbKumak.Text = Format(AdoRs.Rows(0).Item(Trim("gb_hbkumak")), "#,###")
            TxtHbUser.Text = AdoRs.Rows(0).Item(Trim("gb_hbuser"))

            tdbDate.Text = Format(Val(Ymd), "0000-00-00")

            TxtInKumakCard.Text = Format(AdoRs.Rows(0).Item(Trim("gb_inkumakcard")), "#,###")
            ' gb_etc1 stores the bank-transfer amount as text, and Val turns an empty or
            ' non-numeric value into 0.
            txtAccKumak.Text = Format(Val(Trim(AdoRs.Rows(0).Item("gb_etc1") & "")), "#,###")

            txtMemo.Text = AdoRs.Rows(0).Item(Trim("gb_memo"))

            ' Only an etc2 value of "2" selects optWe. Any other value, including empty, selects
            ' optIb.
            If Trim(AdoRs.Rows(0).Item("gb_etc2") & "") = "2" Then
                optWe.Checked = True
            Else
                optIb.Checked = True
            End If
        End If

        AdoRs.Dispose()
        AdoRs = Nothing

    End Sub

    ''' <summary>
    ''' Finds the category name in kt, where a code is "50" followed by the two-digit category. It
    ''' shows "code name" in CmbGubun, or warns that the code must be registered under 50.
    ''' </summary>
    Private Sub KtQuery(ByVal Code As String)

        Dim AdoRs As DataTable = Nothing
        Dim SQL As String = ""

        SQL = " SELECT mid(kt_code, 3, 2), kt_myung FROM kt "
        SQL &= " WHERE LEFT(kt_code, 2) = '50' "
        SQL = SQL & " AND mid(kt_code, 3, 2) = '" & SqlEscape(Code) & "' "
        SQL &= " ORDER By kt_code ASC "

        AdoRs = My_SELECT(myCon, SQL, WSREC.DBDir)

        If AdoRs.Rows.Count <> 0 Then
            ' The column is read by the text of the unaliased expression, so changing the SELECT
            ' list means changing this key too.
            CmbGubun.Text = AdoRs.Rows(0).Item(Trim("mid(kt_code, 3, 2)")) & " " & AdoRs.Rows(0).Item(Trim("kt_myung"))
        Else
            Call Msg("기초자료에 기타코드등록의 50번에 간식비영수증 항목코드를 등록하세요!", MessageBoxButtons.OK, 1, "")
        End If

        AdoRs = Nothing

    End Sub

    ''' <summary>
    ''' The pickers show dashed dates, and the dashes are removed so the values match gb_ymd in
    ''' string comparison.
    ''' </summary>
    Private Sub cmdJo_Click(sender As Object, e As EventArgs) Handles cmdJo.Click
        Dim sYmd, eYmd As String

        sYmd = Replace(tdbdJo1.Text, "-", "")
        eYmd = Replace(tdbdJo2.Text, "-", "")

        Call MaxGbQuery()

        Call SprReset(sYmd, eYmd)

    End Sub


    ''' <summary>
    ''' Maps a gb row to a gbRecord. Text fields append "" before trimming, so DBNull becomes empty.
    ''' Numeric fields use CDbl, so gb_auto and the three amount columns must not be null.
    ''' </summary>
    Private Function gbReadFromDr(ByVal dR As DataRow) As gbRecord
        Dim Stu As gbRecord = Nothing
        With Stu
            .Initialize()

            .Auto = CDbl(dR("gb_auto"))
            .Ymd = Trim(dR("gb_ymd") & "")
            .Num = Trim(dR("gb_num") & "")
            .Gubun = Trim(dR("gb_gubun") & "")
            .Time = Trim(dR("gb_time") & "")
            .Chart = Trim(dR("gb_chart") & "")
            .Yuhyung = Trim(dR("gb_yuhyung") & "")
            .Jongbl = Trim(dR("gb_jongbl") & "")
            .Suname = Trim(dR("gb_suname") & "")
            .Sex = Trim(dR("gb_sex") & "")
            .bsCode = Trim(dR("gb_bscode") & "")
            .inKumak = CDbl(dR("gb_inkumak"))
            .inKumakCard = CDbl(dR("gb_inkumakcard"))
            .inUser = Trim(dR("gb_inuser") & "")
            .hbKumak = CDbl(dR("gb_hbkumak"))
            .hbUser = Trim(dR("gb_hbuser") & "")
            .Memo = Trim(dR("gb_memo") & "")
            .Etc1 = Val(Trim(dR("gb_etc1") & ""))
            .accKumak = Val(.Etc1)
            .Etc2 = Trim(dR("gb_etc2") & "")
            .Etc3 = Trim(dR("gb_etc3") & "")
            ' Refunds are not subtracted from the total. For example, 10,000 cash plus 5,000 card
            ' plus 0 transfer gives 15,000.
            .totKumak = .inKumak + .inKumakCard + .accKumak
        End With

        gbReadFromDr = Stu
    End Function

    ''' <summary>
    ''' Writes a record into one grid row, locating each column by its header text. Subtotal rows
    ''' skip the identifying columns and are painted sky blue. Memo and amounts are written for both
    ''' kinds of row.
    ''' </summary>
    Private Sub spreadInsert(ByVal Row As Integer, ByVal gbR As gbRecord, Optional ByVal isTotal As Boolean = False)
        With spr.Sheets(0)
            If isTotal Then
                .Cells(Row, 0, Row, .ColumnCount - 1).BackColor = Color.SkyBlue
            Else
                .Cells(Row, .Columns("회계일자").Index).Value = Format(Val(gbR.Ymd), "0000-00-00")
                ' The Tag holds the record's auto key, so a grid row can be traced back to its gb
                ' record.
                .Cells(Row, .Columns("회계일자").Index).Tag = gbR.Auto

                .Cells(Row, .Columns("일련번호").Index).Value = gbR.Num
                ' A stored time such as "930" or "0930" becomes "09:30", and an empty time stays
                ' empty.
                .Cells(Row, .Columns("시간").Index).Value = If(Trim(gbR.Time) = "", "", Format(Val(gbR.Time), "00:00"))
                .Cells(Row, .Columns("차트번호").Index).Value = gbR.Chart
                .Cells(Row, .Columns("수진자명").Index).Value = gbR.Suname
                .Cells(Row, .Columns("수납분류").Index).Value = gbR.Gubun
                ' Uses the same "50" prefix as KtQuery.
                .Cells(Row, .Columns("수납분류내용").Index).Value = KtRepository.GetKtMyung("50" & gbR.Gubun)
            End If

            .Cells(Row, .Columns("수납적요").Index).Value = gbR.Memo
            .Cells(Row, .Columns("환불금액").Index).Value = Format(gbR.hbKumak, "#,##0")
            .Cells(Row, .Columns("현금").Index).Value = Format(gbR.inKumak, "#,##0")
            .Cells(Row, .Columns("카드").Index).Value = Format(gbR.inKumakCard, "#,##0")
            .Cells(Row, .Columns("통장입금").Index).Value = Format(gbR.accKumak, "#,##0")
            .Cells(Row, .Columns("합계").Index).Value = Format(gbR.totKumak, "#,##0")

            If Not isTotal Then
                ' Splits the memo at the column width, with a floor of 60. Only when it wraps onto
                ' more than one line does the row grow to its preferred height.
                Dim lstLine = CsString.SplitWidth(gbR.Memo, spr.Font, CInt(Clamp(.Columns("수납적요").Width - 2, 60, 9999)))
                If lstLine?.Count > 1 Then
                    .Rows(Row).Height = .GetPreferredRowHeight(Row)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Adds every amount of ogbR into ngbR and counts one more record. ngbR is ByRef, so the
    ''' caller's accumulator keeps the sums.
    ''' </summary>
    Private Sub kumakJoin(ByRef ngbR As gbRecord, ByVal ogbR As gbRecord)
        ngbR.inKumak += ogbR.inKumak
        ngbR.inKumakCard += ogbR.inKumakCard
        ngbR.accKumak += ogbR.accKumak
        ngbR.totKumak += ogbR.totKumak
        ngbR.hbKumak += ogbR.hbKumak
        ngbR.Count += 1
    End Sub

    ''' <summary>
    ''' Turns the buttons and the selection panel on or off together. It is used to block input
    ''' while SprReset fills the grid.
    ''' </summary>
    Private Sub formEnabled(ByVal nEnabled As Boolean)
        cmdShow.Enabled = nEnabled
        cmdList.Enabled = nEnabled
        cmdListExcel.Enabled = nEnabled
        cmdPrinter.Enabled = nEnabled
        cmdSave.Enabled = nEnabled
        cmdDelete.Enabled = nEnabled
        cmdCancel.Enabled = nEnabled
        pnlSelect.Enabled = nEnabled
    End Sub

    ''' <summary>
    ''' Rebuilds the grid for a date range, and for one patient when optGein is checked. Records are
    ''' sorted by date and number, with a daily subtotal unless chkNotDaySum is checked and a grand
    ''' total at the end.
    ''' </summary>
    Private Sub SprReset(ByVal sYmd As String, ByVal eYmd As String)
        Dim AdoRs As DataTable = Nothing
        Dim SQL As String = ""

        Dim Stu As gbRecord = Nothing
        Dim sumGbR As gbRecord = Nothing
        Dim totGbR As gbRecord = Nothing

        Dim aRow As Integer = -1
        Dim Chart As String = ""
        Dim Ymd As String = ""
        Dim tCount As Integer = 0
        Dim cCount As Integer = 0

        Dim NotDaySum As Boolean = chkNotDaySum.Checked


        With spr.Sheets(0)
            If .RowCount > 0 Then .RemoveRows(0, .RowCount)
            .RowCount = 0
        End With

        If optGein.Checked Then
            Chart = Trim(TxtChart.Text)
            If Chart = "" Then
                Call Msg("환자를 선택하시고 개인별 조회를 사용하여 주십시오", MessageBoxButtons.OK, 1, "")
                Exit Sub
            End If

            ' A numeric chart of another length is zero-padded to eight digits, so "123" becomes
            ' "00000123". Non-numeric input is rejected.
            If Len(Chart) <> 8 Then
                If IsNumeric(Chart) Then
                    Chart = Format(Val(Chart), "00000000")
                Else
                    Call Msg("차트 형식이 잘못 되었습니다.", MessageBoxButtons.OK, 1, "")
                    Exit Sub
                End If
            End If
        End If

        SQL = " SELECT * FROM gb "
        SQL = SQL & " WHERE gb_ymd >= '" & SqlEscape(sYmd) & "' "
        SQL = SQL & " AND gb_ymd <= '" & SqlEscape(eYmd) & "' "
        If optGein.Checked Then
            SQL = SQL & " AND gb_chart = '" & SqlEscape(Chart) & "' "
        End If
        SQL = SQL & " ORDER BY gb_ymd ASC, gb_num ASC"
        AdoRs = My_SELECT(myCon, SQL, WSREC.DBDir)

        ' With no rows the grid stays empty and the buttons are never disabled.
        If AdoRs.Rows.Count < 1 Then
            AdoRs.Dispose()
            AdoRs = Nothing

            Exit Sub
        End If

        Call formEnabled(False)
        Bar.Visible = True
        Bar.Value = 0

        tCount = AdoRs.Rows.Count

        With spr.Sheets(0)
            ' The extra 10000 rows leave room for subtotal rows. The excess is trimmed after the
            ' loop.
            .RowCount = tCount + 10000

            For Each Dr As DataRow In AdoRs.Rows
                cCount = cCount + 1
                Stu = gbReadFromDr(Dr)
                ' On a date change, the previous day's subtotal is emitted before the day
                ' accumulator is reset. On the first row Ymd is still empty, so no subtotal is
                ' written.
                If Trim(Ymd) <> Trim(Stu.Ymd) Then
                    If Trim(Ymd) <> "" AndAlso Not NotDaySum Then
                        aRow = aRow + 1
                        sumGbR.Memo = "♣ 일 계      (" & Format(sumGbR.Count, "#,##0") & " 건)"
                        Call spreadInsert(aRow, sumGbR, True)
                    End If
                    sumGbR.Initialize()
                    Ymd = Trim(Stu.Ymd)
                End If

                aRow = aRow + 1
                Call Me.spreadInsert(aRow, Stu)

                ' Each record feeds both the daily and the grand accumulator.
                Call Me.kumakJoin(sumGbR, Stu)
                Call Me.kumakJoin(totGbR, Stu)

                ' Progress is a whole percent, so DoEvents runs only when it changes. With 250
                ' rows, row 3 gives Int(1.2) = 1.
                Dim ProcessValue As Integer = Int((cCount / tCount) * 100)
                If ProcessValue <> Bar.Value Then
                    Bar.Value = ProcessValue
                    System.Windows.Forms.Application.DoEvents()
                End If
            Next

            ' The loop only closes a day when the date changes, so the last day's subtotal is
            ' written here.
            If Not NotDaySum Then
                aRow = aRow + 1
                sumGbR.Memo = "♣ 일     계      (" & Format(sumGbR.Count, "#,##0") & " 건)"
                Call spreadInsert(aRow, sumGbR, True)
            End If

            aRow = aRow + 1
            totGbR.Memo = "♣ 수 납 계      (" & Format(totGbR.Count, "#,##0") & " 건)"
            Call spreadInsert(aRow, totGbR, True)

            ' Shrinks the sheet to the last row holding data, which drops the unused spare rows.
            .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
        End With

        AdoRs.Dispose()
        AdoRs = Nothing

        Call formEnabled(True)

        Bar.Visible = False
    End Sub

    Private Sub CmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the history dialog and reads the chosen date and number after it closes. The receipt
    ''' loads only when both are non-empty.
    ''' </summary>
    Private Sub btnGb_Click(sender As Object, e As EventArgs) Handles btnGb.Click
        Dim frm As New frmRcHistory
        Dim Ymd As String = ""
        Dim Num As String = ""

        Call frm.DataQuery("", "")

        frm.ShowDialog()

        Ymd = frm.sYmd
        Num = frm.sNum
        frm.Dispose()

        If Ymd <> "" And Num <> "" Then
            Call GbQuery(Ymd, Num)
        End If

    End Sub

    ''' <summary>
    ''' Doubles backslashes first and then single quotes, so O'Neil becomes O''Neil inside the
    ''' quoted literal.
    ''' </summary>
    Private Function SqlEscape(ByVal Value As String) As String
        Return Replace(Replace(Value, "\", "\\"), "'", "''")
    End Function
#End Region

End Class
