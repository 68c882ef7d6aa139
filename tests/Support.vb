Imports System.Reflection
Imports pelnodexModCommon.modCommon

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Starts the program's settings and database once, and answers the windows a call opens.</summary>
Public Module Support
  Private started As Boolean

  Public ReadOnly Property Today As String
    Get
      Return Format(Now, "yyyyMMdd")
    End Get
  End Property

  Public Sub Start()
    If started Then Return
    cybeLio.Program.Startup(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SuClient.ini"), Today)
    started = True
  End Sub

  Public Sub Exec(ParamArray sqls As String())
    Start()
    For Each sql As String In sqls
      My_EXECUTE(myCon, sql, WSREC.DBDir)
    Next
  End Sub

  Public Function Rows(sql As String) As DataTable
    Start()
    Return My_SELECT(myCon, sql, WSREC.DBDir)
  End Function

  ''' <summary>
  ''' Runs the call while answering each message box it shows with answer, and handing each other
  ''' modal window to inspect before closing it. Returns the texts of the message boxes.
  ''' </summary>
  Public Function Answering(action As Action, Optional answer As DialogResult = DialogResult.OK, Optional inspect As Action(Of Form) = Nothing) As List(Of String)
    Dim texts As New List(Of String)
    Dim seen As New HashSet(Of Form)
    Dim t As New Timer With {.Interval = 100}
    AddHandler t.Tick, Sub()
                         For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                           If seen.Contains(f) OrElse Not f.Visible Then Continue For
                           seen.Add(f)
                           If f.GetType().Name = "MessageBoxForm" Then
                             texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                             f.DialogResult = answer
                           ElseIf f.Modal Then
                             If inspect IsNot Nothing Then inspect(f)
                             If f.Visible Then f.Close()
                           End If
                         Next
                       End Sub
    t.Start()
    Try
      action()
    Finally
      t.Stop()
      t.Dispose()
    End Try
    Return texts
  End Function
End Module

Public Module Mouse
  ''' <summary>Presses the left button at pt on the control, twice for a double click, as WinForms delivers it.</summary>
  Public Sub ClickAt(ctrl As Control, pt As Point, Optional twice As Boolean = False)
    Dim e As New MouseEventArgs(MouseButtons.Left, If(twice, 2, 1), pt.X, pt.Y, 0)
    Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
    GetType(Control).GetMethod("OnMouseDown", flags).Invoke(ctrl, {e})
    GetType(Control).GetMethod("OnMouseUp", flags).Invoke(ctrl, {e})
    If twice Then GetType(Control).GetMethod("OnMouseDoubleClick", flags).Invoke(ctrl, {e})
  End Sub
End Module

Public Module Keyboard
  ''' <summary>Delivers a key press to the control as WinForms does (its KeyDown handlers run).</summary>
  Public Sub Press(ctrl As Control, key As Keys)
    Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
    GetType(Control).GetMethod("OnKeyDown", flags).Invoke(ctrl, {New KeyEventArgs(key)})
  End Sub

  ''' <summary>Waits up to 30 s for a new PDF from the PDF printer (cups-pdf writes to ~/PDF).</summary>
  Public Function NewPdfs(before As Integer, Optional count As Integer = 1) As Integer
    Dim dir As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
    For i As Integer = 1 To 60
      Dim n As Integer = If(Directory.Exists(dir), Directory.GetFiles(dir, "*.pdf").Length, 0)
      If n - before >= count Then Return n - before
      Threading.Thread.Sleep(500)
    Next
    Return If(Directory.Exists(dir), Directory.GetFiles(dir, "*.pdf").Length, 0) - before
  End Function

  ''' <summary>The words of the newest PDF with the page size (pdftotext -bbox), once it can be read.</summary>
  Public Function NewestPdfWords() As String
    Dim dir As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
    Dim newest As String = New DirectoryInfo(dir).GetFiles("*.pdf").OrderBy(Function(f) f.LastWriteTimeUtc).Last().FullName
    For i As Integer = 1 To 20
      Using p As Diagnostics.Process = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pdftotext", "-bbox """ & newest & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim text As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        If p.ExitCode = 0 AndAlso text.Contains("<word") Then Return text
      End Using
      Threading.Thread.Sleep(500)
    Next
    Return ""
  End Function

  Public Function PdfCount() As Integer
    Dim dir As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
    Return If(Directory.Exists(dir), Directory.GetFiles(dir, "*.pdf").Length, 0)
  End Function
End Module

Public Module FileDialogs
  ''' <summary>Answers a save-file dialog window with the given path, as a user typing it and pressing Save.</summary>
  Public Sub SaveAs(dialog As Form, file As String)
    Dim all As New List(Of Control)
    Dim walk As Action(Of Control) = Sub(c)
                                       all.Add(c)
                                       For Each k As Control In c.Controls : walk(k) : Next
                                     End Sub
    walk(dialog)
    all.OfType(Of ComboBox).First(Function(c) c.GetType() = GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
    all.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Save").PerformClick()
  End Sub
End Module

Public Module Grid
  ''' <summary>Types text into the cell and presses Enter, as a user editing the grid does.</summary>
  Public Sub TypeInto(spread As FarPoint.Win.Spread.FpSpread, row As Integer, col As Integer, text As String)
    Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
    spread.ActiveSheet.SetActiveCell(row, col)
    spread.EditMode = True
    spread.EditingControl.Text = text
    GetType(Control).GetMethod("ProcessDialogKey", flags).Invoke(spread, {Keys.Enter})
  End Sub

  ''' <summary>Picks item index of the combo cell, as a user choosing from its drop-down does.</summary>
  Public Sub Pick(spread As FarPoint.Win.Spread.FpSpread, row As Integer, col As Integer, index As Integer)
    spread.ActiveSheet.SetActiveCell(row, col)
    spread.EditMode = True
    CType(spread.EditingControl, ComboBox).SelectedIndex = index
  End Sub
End Module
