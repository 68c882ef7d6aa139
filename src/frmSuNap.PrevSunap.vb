' Loads the earlier payment totals, cash-receipt data, doctor details and combo choices for the
' visit in snRec, and handles the cash-bill button. prevSunapSeek reads the yearly sn table in
' four steps: a summed query over rows with sn_sunapgu below '5', a '5' row that is taken off the
' totals, a '6' row that is kept apart, and a cash-table lookup keyed by the sn_number from the
' first step. That last lookup depends on the first query having set saR.snNumber. The methods
' share form-level state: snRec and snbR as input, saR as output, and the WSREC/WKSREC settings.
' cmdCashBill_Click chains validation, save, cleanup and close, and every early exit turns the
' buttons back on.
Imports FarPoint.Win.Spread
Imports pelnodexCalculateStructure.ComCalStruct
Imports DevComponents.DotNetBar
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports MySql.Data.MySqlClient

Partial Public Class frmSuNap
	Inherits DevComponents.DotNetBar.OfficeForm

	Private Sub prevSunapSeek()
		Dim sTable As String 
		Dim wsSQL As String
		Dim wTable As DataTable
		
		' jAuto is set only under this condition, and the same condition at the sn_jauto filter
		' below must match so that the filter never uses a stale value.
		If UCase(WSREC.Setup122) = "Y" And UCase(WSREC.Setup189) = "Y" And (Trim(snRec.Yuhyung) = "04" Or Trim(snRec.Yuhyung) = "05") Then
			saR.jAuto = jrAutoSeek(snRec.Saup, snRec.Weibgu, snRec.Chart, snRec.Yuhyung, snRec.Jinchal, snRec.Ymd, saR.bohunGubun)
		End If
		
		' The table name is "sn" followed by the first four characters of snRec.Ymd, so each run
		' reads one yearly table.
		sTable = "sn" & Strings.Left(snRec.Ymd, 4)
		
		' Money columns are summed per sn_chart and sn_jymd group, but only row 0 is read below,
		' so any further sn_jymd groups are ignored; the other columns come from within that
		' group.
		wsSQL = " SELECT SUM(sn_cash) AS sn_cash, SUM(sn_card) AS sn_card, SUM(sn_dckumak) AS sn_dckumak, SUM(sn_misukumak) AS sn_misukumak, sn_bigupkumak, sn_dcsayu, sn_misusayu, "
		wsSQL = wsSQL & " SUM(sn_CashYongkumak) AS sn_cashyongkumak, sn_number, sn_etc3, sn_etc4, sn_etc5, sn_magamgu "
		wsSQL = wsSQL & " FROM " & sTable & " "
		wsSQL = wsSQL & " WHERE sn_saup = '" & SqlValue(snRec.Saup) & "' "
		wsSQL = wsSQL & " AND sn_weibgu = '" & SqlValue(snRec.Weibgu) & "'   "
		wsSQL = wsSQL & " AND sn_chart = '" & SqlValue(snRec.Chart) & "' "
		wsSQL = wsSQL & " AND sn_yuhyung = '" & SqlValue(snRec.Yuhyung) & "' "
		' sn_jinchal narrows the match only when kSetup10 is "M" or kSetup28 is "Y", and only for
		' Weibgu "2".
		If (UCase(Trim(WKSREC(snRec.Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(snRec.Saup).kSetup28)) = "Y") And Trim(snRec.Weibgu) = "2" Then
			wsSQL = wsSQL & " AND sn_jinchal = '" & SqlValue(snRec.Jinchal) & "' "
		End If
		' This is a text comparison that keeps sn_sunapgu values sorting before '5'; rows with '5'
		' and '6' are read by the separate queries that follow.
		wsSQL = wsSQL & " AND sn_sunapgu < '5' "
		wsSQL = wsSQL & " AND sn_fymd <= '" & SqlValue(snRec.Ymd) & "' "
		wsSQL = wsSQL & " AND sn_lymd >= '" & SqlValue(snRec.Ymd) & "' "
		If UCase(WSREC.Setup122) = "Y" And UCase(WSREC.Setup189) = "Y" And (Trim(snRec.Yuhyung) = "04" Or Trim(snRec.Yuhyung) = "05") Then
			wsSQL = wsSQL & " AND sn_jauto = " & saR.jAuto & " "
		End If
		wsSQL = wsSQL & " GROUP BY sn_chart, sn_jymd "
		wTable = My_SELECT(myCon, wsSQL, WSREC.DBDir)
		If wTable.Rows.Count > 0 Then
			With saR
				.prevCashKumak = wTable.Rows(0)("sn_cash")
				.prevCardKumak = wTable.Rows(0)("sn_card")
				.prevCashYongKumak = wTable.Rows(0)("sn_cashyongkumak")
				.prevDcKumak = wTable.Rows(0)("sn_dckumak")
				.prevMisuKumak = wTable.Rows(0)("sn_misukumak")
				.prevDcSayu = Trim(wTable.Rows(0)("sn_dcsayu") & "")
				.prevMisuSayu = Trim(wTable.Rows(0)("sn_misusayu") & "")
				' The total counts cash, cash-yong and card, so 10000 cash, 2000 cash-yong and
				' 5000 card give 17000.
				.prevSunapKumak = .prevCashKumak + .prevCashYongKumak + .prevCardKumak
				.prevBigupKumak = wTable.Rows(0)("sn_bigupkumak")
				.prevDuty = Trim(wTable.Rows(0)("sn_etc3") & "")
				' sn_etc4 and sn_etc5 are used only when sn_etc3 is "1"; otherwise both become 0.
				' Val also turns non-numeric text into 0.
				If Trim(.prevDuty) = "1" Then
					.prevAmountKumak = Val(wTable.Rows(0)("sn_etc4"))
					.prevVatKumak = Val(wTable.Rows(0)("sn_etc5"))
				Else
					.prevAmountKumak = 0
					.prevVatKumak = 0
				End If
				' snNumber is the key for the cash-receipt query. If no row matched, it keeps
				' whatever value saR already held.
				.snNumber = wTable.Rows(0)("sn_number")
				.prevMagamGu = Trim(wTable.Rows(0)("sn_magamgu") & "")
			End With
		End If
		wTable = Nothing
		
		wsSQL = " SELECT sn_card, sn_cash, sn_cashyongkumak, sn_dckumak, sn_misukumak "
		wsSQL = wsSQL & " FROM " & sTable & " "
		wsSQL = wsSQL & " WHERE sn_saup = '" & SqlValue(snRec.Saup) & "' "
		wsSQL = wsSQL & " AND sn_weibgu = '" & SqlValue(snRec.Weibgu) & "'   "
		wsSQL = wsSQL & " AND sn_chart = '" & SqlValue(snRec.Chart) & "' "
		wsSQL = wsSQL & " AND sn_yuhyung = '" & SqlValue(snRec.Yuhyung) & "' "
		If (UCase(Trim(WKSREC(snRec.Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(snRec.Saup).kSetup28)) = "Y") And Trim(snRec.Weibgu) = "2" Then
			wsSQL = wsSQL & " AND sn_jinchal = '" & SqlValue(snRec.Jinchal) & "' "
		End If
		wsSQL = wsSQL & " AND sn_fymd <= '" & SqlValue(snRec.Ymd) & "' "
		wsSQL = wsSQL & " AND sn_lymd >= '" & SqlValue(snRec.Ymd) & "' "
		wsSQL = wsSQL & " AND sn_sunapgu = '5' "
		' This query has no SUM, so only the first '5' row is applied.
		wTable = My_SELECT(myCon, wsSQL, WSREC.DBDir)
		If wTable.Rows.Count > 0 Then
			' Only cash and card are taken off. A total of 17000 with a '5' row of 3000 cash and
			' 1000 card leaves 13000, and cash-yong stays as it was.
			saR.prevCashKumak -= wTable.Rows(0)("sn_cash")
			saR.prevCardKumak -= wTable.Rows(0)("sn_card")
			saR.prevSunapKumak = saR.prevSunapKumak - wTable.Rows(0)("sn_cash") - wTable.Rows(0)("sn_card")
		End If
		wTable = Nothing
		
		wsSQL = " SELECT sn_card, sn_cash, sn_cashyongkumak, sn_dckumak, sn_misukumak "
		wsSQL = wsSQL & " FROM " & sTable & " "
		wsSQL = wsSQL & " WHERE sn_saup = '" & SqlValue(snRec.Saup) & "' "
		wsSQL = wsSQL & " AND sn_weibgu = '" & SqlValue(snRec.Weibgu) & "'   "
		wsSQL = wsSQL & " AND sn_chart = '" & SqlValue(snRec.Chart) & "' "
		wsSQL = wsSQL & " AND sn_yuhyung = '" & SqlValue(snRec.Yuhyung) & "' "
		If (UCase(Trim(WKSREC(snRec.Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(snRec.Saup).kSetup28)) = "Y") And Trim(snRec.Weibgu) = "2" Then
			wsSQL = wsSQL & " AND sn_jinchal = '" & SqlValue(snRec.Jinchal) & "' "
		End If
		wsSQL = wsSQL & " AND sn_fymd <= '" & SqlValue(snRec.Ymd) & "' "
		wsSQL = wsSQL & " AND sn_lymd >= '" & SqlValue(snRec.Ymd) & "' "
		wsSQL = wsSQL & " AND sn_sunapgu = '6' "
		wTable = My_SELECT(myCon, wsSQL, WSREC.DBDir)
		If wTable.Rows.Count > 0 Then
			' The '6' amounts go into their own prevMisu fields and do not change the totals
			' above.
			saR.prevMisuCash = wTable.Rows(0)("sn_cash")
			saR.prevMisuCard = wTable.Rows(0)("sn_card")
			saR.prevMisuCashYong = wTable.Rows(0)("sn_cashyongkumak")
			saR.prevMisuDc = wTable.Rows(0)("sn_dckumak")
			saR.prevMisuMisu = wTable.Rows(0)("sn_misukumak")
		End If
		wTable = Nothing
		
		'현금영수증 승인번호 주민번호(카드번호) 취득
		wsSQL = " SELECT " & Decryptsql("ca_jumin", "ca_jumin") & ", ca_authnum, ca_etc3, ca_etc4, ca_enctype FROM cash "
		wsSQL = wsSQL & " " & " WHERE  ca_number = '" & SqlValue(saR.snNumber) & "'  "
		wsSQL = wsSQL & " " & " AND  ca_ymd = '" & SqlValue(snRec.Ymd) & "'  "
		' Only rows with ca_gubun '0' and ca_cancel '0' for this sn_number and date qualify, and
		' only row 0 is read.
		wsSQL = wsSQL & " " & " AND  ca_gubun = '0'  "
		wsSQL = wsSQL & " " & " AND  ca_cancel = '0' "
		wTable = My_SELECT(myCon, wsSQL, WSREC.DBDir)
		If wTable.Rows.Count > 0 Then
			saR.prevAuthNumber = Trim(wTable.Rows(0)("ca_authnum") & "")
			' ca_jumin goes through Decryptsql in the SELECT and then through DecryptValue with
			' that row's ca_enctype.
			saR.prevCheckNO = DecryptValue(Trim(wTable.Rows(0)("ca_jumin") & ""), Trim(wTable.Rows(0)("ca_enctype") & ""))
			saR.prevCashGubun1 = Trim(wTable.Rows(0)("ca_etc3") & "")
			saR.prevCashGubun2 = Trim(wTable.Rows(0)("ca_etc4") & "")
		End If
		wTable = Nothing
		
	End Sub
	''' <summary>
	''' Fills the doctor text boxes and two print settings from WSREC.ChurbangPrtProg.
	''' </summary>
	Public Sub DocData()
		Dim waTable As DataTable
		Dim wSQL As String
		
		Dim chBag As String
		wSQL = ""
		wSQL = wSQL & vbLf & "SELECT doctor_name, doctor_meonheo, doctor_jong"
		wSQL = wSQL & vbLf & "FROM doctor "
		wSQL = wSQL & vbLf & "WHERE doctor_code = '" & SqlValue(snRec.Jinchal) & "' "
		' A doctor row qualifies when its doctor_ymd is on or before Ymd and either doctor_jungji
		' is empty or doctor_jungji is on or after Ymd.
		wSQL = wSQL & vbLf & "  AND (( doctor_jungji = '' AND doctor_ymd <= '" & SqlValue(snRec.Ymd) & "' ) "
		wSQL = wSQL & vbLf & "       OR ( doctor_jungji <> '' AND doctor_ymd <= '" & SqlValue(snRec.Ymd) & "' AND doctor_jungji >= '" & SqlValue(snRec.Ymd) & "' ))"
		' The descending order makes row 0 the qualifying row with the latest doctor_ymd. Null
		' columns leave their text boxes unchanged.
		wSQL = wSQL & vbLf & "ORDER BY doctor_ymd DESC "
		waTable = My_SELECT(myCon, wSQL, WSREC.DBDir)
		If waTable.Rows.Count > 0 Then
			Dim drRows() As DataRow = waTable.Select()
			If Not IsDBNull(drRows(0)("doctor_name")) Then
				txtDoctor.Text = Trim(drRows(0)("doctor_name"))
			End If
			If Not IsDBNull(drRows(0)("doctor_meonheo")) Then
				txtMeonheo.Text = drRows(0)("doctor_meonheo")
			End If
			If Not IsDBNull(drRows(0)("doctor_jong")) Then
				txtDoctorJong.Text = drRows(0)("doctor_jong")
			End If
		End If
		waTable = Nothing
		
		' Character 5 of ChurbangPrtProg picks "Y" or "F"; any other character, or a string that
		' is too short, selects "N".
		chBag = UCase(Mid(WSREC.ChurbangPrtProg, 5, 1))
		If chBag = "Y" OrElse chBag = "F" Then
			cmbSK.SelectedValue = chBag
		Else
			cmbSK.SelectedValue = "N"
		End If
		
		' Characters 7 and 8 give the page count, so "05" shows 5; a blank or non-numeric value
		' shows 0.
		txtPages.Text = Val(Mid(WSREC.ChurbangPrtProg, 7, 2))
	End Sub
	
	''' <summary>
	''' Fills cmbGyobu from a monthly kb table and returns whether any row was found.
	''' </summary>
	Public Function gyobuComboSet() As Boolean
		Dim waTable As DataTable
		Dim wsSQL As String
		Dim jinTable As String
		
		' The table name is JinryoDir, then Saup, then ".kb", then the first six characters of
		' Ymd.
		jinTable = WSREC.JinryoDir & snRec.Saup & ".kb" & Mid(snRec.Ymd, 1, 6)
		cmbGyobu.Items.Clear()
		cmbGyobu.Tag = Nothing
		
		wsSQL = ""
		wsSQL = wsSQL & vbCrLf & "SELECT kb_gyobu, kb_gigan"
		wsSQL = wsSQL & vbCrLf & " FROM " & jinTable & " "
		wsSQL = wsSQL & vbCrLf & " WHERE kb_saup = '" & SqlValue(snRec.Saup) & "'  "
		wsSQL = wsSQL & vbCrLf & "  AND kb_weibgu = '" & SqlValue(snRec.Weibgu) & "' "
		wsSQL = wsSQL & vbCrLf & "  AND kb_chart = '" & SqlValue(snRec.Chart) & "' "
		wsSQL = wsSQL & vbCrLf & "  AND kb_yuhyung = '" & SqlValue(snRec.Yuhyung) & "' "
		' Unlike prevSunapSeek, the kb_jinchal filter here does not also require Weibgu "2".
		If UCase(WKSREC(snRec.Saup).kSetup10) = "M" Or UCase(WKSREC(snRec.Saup).kSetup28) = "Y" Then
			wsSQL = wsSQL & vbCrLf & "  AND kb_jinchal = '" & SqlValue(snRec.Jinchal) & "' "
		End If
		wsSQL = wsSQL & vbCrLf & "  AND kb_ymd = '" & SqlValue(snRec.Ymd) & "' "
		wsSQL = wsSQL & vbCrLf & "  ORDER BY kb_gyobu ASC "
		waTable = My_SELECT(myCon, wsSQL, WSREC.DBDir)
		' With no rows, the combo stays empty, its Tag stays Nothing and the function returns
		' False.
		If waTable.Rows.Count <= 0 Then
			waTable = Nothing
			gyobuComboSet = False
		Else
			Dim limitGigans As List(Of Integer) = New List(Of Integer)
			For Each row As DataRow In waTable.Rows
				limitGigans.Add(row("kb_gigan"))
				cmbGyobu.Items.Add(row("kb_gyobu"))
			Next
			' Tag holds the kb_gigan values in the same order as Items, so Tag(i) belongs to
			' Items(i).
			cmbGyobu.Tag = limitGigans
			waTable = Nothing
			cmbGyobu.SelectedIndex = 0
			gyobuComboSet = True
		End If
	End Function
	
	''' <summary>
	''' Converts the value to a string, where Nothing becomes an empty string, and escapes it for
	''' use between the single quotes in the SQL built above.
	''' </summary>
	Private Function SqlValue(ByVal value As Object) As String
		Return MySqlHelper.EscapeString(Convert.ToString(value))
	End Function
	
	''' <summary>
	''' Rates above 100 are capped at 100. A rate of 25 on 20000 sets DcKum to 5000 and Kumak to
	''' 15000. A rate of zero or below leaves both arguments untouched, including any earlier DcKum.
	''' </summary>
	Private Sub DisCount(ByVal Dcyul As Integer, ByRef Kumak As Double, ByRef DcKum As Double)
		If Dcyul > 0 Then
			If Dcyul > 100 Then
				Dcyul = 100
			End If
			DcKum = Kumak * (Dcyul / 100)
			Kumak = Kumak - DcKum
		End If
	End Sub
	
	Private Function SnRound(ByVal Sunab As Double) As Double
		Dim Dju As Short
		Dim Hl As Boolean
		Dim hljo As String
		' The first three characters of KumakRound pick Dju 1 ("010") or 2 ("100"). The last
		' character picks hljo "-" (N), "+" (Y) or "" (R). Any other setting returns Sunab
		' unrounded.
		If UCase(Trim(WSREC.KumakRound)) = "010N" Then
			Dju = 1
			Hl = True
			hljo = "-"
			Sunab = RoundD(Sunab, Dju, Hl, hljo)
		ElseIf UCase(Trim(WSREC.KumakRound)) = "100N" Then 
			Dju = 2
			Hl = True
			hljo = "-"
			Sunab = RoundD(Sunab, Dju, Hl, hljo)
		ElseIf UCase(Trim(WSREC.KumakRound)) = "010Y" Then 
			Dju = 1
			Hl = True
			hljo = "+"
			Sunab = RoundD(Sunab, Dju, Hl, hljo)
		ElseIf UCase(Trim(WSREC.KumakRound)) = "100Y" Then 
			Dju = 2
			Hl = True
			hljo = "+"
			Sunab = RoundD(Sunab, Dju, Hl, hljo)
		ElseIf UCase(Trim(WSREC.KumakRound)) = "010R" Then 
			Dju = 1
			Hl = True
			hljo = ""
			Sunab = RoundD(Sunab, Dju, Hl, hljo)
		ElseIf UCase(Trim(WSREC.KumakRound)) = "100R" Then 
			Dju = 2
			Hl = True
			hljo = ""
			Sunab = RoundD(Sunab, Dju, Hl, hljo)
		End If
		SnRound = Sunab
	End Function
	
	Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
		
	End Sub
	
	Private Sub cmdCashBill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCashBill.Click
		' The buttons are disabled only after snbRecodeSetting succeeds, and every later exit path
		' turns them back on.
		If Not snbRecodeSetting(1) Then Exit Sub
		buttonEnabled(False)
		
		' For Yuhyung "05" on or after the cutoff date, compared as text, with sunapgu "1" or "5",
		' saving needs a successful careAdmission. It is only possible when Setup61 is "Y";
		' otherwise a message is shown and the method stops.
		If Trim(snRec.Yuhyung) = "05" And Trim(snRec.Ymd) >= "20070701" And (Trim(snbR.sunapgu) = "1" Or Trim(snbR.sunapgu) = "5") Then
			If UCase(WSREC.Setup61) = "Y" Then
				If Not careAdmission() Then
					buttonEnabled(True)
					Exit Sub
				End If
			Else
				buttonEnabled(True)
				MsgBox("2007년 7월 1일부터 의료급여환자는 진료승인을 받아야 합니다.!!" & vbCrLf & "현컴퓨터에서는 승인을 받을수 없습니다.!! 환경설정을 확인하세요.!!", MsgBoxStyle.Information, "한 별 시 스 템 (주)")
				Exit Sub
			End If
		End If
		
		' The prescription is printed before the save, only for sunapgu below "5" and only when
		' Hanbang is False.
		If Trim(snbR.sunapgu) < "5" And Not Hanbang Then PrescriptionPrint(False)
		
		' A failed save re-enables the buttons and keeps the form open.
		If Not YongsuBillSaveStart(snRec, 1, snbR.Card, snbR.Cash, snbR.CashYongKumak, snbR.DcKum, snbR.dcSayu, snbR.misuKumak, snbR.misuSayu, snbR.sunapgu, snbR.Magamgu, False, snbR.Chamgo, snbR.CashYongGubun, snbR.sPinYn, snbR.SinbunNum, snbR.TongYN, snbR.TongJangNum, snbR.TongInname, snbR.TongInymd, snbR.cardManual) Then
			buttonEnabled(True)
			Exit Sub
		Else
			' wjUpdate gets SinbunNum, CashYongGubun and sPinYn joined by "|". It runs only when
			' chkChange is checked and SinbunNum differs from the fixed literal.
			If chkChange.Checked = True And Trim(snbR.SinbunNum) <> "0100001234" Then
				If chkChange.Checked = True And Trim(snbR.SinbunNum) <> "0100001234" Then
					wjUpdate(snbR.SinbunNum & "|" & snbR.CashYongGubun & "|" & snbR.sPinYn, snbR.Chart)
				End If
			End If
		End If
		Call SdDelete()
		buttonEnabled(True)
		' After SdDelete, the same jinchal condition used in the queries decides whether to warn
		' about a waiting entry. The form then closes either way.
		If (UCase(Trim(WKSREC(snRec.Saup).kSetup10)) = "M" Or UCase(Trim(WKSREC(snRec.Saup).kSetup28)) = "Y") And Trim(snRec.Weibgu) = "2" Then
			If SdDuplicationCheck() Then
				MsgBox(saR.Suname & "( " & snRec.Chart & " ) 님의 수납대기 건이 존재합니다." & vbCrLf & vbCrLf & "확인하세요!", MsgBoxStyle.Information, "한 별 시 스 템 (주)")
			End If
		End If
		Me.Close()
	End Sub
End Class
