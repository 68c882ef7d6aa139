' Looks up a patient, shows that patient's header details on the receipt form, and handles the
' delete, cancel and save-and-print buttons. The search button loads a seek class by reflection
' and takes either the IbSearch path or the InjukSearch path, depending on optIb. The key that
' comes back is split into chart number, type code and (for IbSearch) a date before IbResult or
' WjSeek queries the database. Pressing Enter in the chart box runs IBQuery or WjSeek directly.
' Delete and save act on the values currently in the header text boxes, not on the grid selection.
Option Explicit On
Imports MySql.Data.MySqlClient
Imports System.Windows.Forms
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports pelnodexModCommon.modCommon
Partial Public Class frmSeReceipt
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub CmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSearch.Click
        Dim psRef1 As Object = New Object
        Dim lsChart As String
        lsChart = ""
        ' The seek class is loaded at run time, so psRef1 stays an Object and the IbSearch and
        ' InjukSearch calls below are late-bound. lsChart should come back holding the chosen key;
        ' if it stays blank, nothing is loaded.
        psRef1 = DllReflection("pelnodexSeek.dll", "clsSeek")
        If optIb.Checked = True Then
            ' If the mode "1" search returns False, it is retried with mode "2". The second call's
            ' return value is not checked; the blank test on lsChart decides what happens next.
            If psRef1.IbSearch(WSREC, WKSREC, myCon, "1", "차트번호", lsChart, "") = False Then
                psRef1.Ibsearch(WSREC, WKSREC, myCon, "2", "차트번호", lsChart, "")
            End If
            If Trim(lsChart) <> "" Then
                IbResult(lsChart)
            End If
        Else
            psRef1.InjukSearch(WSREC, myCon, "차트번호", lsChart, "")
            ' Only the first ten characters are used here: eight for the chart and two for the
            ' type code, which WjSeek then uses as a filter.
            If Trim(lsChart) <> "" Then WjSeek(Strings.Left(lsChart, 8), Mid(lsChart, 9, 2))
        End If
        psRef1 = Nothing
        TxtInKumak.Focus()
    End Sub

    ''' <summary>
    ''' Unpacks the key from the IbSearch path. For a key whose first ten characters are 0000123404,
    ''' strChart is 00001234 and strYuhyung is 04. StrIbYmd is characters 11 to 18.
    ''' </summary>
    Private Sub IbResult(ByVal IbCode As String)
        Dim lstemp As String = ""
        Dim tempDT As DataTable = Nothing
        Dim strSql As String = ""
        Dim strChart As String = ""
        Dim strYuhyung As String = ""
        Dim StrIbYmd As String = ""

        strChart = Strings.Left(IbCode, 8)
        strYuhyung = Mid(IbCode, 9, 2)
        StrIbYmd = Mid(IbCode, 11, 8)

        ' The jumin column expression comes from Decryptsql. The fetched value is still passed
        ' through DecryptValue below before it is read.
        strSql = " SELECT it_suname, " & Decryptsql("it_jumin", "it_jumin") & ", it_bscode, ch_yuhyung, ch_etc2, it_enctype "
        strSql = strSql & " FROM it, ich "
        strSql = strSql & " WHERE it_chart = ch_chart "
        strSql = strSql & " AND it_ibymd = ch_ibymd "
        strSql = strSql & " AND it_chart = '" & MySqlHelper.EscapeString(strChart) & "' "
        strSql = strSql & " AND it_ibymd = '" & MySqlHelper.EscapeString(StrIbYmd) & "' "
        strSql = strSql & " AND ch_yuhyung = '" & MySqlHelper.EscapeString(strYuhyung) & "' "
        ' Several rows can match. Only row 0 is used, and the descending ch_startymd order makes
        ' it the one with the latest start date.
        strSql = strSql & " ORDER BY ch_startymd DESC "
        tempDT = My_SELECT(myCon, strSql, WSREC.DBDir)
        ' If no rows come back, nothing is cleared or changed, so the header keeps whatever it
        ' showed before.
        If tempDT.Rows.Count <> 0 Then
            TxtChart.Text = strChart
            ' Only codes 04 to 09 are mapped. Any other code leaves txtYuhyung unchanged, and the
            ' ch_etc2 chain below works the same way for txtJongbl.
            If tempDT.Rows(0).Item("ch_yuhyung") = "04" Then
                txtYuhyung.Text = "04 보    험"
            ElseIf tempDT.Rows(0).Item("ch_yuhyung") = "05" Then
                txtYuhyung.Text = "05 의료급여"
            ElseIf tempDT.Rows(0).Item("ch_yuhyung") = "06" Then
                txtYuhyung.Text = "06 일    반"
            ElseIf tempDT.Rows(0).Item("ch_yuhyung") = "07" Then
                txtYuhyung.Text = "07 자    보"
            ElseIf tempDT.Rows(0).Item("ch_yuhyung") = "08" Then
                txtYuhyung.Text = "08 산    재"
            ElseIf tempDT.Rows(0).Item("ch_yuhyung") = "09" Then
                txtYuhyung.Text = "09 보험100%"
            End If

            If tempDT.Rows(0).Item("ch_etc2") = "1" Then
                txtJongbl.Text = "1. 1종"
            ElseIf tempDT.Rows(0).Item("ch_etc2") = "2" Then
                txtJongbl.Text = "2. 2종"
            ElseIf tempDT.Rows(0).Item("ch_etc2") = "4" Then
                txtJongbl.Text = "4. 행려"
            ElseIf tempDT.Rows(0).Item("ch_etc2") = "7" Then
                txtJongbl.Text = "7. 2종장애"
            ElseIf tempDT.Rows(0).Item("ch_etc2") = "9" Then
                txtJongbl.Text = "9. 노숙자 및 외국인"
            End If

            TxtName.Text = CStr(tempDT.Rows(0).Item(Trim("it_suname")))
            ' Sex comes from the seventh character of the decrypted value. Odd digits give 남 and
            ' even digits give 여; a blank or non-digit leaves TxtSex as it was.
            lstemp = Mid(DecryptValue(Trim(tempDT.Rows(0).Item("it_jumin") & ""), ""), 7, 1)
            Select Case lstemp
                Case "1", "3", "5", "7", "9"
                    TxtSex.Text = "남"
                Case "0", "2", "4", "6", "8"
                    TxtSex.Text = "여"
            End Select
            ' The ward box is filled only when it_bscode has non-blank text, using its first three
            ' characters plus the 병동 suffix.
            If Strings.Left(Trim(tempDT.Rows(0).Item("it_bscode") & ""), 3) <> "" Then
                txtBsCode.Text = Strings.Left(Trim(tempDT.Rows(0).Item("it_bscode") & ""), 3) & " 병동 "
            End If
        End If
        tempDT = Nothing
    End Sub

    ''' <summary>
    ''' Clears the header with clear("1") first, so a chart with no match leaves empty fields
    ''' instead of the previous patient's data. A blank Yuhyung searches every type code for the
    ''' chart.
    ''' </summary>
    Private Sub WjSeek(ByVal Chart As String, Optional ByVal Yuhyung As String = "")
        Dim tempDT As DataTable = Nothing
        Dim strQuery As String = ""
        Dim strJongbl As String = ""
        Dim strName As String = ""
        Dim strJumin As String = ""
        Dim lstemp As String = ""
        clear("1")
        strQuery = " SELECT wj_suname, " & Decryptsql("wj_jumin", "wj_jumin") & ", bh_yuhyung, bh_jongbl, wj_enctype FROM wj, bh"
        strQuery = strQuery & " WHERE wj_chart = bh_chart "
        strQuery = strQuery & " AND wj_chart = '" & MySqlHelper.EscapeString(Chart) & "' "
        If Trim(Yuhyung) <> "" Then
            strQuery = strQuery & " AND bh_yuhyung = '" & MySqlHelper.EscapeString(Yuhyung) & "' "
        End If
        ' The newest bh_chymd comes first, and only that row is read.
        strQuery = strQuery & " ORDER BY bh_chymd DESC"
        tempDT = My_SELECT(myCon, strQuery, WSREC.DBDir)
        If tempDT.Rows.Count = 0 Then
            tempDT = Nothing
            Exit Sub
        Else
            strName = Trim(tempDT.Rows(0).Item("wj_suname") & "")
            strJumin = DecryptValue(Trim(tempDT.Rows(0).Item("wj_jumin") & ""), "")
            ' Yuhyung is reused to hold the row's own type code, which drives the Select Case
            ' below.
            Yuhyung = Trim(tempDT.Rows(0).Item("bh_yuhyung") & "")
            strJongbl = Trim(tempDT.Rows(0).Item("bh_jongbl") & "")
            tempDT = Nothing
            TxtChart.Text = Chart
        End If
        Select Case Trim(Yuhyung)
            Case "04"
                txtYuhyung.Text = "04 보    험"
            Case "05"
                txtYuhyung.Text = "05 의료급여"
            Case "06"
                txtYuhyung.Text = "06 일    반"
            Case "07"
                txtYuhyung.Text = "07 자    보"
            Case "08"
                txtYuhyung.Text = "08 산    재"
            Case "09"
                txtYuhyung.Text = "09 보험100%"
        End Select
        Select Case Trim(strJongbl)
            Case "1"
                txtJongbl.Text = "1. 1종"
            Case "2"
                txtJongbl.Text = "2. 2종"
            Case "4"
                txtJongbl.Text = "4. 행려"
            Case "7"
                txtJongbl.Text = "7. 2종장애"
            Case "9"
                txtJongbl.Text = "9. 노숙자 및 외국인"
        End Select
        TxtName.Text = Trim(strName)
        lstemp = Mid(strJumin, 7, 1)
        ' Unlike IbResult and IBQuery, anything that is not an odd digit (including blank) gives
        ' 여.
        Select Case Trim(lstemp)
            Case "1", "3", "5", "7", "9"
                lstemp = "남"
            Case Else
                lstemp = "여"
        End Select
        TxtSex.Text = lstemp
    End Sub

    ''' <summary>
    ''' Acts only on Enter. Non-numeric text is ignored, and focus stays in the box because lstemp
    ''' remains blank.
    ''' </summary>
    Private Sub TxtChart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtChart.KeyDown
        Dim lstemp As String = ""
        If e.KeyCode = Keys.Return Then
            If IsNumeric(TxtChart.Text) Then
                ' Pads the number to eight digits, so 1234 becomes 00001234, matching the chart
                ' format used in the queries.
                TxtChart.Text = Format(Val(TxtChart.Text), "00000000")
                lstemp = TxtChart.Text
                If optIb.Checked = True Then
                    IBQuery()
                Else
                    WjSeek(lstemp, "")
                End If
            End If
            ' Focus moves on whenever the text was numeric, even if the lookup found no patient.
            If Trim(lstemp) <> "" Then
                TxtInKumak.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses TxtChart exactly as already padded, with no type or date filter. The descending
    ''' it_ibymd order puts the most recent row first. No clear is called, so fields that are not
    ''' matched keep their old values.
    ''' </summary>
    Private Sub IBQuery()
        Dim tempDT As DataTable = Nothing
        Dim strQuery As String = ""
        Dim strChart As String = ""
        Dim lstemp As String = ""


        strChart = TxtChart.Text
        ' The column list and the display mappings below are the same as in IbResult; a change to
        ' one usually needs the same change in the other.
        strQuery = " SELECT it_suname, " & Decryptsql("it_jumin", "it_jumin") & ", it_bscode, ch_yuhyung, ch_etc2, it_enctype "
        strQuery = strQuery & " FROM it, ich "
        strQuery = strQuery & " WHERE it_chart = '" & MySqlHelper.EscapeString(strChart) & "' "
        strQuery = strQuery & " AND it_chart = ch_chart "
        strQuery = strQuery & " AND it_ibymd = ch_ibymd "
        strQuery = strQuery & " ORDER BY it_ibymd DESC "
        tempDT = My_SELECT(myCon, strQuery, WSREC.DBDir)

        If tempDT.Rows.Count <> 0 Then

            If tempDT.Rows(0).Item("ch_yuhyung") = "04" Then
                txtYuhyung.Text = "04 보    험"
            ElseIf tempDT.Rows(0).Item("ch_yuhyung") = "05" Then
                txtYuhyung.Text = "05 의료급여"
            ElseIf tempDT.Rows(0).Item("ch_yuhyung") = "06" Then
                txtYuhyung.Text = "06 일    반"
            ElseIf tempDT.Rows(0).Item("ch_yuhyung") = "07" Then
                txtYuhyung.Text = "07 자    보"
            ElseIf tempDT.Rows(0).Item("ch_yuhyung") = "08" Then
                txtYuhyung.Text = "08 산    재"
            ElseIf tempDT.Rows(0).Item("ch_yuhyung") = "09" Then
                txtYuhyung.Text = "09 보험100%"
            End If

            If tempDT.Rows(0).Item("ch_etc2") = "1" Then
                txtJongbl.Text = "1. 1종"
            ElseIf tempDT.Rows(0).Item("ch_etc2") = "2" Then
                txtJongbl.Text = "2. 2종"
            ElseIf tempDT.Rows(0).Item("ch_etc2") = "4" Then
                txtJongbl.Text = "4. 행려"
            ElseIf tempDT.Rows(0).Item("ch_etc2") = "7" Then
                txtJongbl.Text = "7. 2종장애"
            ElseIf tempDT.Rows(0).Item("ch_etc2") = "9" Then
                txtJongbl.Text = "9. 노숙자 및 외국인"
            End If

            TxtName.Text = Trim(tempDT.Rows(0).Item("it_suname") & "")
            lstemp = Mid(DecryptValue(Trim(tempDT.Rows(0).Item("it_jumin") & ""), ""), 7, 1)
            Select Case lstemp
                Case "1", "3", "5", "7", "9"
                    TxtSex.Text = "남"
                Case "0", "2", "4", "6", "8"
                    TxtSex.Text = "여"
            End Select
            If Strings.Left(Trim(tempDT.Rows(0).Item("it_bscode") & ""), 3) <> "" Then
                txtBsCode.Text = Strings.Left(Trim(tempDT.Rows(0).Item("it_bscode") & ""), 3) & " 병동 "
            End If
        End If
        tempDT = Nothing
    End Sub

    ''' <summary>
    ''' Removes dashes from the grid's 회계일자 value so a dashed date becomes a plain digit string.
    ''' Rows with a blank 일련번호 are ignored, and GbQuery is called only for rows that have a serial
    ''' number.
    ''' </summary>
    Private Sub spr_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr.CellDoubleClick
        Dim lshkymd As String = ""
        Dim lsNum As String = ""

        With spr.Sheets(0)
            lshkymd = Replace(CStr(.Cells(e.Row, .Columns("회계일자").Index).Value), "-", "")
            If Trim(CStr(.Cells(e.Row, .Columns("일련번호").Index).Value)) <> "" Then
                lsNum = CStr(.Cells(e.Row, .Columns("일련번호").Index).Value)
                GbQuery(lshkymd, lsNum)
            End If
        End With
    End Sub

    Private Sub CmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Delete()
    End Sub

    ''' <summary>
    ''' The delete key is TxtNum plus tdbDate formatted as yyyyMMdd. The guard only checks that a
    ''' chart is shown; it does not check the serial number.
    ''' </summary>
    Private Sub Delete()
        Dim strQuery As String = ""
        Dim lsNum As String = ""
        Dim msymd As String = ""
        Dim lsChart As String = ""
        Dim lsName As String = ""

        msymd = Format(tdbDate.Value, "yyyyMMdd")
        lsNum = TxtNum.Text
        lsChart = TxtChart.Text
        lsName = TxtName.Text

        If lsChart = "" Then
            Msg("환자를 더블클릭하여 선택한 후 삭제를 눌러주십시오!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        If Msg("차트번호(" & lsChart & ") " & lsName & "님을 삭제하시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.Yes Then
            ' Rows are matched on serial number and date only; the chart number is used only in
            ' the confirmation text.
            strQuery = " DELETE FROM gb WHERE gb_num = '" & MySqlHelper.EscapeString(lsNum) & "' "
            strQuery = strQuery & " AND gb_ymd = '" & MySqlHelper.EscapeString(msymd) & "' "
            My_EXECUTE(myCon, strQuery, WSREC.DBDir)
            ' After a confirmed delete, clear("") resets the form and focus returns to the chart
            ' box for the next patient. Answering No changes nothing.
            clear("")
            TxtChart.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The Delete key in the grid runs the same Delete routine as the button, using the header
    ''' values rather than the focused grid row.
    ''' </summary>
    Private Sub spr_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles spr.KeyDown
        Select Case e.KeyCode
            Case Keys.Delete
                Delete()
        End Select
    End Sub

    ''' <summary>
    ''' Uses clear("1"), the same mode WjSeek uses before a lookup, while the save and delete paths
    ''' use clear("").
    ''' </summary>
    Private Sub CmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        clear("1")
        TxtChart.Focus()
    End Sub


    ''' <summary>
    ''' Prints with False only after saveReceipt returns True. On failure the form is neither
    ''' cleared nor printed, so the entered data stays for correction.
    ''' </summary>
    Private Sub CmdShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShow.Click
        If saveReceipt() = True Then
            Print(False)
            clear("")
            TxtChart.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Runs the same save, clear and refocus sequence as CmdShow_Click, but calls Print with True.
    ''' </summary>
    Private Sub btnM_youngsuPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnM_youngsuPrev.Click
        If saveReceipt() = True Then
            Print(True)
            clear("")
            TxtChart.Focus()
        End If
    End Sub


End Class
