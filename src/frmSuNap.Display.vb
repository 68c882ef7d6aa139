' Fills the payment form frmSuNap and works out the amount to collect. Combo editors are built for
' fixed cells of the sprSn and sprCare spreads, some with items read from the kt and br code
' tables, and the load handler fills cmbBoType and sets FormLoadChk. snDisPlay copies snRec, saR
' and careR into the controls and computes the amount to collect from saR's current and
' previous-payment totals. It writes saR.dcKumak back, and for duty items also saR.vatKumak and
' saR.amountKumak, then lays the figures into fixed rows of sprSn.
Imports DevComponents.DotNetBar
Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon.csCombo
Imports pelnodexModComSpread.modComSpread
Imports pelnodexModCommon.csFnc
Partial Public Class frmSuNap
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Cell (5,1) is the same cell snDisPlay fills with saR.sunapGu and its name; each item starts
    ''' with its code, so single-character auto search jumps by code.
    ''' </summary>
    Public Sub sunapGuCombSet()
        Dim cb As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim val As New List(Of String)
        val.Add("1 외래수납")
        val.Add("5 환불")
        cb.Editable = True
        cb.Items = val.ToArray
        cb.AutoSearch = FarPoint.Win.AutoSearch.SingleCharacter
        sprSn.ActiveSheet.Cells(5, 1).CellType = cb
    End Sub
    ''' <summary>
    ''' Targets cell (14,1), which snDisPlay fills with saR.magamGu and its name; items again lead
    ''' with their code for auto search.
    ''' </summary>
    Public Sub magamGuCombSet()
        Dim cb As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim val As New List(Of String)
        val.Add("1 심야2")
        val.Add("2 정상")
        val.Add("3 심야1")

        cb.Editable = True
        cb.Items = val.ToArray
        cb.AutoSearch = FarPoint.Win.AutoSearch.SingleCharacter
        sprSn.ActiveSheet.Cells(14, 1).CellType = cb
    End Sub
    ''' <summary>
    ''' Builds a combo for any sprSn cell from kt rows whose two-character code prefix equals
    ''' ktGubun, showing the code suffix and name. It stores a separate data value per item, which
    ''' becomes the cell's value.
    ''' </summary>
    Public Sub sayuComboSet(ByVal Row As Integer, ByVal Col As Integer, ByVal ktGubun As String)
        Dim SQL As String
        Dim dbRes As DataTable
        Dim cb As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim val As New List(Of String)
        Dim itemVal As New List(Of String)
        SQL = " SELECT MID(kt_code, 3) AS dcsayu, kt_myung, kt_kita as dcyul FROM kt "
        ' Appending "" turns a Nothing ktGubun into an empty string before escaping, so quotes in
        ' the value cannot break the literal.
        SQL = SQL & " WHERE LEFT(kt_code,  2) = '" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ktGubun & "") & "' "
        ' Rows whose suffix is '00' are left out of the list.
        SQL += " AND MID(kt_code,  3) <> '00'  "
        SQL += " ORDER BY kt_code ASC   "

        dbRes = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dbRes.Rows.Count > 0 Then
            For Each r As DataRow In dbRes.Rows
                val.Add(Trim(r("dcsayu") & "") & " " & Trim(r("kt_myung") & ""))
                ' ItemData is the suffix alone when kt_kita is blank, else suffix and kt_kita
                ' joined with no separator; for suffix "12" and kt_kita "10" the item shows "12
                ' name" but holds "1210".
                If Trim(r("dcyul") & "") = "" Then
                    itemVal.Add(r("dcsayu"))
                Else
                    itemVal.Add(r("dcsayu") & r("dcyul"))
                End If
            Next
        End If
        dbRes = Nothing

        cb.Editable = True
        cb.Items = val.ToArray
        cb.ItemData = itemVal.ToArray
        ' With EditorValue set to ItemData, the cell's value is the joined data string, not the
        ' displayed text.
        cb.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData
        cb.AutoSearch = FarPoint.Win.AutoSearch.SingleCharacter
        sprSn.ActiveSheet.Cells(Row, Col).CellType = cb
    End Sub
    ''' <summary>
    ''' Lists br rows with prefix '08' in sprCare cell (1,3), ordered by br_mcode descending and
    ''' then by code, so the list order is not plain code order.
    ''' </summary>
    Public Sub bonGubunComboSet()
        Dim SQL As String
        Dim dbRes As DataTable
        Dim cb As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim val As New List(Of String)
        SQL = " SELECT MID(br_code, 3) AS bongubun, br_myung FROM br "
        SQL += " WHERE LEFT(br_code,  2) = '08' "
        SQL += " ORDER BY br_mcode DESC, br_code ASC "

        dbRes = My_SELECT(myCon, SQL, WSREC.DBDir)
        If dbRes.Rows.Count > 0 Then
            For Each r As DataRow In dbRes.Rows
                val.Add(Trim(r("bongubun") & "") & " " & Trim(r("br_myung") & ""))
            Next
        End If
        dbRes = Nothing

        cb.Editable = True
        cb.Items = val.ToArray
        cb.AutoSearch = FarPoint.Win.AutoSearch.SingleCharacter
        sprCare.ActiveSheet.Cells(1, 3).CellType = cb
    End Sub

    ''' <summary>
    ''' Fills cmbBoType with five output choices valued "0" to "4", selects "0", and raises
    ''' FormLoadChk once setup is done.
    ''' </summary>
    Private Sub frmSuNap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SpreadSetCursor(Me)
        ItemsAdd(cmbBoType, "해당없음", "0")
        ItemsAdd(cmbBoType, "약국보관용출력", "1")
        ItemsAdd(cmbBoType, "환자보관용출력", "2")
        ItemsAdd(cmbBoType, "환자+약국보관용출력", "3")
        ItemsAdd(cmbBoType, "환자+약국+병원보관용출력", "4")
        SelectedValue(cmbBoType, 0) = "0"
        FormLoadChk = True
    End Sub

    ''' <summary>
    ''' Clears the text fields and the value in column 1 of rows 0 to 21 of sprCare's first sheet;
    ''' txtMisuTotal is reset to 0 rather than blank.
    ''' </summary>
    Public Sub mNew()
        txtChart.Text = ""
        txtYuhyung.Text = ""
        txtSuname.Text = ""
        txtMisuTotal.Text = 0
        txtMemo.Text = ""
        For i As Integer = 0 To 21
            sprCare.Sheets(0).Cells(i, 1).Value = ""
        Next
    End Sub

    ''' <summary>
    ''' Works on local copies of bonKumak and bigupKumak so the original saR figures still appear in
    ''' rows 1 and 3, while the derived amounts go to the other rows.
    ''' </summary>
    Public Sub snDisPlay()
        cmbSaup.Text = snRec.Saup & " 사업자"
        If Trim(snRec.Weibgu) = "2" Then
            optWe.Checked = True
        Else
            optIb.Checked = True
        End If
        cmbYuhyung.Text = Trim(snRec.Yuhyung) & " " & yuhyungNameSeek(snRec.Yuhyung)
        cmbJinchal.Text = Trim(snRec.Jinchal) & " " & jinchalMyungSeek(snRec.Jinchal, snRec.Ymd)
        ' snRec.Ymd holds eight digits; Val and the mask turn 20240115-style values into a dashed
        ' date string for the picker.
        dtpSnymd.Text = Format(Val(snRec.Ymd), "0000-00-00")
        txtMisuTotal.Text = Format(saR.misuTotal, "#,###")
        ' txtInfo is only set here, never cleared, so text from an earlier call stays when
        ' misuTotal is zero.
        If saR.misuTotal > 0 Then
            txtInfo.Text = "미수금이 존재합니다." & vbCrLf & "전미수금을 더블클릭하면 수납할수 있습니다."
        End If
        txtChart.Text = snRec.Chart
        txtSuname.Text = saR.Suname
        txtYuhyung.Text = snRec.Yuhyung

        txtNumber.Text = maxYongsuNumberSeek(Format(Date.Now, "yyyyMMdd"))

        Dim bigupKumak As Double   'float
        Dim bonKumak As Double     'float
        Dim disKumak As Double        'float    ' 절사
        Dim dcKumak As Double         'float    ' 할인
        Dim sunapKumak As Double      'float    ' 수납
        Dim prevSunapKumak As Double  'float
        Dim stdTran As Double         'float

        bigupKumak = saR.bigupKumak
        bonKumak = saR.bonKumak

        ' Ymd is compared as text, which orders correctly only for eight-digit values. For
        ' pregnancy cases, bigupKumak becomes pregBigup minus pregKumak, floored at zero: 50000
        ' and 30000 give 20000, while 50000 and 60000 give 0.
        If Trim(snRec.Yuhyung) = "05" And Trim(snRec.Ymd) >= "20070701" Then
            With careR
                If Trim(careR.pregYn) = "1" Then
                    If .pregBigup >= .pregKumak Then
                        bigupKumak = .pregBigup - .pregKumak
                    Else
                        bigupKumak = 0
                    End If
                End If
            End With
        End If
        ' Runs before the branch below, which reads saR's prev totals after this call.
        prevSunapSeek()
        With saR
            ' Any earlier payment, unpaid balance or discount selects the follow-up path;
            ' otherwise the first-payment path at the Else is used.
            If .prevSunapKumak + .prevMisuKumak + .prevDcKumak > 0 Then
                If Trim(.bigupDc) = "1" Then
                    ' When bigupDc is "1", the whole remaining bonKumak, including bigupKumak, is
                    ' open to the discount.
                    prevSunapKumak = .prevSunapKumak + .prevMisuKumak + .prevDcKumak
                    disKumak = (bonKumak - prevSunapKumak)
                    DisCount(.dcPer, disKumak, dcKumak)
                    sunapKumak = disKumak
                    ' SnRound is applied to the magnitude and the sign restored, so a refund is
                    ' rounded the same way as a charge.
                    If sunapKumak <> 0 Then
                        If sunapKumak > 0 Then
                            sunapKumak = SnRound(sunapKumak)
                        Else
                            sunapKumak = -SnRound(-sunapKumak)
                        End If
                    End If
                    ' A positive amount already in saR.sunapKumak overrides the computed one.
                    If .sunapKumak > 0 Then
                        sunapKumak = .sunapKumak
                    End If
                    ' The discount recorded is whatever of bonKumak is not covered by this payment
                    ' plus earlier payments and unpaid balance.
                    .dcKumak = bonKumak - (sunapKumak + .prevSunapKumak + .prevMisuKumak)
                    If (.prevMisuCash + .prevMisuCard + .prevMisuDc + .prevMisuMisu) > 0 Then
                        .dcKumak = .dcKumak + .prevMisuDc
                        .misuKumak = 0
                        If .misuKumak >= (.prevMisuCash + .prevMisuCard + .prevMisuDc) Then
                            .misuKumak = .misuKumak - (.prevMisuCash + .prevMisuCard + .prevMisuDc)
                        End If
                    End If
                Else
                    ' prevBigupKumak is taken out of the earlier total and bigupKumak out of the
                    ' base, so only the non-bigup part is discounted.
                    prevSunapKumak = .prevSunapKumak + .prevMisuKumak + .prevDcKumak - .prevBigupKumak
                    disKumak = (bonKumak - bigupKumak)
                    disKumak = disKumak - prevSunapKumak
                    DisCount(.dcPer, disKumak, dcKumak)
                    ' bigupKumak is charged only for its growth since last time. With bon 30000,
                    ' bigup 10000, prevSunap 5000 and prevBigup 4000, disKumak is 19000 and
                    ' stdTran 6000, so sunap is 25000 if DisCount leaves disKumak unchanged.
                    stdTran = bigupKumak - .prevBigupKumak
                    sunapKumak = disKumak + stdTran
                    ' A refund is offset by the earlier discount: -3000 with prevDcKumak 5000
                    ' becomes 0, and -8000 becomes -3000.
                    If sunapKumak < 0 And .prevDcKumak > 0 Then
                        If -sunapKumak <= .prevDcKumak Then
                            sunapKumak = 0
                        Else
                            sunapKumak = sunapKumak + .prevDcKumak
                        End If
                    End If
                    If sunapKumak <> 0 Then
                        If sunapKumak > 0 Then
                            sunapKumak = SnRound(sunapKumak)
                        Else
                            sunapKumak = -SnRound(-sunapKumak)
                        End If
                    End If
                    .dcKumak = bonKumak - (sunapKumak + .prevSunapKumak + .prevMisuKumak)
                    If (.prevMisuCash + .prevMisuCard + .prevMisuDc + .prevMisuMisu) > 0 Then
                        .dcKumak = .dcKumak + .prevMisuDc
                        .misuKumak = 0
                        If .misuKumak >= (.prevMisuCash + .prevMisuCard + .prevMisuDc) Then
                            .misuKumak = .misuKumak - (.prevMisuCash + .prevMisuCard + .prevMisuDc)
                        End If
                    End If
                End If
            Else
                ' For a first payment with bigupDc not "1", bigupKumak is removed before DisCount
                ' and added back after, so it is never discounted.
                If Trim(.bigupDc) <> "1" Then
                    disKumak = (bonKumak - (bigupKumak))
                End If
                DisCount(.dcPer, disKumak, dcKumak)
                If Trim(.bigupDc) <> "1" Then
                    disKumak = disKumak + bigupKumak
                End If
                sunapKumak = disKumak
                If sunapKumak < 0 And .prevDcKumak > 0 Then
                    If -sunapKumak <= .prevDcKumak Then
                        sunapKumak = 0
                    Else
                        sunapKumak = sunapKumak + .prevDcKumak
                    End If
                End If
                If sunapKumak <> 0 Then
                    If sunapKumak > 0 Then
                        sunapKumak = SnRound(sunapKumak)
                    Else
                        sunapKumak = -SnRound(-sunapKumak)
                    End If
                End If
                If .sunapKumak > 0 Then
                    sunapKumak = .sunapKumak
                End If
                ' With no earlier payments, the discount is simply bonKumak less this payment.
                .dcKumak = bonKumak - sunapKumak
            End If
            If Trim(.Duty) = "1" Then
                ' VAT is the part of a tax-inclusive amount above its value divided by 1.1; 11000
                ' gives 1000 VAT and 10000 net.
                .vatKumak = sunapKumak - Round(sunapKumak / 1.1)
                .amountKumak = sunapKumak - .vatKumak
            End If
        End With
        With sprSn.ActiveSheet
            ' The "#,###" mask renders a zero amount as an empty cell.
            .Cells(0, 1).Text = Format(saR.chongKumak, "#,###")
            .Cells(1, 1).Text = Format(saR.bonKumak, "#,###")
            .Cells(2, 1).Text = Format(saR.chungKumak, "#,###")
            .Cells(3, 1).Text = Format(saR.bigupKumak, "#,###")
            .Cells(4, 1).Text = Format(bonKumak, "#,###")
            .Cells(4, 2).Text = Format(sunapKumak, "#,###")
            .Cells(5, 1).Text = saR.sunapGu & " " & sunapGubunNameSeek(saR.sunapGu)
            ' With the card option on and a non-negative amount, the amount goes to row 6,
            ' otherwise to row 8; row 9 always shows it.
            If pelnodexModCommon.modCommon.BaseListR.CardBase.사용 And sunapKumak >= 0 Then    '본카드 사용이면...
                .Cells(6, 1).Text = Format(sunapKumak, "#,###")
            Else
                .Cells(8, 1).Text = Format(sunapKumak, "#,###")
            End If
            .Cells(9, 1).Text = Format(sunapKumak, "#,###")
            If saR.sunapGu <> "6" Then
                .Cells(20, 1).Value = Format(saR.prevSunapKumak, "#,###")
            End If
            .Cells(14, 1).Text = saR.magamGu & " " & magamGubunNameSeek(saR.magamGu)
            ' The previous magamGu is kept in the cell's Tag, apart from the displayed current
            ' value.
            .Cells(14, 1).Tag = saR.prevMagamGu
            .Cells(15, 1).Text = USERNAME

            .Cells(16, 1).Text = Format(saR.jangKumak, "#,###")
            .Cells(17, 1).Text = Format(saR.amountKumak, "#,###")
            .Cells(18, 1).Text = Format(saR.vatKumak, "#,###")
            .Cells(19, 1).Text = Format(saR.prevSunapKumak, "#,###")
            .Cells(20, 1).Text = Format(saR.prevDcKumak, "#,###")
            .Cells(21, 1).Text = Format(saR.prevMisuKumak, "#,###")
            If saR.sunapGu <> "6" Then
                ' Row 10 shows what remains after this payment and all earlier payments, discounts
                ' and unpaid balance, e.g. 30000-25000-3000-1000-0 = 1000.
                .Cells(10, 1).Value = Format((bonKumak - sunapKumak - saR.prevSunapKumak - saR.prevDcKumak - saR.prevMisuKumak), "#,###")
            End If
            .Cells(22, 1).Text = 0
        End With

        With saR
            ' Earlier cash-receipt choices and check and approval numbers are restored only when
            ' an earlier approval number exists.
            If Trim(saR.prevAuthNumber) <> "" Then
                If Trim(.prevCashGubun1) = "1" Then
                    optCashGubun1_2.Checked = True
                End If
                If Trim(.prevCashGubun2) = "1" Then
                    optCashGubun2_1.Checked = True
                End If
                txtCheckNO.Text = .prevCheckNO
                txtAuthNumber.Text = .prevAuthNumber
            End If
        End With

    End Sub

End Class
