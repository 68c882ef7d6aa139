' Stand-in for the maker's code-registration plug-in pelnodexKicho.dll (clsKicho): a modal window
' that lists, adds, changes and deletes the codes of one kt group (kt_code = group + 2-character code).
Imports System.Text.RegularExpressions
Imports MySql.Data.MySqlClient

Public Class clsKicho
  ''' <summary>Opens the code window of group (e.g. "23" discount reasons, "24" unpaid reasons); p4, when given, is selected.</summary>
  Public Sub Kt(WSREC As Object, myCon As MySqlConnection, group As String, p4 As String, usrR As Object)
    Dim db As String = ""
    Try
      db = Trim(CStr(CallByName(WSREC, "DBDir", CallType.Get)) & "")
    Catch
    End Try
    Using f As New frmKt(myCon, db, group)
      f.SelectCode(p4 & "")
      f.ShowDialog(Form.ActiveForm)
    End Using
  End Sub
End Class

''' <summary>The code window. Codes of the group, without its "00" header, are listed as code, name and
''' rate (kt_kita); picking one fills the fields. Save adds the code or changes it when it exists.</summary>
Public Class frmKt
  Inherits Form

  Public ReadOnly lvList As New ListView With {.View = View.Details, .FullRowSelect = True, .MultiSelect = False, .HideSelection = False}
  Public ReadOnly txtCode As New TextBox With {.MaxLength = 2, .CharacterCasing = CharacterCasing.Upper}
  Public ReadOnly txtName As New TextBox With {.MaxLength = 100}
  Public ReadOnly txtRate As New TextBox With {.MaxLength = 10}
  Public ReadOnly btnNew As New Button With {.Text = "신규"}
  Public ReadOnly btnSave As New Button With {.Text = "저장"}
  Public ReadOnly btnDelete As New Button With {.Text = "삭제"}
  Public ReadOnly btnClose As New Button With {.Text = "닫기", .DialogResult = DialogResult.Cancel}
  ''' <summary>Why the last Save or Delete did nothing ("" after success).</summary>
  Public ReadOnly lblMsg As New Label With {.ForeColor = Color.Firebrick, .AutoSize = False}
  Public ReadOnly Property Group As String

  Private ReadOnly _con As MySqlConnection
  Private ReadOnly _db As String

  Public Sub New(con As MySqlConnection, db As String, group As String)
    _con = con : _db = db : Me.Group = Trim(group & "")
    StartPosition = FormStartPosition.CenterParent
    FormBorderStyle = FormBorderStyle.FixedDialog
    MinimizeBox = False : MaximizeBox = False
    ClientSize = New Size(480, 420)
    CancelButton = btnClose
    lvList.Columns.Add("코드", 60) : lvList.Columns.Add("명칭", 300) : lvList.Columns.Add("율", 80)
    lvList.SetBounds(8, 8, 464, 280)
    Dim y As Integer = 298
    For Each p In {New With {.L = "코드", .C = CType(txtCode, Control), .X = 8, .W = 50},
                   New With {.L = "명칭", .C = CType(txtName, Control), .X = 110, .W = 220},
                   New With {.L = "율", .C = CType(txtRate, Control), .X = 380, .W = 50}}
      Controls.Add(New Label With {.Text = p.L, .AutoSize = False, .TextAlign = ContentAlignment.MiddleLeft, .Bounds = New Rectangle(p.X, y, 40, 24)})
      p.C.SetBounds(p.X + 42, y, p.W, 24)
    Next
    lblMsg.SetBounds(8, 330, 464, 40)
    btnNew.SetBounds(152, 380, 76, 30) : btnSave.SetBounds(232, 380, 76, 30)
    btnDelete.SetBounds(312, 380, 76, 30) : btnClose.SetBounds(392, 380, 80, 30)
    Controls.AddRange({lvList, txtCode, txtName, txtRate, lblMsg, btnNew, btnSave, btnDelete, btnClose})
    AddHandler lvList.SelectedIndexChanged, AddressOf ListPicked
    AddHandler btnNew.Click, Sub() NewCode()
    AddHandler btnSave.Click, Sub() Save()
    AddHandler btnDelete.Click, Sub() Delete()
    Dim header As DataTable = Query("SELECT kt_myung FROM kt WHERE kt_code = @c", Me.Group & "00")
    Text = If(header.Rows.Count > 0 AndAlso Trim(header.Rows(0)(0) & "") <> "", Trim(header.Rows(0)(0) & ""),
              If(Me.Group = "23", "할인사유", If(Me.Group = "24", "미수사유", "코드"))) & " 등록 (" & Me.Group & ")"
    LoadList()
  End Sub

  ''' <summary>Reads the group's codes into lvList (item text = 2-character code, Tag = kt_code).</summary>
  Public Sub LoadList()
    lvList.Items.Clear()
    For Each r As DataRow In Query("SELECT kt_code, kt_myung, kt_kita FROM kt WHERE LEFT(kt_code, 2) = @c AND MID(kt_code, 3) <> '00' ORDER BY kt_code", Group).Rows
      Dim it As New ListViewItem({Mid(r(0) & "", 3), r(1) & "", r(2) & ""}) With {.Tag = r(0) & ""}
      lvList.Items.Add(it)
    Next
  End Sub

  ''' <summary>Selects the row of the 2-character code and shows it in the fields (nothing when it is not listed).</summary>
  Public Sub SelectCode(code As String)
    For Each it As ListViewItem In lvList.Items
      it.Selected = it.Text = UCase(Trim(code))
    Next
    ListPicked(Nothing, Nothing)
  End Sub

  ''' <summary>The selected row, Nothing when none (read from the items, so it works before the window is shown).</summary>
  Public Function Current() As ListViewItem
    Return lvList.Items.Cast(Of ListViewItem).FirstOrDefault(Function(x) x.Selected)
  End Function

  ''' <summary>Clears the fields for a new code.</summary>
  Public Sub NewCode()
    For Each it As ListViewItem In lvList.Items : it.Selected = False : Next
    txtCode.Text = "" : txtName.Text = "" : txtRate.Text = "" : lblMsg.Text = ""
    txtCode.Focus()
  End Sub

  ''' <summary>Adds the code of txtCode, or changes it when it exists; False (reason in lblMsg) when invalid.</summary>
  Public Function Save() As Boolean
    Dim code As String = UCase(Trim(txtCode.Text)), name As String = Trim(txtName.Text), rate As String = Trim(txtRate.Text)
    If Not Regex.IsMatch(code, "^[0-9A-Z]{2}$") Then Return Fail("코드는 두 자리로 입력하십시오.")
    If code = "00" Then Return Fail("00은 그룹 코드라 쓸 수 없습니다.")
    If name = "" Then Return Fail("명칭을 입력하십시오.")
    If rate <> "" AndAlso Not (IsNumeric(rate) AndAlso Val(rate) >= 0 AndAlso Val(rate) <= 100) Then Return Fail("율은 0에서 100 사이의 숫자입니다.")
    Query("INSERT INTO kt (kt_code, kt_myung, kt_kita) VALUES (@c, @m, @r) ON DUPLICATE KEY UPDATE kt_myung = @m, kt_kita = @r",
          Group & code, name, rate)
    LoadList()
    SelectCode(code)
    lblMsg.Text = ""
    Return True
  End Function

  ''' <summary>Deletes the selected code, after a Yes when ask; False when nothing was deleted.</summary>
  Public Function Delete(Optional ask As Boolean = True) As Boolean
    Dim it As ListViewItem = Current()
    If it Is Nothing Then Return Fail("삭제할 코드를 고르십시오.")
    If ask AndAlso MessageBox.Show(it.Text & " " & it.SubItems(1).Text & " 코드를 삭제하시겠습니까?", Text,
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return False
    Query("DELETE FROM kt WHERE kt_code = @c", it.Tag)
    LoadList()
    NewCode()
    Return True
  End Function

  Private Sub ListPicked(sender As Object, e As EventArgs)
    Dim it As ListViewItem = Current()
    If it Is Nothing Then Return
    it.EnsureVisible()
    txtCode.Text = it.Text : txtName.Text = it.SubItems(1).Text : txtRate.Text = it.SubItems(2).Text : lblMsg.Text = ""
  End Sub

  Private Function Fail(msg As String) As Boolean
    lblMsg.Text = msg
    Return False
  End Function

  ''' <summary>Runs sql in the settings' database with the values as @c, @m, @r.</summary>
  Private Function Query(sql As String, ParamArray values As Object()) As DataTable
    If _con.State <> ConnectionState.Open Then _con.Open()
    If _db <> "" AndAlso _con.Database <> _db Then _con.ChangeDatabase(_db)
    Using cmd As New MySqlCommand(sql, _con)
      Dim names As String() = {"@c", "@m", "@r"}
      For i As Integer = 0 To values.Length - 1
        cmd.Parameters.AddWithValue(names(i), values(i))
      Next
      Dim dt As New DataTable
      Using da As New MySqlDataAdapter(cmd)
        da.Fill(dt)
      End Using
      Return dt
    End Using
  End Function
End Class
