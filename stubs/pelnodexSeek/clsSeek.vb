' Stand-in for the maker's patient-search plug-in pelnodexSeek.dll (clsSeek): a modal window that
' finds an inpatient admission or an outpatient by chart number or name and hands back its code.
Imports MySql.Data.MySqlClient

Public Class clsSeek
  ''' <summary>Inpatient search. kind "1" lists current admissions (no discharge date), "2" all.
  ''' The pick comes back in chart as chart(8) + type(2) + admission date(8); False when none.</summary>
  Public Function IbSearch(wsRec As Object, wksRec As Object, con As MySqlConnection, kind As String, field As String,
                           ByRef chart As String, text As String) As Boolean
    Return Pick(New frmSeek(con, True, Trim(kind & "") <> "2", field, text), chart)
  End Function

  ''' <summary>Outpatient search. The pick comes back in chart as chart(8) + type(2); False when none.</summary>
  Public Function InjukSearch(wsRec As Object, con As MySqlConnection, field As String, ByRef chart As String, text As String) As Boolean
    Return Pick(New frmSeek(con, False, False, field, text), chart)
  End Function

  Private Function Pick(f As frmSeek, ByRef chart As String) As Boolean
    Using f
      f.ShowDialog(Form.ActiveForm)
      chart = f.Result
    End Using
    Return chart <> ""
  End Function
End Class

''' <summary>The search window. Enter in the text box searches; Enter, double-click or OK on the
''' list picks the selected row into Result.</summary>
Public Class frmSeek
  Inherits Form

  Public ReadOnly cboField As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
  Public ReadOnly txtFind As New TextBox
  Public ReadOnly lvList As New ListView With {.View = View.Details, .FullRowSelect = True, .MultiSelect = False, .HideSelection = False}
  Public ReadOnly btnOK As New Button With {.Text = "확인"}
  Public ReadOnly btnCancel As New Button With {.Text = "취소", .DialogResult = DialogResult.Cancel}
  ''' <summary>Code of the picked row, "" when nothing was picked.</summary>
  Public Property Result As String = ""

  Private ReadOnly _con As MySqlConnection
  Private ReadOnly _inpatient, _current As Boolean

  Public Sub New(con As MySqlConnection, inpatient As Boolean, currentOnly As Boolean, field As String, findText As String)
    _con = con : _inpatient = inpatient : _current = currentOnly
    Text = If(inpatient, If(currentOnly, "재원환자 검색", "입원환자 검색"), "외래환자 검색")
    StartPosition = FormStartPosition.CenterParent
    ClientSize = New Size(620, 400)
    cboField.Items.AddRange({"차트번호", "성명"})
    cboField.SelectedIndex = If(Trim(field & "") = "성명", 1, 0)
    cboField.SetBounds(8, 8, 100, 24)
    txtFind.SetBounds(114, 8, 200, 24)
    txtFind.Text = findText & ""
    lvList.SetBounds(8, 40, 604, 318)
    lvList.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
    For Each h In If(inpatient, {"차트번호", "성명", "유형", "입원일", "퇴원일", "병동", "유형시작일"}, {"차트번호", "성명", "유형", "최근내원일"})
      lvList.Columns.Add(h, 84)
    Next
    btnOK.SetBounds(452, 366, 76, 26)
    btnCancel.SetBounds(536, 366, 76, 26)
    btnOK.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
    btnCancel.Anchor = btnOK.Anchor
    CancelButton = btnCancel
    Controls.AddRange({cboField, txtFind, lvList, btnOK, btnCancel})
    AddHandler btnOK.Click, Sub() Accept()
    AddHandler lvList.DoubleClick, Sub() Accept()
    AddHandler lvList.KeyDown, AddressOf List_KeyDown
    AddHandler txtFind.KeyDown, AddressOf Find_KeyDown
  End Sub

  Protected Overrides Sub OnShown(e As EventArgs)
    MyBase.OnShown(e)
    Search()
    txtFind.Focus()
  End Sub

  Private Sub List_KeyDown(sender As Object, e As KeyEventArgs)
    If e.KeyCode <> Keys.Enter Then Return
    e.SuppressKeyPress = True
    Accept()
  End Sub

  Private Sub Find_KeyDown(sender As Object, e As KeyEventArgs)
    If e.KeyCode <> Keys.Enter Then Return
    e.SuppressKeyPress = True
    Search()
    If lvList.Items.Count > 0 Then lvList.Focus()
  End Sub

  ''' <summary>Fills the list with the rows matching the search text (all rows when it is empty).
  ''' A numeric chart number is matched exactly as 8 digits, a name by any part.</summary>
  Public Sub Search()
    Dim find As String = Trim(txtFind.Text)
    Dim byName As Boolean = cboField.SelectedIndex = 1
    Dim sql As String
    If _inpatient Then
      sql = "SELECT it_chart, it_suname, ch_yuhyung, it_ibymd, it_tymd, it_bscode, ch_startymd FROM it, ich" &
            " WHERE it_chart = ch_chart AND it_ibymd = ch_ibymd" &
            If(_current, " AND IFNULL(it_tymd, '') = ''", "") &
            If(find = "", "", If(byName, " AND it_suname LIKE @find", " AND it_chart LIKE @find")) &
            " ORDER BY it_ibymd DESC, it_chart, ch_startymd DESC LIMIT 500"
    Else
      sql = "SELECT wj_chart, wj_suname, bh_yuhyung, MAX(bh_chymd) AS chymd FROM wj, bh WHERE wj_chart = bh_chart" &
            If(find = "", "", If(byName, " AND wj_suname LIKE @find", " AND wj_chart LIKE @find")) &
            " GROUP BY wj_chart, wj_suname, bh_yuhyung ORDER BY chymd DESC, wj_chart LIMIT 500"
    End If
    If byName Then
      find = "%" & find & "%"
    ElseIf IsNumeric(find) Then
      find = Format(Val(find), "00000000")
    Else
      find &= "%"
    End If
    Dim dt As New DataTable
    If _con.State <> ConnectionState.Open Then _con.Open()
    Using cmd As New MySqlCommand(sql, _con)
      cmd.Parameters.AddWithValue("@find", find)
      Using da As New MySqlDataAdapter(cmd)
        da.Fill(dt)
      End Using
    End Using
    lvList.BeginUpdate()
    lvList.Items.Clear()
    For Each r As DataRow In dt.Rows
      Dim cells = r.ItemArray.Select(Function(v) Trim(v & "")).ToArray()
      Dim it As New ListViewItem(cells)
      ' chart(8) + type(2), plus the admission date(8) for inpatients
      it.Tag = Fixed(cells(0), 8) & Fixed(cells(2), 2) & If(_inpatient, Fixed(cells(3), 8), "")
      lvList.Items.Add(it)
    Next
    lvList.EndUpdate()
    If lvList.Items.Count > 0 Then lvList.Items(0).Selected = True : lvList.Items(0).Focused = True
  End Sub

  Private Shared Function Fixed(s As String, n As Integer) As String
    Return Strings.Left(s & Space(n), n)
  End Function

  ''' <summary>Takes the selected row as the Result and closes the window with OK; does nothing
  ''' when no row is selected.</summary>
  Public Sub Accept()
    If lvList.SelectedItems.Count = 0 Then Return
    Result = CStr(lvList.SelectedItems(0).Tag)
    DialogResult = DialogResult.OK
  End Sub
End Class
