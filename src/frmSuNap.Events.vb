' Event handlers for the payment form. Double-clicking the outstanding total checks several
' required fields, then opens a dialog with the parsed amount. Edits to spreadsheet cell (1,1) set
' dmdChange, and pressing Enter there reformats the cell, clears the flag and calls dmdKumakCheck.
' A combo in row 11 applies a percentage reduction to saR. Combo handlers only act once
' FormLoadChk is True, and the layout handlers share one storage key.
Imports pelnodexDrawPrint.cPrinter
Imports pelnodexModCommon
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Partial Public Class frmSuNap
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' The save and clear handlers both use this key, so they refer to the same stored layout.
    ''' </summary>
    Private Const LAYOUT_KEY As String = "frmSuNapLayoutKey20240827"

    Private Sub txtMisuTotal_DoubleClick(sender As Object, e As EventArgs) Handles txtMisuTotal.DoubleClick
        Dim suname As String

        ' Both an empty total and "0" count as no outstanding balance, so a message is shown and
        ' no dialog opens.
        If txtMisuTotal.Text = "" Or txtMisuTotal.Text = "0" Then
            Call modCommon.Msg("현재 미수금이 없습니다.")
            Exit Sub
        End If

        suname = txtSuname.Text

        ' Each of Chart, Jinchal, Saup and Yuhyung on modSunap.snRec must be non-empty, or the
        ' handler shows a message and stops.
        If modSunap.snRec.Chart = "" Then
            Call modCommon.Msg("차트번호를 확인하세요.!!!")
            Exit Sub
        End If
        If modSunap.snRec.Jinchal = "" Then
            Call modCommon.Msg("진찰실을 확인하세요.!!!")
            Exit Sub
        End If
        If modSunap.snRec.Saup = "" Then
            Call modCommon.Msg("기타코드등록에서 사업자를 등록하세요.!!!")
            Exit Sub
        End If


        If modSunap.snRec.Yuhyung = "" Then
            Call modCommon.Msg("유형을 확인하세요.!!!")
            Exit Sub
        End If

        Dim checkno As String = Replace(txtCheckNO.Text, "-", "")
        Dim MiSuRec As Double
        ' Commas are removed first because Val stops at the first comma, so "1,234" would give 1
        ' instead of 1234.
        MiSuRec = Val(Replace(txtMisuTotal.Text, ",", ""))

        Dim frm = New frmMiSuNap
        ' The dialog is shown only when firstSetting returns True.
        If frm.firstSetting(MiSuRec) Then
            frm.ShowDialog()
        End If
        frm = Nothing

    End Sub
    Private Sub sprCare_DialogKey(sender As Object, e As FarPoint.Win.Spread.DialogKeyEventArgs) Handles sprCare.DialogKey
        If e.KeyCode = Keys.Enter Then
            With sprCare.Sheets(0)
                Dim row As Integer = .ActiveRowIndex
                Dim col As Integer = .ActiveColumnIndex
                If row = 1 And col = 1 Then
                    ' Regroups the digits, so 1234 becomes "1,234". With the "#,###" pattern, zero
                    ' formats as an empty string.
                    .Cells(1, 1).Value = Format(Val(.Cells(1, 1).Value), "#,###")
                    dmdChange = False
                    Call dmdKumakCheck()
                End If
            End With
        End If
    End Sub
    Private Sub sprCare_KeyDown(sender As Object, e As KeyEventArgs) Handles sprCare.KeyDown

        With sprCare.Sheets(0)
            Dim row As Integer = .ActiveRowIndex
            Dim col As Integer = .ActiveColumnIndex
            If row = 1 And col = 1 Then
                ' Focus moves to the save button only while the cell holds a numeric value.
                If IsNumeric(.Cells(1, 1).Value) = False Then Exit Sub

                Select Case e.KeyCode
                    Case Keys.Enter
                        cmdSave.Focus()
                End Select
            End If
        End With
    End Sub
    Private Sub sprCare_EditChange(sender As Object, e As EditorNotifyEventArgs) Handles sprCare.EditChange
        If e.Row = 1 And e.Column = 1 Then
            ' Marks an unconfirmed edit in the amount cell; the Enter handling in
            ' sprCare_DialogKey clears it.
            dmdChange = True
        End If
    End Sub

    Private Sub chkChange_CheckValueChanged(sender As Object, e As EventArgs) Handles chkChange.CheckValueChanged
        With chkChange
            If .CheckState = CheckState.Checked Then
                txtCheckNO.ReadOnly = False
            Else
                txtCheckNO.ReadOnly = True
            End If
        End With
    End Sub

    Private Sub cmbGyobu_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbGyobu.SelectedIndexChanged
        ' The guard stops the period from being recomputed while the form is still loading.
        If FormLoadChk = True Then
            Call GiganSetting(cmbGyobu.SelectedIndex)
        End If
    End Sub
    Private Sub GiganSetting(ByVal Index As Integer)
        Dim TGigan As Integer = 0
        Try
            If TypeOf cmbGyobu.Tag Is List(Of Integer) Then
                ' Reads the period from the List(Of Integer) in Tag at the selected position, not
                ' from the Index argument. An index of -1 throws, the Catch swallows it, and
                ' TGigan stays 0.
                TGigan = CType(cmbGyobu.Tag, List(Of Integer))(cmbGyobu.SelectedIndex)
            End If
        Catch

        Finally
            ' Fallback order is list value, then WSREC.Gigan, then 3. For example, with list value
            ' 0 and an empty Gigan, the result is 3.
            If TGigan = 0 Then
                TGigan = Val(modCommon.WSREC.Gigan)
                If Val(TGigan) <= 0 Then
                    TGigan = 3
                End If
            End If
            txtUseGigan.Text = TGigan
        End Try
    End Sub

    Private Sub sprSn_ComboSelChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprSn.ComboSelChange
        Dim nRow As Integer = e.Row
        Dim per As Integer
        If nRow = 11 Then
            ' Reads the number from the cell text starting at its third character. For example,
            ' per 10 with bonKumak 50000 gives sunapKumak 45000. A result of zero or a non-numeric
            ' value leaves the amount unchanged.
            per = Val(Mid(sprSn.Sheets(0).Cells(11, e.Column).Value, 3))
            If per > 0 Then
                saR.sunapKumak = saR.bonKumak
                saR.sunapKumak -= saR.bonKumak * (per / 100)
                snDisPlay()
            End If
        End If

    End Sub


    Private Sub cmbBoType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBoType.SelectedIndexChanged
        If FormLoadChk = True Then
            ' Sets the page count from the type value: "1" and "2" give 1, "3" gives 2, "4" gives
            ' 3, and any other value leaves it as is.
            Select Case csCombo.SelectedValue(cmbBoType, 0)
                Case "1", "2"
                    txtPages.Text = 1
                Case "3"
                    txtPages.Text = 2
                Case "4"
                    txtPages.Text = 3
            End Select
        End If
    End Sub

    Private Sub chkBank_CheckedChanged(sender As Object, e As EventArgs) Handles chkBank.CheckedChanged
        If chkBank.Checked = True Then
            cmbBank.Enabled = True
            dtpBankDate.Enabled = True
            txtPerson.Enabled = True

            ' Checking the box resets the deposit date to today; unchecking clears and disables
            ' the bank fields.
            dtpBankDate.Value = Format(Date.Now, "yyyy-MM-dd")

        Else
            cmbBank.Text = ""
            txtPerson.Text = ""
            cmbBank.Enabled = False
            dtpBankDate.Enabled = False
            txtPerson.Enabled = False

        End If
    End Sub

    Private Sub frmSuNap_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Setup1 picks which button receives the initial focus, and only when that button is
        ' enabled. Other values keep the default focus.
        If modCommon.WSREC.Setup1 = "1" Then
            If cmdPrint.Enabled = True Then
                cmdPrint.Focus()
            End If
        ElseIf modCommon.WSREC.Setup1 = "2" Then
            If cmdCherPrint.Enabled = True Then
                cmdCherPrint.Focus()
            End If
        ElseIf modCommon.WSREC.Setup1 = "3" Then
            If cmdSave.Enabled = True Then
                cmdSave.Focus()
            End If
        End If

    End Sub

    Private Sub btnOnlyChPrint_Click(sender As Object, e As EventArgs) Handles btnOnlyChPrint.Click
        ' When Hanbang is True, nothing is printed.
        If Hanbang = True Then Exit Sub
        Call PrescriptionPrint(False)
    End Sub

    Private Sub 화면저장_Click(sender As Object, e As EventArgs) Handles 화면저장.Click
        Call modCommon.SaveLayout(Me, LAYOUT_KEY)
    End Sub

    Private Sub 화면초기화_Click(sender As Object, e As EventArgs) Handles 화면초기화.Click
        Call modCommon.ClearLayout(Me, LAYOUT_KEY)
    End Sub

End Class
