Option Explicit On
Imports pelnodexModCommon.modCommon
Imports FarPoint.Win.Spread

Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.SaveFileFormat

Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports pelnodexCalculateStructure
Imports pelnodexVarSetup

Partial Public Class frmSuNap
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Asks the care library for the remaining living-support balance and returns it when the call
    ''' succeeds, or 0 when it fails. The optional pregRest is passed by reference, so the library
    ''' can set the pregnancy balance for the caller. The log line records dmdRestValue either way,
    ''' so a failed call still logs whatever the library left in it.
    ''' </summary>
    Private Function getdmdRest(ByVal YoyangKiho As String, ByVal Jumin As String, ByVal Suname As String,
                                ByVal Baby As String, ByVal motherJumin As String, ByVal motherName As String,
                                Optional ByRef pregRest As Double = 0) As Double
        Dim dmdRestValue As Double

        If CBool(clsCareObject.getdmdRest(myCon, Trim(WSREC.Setup158), YoyangKiho, Jumin, Suname, Trim(WSREC.Setup159), Trim(WSREC.Setup160),
                                          Trim(WSREC.Setup62), Trim(WSREC.Setup63), dmdRestValue, Baby,
                                          motherJumin, motherName, pregRest)) Then
            getdmdRest = dmdRestValue
        Else
            getdmdRest = 0
        End If
        ErrLog2("생활유지비잔액==>" & dmdRestValue, False)
    End Function

    ''' <summary>
    ''' Removes the current visit's sd rows, keyed on the snRec fields. A SELECT runs first, so the
    ''' DELETE only runs when at least one matching row exists.
    ''' </summary>
    Private Sub SdDelete()
        Dim SQL As String

        SQL = " SELECT * FROM sd "
        SQL = SQL & " WHERE sd_saup = '" & snRec.Saup & "' "
        SQL = SQL & " AND sd_weibgu = '" & snRec.Weibgu & "'"
        SQL = SQL & " AND sd_chart = '" & snRec.Chart & "' "
        SQL = SQL & " AND sd_yuhyung = '" & snRec.Yuhyung & "' "
        SQL = SQL & " AND sd_jinchal = '" & snRec.Jinchal & "' "
        SQL = SQL & " AND sd_ymd = '" & snRec.Ymd & "' "
        ' The sd_etc4 filter is added only when both setup flags are "Y" and the visit type is
        ' "04" or "05". The DELETE below repeats exactly the same condition, so both statements
        ' match the same rows.
        If UCase(WSREC.Setup122) = "Y" And UCase(WSREC.Setup189) = "Y" Then
            If Trim(snRec.Yuhyung) = "04" Or Trim(snRec.Yuhyung) = "05" Then
                SQL = SQL & " AND sd_etc4 = '" & saR.bohunGubun & "' "
            End If
        End If

        If My_SELECT(myCon, SQL, WSREC.DBDir).Rows.Count > 0 Then
            SQL = " DELETE FROM sd "
            SQL = SQL & " WHERE sd_saup = '" & snRec.Saup & "' "
            SQL = SQL & " AND sd_weibgu = '" & snRec.Weibgu & "' "
            SQL = SQL & " AND sd_chart = '" & snRec.Chart & "' "
            SQL = SQL & " AND sd_yuhyung = '" & snRec.Yuhyung & "'  "
            SQL = SQL & " AND sd_jinchal = '" & snRec.Jinchal & "' "
            SQL = SQL & " AND sd_ymd = '" & snRec.Ymd & "' "
            If UCase(WSREC.Setup122) = "Y" And UCase(WSREC.Setup189) = "Y" Then
                If Trim(snRec.Yuhyung) = "04" Or Trim(snRec.Yuhyung) = "05" Then
                    SQL = SQL & " AND sd_etc4 = '" & saR.bohunGubun & "' "
                End If
            End If
            Call My_EXECUTE(myCon, SQL, WSREC.DBDir)
        End If
    End Sub

    ''' <summary>
    ''' Prints the visit's prescriptions through the chPrint library, which is loaded at run time by
    ''' reflection.
    ''' </summary>
    Public Sub PrescriptionPrint(Optional inPreview As Boolean = False)
        Dim cptBogubun As String

        cptBogubun = Me.cmbBoType.SelectedValue
        ' Val returns 0 for empty or non-numeric text, so any selection below 1 is sent as "0".
        If Val(cptBogubun) < 1 Then
            cptBogubun = "0"
        End If

        Dim wonnaeGubun As Integer = CInt(Val(Me.cmbGyobu.Text))

        ' The usage period defaults to 30 and the page count to 1 when the boxes are not numeric.
        ' A page count below 2 is forced to 1, so 0 or a negative count still prints one copy.
        Dim tmpUse As Integer = 30
        Dim wtmppages As Integer = 1

        If IsNumeric(Me.txtUseGigan.Text) Then
            tmpUse = CInt(myVal(Me.txtUseGigan.Text))
        End If

        If IsNumeric(Me.txtPages.Text) Then
            wtmppages = CInt(myVal(Me.txtPages.Text))
        End If
        If wtmppages < 2 Then
            wtmppages = 1
        End If

        Dim i As Integer
        Dim gyobuGigan As Long = 0
        If IsNumeric(Me.cmbGyobu.Text) Then
            gyobuGigan = CLng(myVal(Me.cmbGyobu.Text))
        End If

        ' Nothing prints when the current issue selection is empty, non-numeric or below 1.
        If gyobuGigan < 1 Then Exit Sub

        Dim gybCount As Integer = Me.cmbGyobu.Items.Count

        Dim boolAll As Boolean

        ' The "print all" question appears only when the combo has two or more entries. With a
        ' single entry, boolAll stays False, so only the entry matching the current text prints.
        If gybCount > 1 Then
            If MsgBox("처방전이 2개이상 존재합니다.!!" & vbCrLf & vbCrLf & "모든 처방전을 출력하시겠습니까?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                boolAll = True
            End If
        End If

        For i = 0 To gybCount - 1
            gyobuGigan = CLng(Val(Me.cmbGyobu.Items.Item(i)))

            ' Entries whose text does not parse to a number give 0 and are skipped.
            If gyobuGigan = 0 Then Continue For

            Dim sw As Boolean = True
            ' Example: the entries are "1" and "2", the current text is "2" and the user answers
            ' No. Entry 1 gets sw = False and only entry 2 prints.
            If Not boolAll Then
                If wonnaeGubun <> gyobuGigan Then
                    '해당 교부구분이 아니면 출력하지 않게
                    sw = False
                End If

            End If

            If sw Then
                Call DllReflection("pelnodexChPrint.dll", "clsChPrint").chPrint(myCon,
                                   WSREC, WKSREC, snRec, usrR, False, gyobuGigan,
                                   tmpUse, wtmppages, Me.cmbSK.SelectedValue, inPreview, , , , cptBogubun)
            End If

        Next


    End Sub

    ''' <summary>
    ''' Spreads an updated balance cRest over the care amounts, stores the results in nmessage2
    ''' (keyed by date, encrypted resident number, site and visit) and in nmessage4 (keyed by Auto),
    ''' then redisplays careR.
    ''' </summary>
    Private Sub gaesanReset(ByVal cRest As Double, Optional ByVal pregYn As String = "")
        Dim dmdKumak As Double
        Dim gijunKumak As Double
        Dim Sql As String
        Dim chongKumak As Double
        With careR
            If Trim(pregYn) = "1" Then  '생활유지비는 무조건 본인부담금 으로
                ' pregMonth is the monthly cap read from jk. When no rate row exists it is 0,
                ' which then caps pregKumak at 0.
                Dim pregMonth As Double = Me.pregLimitSeek(snRec.Saup, snRec.Ymd)

                ' chongKumak is the patient share left after the claimed and non-covered amounts
                ' are removed.
                chongKumak = saR.chongKumak - saR.chungKumak - saR.bigupKumak
                .m2pregRest = cRest
                ' pregKumak and pregBigup are reset only when the balance is positive. With a zero
                ' balance they keep their earlier values and only the cap below applies.
                If .m2pregRest > 0 Then
                    .pregBigup = saR.bigupKumak
                    ' pregKumak = min(balance, non-covered + remaining share). Example: total
                    ' 100000, claimed 30000, non-covered 20000 gives a share of 50000. A balance
                    ' of 60000 is compared with 20000, then with 70000, so pregKumak = 60000.
                    If saR.bigupKumak >= .m2pregRest Then
                        .pregKumak = .m2pregRest
                    ElseIf chongKumak + saR.bigupKumak >= .m2pregRest Then
                        .pregKumak = .m2pregRest
                    Else
                        .pregKumak = saR.bigupKumak + chongKumak
                    End If
                End If

                ' Continuing the example with a cap of 50000: pregKumak becomes 50000. The 30000
                ' above the non-covered part comes out of the share, leaving bonKumak 20000, and
                ' pregRest is 60000 - 50000 = 10000.
                If .pregKumak > pregMonth Then
                    .pregKumak = pregMonth
                End If

                If .pregKumak > saR.bigupKumak Then
                    chongKumak = chongKumak - (.pregKumak - saR.bigupKumak)
                End If

                .pregRest = .m2pregRest - .pregKumak
                .bonKumak = chongKumak

                Sql = " UPDATE nmessage2 SET "
                Sql = Sql & " msg2_pregrest = " & .pregRest & " "
                Sql = Sql & " WHERE msg2_ymd = '" & .Ymd & "' "
                Sql = Sql & " AND msg2_jumin = " & Encryptsql(.Jumin) & " "
                Sql = Sql & " AND msg2_saup = '" & .Saup & "' "
                Sql = Sql & " AND msg2_jinchal = '" & .Jinchal & "' "
                My_EXECUTE(myCon, Sql, WSREC.DBDir)

                Sql = " UPDATE nmessage4 SET "
                Sql = Sql & " msg4_m2pregrest = " & .m2pregRest & ", "
                Sql = Sql & " msg4_bonkumak = " & .bonKumak & ", "
                Sql = Sql & " msg4_pregkumak = " & .pregKumak & ", "
                Sql = Sql & " msg4_pregbigup = " & .pregBigup & ", "
                Sql = Sql & " msg4_pregrest = " & .pregRest & " "
                Sql = Sql & " WHERE msg4_auto = " & .Auto & " "
                My_EXECUTE(myCon, Sql, WSREC.DBDir)
            Else
                ' In this branch the claim covers as much of patient share plus current claim as
                ' the balance allows. A balance of zero or less makes the claim 0.
                .m2dmdRest = cRest

                gijunKumak = .bonKumak + .dmdKumak
                dmdKumak = 0
                ' Example: bonKumak 3000, dmdKumak 0 and balance 2000 give a claim of 2000,
                ' bonKumak 1000 and dmdRest 0.
                If cRest > 0 Then
                    If gijunKumak > cRest Then
                        dmdKumak = cRest
                    Else
                        dmdKumak = gijunKumak
                    End If
                End If

                .bonKumak = gijunKumak - dmdKumak

                .dmdKumak = dmdKumak
                .dmdRest = cRest - dmdKumak


                Sql = " UPDATE nmessage2 SET "
                Sql = Sql & " msg2_dmdrest = " & .dmdRest & " "
                Sql = Sql & " WHERE msg2_ymd = '" & .Ymd & "' "
                Sql = Sql & " AND msg2_jumin = " & Encryptsql(.Jumin) & " "
                Sql = Sql & " AND msg2_saup = '" & .Saup & "' "
                Sql = Sql & " AND msg2_jinchal = '" & .Jinchal & "' "
                My_EXECUTE(myCon, Sql, WSREC.DBDir)

                Sql = " UPDATE nmessage4 SET "
                Sql = Sql & " msg4_m2dmdrest = " & .m2dmdRest & ", "
                Sql = Sql & " msg4_bonkumak = " & .bonKumak & ", "
                Sql = Sql & " msg4_dmdkumak = " & .dmdKumak & ", "
                Sql = Sql & " msg4_dmdrest = " & .dmdRest & " "
                Sql = Sql & " WHERE msg4_auto = " & .Auto & " "
                My_EXECUTE(myCon, Sql, WSREC.DBDir)
            End If
        End With

        Call careDisplay(careR)

    End Sub

    ''' <summary>
    ''' Returns the latest jk_bodanga rate dated on or before Ymd for a code chosen by the site's
    ''' kSetup10 flag and WSREC.CityYn. It returns 0 when no row exists or the value is not numeric.
    ''' </summary>
    Private Function pregLimitSeek(ByVal Saup As String, ByVal Ymd As String) As Double
        Dim SQL As String
        Dim jkTable As DataTable
        Dim jkRows() As DataRow
        Dim mCode As String

        ' Saup is converted with CInt to index WKSREC, so it must be numeric text.
        If UCase(WKSREC(CInt(Saup)).kSetup10) = "M" Then
            If WSREC.CityYn = True Then
                mCode = "ZZZ92248" '시
            Else
                mCode = "ZZZ93248" '도
            End If
        Else
            mCode = "ZZZ91248" '구
        End If

        SQL = " SELECT jk_bodanga From jk "
        ' Dates are compared as quoted strings. The DESC order puts the most recent qualifying row
        ' at index 0, and that row is the only one read.
        SQL = SQL & " WHERE jk_ymd <= '" & Ymd & "' "
        SQL = SQL & " And jk_code = '" & mCode & "' "
        SQL = SQL & " ORDER BY jk_ymd DESC "
        jkTable = My_SELECT(myCon, SQL, WSREC.DBDir)

        If jkTable.Rows.Count = 0 Then
            pregLimitSeek = 0
        Else
            jkRows = jkTable.Select
            If IsNumeric(Trim(jkRows(0)!jk_bodanga & "")) Then
                pregLimitSeek = CDec(Trim(jkRows(0)!jk_bodanga & ""))
            Else
                pregLimitSeek = 0
            End If
        End If

        jkTable = Nothing
    End Function
    ''' <summary>
    ''' Recomputes the living-support claim split from the amounts shown on the two grids, then
    ''' writes the patient share, claim and balance back to careR and the grids. Non-numeric cells
    ''' are read as 0.
    ''' </summary>
    Private Sub dmdKumakCheck()
        Dim bonbu As Double
        Dim pregkumak As Double
        Dim dmdkumak As Double
        Dim dmdrest As Double
        Dim Rest As Double
        Dim totdmd As Double
        Dim chungKumak As Double
        Dim chintanKumak As Double
        Dim contVal As Double
        Dim m2pregkk As Double
        Dim tmpCompa As Double
        Dim remainKk As Double
        Dim chwiKumak As Double
        Dim bikKumak As Double
        Dim tmpPregkk As Double
        Dim tmpM2pregkk As Double

        With Me.sprSn.ActiveSheet
            tmpCompa = 0
            If IsNumeric(.Cells(0, 1).Text) Then tmpCompa = CDec(.Cells(0, 1).Text)

            chungKumak = 0
            If IsNumeric(.Cells(3, 1).Text) Then chungKumak = CDec(.Cells(3, 1).Text)

            chwiKumak = 0
            If IsNumeric(.Cells(6, 1).Text) Then chwiKumak = CDec(.Cells(6, 1).Text)

            chintanKumak = 0
            If IsNumeric(.Cells(7, 1).Text) Then chintanKumak = CDec(.Cells(7, 1).Text)

            bikKumak = 0
            If IsNumeric(.Cells(8, 1).Text) Then bikKumak = CDec(.Cells(8, 1).Text)

            remainKk = 0
            If IsNumeric(.Cells(9, 1).Text) Then remainKk = CDec(.Cells(9, 1).Text)

            tmpPregkk = 0
            If IsNumeric(.Cells(10, 1).Text) Then tmpPregkk = CDec(.Cells(10, 1).Text)

            tmpM2pregkk = 0
            If IsNumeric(.Cells(12, 1).Text) Then tmpM2pregkk = CDec(.Cells(12, 1).Text)

            contVal = 0
            If IsNumeric(.Cells(19, 1).Text) Then contVal = CDec(.Cells(19, 1).Text)
        End With

        With Me.sprCare.ActiveSheet
            bonbu = 0
            If IsNumeric(.Cells(1, 0).Text) Then
                bonbu = CDec(.Cells(1, 0).Text)
            End If

            dmdkumak = 0
            If IsNumeric(.Cells(1, 1).Text) Then
                dmdkumak = CDec(.Cells(1, 1).Text)
            End If

            pregkumak = 0
            If IsNumeric(.Cells(1, 5).Text) Then
                pregkumak = CDec(.Cells(1, 5).Text)
            End If
            dmdrest = 0
            If IsNumeric(.Cells(3, 0).Text) Then
                dmdrest = CDec(.Cells(3, 0).Text)
            End If

            m2pregkk = 0
            If IsNumeric(.Cells(3, 5).Text) Then
                m2pregkk = CDec(.Cells(3, 5).Text)
            End If
        End With

        ' The ceiling for the claim is the pregnancy amount plus the earlier pregnancy balance
        ' cell, not the displayed patient share.
        totdmd = pregkumak + m2pregkk

        ' Either check failing shows a message and leaves careR and both grids unchanged.
        If dmdkumak > totdmd Then
            Msg("생활유지비청구액이 본인부담보다 큽니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        If dmdkumak > dmdrest Then
            Msg("생활유비청구액이 이전생활유지비잔액보다 큽니다.!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        ' Example: totdmd 10000, claim 4000 and previous balance 6000 give a patient share of 6000
        ' and a new balance of 2000.
        Rest = dmdrest - dmdkumak
        bonbu = totdmd - dmdkumak

        careR.bonKumak = bonbu
        careR.dmdKumak = dmdkumak
        careR.dmdRest = Rest

        With Me.sprCare.ActiveSheet
            .Cells(1, 0).Value = Format(bonbu, "#,###")
            .Cells(1, 2).Value = Format(Rest, "#,###")
        End With

        ' The amount due is the new patient share plus the claimed amount. Continuing the example
        ' with a claimed amount of 20000 gives 26000. The net is that figure less contVal from row
        ' 19, so 26000 - 30000 = -4000.
        tmpCompa = bonbu + chungKumak

        remainKk = tmpCompa - contVal   '차감계

        ' A negative net is a refund: it goes to row 8 as a negative amount, and the card, cash
        ' and both pregnancy cells are cleared. A positive net goes entirely to row 8. In the zero
        ' and positive cases the pregnancy cells keep the values read from the grid.
        If remainKk < 0 Then
            '환불
            bikKumak = remainKk
            chwiKumak = 0
            chintanKumak = 0
            tmpM2pregkk = 0
            tmpPregkk = 0
        ElseIf remainKk = 0 Then
            bikKumak = 0
            chwiKumak = 0
            chintanKumak = 0
        Else
            '0보다 크면
            bikKumak = remainKk

            chwiKumak = 0
            chintanKumak = 0

        End If

        With Me.sprSn.ActiveSheet
            .Cells(1, 1).Value = tmpCompa
            .Cells(4, 1).Value = tmpCompa
            .Cells(4, 2).Value = tmpCompa

            ' Row 5 is relabelled only for a refund. It is not reset in the other cases.
            If remainKk < 0 Then
                .Cells(5, 1).Value = "5.환불"
            End If

            .Cells(6, 1).Value = chwiKumak
            .Cells(7, 1).Value = chintanKumak
            .Cells(8, 1).Value = bikKumak
            .Cells(9, 1).Value = remainKk
            .Cells(10, 1).Value = tmpPregkk

            .Cells(12, 1).Value = tmpM2pregkk

            .Cells(16, 1).Value = dmdkumak
        End With
    End Sub

End Class
