' Prepares the receipt form when it opens. It restores the saved layout and fills the combo boxes,
' then sets controls from configuration flags and from the visit record snRec. It reads the unpaid
' balance, the duty person and a closing-time category into saR before snDisPlay is called, so
' those values are ready when the screen is shown. Database lookups build SQL text from snRec
' fields passed through SqlQuote and run it with My_SELECT on myCon. careDisplay writes a
' care-support record into the sprCare grid, switching labels and amounts on its pregnancy flag.
Imports DevComponents.DotNetBar
Imports pelnodexCalculateStructure.clsCalculateStructure
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon.ClosedXMLHelper
Imports System.IO.Path

Partial Public Class frmSuNap
    Inherits DevComponents.DotNetBar.OfficeForm

    Public WithEvents txtDoctor As DevComponents.DotNetBar.Controls.TextBoxX
    Public WithEvents dtpSnymd As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Public WithEvents txtYuhyung As DevComponents.DotNetBar.Controls.TextBoxX
    Public WithEvents txtMisuTotal As DevComponents.DotNetBar.Controls.TextBoxX
    Public WithEvents txtSuname As DevComponents.DotNetBar.Controls.TextBoxX
    Public WithEvents txtChart As DevComponents.DotNetBar.Controls.TextBoxX


    ''' <summary>
    ''' Runs setup in a fixed order: layout and lists first, then the values that select list items.
    ''' It returns True on every path.
    ''' </summary>
    Public Function firstSetting() As Boolean
        Dim authGu2 As String = ""
        Dim checkNo As String = ""
        Dim authGu1 As String = ""


        Call LoadLayout(Me, LAYOUT_KEY)

        Call skComboSet()
        Call DocData()

        ' Only the third character of Setup99 is tested; "Y" shows the manual card-number check
        ' box.
        If UCase(Mid(WSREC.Setup99, 3, 1)) = "Y" Then  '카드번호 수기 입력
            chkCardManual.Visible = True
        End If

        ' When Hanbang is False, prescription lists are loaded and a green notice appears if none
        ' exist. Otherwise the prescription group is hidden and its print button is disabled.
        If Hanbang = False Then
            If gyobuComboSet() = False Then
                Lab_lCh.ForeColor = Color.Green
                Lab_lCh.Text = "처방전이 없습니다.!!!"
            End If
        Else
            Lab_lCh.ForeColor = Color.Green
            Lab_lCh.Text = ""
            grpGyobu.Visible = False
            cmdCherPrint.Enabled = False
        End If


        Call GiganSetting(0)

        Call SunapGuCombSet()
        Call MagamGuCombSet()

        Call SayuComboSet(11, 1, "23")
        Call SayuComboSet(13, 1, "24")

        Call bankComboSet(cmbBank)


        ' Clears only the data of the first sheet's cells whose row and column match the two
        ' SayuComboSet calls above, so no reason starts out filled in.
        sprSn.Sheets(0).ClearRange(11, 1, 1, 1, True)
        sprSn.Sheets(0).ClearRange(13, 1, 1, 1, True)

        ' The stored ID lookup runs only when the first character of Setup230 is not "Y".
        If Strings.Left(WSREC.Setup230, 1) <> "Y" Then
            Call WjEtc10Read(snRec.Chart, checkNo, authGu1, authGu2)
            ' With no stored ID number, the resident number is offered as the receipt number
            ' instead.
            If Trim(checkNo) <> "" Then
                ' authGu1 equal to 1 checks optCashGubun1_2, and authGu2 other than 1 checks
                ' optCashGubun2_2. In other cases those options are left as they are.
                If Val(authGu1) = 1 Then optCashGubun1_2.Checked = True
                If Val(authGu2) <> 1 Then optCashGubun2_2.Checked = True
                txtCheckNO.Text = checkNo
            Else
                txtCheckNO.Text = saR.Jumin
            End If
        End If

        '예비군 부대구분
        If Trim(snRec.Yuhyung) = "05" And Trim(snRec.Ymd) >= "20070701" Then
            ' Dates are compared as yyyyMMdd text, so "20070701" and later qualify. For such type
            ' "05" visits the care record is read and shown, and it decides whether sprCare is
            ' editable.
            Call Message4Read(snRec.Saup, snRec.Weibgu, snRec.Chart, snRec.Yuhyung, snRec.Jinchal, snRec.Ymd)
            Call bonGubunComboSet()
            Call careDisplay(careR)

            ' sprCare becomes editable when Jongbl is "1" or when the special code, compared in
            ' upper case, is one of the four listed codes.
            If Trim(careR.Jongbl) = "1" Then
                sprCare.Enabled = True
            ElseIf UCase(careR.Specialcode) = "M001" Or UCase(careR.Specialcode) = "M002" Or UCase(careR.Specialcode) = "B001" Or UCase(careR.Specialcode) = "B002" Then
                sprCare.Enabled = True
            End If

            If Trim(careR.Gubun) = "1" Then
                cmdCareCancel.Enabled = True
            End If

        End If

        ' These three values are filled before snDisPlay. Duty and closing category are kept when
        ' saR already holds a non-blank value.
        saR.misuKumak = misuKumakSeek()        '미수금액 READ
        If Trim(saR.Duty) = "" Then saR.Duty = sdDutySeek()    '수납담당자
        If Trim(saR.magamGu) = "" Then saR.magamGu = magamGubunSeek()


        Call snDisPlay()

        Return True

    End Function
    ''' <summary>
    ''' Binds code-to-label pairs, so the combo's value is the one-letter code and the text shown is
    ''' the label.
    ''' </summary>
    Private Sub skComboSet()
        Dim dicSource As Dictionary(Of String, String) = New Dictionary(Of String, String)

        dicSource.Add("Y", "Y. 예")
        dicSource.Add("F", "F. 예(주상병만)")
        dicSource.Add("N", "N. 아니오")

        cmbSK.DataSource = New BindingSource(dicSource, Nothing)
        cmbSK.ValueMember = "key"
        cmbSK.DisplayMember = "value"
    End Sub
    ''' <summary>
    ''' pregYn "1" selects the prenatal labels and the preg amount fields; any other value selects
    ''' the living-cost labels and the dmd fields. Amounts are formatted with thousands separators,
    ''' so 1234567 shows as "1,234,567".
    ''' </summary>
    Public Sub careDisplay(ByVal careR As careSupplyRecord)
        Dim sp1 As FarPoint.Win.Spread.SheetView

        sp1 = sprCare.ActiveSheet


        If Trim(careR.pregYn) = "1" Then
            sp1.Cells(0, 1).Text = "산전지원금청구액"
            sp1.Cells(0, 2).Text = "산전지원금잔액"
            sp1.Cells(2, 0).Text = "이전산전지원금잔액"
        Else
            sp1.Cells(0, 1).Text = "생활유지비청구액"
            sp1.Cells(0, 2).Text = "생활유지비잔액"
            sp1.Cells(2, 0).Text = "이전생활유지비잔액"
        End If


        sp1.Cells(1, 0).Value = Format(careR.bonKumak, "#,##0")
        If Trim(careR.pregYn) = "1" Then
            sp1.Cells(1, 1).Value = Format(careR.pregKumak, "#,##0")
            sp1.Cells(1, 2).Value = Format(careR.pregRest, "#,##0")
        Else
            sp1.Cells(1, 1).Value = Format(careR.dmdKumak, "#,##0")
            sp1.Cells(1, 2).Value = Format(careR.dmdRest, "#,##0")
        End If

        sp1.Cells(1, 3).Value = careR.Specialcode & " " & bonGubunMyungSeek(careR.admSpecialcode)

        sp1.Cells(1, 4).Value = careR.requestYn
        sp1.Cells(1, 5).Value = Format(careR.bonKumak, "#,##0")

        If Trim(careR.pregYn) = "1" Then
            sp1.Cells(3, 0).Value = Format(careR.m2pregRest, "#,##0")
        Else
            sp1.Cells(3, 0).Value = Format(careR.m2dmdRest, "#,##0")
        End If
        sp1.Cells(3, 1).Value = careR.skCode
        sp1.Cells(3, 2).Value = careR.admNumber
        sp1.Cells(3, 3).Value = careR.disNumber

        ' This is a text comparison: "05" is written, while "11" or "00" leaves the cell
        ' unchanged.
        If Trim(careR.Etc3) >= "01" And Trim(careR.Etc3) <= "10" Then sp1.Cells(3, 4).Value = careR.Etc3

        If Trim(careR.pregYn) = "1" Then
            sp1.Cells(3, 5).Value = Format(careR.pregKumak, "#,##0")
        Else
            sp1.Cells(3, 5).Value = Format(careR.dmdKumak, "#,##0")
        End If

        sp1 = Nothing

    End Sub
    ''' <summary>
    ''' Returns "1", "2" or "3", and the result is "2" unless Local is "M" or Setup173 is "Y". The
    ''' weekday comes from the visit date, but the time comes from the current clock.
    ''' </summary>
    Private Function magamGubunSeek() As String

        Dim gubun As String
        Dim visitWeekday As Integer

        ' Turns the eight-digit yyyyMMdd visit date into yyyy-MM-dd text for CDate. Weekday with
        ' the default first day returns 7 for Saturday.
        visitWeekday = Weekday(CDate(Format(Val(snRec.Ymd), "0000-00-00")))

        ' PMagam holds two HH:mm times, at characters 1-5 and 7-11. The first five characters of
        ' SMagam are the Saturday cutoff.
        Dim NTime As String = Strings.Left(WSREC.PMagam, 5)    '평일 오픈 시간
        Dim ETime As String = Mid(WSREC.PMagam, 7, 5)  '토요일오프~~평일 마감
        Dim STime As String = Strings.Left(WSREC.SMagam, 5)    '토요일 마감 시간
        Dim nowTime As String = Format(Date.Now, "HH:mm")

        gubun = "2"

        If WSREC.Local = "M" Or UCase(WSREC.Setup173) = "Y" Then
            If (visitWeekday) <> (7) Then    '평일
                ' Zero-padded HH:mm text compares in time order. With NTime "09:00" and ETime
                ' "18:00", a weekday time of 19:30 gives "3", 12:00 gives "2" and 08:00 gives "1".
                If (nowTime) >= NTime And (nowTime) < ETime Then
                    gubun = "2"
                ElseIf (nowTime) >= ETime And (nowTime) < "24:00" Then
                    gubun = "3"
                Else
                    gubun = "1"
                End If
            ElseIf (visitWeekday) = (7) Then      '토요일
                If (nowTime) >= NTime And (nowTime) < STime Then
                    gubun = "2"
                ElseIf (nowTime) >= STime And (nowTime) < "24:00" Then
                    gubun = "3"
                Else
                    gubun = "1"
                End If
            End If
        End If
        Return gubun

    End Function
    ''' <summary>
    ''' Sums the remaining amounts of open unpaid rows (ms_end not '1') for this chart, date and
    ''' saup. A NULL sum from no matching rows becomes 0.
    ''' </summary>
    Private Function misuKumakSeek() As Double
        Dim strSQL As String
        Dim dtTemp As DataTable

        strSQL = " SELECT SUM(ms_restkumak) AS misukumak FROM misu "
        strSQL = strSQL & " WHERE ms_chart = '" & SqlQuote(snRec.Chart) & "' "
        strSQL = strSQL & " AND ms_jymd = '" & SqlQuote(snRec.Ymd) & "' "
        strSQL = strSQL & " AND ms_end <> '1' "
        strSQL = strSQL & " AND ms_saup = '" & SqlQuote(snRec.Saup) & "' "

        dtTemp = My_SELECT(myCon, strSQL, WSREC.DBDir)

        If dtTemp.Rows.Count <= 0 Then
            misuKumakSeek = 0
        Else
            If IsDBNull(dtTemp.Rows(0).Item("misukumak")) Then
                misuKumakSeek = 0
            Else
                misuKumakSeek = dtTemp.Rows(0).Item("misukumak")
            End If
        End If

        dtTemp = Nothing

    End Function
    ''' <summary>
    ''' Returns "0" when no row matches. Otherwise it returns the trimmed duty of the first row,
    ''' where &amp; "" turns a database null into an empty string.
    ''' </summary>
    Private Function sdDutySeek() As String
        Dim strSQL As String
        Dim dtTemp As DataTable

        strSQL = " SELECT sd_duty FROM sd "
        strSQL = strSQL & " WHERE sd_saup = '" & SqlQuote(snRec.Saup) & "' "
        strSQL = strSQL & " AND sd_weibgu = '" & SqlQuote(snRec.Weibgu) & "' "
        strSQL = strSQL & " AND sd_chart = '" & SqlQuote(snRec.Chart) & "' "
        strSQL = strSQL & " AND sd_yuhyung = '" & SqlQuote(snRec.Yuhyung) & "' "
        strSQL = strSQL & " AND sd_jinchal = '" & SqlQuote(snRec.Jinchal) & "' "
        strSQL = strSQL & vbLf & "  AND sd_ymd = '" & SqlQuote(snRec.Ymd) & "' " '진찰일 한정 추가(전공의자격)
        ' The sd_etc4 filter on bohunGubun is added only when both Setup122 and Setup189 are "Y"
        ' and the type is "04" or "05".
        If UCase(WSREC.Setup122) = "Y" And UCase(WSREC.Setup189) = "Y" And _
            (Trim(snRec.Yuhyung) = "04" Or Trim(snRec.Yuhyung) = "05") Then
            strSQL = strSQL & vbLf & " AND sd_etc4 = '" & SqlQuote(saR.bohunGubun) & "' "
        End If

        dtTemp = My_SELECT(myCon, strSQL, WSREC.DBDir)

        If dtTemp.Rows.Count <= 0 Then
            sdDutySeek = "0"
        Else
            sdDutySeek = Trim(dtTemp.Rows(0).Item("sd_duty") & "")
        End If

        dtTemp = Nothing

    End Function
    ''' <summary>
    ''' Doubles backslashes first and then single quotes, so a value like it's becomes it''s inside
    ''' the quoted literal.
    ''' </summary>
    Private Function SqlQuote(ByVal value As String) As String
        Return Replace(Replace(value & "", "\", "\\"), "'", "''")
    End Function

End Class
