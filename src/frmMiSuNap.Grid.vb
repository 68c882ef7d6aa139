' Drives the outstanding-balance grid sprMisu: selecting rows, splitting each row's balance among
' cash, cash-receipt, card and discount columns, and totalling the selection into the summary text
' boxes and skR. Row selection in sprMisu_ButtonClicked requires the selected rows to share one
' 사업, 진찰 and 유형 value, to match the 입원/외래 option and not to mix Duty values, then calls
' sunapKumakCalculate. Edits in columns 4–7 go through rowKumakCalculate, which caps the edited
' amount, recomputes column 8 and then refreshes the totals. Each command button builds its lines
' with snbRecodeSetting and stbLineSetting, saves through YongsuSaveStart, updates balances when
' snAuto comes back positive, and reloads the list.
Imports pelnodexModCommon.modCommon
Imports cybeLio.modSunap
Imports pelnodexVarSetup.frmVarSetup
Imports pelnodexDrawPrint.modDrawPrint
Imports System.Drawing.Printing
Imports pelnodexModComSpread.modComSpread
Imports pelnodexCalculateStructure.calStructure

Partial Public Class frmMiSuNap
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Acts only on clicks in the check column; other button columns fall through the Select. Every
    ''' checked row is checked again on each click, not only the clicked one. A conflict unchecks
    ''' the row where it is found and exits before the totals are recalculated.
    ''' </summary>
    Private Sub sprMisu_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprMisu.ButtonClicked
        Dim Col As Integer
        Dim k_Count As Integer

        Dim sprC As FarPoint.Win.Spread.SheetView
        Dim iStr As String

        Dim misuKum As Double

        misuKum = 0

        k_Count = 0

        sprC = sprMisu.ActiveSheet

        Col = e.Column

        Select Case Col
            Case Sp1.체크
                snRec.Saup = ""
                snRec.Jinchal = ""
                snRec.Yuhyung = ""

                ' Column 1 of each checked row is compared with this text below.
                iStr = IIf(optIb.CheckState = CheckState.Checked, "입원", "외래")

                With sprC

                    ' snRec.Saup, Jinchal and Yuhyung were cleared above, so the first checked row
                    ' whose value isn't "99" sets each one. Every later checked row that isn't "99" must match it.
                    For nRow As Integer = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                        If .Cells(nRow, Sp1.체크).Value = True Then
                            k_Count = k_Count + 1
                            '단일 사업자, 단일 진료실, 단일 유형만 처리한다
                            If snRec.Saup = "" And .Cells(nRow, .Columns("사업").Index).Value <> "99" Then
                                snRec.Saup = .Cells(nRow, .Columns("사업").Index).Value
                            ElseIf .Cells(nRow, .Columns("사업").Index).Value <> "99" And .Cells(nRow, .Columns("사업").Index).Value <> snRec.Saup Then
                                Msg("사업자가 다른 미수금은 한꺼번에 처리할수 없습니다")
                                .Cells(nRow, .Columns("선택").Index).Value = False
                                Exit Sub
                            End If
                            If snRec.Jinchal = "" And .Cells(nRow, .Columns("진찰").Index).Value <> "99" Then
                                snRec.Jinchal = .Cells(nRow, .Columns("진찰").Index).Value
                            ElseIf .Cells(nRow, .Columns("진찰").Index).Value <> "99" And .Cells(nRow, .Columns("진찰").Index).Value <> snRec.Jinchal Then
                                Msg("진료실이 다른 미수금은 한꺼번에 처리할수 없습니다")
                                .Cells(nRow, .Columns("선택").Index).Value = False
                                Exit Sub
                            End If
                            If snRec.Yuhyung = "" And .Cells(nRow, .Columns("유형").Index).Value <> "99" Then
                                snRec.Yuhyung = .Cells(nRow, .Columns("유형").Index).Value
                            ElseIf .Cells(nRow, .Columns("유형").Index).Value <> "99" And .Cells(nRow, .Columns("유형").Index).Value <> snRec.Yuhyung Then
                                Msg("유형이 다른 미수금은 한꺼번에 처리할수 없습니다")
                                .Cells(nRow, .Columns("선택").Index).Value = False
                                Exit Sub
                            End If

                            ' Only rows whose column 1 matches the option are unlocked in columns
                            ' 4–7. Column 8 of every checked row is set to "0". The active cell
                            ' moves to each checked row in turn, so the last checked row ends
                            ' active.
                            If .Cells(nRow, 1).Value = iStr Then
                                misuKum = 0
                                If IsNumeric(.Cells(nRow, 3).Value) = True Then misuKum = CDbl(.Cells(nRow, 3).Value)
                                .Cells(nRow, 4, nRow, 7).Locked = False
                                ' Column 3 is copied into column 4 only for the clicked row, so
                                ' rows checked earlier keep their typed amounts. Example: 35000 in
                                ' column 3 shows as "35,000". A non-numeric column 3 gives 0,
                                ' which "#,###" formats as an empty string.
                                If nRow = e.Row Then
                                    .Cells(nRow, 4).Text = Format(misuKum, "#,###")
                                End If
                                .Cells(nRow, 8).Text = "0"

                                .SetActiveCell(nRow, 4)
                            Else
                                Msg(iStr & " 미수금을 수납하시려면 상단의 [" & iStr & "] 를 선택하세요!")
                                .Cells(nRow, .Columns("선택").Index).Value = False
                                Exit Sub
                            End If

                        End If
                        ' Runs on every loop iteration once any checked row has been counted. If
                        ' CheckDuty finds both Duty kinds, the clicked row (e.Row), not nRow, is
                        ' unchecked and the loop goes on.
                        If k_Count > 0 Then
                            If Not CheckDuty() Then
                                Msg("비과세 미수건과 과세 미수건은 한꺼번에 수납할수 없습니다." & ControlChars.CrLf & "과세여부가 동일한 미수건만 선택하여 주세요!")
                                .Cells(e.Row, .Columns("선택").Index).Value = False
                            End If
                        End If
                    Next

                    ' Reached only when no rule above exited; rebuilds the summary totals from the
                    ' grid.
                    Call sunapKumakCalculate()
                End With


        End Select

        sprC = Nothing
    End Sub

    ''' <summary>
    ''' Counts selected rows by Duty value, "1" against anything else. Returns False only when both
    ''' kinds are present; no selection or a single kind returns True. When every selected row is
    ''' Duty "1", it also writes the net amount and VAT of their payments into txtAmount and txtVat.
    ''' </summary>
    Private Function CheckDuty() As Boolean
        Dim RowIndexDuty As Integer = 0
        Dim RowIndexNotDuty As Integer = 0
        Dim sunapSum As Double
        Dim cashSum As Double
        Dim cashYongSum As Double
        Dim cardSum As Double

        Dim sprc As FarPoint.Win.Spread.SheetView
        Dim i As Integer

        sprc = sprMisu.Sheets(0)
        With sprc
            For i = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                If .Cells(i, .Columns("선택").Index).Value = True Then
                    If .Cells(i, .Columns("Duty").Index).Value = "1" Then
                        RowIndexDuty = RowIndexDuty + 1
                        ' Each row's three payments are read again and added to sunapSum. Val
                        ' reads leading digits and yields 0 for non-numeric content.
                        cashSum = Val(.Cells(i, .Columns("현금수납").Index).Value)
                        cashYongSum = Val(.Cells(i, .Columns("현금영수증").Index).Value)
                        cardSum = Val(.Cells(i, .Columns("카드수납").Index).Value)
                        sunapSum = sunapSum + cashSum + cashYongSum + cardSum
                    Else
                        RowIndexNotDuty = RowIndexNotDuty + 1
                    End If
                End If
            Next
        End With
        sprc = Nothing

        ' Treats the gross sum as 1.1 times the net amount. Example: 11000 gives amount
        ' Round(11000 / 1.1) = 10000 and VAT 11000 - 10000 = 1000. Mixed or non-taxed selections
        ' leave both boxes unchanged.
        If RowIndexDuty > 0 And RowIndexNotDuty = 0 Then
            txtAmount.Text = Format(Round(sunapSum / 1.1), "#,###")
            txtVat.Text = Format(sunapSum - Round(sunapSum / 1.1), "#,###")
        End If

        If RowIndexDuty > 0 And RowIndexNotDuty > 0 Then
            CheckDuty = False
        Else
            CheckDuty = True
        End If

    End Function

    ''' <summary>
    ''' Handles Enter and the Alt shortcuts. On Enter, columns 0–3 jump to column 4, and columns 4–6
    ''' recompute the row and move one column right. Column 7 recomputes and moves to column 4 of
    ''' the next row.
    ''' </summary>
    Private Sub sprMisu_DialogKey(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.DialogKeyEventArgs) Handles sprMisu.DialogKey
        Dim Row As Integer = 0
        Dim Col As Integer = 0
        Dim sprC As FarPoint.Win.Spread.SheetView

        sprC = sprMisu.ActiveSheet

        Select Case e.KeyCode
            Case Keys.Enter
                Row = sprC.ActiveRowIndex
                Col = sprC.ActiveColumnIndex

                Select Case Col
                    Case 0, 1, 2, 3
                        sprC.SetActiveCell(Row, 4)
                    Case 4, 5, 6
                        rowKumakCalculate(Row, Col)
                        sprC.SetActiveCell(Row, Col + 1)
                    Case 7
                        rowKumakCalculate(Row, Col)
                        ' Wraps back to row 0 after the last row.
                        If sprC.RowCount - 1 < Row + 1 Then
                            sprC.SetActiveCell(0, 4)
                        Else
                            sprC.SetActiveCell(Row + 1, 4)
                        End If
                End Select

        End Select

        ' Row and column are read again because the Enter branch may have moved the active cell;
        ' the Alt shortcuts act on the row that is now active.
        Row = sprC.ActiveRowIndex
        Col = sprC.ActiveColumnIndex

        ' Alt+1 to Alt+4 put the row's whole balance into cash, cash receipt, card or discount, in
        ' that order (see kumakReset).
        If e.Alt Then
            Select Case e.KeyCode
                Case Keys.D1
                    Call kumakReset(Row, 1)
                Case Keys.D2
                    Call kumakReset(Row, 2)
                Case Keys.D3
                    Call kumakReset(Row, 3)
                Case Keys.D4
                    Call kumakReset(Row, 4)
            End Select
        End If

        sprC = Nothing
    End Sub

    ''' <summary>
    ''' Moves the row's whole 미수금액 into the payment column chosen by kIndex: 1 현금수납, 2 현금영수증, 3
    ''' 카드수납, 4 할인금액. It clears the other three and sets 미납금액 to zero; any other kIndex clears all
    ''' four. Zero formats as an empty string under "#,###", so cleared cells show blank. Example:
    ''' 미수금액 20000 with kIndex 3 gives 카드수납 "20,000" and leaves the rest blank.
    ''' </summary>
    Private Sub kumakReset(ByVal Row As Integer, ByVal kIndex As Integer)
        Dim sprC As FarPoint.Win.Spread.SheetView

        Dim misuKumak As Double
        Dim cashKumak As Double
        Dim cashYongKumak As Double
        Dim CardKumak As Double
        Dim dcKumak As Double
        Dim nKumak As Double
        Dim nCol As Integer

        sprC = sprMisu.Sheets(0)
        misuKumak = 0
        cashKumak = 0
        cashYongKumak = 0
        CardKumak = 0
        dcKumak = 0
        nKumak = 0

        With sprC
            ' An empty or non-numeric 미수금액 leaves misuKumak at 0, so every column ends up blank.
            If IsNumeric(.Cells(Row, .Columns("미수금액").Index).Value) = True Then misuKumak = CDbl(.Cells(Row, .Columns("미수금액").Index).Value)

            Select Case kIndex
                Case 1
                    cashKumak = misuKumak
                    nCol = .Columns("현금수납").Index
                Case 2
                    cashYongKumak = misuKumak
                    nCol = .Columns("현금영수증").Index
                Case 3
                    CardKumak = misuKumak
                    nCol = .Columns("카드수납").Index
                Case 4
                    dcKumak = misuKumak
                    nCol = .Columns("할인금액").Index
            End Select

            .Cells(Row, .Columns("현금수납").Index).Text = Format(cashKumak, "#,###")
            .Cells(Row, .Columns("현금영수증").Index).Text = Format(cashYongKumak, "#,###")
            .Cells(Row, .Columns("카드수납").Index).Text = Format(CardKumak, "#,###")
            .Cells(Row, .Columns("할인금액").Index).Text = Format(dcKumak, "#,###")
            .Cells(Row, .Columns("미납금액").Index).Text = Format(nKumak, "#,###")
        End With

        sprC = Nothing

    End Sub

    ''' <summary>
    ''' Repeats the Enter navigation of sprMisu_DialogKey for keys reaching KeyDown; the Alt
    ''' shortcuts exist only in sprMisu_DialogKey.
    ''' </summary>
    Private Sub sprMisu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprMisu.KeyDown
        Dim Row As Integer = 0
        Dim Col As Integer = 0
        Dim sprC As FarPoint.Win.Spread.SheetView

        sprC = sprMisu.ActiveSheet

        Select Case e.KeyCode
            Case Keys.Enter
                Row = sprC.ActiveRowIndex
                Col = sprC.ActiveColumnIndex

                Select Case Col
                    Case 0, 1, 2, 3
                        sprC.SetActiveCell(Row, 4)
                    Case 4, 5, 6
                        rowKumakCalculate(Row, Col)
                        sprC.SetActiveCell(Row, Col + 1)
                    Case 7
                        rowKumakCalculate(Row, Col)
                        If sprC.RowCount - 1 < Row + 1 Then
                            sprC.SetActiveCell(0, 4)
                        Else
                            sprC.SetActiveCell(Row + 1, 4)
                        End If
                End Select

        End Select

        sprC = Nothing
    End Sub

    ''' <summary>
    ''' Recomputes the row whenever the cursor leaves one of columns 4–7, so amounts left by any
    ''' means, not only Enter, are capped the same way.
    ''' </summary>
    Private Sub sprMisu_LeaveCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.LeaveCellEventArgs) Handles sprMisu.LeaveCell
        Dim sprC As FarPoint.Win.Spread.SheetView

        sprC = sprMisu.ActiveSheet

        Select Case e.Column
            Case 4 To 7
                Call rowKumakCalculate(e.Row, e.Column)
        End Select
    End Sub

    Private Sub sprMisu_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles sprMisu.LostFocus
        Call sunapKumakCalculate()
    End Sub

    ''' <summary>
    ''' Balances one row after column Col (4–7) was edited. Columns 3 to 7 are read as the balance
    ''' and the four payment amounts, with non-numeric cells counting as 0. Column 8 becomes the
    ''' balance minus all four amounts, never below zero. Example: balance 50000 and card 20000.
    ''' Typing cash 40000 caps cash at 30000 and sets column 8 to 0; typing 10000 keeps cash and
    ''' sets column 8 to 20000.
    ''' </summary>
    Private Sub rowKumakCalculate(ByVal Row As Integer, ByVal Col As Integer)
        Dim sprC As FarPoint.Win.Spread.SheetView
        Dim misuKumak As Double
        Dim cashKumak As Double
        Dim cashYongKumak As Double
        Dim CardKumak As Double
        Dim dcKumak As Double
        Dim nKumak As Double

        misuKumak = 0
        cashKumak = 0
        cashYongKumak = 0
        CardKumak = 0
        dcKumak = 0
        nKumak = 0

        sprC = sprMisu.ActiveSheet

        With sprC
            If IsNumeric(.Cells(Row, 3).Value) = True Then misuKumak = CDbl(.Cells(Row, 3).Value)
            If IsNumeric(.Cells(Row, 4).Value) = True Then cashKumak = CDbl(.Cells(Row, 4).Value)
            If IsNumeric(.Cells(Row, 5).Value) = True Then cashYongKumak = CDbl(.Cells(Row, 5).Value)
            If IsNumeric(.Cells(Row, 6).Value) = True Then CardKumak = CDbl(.Cells(Row, 6).Value)
            If IsNumeric(.Cells(Row, 7).Value) = True Then dcKumak = CDbl(.Cells(Row, 7).Value)
        End With
        sprC = Nothing

        ' Each case caps only the edited amount at what the other three leave of the balance. If
        ' those three already exceed the balance, the remainder is negative and the edited amount
        ' takes that negative value.
        Select Case Col
            Case 4
                nKumak = misuKumak - cashYongKumak - CardKumak - dcKumak
                If nKumak > cashKumak Then
                    nKumak = nKumak - cashKumak
                Else
                    cashKumak = nKumak
                    nKumak = 0
                End If
            Case 5
                nKumak = misuKumak - cashKumak - CardKumak - dcKumak
                If nKumak > cashYongKumak Then
                    nKumak = nKumak - cashYongKumak
                Else
                    cashYongKumak = nKumak
                    nKumak = 0
                End If
            Case 6
                nKumak = misuKumak - cashKumak - cashYongKumak - dcKumak
                If nKumak > CardKumak Then
                    nKumak = nKumak - CardKumak
                Else
                    CardKumak = nKumak
                    nKumak = 0
                End If
            Case 7
                nKumak = misuKumak - cashKumak - cashYongKumak - CardKumak
                If nKumak > dcKumak Then
                    nKumak = nKumak - dcKumak
                Else
                    dcKumak = nKumak
                    nKumak = 0
                End If
        End Select

        nKumak = misuKumak - (cashKumak + cashYongKumak + CardKumak + dcKumak)

        ' Overpayment never shows as a negative unpaid amount.
        If nKumak < 0 Then nKumak = 0

        With sprMisu.ActiveSheet

            .Cells(Row, 4).Text = Format(cashKumak, "#,###")
            .Cells(Row, 5).Text = Format(cashYongKumak, "#,###")
            .Cells(Row, 6).Text = Format(CardKumak, "#,###")
            .Cells(Row, 7).Text = Format(dcKumak, "#,###")
            .Cells(Row, 8).Text = Format(nKumak, "#,###")


        End With

        ' Every row recomputation refreshes the form totals at once.
        Call sunapKumakCalculate()

    End Sub

    ''' <summary>
    ''' Rebuilds all summary totals from scratch after resetting skR, visiting every row up to
    ''' RowCount - 1. Unchecked rows get their payment cells cleared and 미납금액 reset to 미수금액, so
    ''' unchecking a row drops the amounts typed into it. Checked rows add their payments to local
    ''' totals and their charge columns to skR.
    ''' </summary>
    Private Sub sunapKumakCalculate()
        Dim misuKumak As Double
        Dim cashKumak As Double
        Dim cashYongKumak As Double
        Dim CardKumak As Double
        Dim dcKumak As Double
        Dim nRow As Integer = 0
        Dim chongKumak As Double '계산서 발행을 위해 총금액을 구한다
        Dim cashYongKumak1 As Double '승인금액
        Dim Vat As Double '부가세

        misuKumak = 0
        cashKumak = 0
        cashYongKumak = 0
        CardKumak = 0
        dcKumak = 0

        Call skR.Initialize()

        With sprMisu.ActiveSheet
            For nRow = 0 To .RowCount - 1

                '미납금은 모두 0으로 처리
                If .Cells(nRow, Sp1.체크).Value = False Then
                    .Cells(nRow, .Columns("현금수납").Index).Value = Nothing
                    .Cells(nRow, .Columns("현금영수증").Index).Value = Nothing
                    .Cells(nRow, .Columns("카드수납").Index).Value = Nothing
                    .Cells(nRow, .Columns("할인금액").Index).Value = Nothing
                    .Cells(nRow, .Columns("미납금액").Index).Value = .Cells(nRow, .Columns("미수금액").Index).Value
                    Continue For
                End If

                If IsNumeric(.Cells(nRow, .Columns("현금수납").Index).Value) Then
                    cashKumak = cashKumak + CDbl(.Cells(nRow, .Columns("현금수납").Index).Value)
                End If
                If IsNumeric(.Cells(nRow, .Columns("현금영수증").Index).Value) Then
                    cashYongKumak = cashYongKumak + CDbl(.Cells(nRow, .Columns("현금영수증").Index).Value)
                End If
                If IsNumeric(.Cells(nRow, .Columns("카드수납").Index).Value) Then
                    CardKumak = CardKumak + CDbl(.Cells(nRow, .Columns("카드수납").Index).Value)
                End If
                If IsNumeric(.Cells(nRow, .Columns("할인금액").Index).Value) Then
                    dcKumak = dcKumak + CDbl(.Cells(nRow, .Columns("할인금액").Index).Value)
                End If

                ' skR sums checked rows only: 총금액, 청구액, 본인부담, 비급여액, 미수금액 (as wonSunapKumak) and
                ' 미납금액 (as notNapbu).
                If IsNumeric(.Cells(nRow, .Columns("총금액").Index).Value) Then
                    skR.chongKumak += CDbl(.Cells(nRow, .Columns("총금액").Index).Value)
                End If
                If IsNumeric(.Cells(nRow, .Columns("청구액").Index).Value) Then
                    skR.chungKumak += CDbl(.Cells(nRow, .Columns("청구액").Index).Value)
                End If

                If IsNumeric(.Cells(nRow, .Columns("본인부담").Index).Value) Then
                    skR.boninKumak += CDbl(.Cells(nRow, .Columns("본인부담").Index).Value)
                End If

                If IsNumeric(.Cells(nRow, .Columns("비급여액").Index).Value) Then
                    skR.bigupKumak += CDbl(.Cells(nRow, .Columns("비급여액").Index).Value)
                End If

                If IsNumeric(.Cells(nRow, .Columns("미수금액").Index).Value) Then
                    skR.wonSunapKumak += CDbl(.Cells(nRow, .Columns("미수금액").Index).Value)
                End If
                If IsNumeric(.Cells(nRow, .Columns("미납금액").Index).Value) Then
                    skR.notNapbu += CDbl(.Cells(nRow, .Columns("미납금액").Index).Value)
                End If

                ' tChongKumak is declared outside this method and isn't reset here. Each checked
                ' row adds to it the cash and cash-receipt totals summed so far, not just this
                ' row's amounts.
                tChongKumak += cashKumak + cashYongKumak

                ' Only Duty "1" rows feed cashYongKumak1, the taxed base for the split below;
                ' discounts are left out.
                If Trim(Trim(.Cells(nRow, .Columns("Duty").Index).Value)) = "1" Then
                    cashYongKumak1 += Val(.Cells(nRow, .Columns("현금수납").Index).Value) + Val(.Cells(nRow, .Columns("현금영수증").Index).Value) + Val(.Cells(nRow, .Columns("카드수납").Index).Value)
                End If
            Next

        End With

        ' misuKumak is reused here as the total received: cash, cash receipt and card, without
        ' discount. These boxes use "#,##0", so zero shows as "0".
        misuKumak = cashKumak + cashYongKumak + CardKumak
        txtCashKumak.Text = Format(cashKumak, "#,##0")
        txtCashYongKumak.Text = Format(cashYongKumak, "#,##0")
        txtCardKumak.Text = Format(CardKumak, "#,##0")
        txtSunapKumak.Text = Format(misuKumak, "#,##0")
        txtDcKumak.Text = Format(dcKumak, "#,##0")

        ' Example: 22000 received, all from Duty "1" rows. VAT is 22000 - Round(22000 / 1.1) =
        ' 2000 and the amount is 22000 - 2000 = 20000. With no taxed payment the boxes keep their
        ' previous text.
        If cashYongKumak1 > 0 Then
            Vat = misuKumak - Round(cashYongKumak1 / 1.1)
            chongKumak = cashYongKumak1 - Vat
            txtAmount.Text = Format(chongKumak, "#,###")
            txtVat.Text = Format(Vat, "#,###")
        End If

    End Sub

    ''' <summary>
    ''' Application.DoEvents processes pending window messages so the new button state is painted
    ''' before the caller's longer work begins.
    ''' </summary>
    Private Sub buttonEnabled(ByVal nEnabled As Boolean)
        cmdCashCardAuth.Enabled = nEnabled
        cmdSave.Enabled = nEnabled
        cmdPrint.Enabled = nEnabled
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs the save sequence with mode 1 in snbRecodeSetting. Buttons stay disabled for the whole
    ''' sequence and are re-enabled whether snbRecodeSetting fails or the save runs.
    ''' </summary>
    Private Sub cmdCashCardAuth_Click(sender As Object, e As EventArgs) Handles cmdCashCardAuth.Click
        Dim snbLine As String = ""
        Dim stbLineStr As String = ""
        Dim snAuto As Double = 0

        buttonEnabled(False)

        If snbRecodeSetting(1, snbLine) = False Then
            buttonEnabled(True)
            Exit Sub
        Else
            Call stbLineSetting(stbLineStr)
            If YongsuSaveStart(snbLine, stbLineStr, "", snAuto) = True Then
                ' The balance table is updated only when snAuto is positive after YongsuSaveStart.
                If snAuto > 0 Then Call misuTableUpdate(snAuto)

                ' When chkChange is checked, snbR's SinbunNum, CashYongGubun and sPinYn are joined
                ' with "|" and passed to wjUpdate with the chart value; one literal SinbunNum is
                ' excluded.
                If (chkChange.Checked = True) And Trim(snbR.SinbunNum) <> "0100001234" Then
                    Call wjUpdate((snbR.SinbunNum & "|" & snbR.CashYongGubun & "|" & snbR.sPinYn), snbR.Chart)
                End If
            End If
            ' The list is reloaded whether or not YongsuSaveStart succeeded, so the grid shows the
            ' stored state after any attempt.
            Call listLoad()
        End If

        buttonEnabled(True)
    End Sub


    ''' <summary>
    ''' Same sequence as cmdCashCardAuth_Click with mode 3 and without the chkChange update.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Dim snbLine As String = ""
        Dim stbLineStr As String = ""
        Dim snAuto As Double = 0

        buttonEnabled(False)

        If snbRecodeSetting(3, snbLine) = False Then
            buttonEnabled(True)
            Exit Sub
        Else
            Call stbLineSetting(stbLineStr)
            If YongsuSaveStart(snbLine, stbLineStr, "", snAuto) = True Then
                If snAuto > 0 Then Call misuTableUpdate(snAuto)
            End If
            Call listLoad()
        End If

        buttonEnabled(True)
    End Sub

    ''' <summary>
    ''' Same sequence with mode 2 and without the chkChange update.
    ''' </summary>
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Dim snbLine As String = ""
        Dim stbLineStr As String = ""
        Dim snAuto As Double = 0

        buttonEnabled(False)

        If snbRecodeSetting(2, snbLine) = False Then
            buttonEnabled(True)
            Exit Sub
        Else
            Call stbLineSetting(stbLineStr)
            If YongsuSaveStart(snbLine, stbLineStr, "", snAuto) = True Then
                If snAuto > 0 Then Call misuTableUpdate(snAuto)
            End If
            Call listLoad()
        End If

        buttonEnabled(True)
    End Sub

    ''' <summary>
    ''' Widens the ByRef range Symd–Eymd to cover every checked row. Each row offers column 18 and
    ''' column 19 with dashes removed, falling back to column 2 when blank. Strings are compared
    ''' directly, which orders correctly only for digit strings of equal length. Non-blank inputs
    ''' take part in the min/max, so pass empty strings to get the range of the selection alone.
    ''' </summary>
    Private Sub termSeek(ByRef Symd As String, ByRef Eymd As String)
        Dim i As Long
        Dim Stemp As String = ""
        Dim Etemp As String = ""
        Dim Imd As String = ""
        Dim sprC As FarPoint.Win.Spread.SheetView

        sprC = sprMisu.ActiveSheet

        With sprC
            For i = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                If .Cells(i, Sp1.체크).Value <> False Then
                    Imd = Replace(.Cells(i, 2).Text, "-", "")
                    Stemp = Replace(.Cells(i, 18).Text, "-", "")
                    If Trim(Stemp) = "" Then Stemp = Imd
                    Etemp = Replace(.Cells(i, 19).Text, "-", "")
                    If Trim(Etemp) = "" Then Etemp = Imd

                    If Trim(Symd) = "" Then
                        Symd = Stemp
                    Else
                        If Trim(Symd) > Trim(Stemp) Then Symd = Stemp
                    End If
                    If Trim(Eymd) = "" Then
                        Eymd = Etemp
                    Else
                        If Trim(Eymd) < Trim(Etemp) Then Eymd = Etemp
                    End If
                End If
            Next
        End With
        sprC = Nothing
    End Sub

    ''' <summary>
    ''' Returns the trimmed 병실 value of the first selected row, in row order, that has a non-blank
    ''' one, or an empty string when none does.
    ''' </summary>
    Private Function bsCodeInsert() As String
        Dim nrow As Integer
        Dim cellValue As String = ""
        Dim sprC As FarPoint.Win.Spread.SheetView

        sprC = sprMisu.ActiveSheet

        With sprC
            For nrow = 0 To .GetLastNonEmptyRow(FarPoint.Win.Spread.NonEmptyItemFlag.Data)
                If CellX(sprC, nrow, "선택").Value = False Then
                Else
                    cellValue = Trim(CellX(sprC, nrow, "병실").Value)
                    If Trim(cellValue) <> "" Then
                        bsCodeInsert = cellValue

                        Exit Function
                    End If
                End If
            Next
        End With
        sprC = Nothing

        bsCodeInsert = ""
    End Function

End Class
