' Handles the outstanding-balance grid sprMisu on this form. The option buttons restrict which
' rows (by the text in column 1) can be selected, a click on the header toggles the check mark of
' every unlocked row, and leaving an amount box or amount cell reformats or recalculates it. When
' a payment is saved, misuTableUpdate walks the checked rows and turns each into a misuRecord
' through spreadToMisuStructure. For each row it writes a new misu row under the given payment
' number, then marks the row it came from as ended. Text values pass through EscapeSqlText before
' going into the SQL strings, and both statements run through My_EXECUTE on myCon.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Excel
Imports System.Drawing.Text

Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon.modCommon
Imports cybeLio.modSunap
Imports pelnodexVarSetup.modVarSetup

Partial Public Class frmMiSuNap
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' The sprMisu columns stbLineSetting reads: the selection mark, the original payment's date
    ''' (Snymd, whose year names the st table), the kind (msGu, "2" for a part settlement), and the
    ''' two payment numbers it looks up as st_snauto (prevAuto, snAuto).
    ''' </summary>
    Private Enum Sp1
        체크 = 0
        수납일자 = 13
        미수액 = 14
        일수 = 15
        수납금액 = 17
    End Enum

    ''' <summary>
    ''' Groups six amounts so they can be reset together; Initialize sets every field to zero.
    ''' </summary>
    Private Structure snKumakRecord
        Public chongKumak As Double     '총금액
        Public chungKumak As Double     '충당금액
        Public boninKumak As Double     '본인일부금액
        Public bigupKumak As Double     '급여일부금액
        Public wonSunapKumak As Double  '원수납금액
        Public notNapbu As Double       '장기 안납부금액
        Public Sub Initialize()
            chongKumak = 0
            chungKumak = 0
            boninKumak = 0
            bigupKumak = 0
            wonSunapKumak = 0
            notNapbu = 0
        End Sub
    End Structure

    ''' <summary>
    ''' Copies one grid row into a misuRecord by fixed column positions. Date cells lose their
    ''' dashes, so "yyyy-MM-dd" text becomes "yyyyMMdd". A numeric cell that is empty or not a
    ''' number gives 0, so a blank amount never throws.
    ''' </summary>
    Private Function spreadToMisuStructure(ByVal Row As Integer) As misuRecord
        Dim rtnRecord As New misuRecord
        rtnRecord.Initialize()
        With sprMisu.ActiveSheet
            rtnRecord.Weibgu = "1"
            ' Column 1 decides the flag: only the exact trimmed text "외래" gives "2", and anything
            ' else, blank included, stays "1".
            If Trim(.Cells(Row, 1).Text) = "외래" Then rtnRecord.Weibgu = "2"

            rtnRecord.Ymd = Replace(.Cells(Row, 2).Text, "-", "")

            rtnRecord.misuKumak = 0
            If IsNumeric(.Cells(Row, 3).Value) Then rtnRecord.misuKumak = CDbl(.Cells(Row, 3).Value)

            rtnRecord.Cash = 0
            If IsNumeric(.Cells(Row, 4).Value) Then rtnRecord.Cash = CDbl(.Cells(Row, 4).Value)

            rtnRecord.Cashyong = 0
            If IsNumeric(.Cells(Row, 5).Value) Then rtnRecord.Cashyong = CDbl(.Cells(Row, 5).Value)

            rtnRecord.Card = 0
            If IsNumeric(.Cells(Row, 6).Value) Then rtnRecord.Card = CDbl(.Cells(Row, 6).Value)

            rtnRecord.dcKumak = 0
            If IsNumeric(.Cells(Row, 7).Value) Then rtnRecord.dcKumak = CDbl(.Cells(Row, 7).Value)

            rtnRecord.restKumak = 0
            If IsNumeric(.Cells(Row, 8).Value) Then rtnRecord.restKumak = CDbl(.Cells(Row, 8).Value)

            rtnRecord.Saup = Trim(.Cells(Row, 10).Text)
            rtnRecord.Jinchal = Trim(.Cells(Row, 11).Text)
            rtnRecord.Yuhyung = Trim(.Cells(Row, 12).Text)

            rtnRecord.snYmd = ""
            ' snYmd stays an empty string when the cell is blank.
            If Trim(.Cells(Row, Sp1.수납일자).Text) <> "" Then
                rtnRecord.snYmd = Replace(.Cells(Row, Sp1.수납일자).Text, "-", "")
            End If

            rtnRecord.snAuto = 0
            If IsNumeric(.Cells(Row, 14).Value) Then rtnRecord.snAuto = CDbl(.Cells(Row, 14).Value)

            rtnRecord.Gubun = Trim(.Cells(Row, 15).Text)

            rtnRecord.prevYmd = ""
            If Trim(.Cells(Row, 16).Text) <> "" Then
                rtnRecord.prevYmd = Replace(.Cells(Row, 16).Text, "-", "")
            End If

            rtnRecord.prevAuto = 0
            If IsNumeric(.Cells(Row, 17).Value) Then rtnRecord.prevAuto = CDbl(.Cells(Row, 17).Value)

            ' Fymd, Lymd and Jymd are stripped without a blank check; an empty cell simply yields
            ' an empty string.
            rtnRecord.Fymd = Replace(.Cells(Row, 18).Text, "-", "")
            rtnRecord.Lymd = Replace(.Cells(Row, 19).Text, "-", "")
            rtnRecord.Etc1 = Trim(.Cells(Row, 20).Text)

            rtnRecord.Jymd = Replace(.Cells(Row, 21).Text, "-", "")

            rtnRecord.jAuto = 0
            If IsNumeric(.Cells(Row, 22).Value) Then rtnRecord.jAuto = CDbl(.Cells(Row, 22).Value)
        End With
        Return rtnRecord
    End Function

    ''' <summary>
    ''' Returns an empty string for Nothing, so the concatenated SQL always has a value between its
    ''' quotes. Other text goes through MySqlHelper.EscapeString, which escapes quote and backslash
    ''' characters so the value stays inside the literal.
    ''' </summary>
    Private Function EscapeSqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(value)
    End Function

    ''' <summary>
    ''' For every checked row, inserts a new misu row stamped with snAuto, the form's chart and the
    ''' date picked in dtpYmd, then closes the source row. Rows are read from the grid on each pass,
    ''' so the selections must still be on the grid when this is called.
    ''' </summary>
    Private Sub misuTableUpdate(ByVal snAuto As Double)
        Dim iRow As Integer = 0
        Dim misuInfo As misuRecord
        Dim strQuery As String
        Dim misuSNAuto As Double = 0
        Dim misuPrevAuto As Double = 0
        Dim misuSNYmd As String = ""
        Dim misuPrevYmd As String = ""
        Dim misuGubun As String = "0"

        With sprMisu.ActiveSheet
            ' Only rows up to the last one holding data are visited, and unchecked rows are
            ' skipped.
            Dim ssLastRow As Integer = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)
            For iRow = 0 To ssLastRow
                If .Cells(iRow, Sp1.체크).Value = False Then Continue For

                misuInfo = spreadToMisuStructure(iRow)
                ' The row's own payment number, dates and kind are saved before the record is
                ' overwritten. They are needed to link the new row back to its source and to find
                ' the old row in the UPDATE.
                misuSNAuto = misuInfo.snAuto
                misuSNYmd = misuInfo.snYmd
                misuPrevAuto = misuInfo.prevAuto
                misuPrevYmd = misuInfo.prevYmd
                misuGubun = misuInfo.Gubun

                misuInfo.snAuto = snAuto
                misuInfo.Chart = snRec.Chart
                misuInfo.snYmd = Format(dtpYmd.Value, "yyyyMMdd")
                misuInfo.prevYmd = misuInfo.Ymd
                ' A row paid in full (restKumak 0) becomes kind "1" and ended. Any remaining
                ' balance makes it kind "2" and leaves it open for a later payment.
                If misuInfo.restKumak = 0 Then
                    misuInfo.Gubun = "1"
                    misuInfo.EndY = "1"
                Else
                    misuInfo.Gubun = "2"
                    misuInfo.EndY = "0"
                End If
                misuInfo.Tongjang = ""
                If UCase(snbR.TongYN) = "Y" Then misuInfo.Tongjang = "Y"

                ' When snbR.CashAuth is 2 or 3, the cash amount is folded into Cashyong; for
                ' example, Cash 10000 and Cashyong 5000 become Cash 0 and Cashyong 15000.
                Select Case snbR.CashAuth
                    Case 2, 3
                        misuInfo.Cashyong = misuInfo.Cashyong + misuInfo.Cash
                        misuInfo.Cash = 0
                End Select

                ' A kind "0" row points at the payment it came from, and a kind "2" row passes on
                ' its own prevAuto and prevYmd, so successive part payments keep the same origin.
                ' Any other kind keeps the prevAuto read from the grid and the prevYmd set from
                ' Ymd above.
                Select Case Trim(misuGubun)
                    Case "0"
                        misuInfo.prevAuto = misuSNAuto
                        misuInfo.prevYmd = misuSNYmd
                    Case "2"
                        misuInfo.prevAuto = misuPrevAuto
                        misuInfo.prevYmd = misuPrevYmd
                End Select

                'Misu 업데이트(추가됨)
                strQuery = " INSERT INTO misu ( "
                strQuery += " ms_chart, ms_snauto, ms_ymd, ms_prevauto, ms_prevymd, ms_gubun, ms_misukumak, ms_restkumak, ms_jymd, ms_jauto, ms_saup, ms_end, ms_weibgu, "
                strQuery += " ms_yuhyung, ms_jinchal, ms_suname, ms_fymd, ms_lymd, ms_snymd, ms_dckumak, ms_etc1, ms_cash, ms_card, ms_cashyong, ms_tongjang ) "
                strQuery += " VALUES ( "
                ' snAuto and prevAuto are written quoted, while the amounts and jAuto are written
                ' bare; every text value is escaped.
                strQuery += " '" & EscapeSqlText(misuInfo.Chart) & "', '" & misuInfo.snAuto & "', '" & EscapeSqlText(misuInfo.Ymd) & "', "
                strQuery += "'" & misuInfo.prevAuto & "', '" & EscapeSqlText(misuInfo.prevYmd) & "', '" & EscapeSqlText(misuInfo.Gubun) & "', "
                strQuery += misuInfo.misuKumak & ", " & misuInfo.restKumak & ", "
                strQuery += " '" & EscapeSqlText(misuInfo.Jymd) & "'," & misuInfo.jAuto & ", '" & EscapeSqlText(misuInfo.Saup) & "', "
                strQuery += " '" & EscapeSqlText(misuInfo.EndY) & "', '" & EscapeSqlText(misuInfo.Weibgu) & "', '" & EscapeSqlText(misuInfo.Yuhyung) & "',"
                strQuery += " '" & EscapeSqlText(misuInfo.Jinchal) & "', '" & EscapeSqlText(misuInfo.Suname) & "', "
                strQuery += " '" & EscapeSqlText(misuInfo.Fymd) & "', '" & EscapeSqlText(misuInfo.Lymd) & "', '" & EscapeSqlText(misuInfo.snYmd) & "',  "
                strQuery += "  " & misuInfo.dcKumak & ", '" & EscapeSqlText(misuInfo.Etc1) & "', " & misuInfo.Cash & ", "
                strQuery += misuInfo.Card & ", " & misuInfo.Cashyong & ", '" & EscapeSqlText(misuInfo.Tongjang) & "' ) "

                My_EXECUTE(myCon, strQuery, WSREC.DBDir)

                'Misu 업데이트(추가된 자료 종료 Update)
                strQuery = " UPDATE misu SET "
                ' Runs after the INSERT and matches on the saved misuSNAuto rather than the new
                ' number. It therefore closes the source row and leaves the row just inserted with
                ' the ms_end it was given, unless the two numbers are equal.
                strQuery += " ms_end = '1' "
                strQuery += " WHERE ms_chart = '" & EscapeSqlText(misuInfo.Chart) & "' "
                strQuery += " AND ms_snauto = " & misuSNAuto & " "
                strQuery += " AND ms_ymd = '" & EscapeSqlText(misuInfo.Ymd) & "' "

                My_EXECUTE(myCon, strQuery, WSREC.DBDir)
            Next iRow
        End With
    End Sub

    ''' <summary>
    ''' Shared by optWe and optIb. A click that leaves an option unchecked sets it back to checked,
    ''' so one choice stays in force.
    ''' </summary>
    Private Sub optWe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles optWe.Click, optIb.Click
        If sender.CheckState = CheckState.Unchecked Then sender.Checked = True

        Dim chkText As String = sender.text

        Dim sptSheet As SheetView
        sptSheet = sprMisu.Sheets(0)

        With sptSheet
            Dim lastRow As Integer = .GetLastNonEmptyRow(NonEmptyItemFlag.Data)

            Dim r As Integer = 0
            While r <= lastRow

                ' Rows whose column 1 value differs from the option's caption are unticked, get
                ' columns 4 to 7 cleared, are grayed in columns 0 to 3 and are locked. Matching
                ' rows are unlocked.
                If .Cells(r, 1).Value <> chkText Then
                    .Cells(r, Sp1.체크).Value = False
                    .Cells(r, 4, r, 7).Value = ""
                    .Cells(r, 0, r, 3).LockBackColor = Color.LightGray
                    .Rows(r).Locked = True
                Else
                    .Rows(r).Locked = False
                End If
                r += 1
            End While
        End With
        ' Called only after every row has been reset, so the recalculation sees the cleared
        ' amounts.
        Call sunapKumakCalculate()

        sptSheet = Nothing
    End Sub

    ''' <summary>
    ''' When the cash, cash-receipt or card box loses focus, numeric text is shown with thousands
    ''' separators, for example "1234567" becomes "1,234,567". "#,##0" rounds away any decimals, and
    ''' non-numeric text is left as typed.
    ''' </summary>
    Private Sub txtCashKumak_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCashYongKumak.Leave, txtCashKumak.Leave, txtCardKumak.Leave
        If IsNumeric(sender.text) Then
            sender.text = Format(CDec(sender.text), "#,##0")
        End If
    End Sub

    Private Sub sprMisu_CellClick(ByVal sender As Object, ByVal e As CellClickEventArgs) Handles sprMisu.CellClick
        With sprMisu.Sheets(0)
            ' With no rows there is nothing to toggle.
            If .RowCount = 0 Then
                Exit Sub
            End If

            If e.ColumnHeader Then
                If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
                If e.Column <> .Columns("선택").Index Then Exit Sub

                ' The header cell's Tag holds the toggle state: "1" after a select-all and empty
                ' otherwise. Each click flips it, so header clicks alternate between checking and
                ' unchecking.
                Dim clickCellFlag As String = Trim(.ColumnHeader.Cells(0, .Columns("선택").Index).Tag)
                .ColumnHeader.Cells(0, .Columns("선택").Index).Tag = IIf(clickCellFlag = "1", "", "1")

                Dim R As Integer = 0

                While R < .RowCount
                    ' Locked cells and rows, such as those locked by optWe_Click, are skipped.
                    ' Each changed row goes through sprMisu_ButtonClicked as if its own check box
                    ' had been clicked.
                    If Not (.Cells(R, e.Column).Locked Or .Rows(R).Locked) Then
                        .Cells(R, e.Column).Value = IIf(clickCellFlag = "1", False, True)
                        Call sprMisu_ButtonClicked(sender, New EditorNotifyEventArgs(sprMisu.GetRootWorkbook, Nothing, R, .Columns("선택").Index))
                    End If
                    R = R + 1
                End While
            End If
        End With
    End Sub

    ''' <summary>
    ''' If focus leaves the grid while one of columns 4 to 7 is active (Cash, Cashyong, Card or
    ''' dcKumak in spreadToMisuStructure), rowKumakCalculate is run for that cell's row and column.
    ''' Other columns trigger nothing.
    ''' </summary>
    Private Sub sprMisu_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sprMisu.Leave
        Dim _Row As Integer = 0
        Dim _Col As Integer = 0

        With sprMisu.ActiveSheet
            _Row = .ActiveRowIndex
            _Col = .ActiveColumnIndex

            Select Case _Col
                Case 4, 5, 6, 7
                    rowKumakCalculate(_Row, _Col)
            End Select
        End With
    End Sub
End Class
