' Prints a receipt for a miscellaneous payment entered on this form, and prints or exports the
' form's list grid. Print wraps a landscape PrintDocument around the shared printsetting and sends
' its page event to YPrint. YPrint reads the first character of WSREC.Setup118 to pick the page
' geometry and how many copies to lay out, then calls NewHeading once per copy with a horizontal
' offset. NewHeading reads the form's text boxes and draws the receipt through clsDrawPrint. The
' amount boxes turn blank or non-numeric text into "0" and chain focus on Enter, so the receipt
' normally sees numbers.
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Printing.PrinterSettings
Imports System.Runtime.InteropServices
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon
Imports pelnodexModCommon.modOrgPrt
Imports pelnodexCalculateStructure.modStructure
Imports pelnodexDrawPrint

Partial Public Class frmSeReceipt
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Printing runs synchronously, so the document can be disposed as soon as Print or the preview
    ''' dialog returns.
    ''' </summary>
    Private Sub Print(Optional Preview As Boolean = False)
        Dim objPrt As Printing.PrintDocument

        objPrt = New Printing.PrintDocument()
        objPrt.PrinterSettings = printsetting
        ' StandardPrintController replaces the default controller, so no "printing page" status
        ' window appears.
        objPrt.PrintController = New System.Drawing.Printing.StandardPrintController()

        ' Each page request is routed to YPrint, which draws the whole receipt on a single page.
        AddHandler objPrt.PrintPage, AddressOf YPrint
        objPrt.DefaultPageSettings.Landscape = True

        If Preview = True Then
            Dim objPreView As New PrintPreviewDialog
            objPreView.ClientSize = New Size(1000, 1500)
            objPreView.Document = objPrt
            objPreView.ShowDialog()
            objPreView.Dispose()
        Else
            objPrt.Print()
        End If
        objPrt.Dispose()
    End Sub

    ''' <summary>
    ''' Only the first character of WSREC.Setup118 is used here; a blank value falls back to "2".
    ''' With "2", the page is positioned with 88 and 44 and the loop runs twice. Pass 1 draws the
    ''' patient copy at offset 0, and pass 2 draws the hospital copy at offset 44. With "1", only
    ''' the patient copy is drawn, using the 62/68 geometry.
    ''' </summary>
    Private Sub YPrint(ByVal sender As Object, ByVal e As Printing.PrintPageEventArgs)
        Dim I As Integer
        Dim Setup118 As String
        Dim Ansi118 As String
        Dim PrtGubun As String

        Dim Ypit As Integer
        Dim KumakH As Integer

        Dim dPrt As New clsDrawPrint

        Setup118 = Trim(Mid(WSREC.Setup118, 3))
        Ansi118 = Strings.Left(WSREC.Setup118, 1)
        If Ansi118 = "" Then Ansi118 = "2"

        If CDbl(Ansi118) = 2 Then
            dPrt.Set_Position(e, 88, 44, 0, 0)
        Else
            dPrt.Set_Position(e, 62, 68, 0, 0)
        End If

        Ypit = 0

        ' Odd passes draw at offset 0 with the patient label, and even passes draw at offset 44
        ' with the hospital label. KumakH is 1 on both branches.
        For I = 1 To CInt(Ansi118)
            If I Mod 2 = 0 Then
                KumakH = 1
                Ypit = 44
                PrtGubun = "병원보관용"
            Else
                KumakH = 1
                Ypit = 0
                PrtGubun = "환자보관용"
            End If

            NewHeading(dPrt, Ypit, KumakH, PrtGubun)
        Next
    End Sub

    ''' <summary>
    ''' Draws one copy of the receipt. Ypit shifts every call's third and fourth coordinates, which
    ''' place the copy beside the other one. Hpit shifts the first two coordinates, which set the
    ''' rows. Labels sit between 7 and 17, and values between 17 and 36. Most rows are two units
    ''' tall.
    ''' </summary>
    Private Sub NewHeading(ByVal dPrt As clsDrawPrint, ByVal Ypit As Integer, ByVal Hpit As Integer, ByVal PrtGubun As String)
        Dim SuNapFloat As Double
        Dim SuNapCard As Double
        Dim HapKumak As String
        Dim CmpKumak As Double
        Dim InsuName As String

        Dim BP() As String
        Dim SR As Integer
        Dim I As Integer

        Dim JobD As String
        Dim ToDate As String

        Dim UserCode As String
        Dim UserID As String = ""

        Dim PrtDate As String


        ' Writes "0" back into blank amount boxes, so the form itself changes as a side effect of
        ' printing.
        If TxtInKumak.Text = "" Then TxtInKumak.Text = "0"
        If TxtInKumakCard.Text = "" Then TxtInKumakCard.Text = "0"

        SuNapFloat = If(IsNumeric(TxtInKumak.Text), CDbl(TxtInKumak.Text), 0)
        SuNapCard = If(IsNumeric(TxtInKumakCard.Text), CDbl(TxtInKumakCard.Text), 0)
        CmpKumak = If(IsNumeric(txtAccKumak.Text), CDbl(txtAccKumak.Text), 0)

        ' The printed deposit is cash plus card plus the third amount. For example, 10000 + 5000 +
        ' 0 prints as "15,000". Because every digit in the "#,###" pattern is optional, a total of
        ' zero prints as an empty cell.
        HapKumak = CStr(SuNapFloat + SuNapCard + CmpKumak)
        HapKumak = Format(Val(HapKumak), "#,###")

        UserCode = Trim(TxtUser.Text)

        ' The receipt shows the name that userNameSeek returns for the user code. If there is no
        ' code, or the lookup returns blank, the raw code is printed instead.
        If Trim(UserCode) <> "" Then
            UserID = userNameSeek(UserCode)
        End If

        If Trim(UserID) = "" Then
            UserID = UserCode
        End If

        ' SR keeps the upper bound of whatever TextLengthCheck returned before the array is
        ' resized to indexes 0..4. Those five entries fill the five memo rows printed further
        ' down.
        TextLengthCheck(txtMemo, BP)

        SR = UBound(BP)
        ReDim Preserve BP(4)

        ' When TextLengthCheck yields a single element, the whole memo text goes into the first
        ' row.
        If SR = 0 Then
            BP(0) = txtMemo.Text
        End If

        For I = SR + 1 To UBound(BP) - 1
            BP(I) = ""
        Next

        ' Reformats the date as eight digits, then slices them into year, month and day with the
        ' Korean unit words appended.
        ToDate = Format(tdbDate.Value, "yyyyMMdd")
        ToDate = Strings.Left(ToDate, 4) + "년 " + Mid(ToDate, 5, 2) + "월 " + Mid(ToDate, 7, 2) + " 일"

        dPrt.Font("돋움", CSng(20), FontStyle.Bold, GraphicsUnit.Point, 1, False)
        ' Mid(...,3) drops the first two characters of the combo text before it becomes the title.
        ' The same slicing is applied to the insurance-type and category boxes below.
        dPrt.myCelText_ForVB(Trim(Mid(CmbGubun.Text, 3)) + " 영수증", Hpit + 3, Hpit + 5, Ypit + 7, Ypit + 36, "C", 0, 0, Nothing, -1, False, 0.45F)

        dPrt.Font("돋움", 13, FontStyle.Regular, GraphicsUnit.Point, 1, False)
        dPrt.myCelText_ForVB(Trim(PrtGubun), Hpit + 6, Hpit + 8, Ypit + 23, Ypit + 36, "R", 0, 0, Nothing, -1, False, 0.45F)

        ' The outer frame spans rows 8 to 39. Each zero-height box that follows is a horizontal
        ' rule closing one field row.
        dPrt.myDrawBox(Ypit + 7, Hpit + 8, Ypit + 36, Hpit + 39)

        dPrt.myDrawBox(Ypit + 7, Hpit + 10, Ypit + 36, Hpit + 10)

        dPrt.Font("돋움", CSng(11), FontStyle.Regular, GraphicsUnit.Point, 1, False)
        dPrt.myCelText_ForVB("일 련 번 호", Hpit + 8, Hpit + 10, Ypit + 7, Ypit + 17, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(TxtNum.Text, Hpit + 8, Hpit + 10, Ypit + 17, Ypit + 36, "L", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB("차 트 번 호", Hpit + 10, Hpit + 12, Ypit + 7, Ypit + 17, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(TxtChart.Text, Hpit + 10, Hpit + 12, Ypit + 17, Ypit + 36, "L", 0, 0, Nothing, -1, False, 0.45F)

        dPrt.myDrawBox(Ypit + 7, Hpit + 12, Ypit + 36, Hpit + 12)

        dPrt.myCelText_ForVB("보 험 유 형", Hpit + 12, Hpit + 14, Ypit + 7, Ypit + 17, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Trim(Mid(txtYuhyung.Text, 3)), Hpit + 12, Hpit + 14, Ypit + 17, Ypit + 28, "L", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB("종별", Hpit + 14, Hpit + 16, Ypit + 28, Ypit + 32, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(Trim(Mid(txtJongbl.Text, 3)), Hpit + 14, Hpit + 16, Ypit + 32, Ypit + 36, "C", 0, 0, Nothing, -1, False, 0.45F)

        dPrt.myDrawBox(Ypit + 7, Hpit + 14, Ypit + 36, Hpit + 14)

        dPrt.myCelText_ForVB("성         명", Hpit + 14, Hpit + 16, Ypit + 7, Ypit + 17, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(TxtName.Text, Hpit + 14, Hpit + 16, Ypit + 17, Ypit + 25, "L", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB("성별", Hpit + 16, Hpit + 18, Ypit + 28, Ypit + 32, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(TxtSex.Text, Hpit + 16, Hpit + 18, Ypit + 32, Ypit + 36, "C", 0, 0, Nothing, -1, False, 0.45F)

        dPrt.myDrawBox(Ypit + 7, Hpit + 16, Ypit + 36, Hpit + 16)

        dPrt.myCelText_ForVB("병         동", Hpit + 16, Hpit + 18, Ypit + 7, Ypit + 17, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(txtBsCode.Text, Hpit + 16, Hpit + 18, Ypit + 17, Ypit + 36, "L", 0, 0, Nothing, -1, False, 0.45F)

        dPrt.myDrawBox(Ypit + 7, Hpit + 18, Ypit + 36, Hpit + 18)


        dPrt.myCelText_ForVB("입   금   액", Hpit + 18, Hpit + 20, Ypit + 7, Ypit + 17, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(HapKumak, Hpit + 18, Hpit + 20, Ypit + 17, Ypit + 36, "R", 0, 0, Nothing, -1, False, 0.45F)

        dPrt.myDrawBox(Ypit + 7, Hpit + 20, Ypit + 36, Hpit + 20)

        dPrt.myCelText_ForVB("영   수   인", Hpit + 20, Hpit + 22, Ypit + 7, Ypit + 17, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(UserID, Hpit + 20, Hpit + 22, Ypit + 17, Ypit + 36, "L", 0, 0, Nothing, -1, False, 0.45F)

        dPrt.myDrawBox(Ypit + 7, Hpit + 22, Ypit + 36, Hpit + 22)

        dPrt.myCelText_ForVB("환   불   액", Hpit + 22, Hpit + 24, Ypit + 7, Ypit + 17, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(TxtHbKumak.Text, Hpit + 22, Hpit + 24, Ypit + 17, Ypit + 36, "R", 0, 0, Nothing, -1, False, 0.45F)

        dPrt.myDrawBox(Ypit + 7, Hpit + 24, Ypit + 36, Hpit + 24)

        dPrt.myCelText_ForVB("환   수   인", Hpit + 24, Hpit + 26, Ypit + 7, Ypit + 17, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(TxtHbUser.Text, Hpit + 24, Hpit + 26, Ypit + 17, Ypit + 36, "L", 0, 0, Nothing, -1, False, 0.45F)

        dPrt.myDrawBox(Ypit + 7, Hpit + 26, Ypit + 36, Hpit + 26)

        dPrt.myCelText_ForVB("수 납 적 요", Hpit + 26, Hpit + 33, Ypit + 7, Ypit + 17, "C", 0, 0, Nothing, -1, False, 0.45F)

        ' The memo cell spans rows 26 to 33. Its five sub-rows are 1.4 units tall each, starting
        ' at 26.2.
        dPrt.myCelText_ForVB(BP(0), Hpit + 26.2, Hpit + 27.6, Ypit + 17, Ypit + 36, "L", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(BP(1), Hpit + 27.6, Hpit + 29, Ypit + 17, Ypit + 36, "L", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(BP(2), Hpit + 29, Hpit + 30.4, Ypit + 17, Ypit + 36, "L", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(BP(3), Hpit + 30.4, Hpit + 32, Ypit + 17, Ypit + 36, "L", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(BP(4), Hpit + 32, Hpit + 33.4, Ypit + 17, Ypit + 36, "L", 0, 0, Nothing, -1, False, 0.45F)

        dPrt.myDrawBox(Ypit + 7, Hpit + 33.6, Ypit + 36, Hpit + 33.6)

        dPrt.myCelText_ForVB("발 행 일 자 :", Hpit + 34, Hpit + 35.5, Ypit + 8, Ypit + 20, "C", 0, 0, Nothing, -1, False, 0.45F)
        dPrt.myCelText_ForVB(ToDate, Hpit + 34, Hpit + 35.5, Ypit + 18, Ypit + 36, "L", 0, 0, Nothing, -1, False, 0.45F)

        ' Prints the saved output message (txtBigo) across the full width under the issue date. It
        ' is stored and reset by the message buttons further down.
        dPrt.myCelText_ForVB(txtBigo.Text, Hpit + 36.2, Hpit + 38.8, Ypit + 7, Ypit + 36, "C", 0, 0, Nothing, -1, False, 0.45F)

        ' These boxes have zero width and act as vertical rules. The one at 17 separates labels
        ' from values. The ones at 28 and 32 split the two half-width rows, which hold category
        ' and sex.
        dPrt.myDrawBox(Ypit + 17, Hpit + 8, Ypit + 17, Hpit + 33.6)
        dPrt.myDrawBox(Ypit + 28, Hpit + 14, Ypit + 28, Hpit + 18)
        dPrt.myDrawBox(Ypit + 32, Hpit + 14, Ypit + 32, Hpit + 18)

        dPrt.Font("돋움", CSng(11), FontStyle.Bold, GraphicsUnit.Point, 1, False)
        dPrt.myCelText_ForVB(WKSREC(1).SangHo, Hpit + 39, Hpit + 41, Ypit + 7, Ypit + 36, "C", 0, 0, Nothing, -1, False, 0.45F)

        ' Only the left copy draws the divider at offset 44. The loop draws one-unit segments from
        ' -1..0 up to 41..42, leaving equal gaps, which makes a dashed cut line.
        If Ypit = 0 Then
            For I = 0 To 43 Step 2
                dPrt.myDrawBox(Ypit + 44, Hpit + I - 1, Ypit + 44, Hpit + I)
            Next
        End If

    End Sub
    ''' <summary>
    ''' The dialog edits the same printsetting object that Print assigns to its document, so the
    ''' printer chosen here is the one used. Cancel prints nothing.
    ''' </summary>
    Private Sub CmdPrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrinter.Click
        Dim dlg As New PrintDialog
        Dim result As DialogResult

        dlg.UseEXDialog = True
        dlg.PrinterSettings = printsetting

        result = dlg.ShowDialog()

        If result = System.Windows.Forms.DialogResult.OK Then
            ' Sends the receipt straight to the printer without a preview.
            Print()
        End If
    End Sub
    ''' <summary>
    ''' Both list buttons refuse to print an empty sheet and differ only in the preview flag.
    ''' </summary>
    Private Sub cmdList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdList.Click
        If spr.Sheets(0).RowCount < 1 Then
            Msg("출력할 자료가 없습니다.", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        ListPrint(False)
    End Sub

    Private Sub btnM_ListPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnM_ListPrev.Click
        If spr.Sheets(0).RowCount < 1 Then
            Msg("출력할 자료가 없습니다.", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If
        ListPrint(True)
    End Sub
    ''' <summary>
    ''' Prints sheet 0 of spr with a centered title and a left-aligned print date. The header
    ''' strings use Spread's inline codes for alignment, font, new line and page numbering.
    ''' </summary>
    Private Sub ListPrint(Optional Prev As Boolean = False)

        Dim RowData As New PrintInfo
        Dim Margin As New PrintMargin

        Dim HeaderTitle As String = ""
        Dim HeaderString As String = ""

        Dim Font1 As String = ""
        Dim Font2 As String = ""

        Dim PrtDate As String = ""

        ' Cuts the date out of the default string form of Date.Now by character position.
        PrtDate = Mid(Date.Now, 1, 4) + "-" + Mid(Date.Now, 6, 2) + "-" + Mid(Date.Now, 9, 2)

        Font1 = "/fn""돋움""/fz""20""/fb1/fi0/fu1/fk0/fs1"
        Font2 = "/fn""돋움""/fz""10""/fb1/fi0/fu0/fk0/fs2"

        HeaderTitle = "/c" + Font1 + " 기타 수납 내역 리스트 " + "/n /n"
        HeaderString = "/l" + Font2 + "출력일자 : " + PrtDate + "/rPage: /pc///p/n"

        With spr.Sheets(0).PrintInfo
            .Header = HeaderTitle + HeaderString
            .Margin.Left = 10
            .Margin.Right = 10
            .Margin.Top = 20
            .Margin.Bottom = 20
            .Orientation = PrintOrientation.Landscape
            .Centering = Centering.Horizontal

            If Prev = True Then .Preview = True

            Dim smartPrintRules As New SmartPrintRulesCollection()

            ' The scale rule may shrink output from full size down to 0.6 in 0.01 steps. With one
            ' page wide and up to 1000 tall, columns are fitted to the page width while rows flow
            ' onto further pages.
            smartPrintRules.Add(New ScaleRule(ResetOption.All, 1, 0.6F, 0.01F))
            .SmartPrintRules = smartPrintRules
            .SmartPrintPagesWide = 1
            .SmartPrintPagesTall = 1000
            .UseSmartPrint = True


            spr.SafePrint(spr, 0)
        End With
    End Sub

    ''' <summary>
    ''' The suggested file name combines the SangHo of WKSREC(1), a fixed label and today's date as
    ''' yyyyMMdd. Nothing is written if the dialog is cancelled.
    ''' </summary>
    Private Sub cmdListExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdListExcel.Click
        If spr.Sheets(0).RowCount = 0 Then
            Msg("저장할 데이터가 없습니다. 데이터 자료이동 후 엑셀 버튼을 눌러주세요!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        Dim SaveDig As New SaveFileDialog

        Dim path As String = ""

        SaveDig.Filter = "xlsx files (*.xlsx)|*.xlsx|xls files (*.xls)|*.xls|All files (*.*)|*.*"

        SaveDig.FileName = "[" + Trim(WKSREC(1).SangHo) + "]" + "기타수납" + Format(Date.Now, "yyyyMMdd") + ".xlsx"

        ' Copies every cell's displayed text of the active sheet into a two-dimensional array
        ' sized rows by columns.
        Dim SaveArr(spr.ActiveSheet.RowCount - 1, spr.ActiveSheet.ColumnCount - 1) As String
        Dim i As Integer
        Dim n As Integer

        With spr.ActiveSheet
            For i = 0 To .RowCount - 1
                For n = 0 To .ColumnCount - 1
                    SaveArr(i, n) = .Cells(i, n).Text
                Next n
            Next i
        End With

        If SaveDig.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            path = SaveDig.FileName
            ' The grid itself is written through SaveExcel, using the path the user chose.
            spr.SaveExcel(path, 4252)
            Msg("엑셀 파일로 저장 되었습니다.", MessageBoxButtons.OK, 1, "")
        End If

    End Sub

    ''' <summary>
    ''' Pressing Enter in the amount and detail boxes moves focus along a fixed chain. The order is
    ''' insurance type, ward, category, cash, card, third amount, user, refund amount, refund user,
    ''' then memo.
    ''' </summary>
    Private Sub TxtInKumak_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtInKumak.KeyDown
        Dim dKumak As Double
        If e.KeyCode = Keys.Return Then
            ' Val reads leading digits after the commas are removed. So "1,500" counts as 1500 and
            ' "12abc" as 12, and both are left unchanged. Blank text or "abc" gives 0 and is
            ' replaced with "0".
            dKumak = Val(Replace(TxtInKumak.Text, ",", ""))
            If dKumak = 0 Then
                TxtInKumak.Text = 0
            End If
            TxtInKumakCard.Focus()
        End If
    End Sub
    Private Sub TxtInKumakCard_keydown(sender As Object, e As KeyEventArgs) Handles TxtInKumakCard.KeyDown
        Dim dKumak As Double
        If e.KeyCode = Keys.Return Then
            dKumak = Val(Replace(TxtInKumakCard.Text, ",", ""))
            If dKumak = 0 Then
                TxtInKumakCard.Text = 0
            End If
            txtAccKumak.Focus()
        End If
    End Sub
    Private Sub txtAccKumak_keydown(sender As Object, e As KeyEventArgs) Handles txtAccKumak.KeyDown
        Dim dKumak As Double
        If e.KeyCode = Keys.Return Then
            dKumak = Val(Replace(txtAccKumak.Text, ",", ""))
            If dKumak = 0 Then
                txtAccKumak.Text = 0
            End If
            TxtUser.Focus()
        End If
    End Sub
    Private Sub TxtHbKumak_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtHbKumak.KeyDown
        Dim dKumak As Double
        If e.KeyCode = Keys.Return Then
            dKumak = Val(Replace(TxtHbKumak.Text, ",", ""))
            If dKumak = 0 Then
                TxtHbKumak.Text = 0
            End If
            TxtHbUser.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The Leave handlers repeat the Enter zero-fill, so tabbing or clicking away also leaves a
    ''' number in the box.
    ''' </summary>
    Private Sub TxtInKumak_Leave(sender As Object, e As EventArgs) Handles TxtInKumak.Leave
        Dim dKumak As Double
        dKumak = Val(Replace(TxtInKumak.Text, ",", ""))
        If dKumak = 0 Then
            TxtInKumak.Text = 0
        End If
    End Sub
    Private Sub TxtInKumakCard_Leave(sender As Object, e As EventArgs) Handles TxtInKumakCard.Leave
        Dim dKumak As Double
        dKumak = Val(Replace(TxtInKumakCard.Text, ",", ""))
        If dKumak = 0 Then
            TxtInKumakCard.Text = 0
        End If
    End Sub
    Private Sub txtAccKumak_Leave(sender As Object, e As EventArgs) Handles txtAccKumak.Leave
        Dim dKumak As Double
        dKumak = Val(Replace(txtAccKumak.Text, ",", ""))
        If dKumak = 0 Then
            txtAccKumak.Text = 0
        End If
    End Sub
    Private Sub TxtHbKumak_Leave(sender As Object, e As EventArgs) Handles TxtHbKumak.Leave
        Dim dKumak As Double
        dKumak = Val(Replace(TxtHbKumak.Text, ",", ""))
        If dKumak = 0 Then
            TxtHbKumak.Text = 0
        End If
    End Sub


    Private Sub TxtUser_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtUser.KeyDown
        If e.KeyCode = Keys.Return Then TxtHbKumak.Focus()
    End Sub
    Private Sub TxtHbUser_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtHbUser.KeyDown
        If e.KeyCode = Keys.Return Then txtMemo.Focus()
    End Sub
    Private Sub txtYuhyung_KeyDown(sender As Object, e As KeyEventArgs) Handles txtYuhyung.KeyDown
        If e.KeyCode = Keys.Return Then txtBsCode.Focus()
    End Sub
    Private Sub txtBsCode_KeyDown(sender As Object, e As KeyEventArgs) Handles txtBsCode.KeyDown
        If e.KeyCode = Keys.Return Then txtJongbl.Focus()
    End Sub
    Private Sub txtJongbl_KeyDown(sender As Object, e As KeyEventArgs) Handles txtJongbl.KeyDown
        If e.KeyCode = Keys.Return Then TxtInKumak.Focus()
    End Sub
    ''' <summary>
    ''' A blank message is rejected. Otherwise the text goes through SqlStr and is stored by
    ''' clsBaseList.Replace under two fixed Korean keys, which makes it available as the receipt's
    ''' bottom line.
    ''' </summary>
    Private Sub btnMessageSave_Click(sender As Object, e As EventArgs) Handles btnMessageSave.Click
        If Trim(txtBigo.Text) = "" Then
            Msg("출력메세지가 없습니다.", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        clsBaseList.Replace("기타수납", "출력메세지", "", SqlStr(txtBigo.Text, 0))

    End Sub

    ''' <summary>
    ''' Restores the default notice text and stores it under the same keys. The notice says a
    ''' receipt lacking the receiver and refunder is not accepted.
    ''' </summary>
    Private Sub btnMessageClear_Click(sender As Object, e As EventArgs) Handles btnMessageClear.Click
        txtBigo.Text = "영수인 및 환수인이 없는 영수증은 인정되지 않습니다."
        clsBaseList.Replace("기타수납", "출력메세지", "", SqlStr(txtBigo.Text, 0))
    End Sub
    ''' <summary>
    ''' Copies the checkbox state into the shared SettingsBool flag each time it changes.
    ''' </summary>
    Private Sub chkNotDaySum_CheckedChanged(sender As Object, e As EventArgs) Handles chkNotDaySum.CheckedChanged
        SettingsBool.기타수납_일계표시안함 = chkNotDaySum.Checked
    End Sub

    ''' <summary>
    ''' A positive plogAuto marks a recorded login, so the matching logout is logged before the form
    ''' is disposed.
    ''' </summary>
    Private Sub frmSeReceipt_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If mUsrR.plogAuto > 0 Then LoginLogInsert_Out(CInt(mUsrR.plogAuto))
        MyBase.Dispose()
    End Sub
End Class
