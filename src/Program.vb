Imports System.IO
Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports pelnodexModCommon
Imports pelnodexModCommon.modCommon

''' <summary>
''' The program's start: reads SuClient.ini beside the program, opens the database, creates the
''' tables and opens the screen that the first argument names.
''' </summary>
Module Program

  Private ReadOnly Screens As String = "SeReceipt | RcHistory [gubun code]"

  Public Sub Main(args As String())
    Application.EnableVisualStyles()
    If args.Length = 0 Then
      MsgBox("cybeLio SCREEN ...: " & Screens, vbInformation)
      Exit Sub
    End If
    Startup(Path.Combine(Application.StartupPath, "SuClient.ini"), Format(Now, "yyyyMMdd"))
    Select Case args(0)
      Case "SeReceipt"
        Dim frm As New frmSeReceipt
        frm.mUsrR = usrR
        frm.ShowDialog()
      Case "RcHistory"
        Dim frm As New frmRcHistory
        frm.DataQuery(Arg(args, 1), Arg(args, 2))
        frm.ShowDialog()
      Case Else
        MsgBox("cybeLio SCREEN ...: " & Screens, vbInformation)
    End Select
  End Sub

  Private Function Arg(args As String(), i As Integer) As String
    Return If(args.Length > i, args(i), "")
  End Function

  ''' <summary>
  ''' Reads the settings (WSREC, WKSREC(1..n), user, connection), opens myCon and creates the
  ''' tables of schema.sql, with the yearly and monthly tables of each date given.
  ''' </summary>
  Public Sub Startup(iniFile As String, ParamArray ymds As String())
    BasePath = Path.GetDirectoryName(iniFile)
    ReadRecord(iniFile, "WSREC", WSREC)
    Dim saups As Integer = CInt(Val(IniFileRead(iniFile, "DB", "Saups")))
    ReDim WKSREC(saups)
    For i As Integer = 1 To saups
      WKSREC(i) = New WKSRecord
      ReadRecord(iniFile, "WKSREC" & i, WKSREC(i))
    Next
    USERNAME = IniFileRead(iniFile, "USER", "ID")
    COMNAME = IniFileRead(iniFile, "USER", "ComName")
    usrR.ID = USERNAME
    modCommon.EncKey = IniFileRead(iniFile, "DB", "Key")

    myCon = New MySqlConnection("server=" & IniFileRead(iniFile, "DB", "Server") & ";port=" & IniFileRead(iniFile, "DB", "Port") &
                                ";user id=" & IniFileRead(iniFile, "DB", "User") & ";password=" & IniFileRead(iniFile, "DB", "Password") &
                                ";database=" & WSREC.DBDir & ";charset=utf8mb4;SslMode=None;AllowPublicKeyRetrieval=true")
    myCon.Open()

    Dim periodic As String() = {"sn", "st", "jr", "kb"}
    For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(File.ReadAllText(Path.Combine(BasePath, "schema.sql")), "CREATE TABLE IF NOT EXISTS (\w+)")
      If Array.IndexOf(periodic, m.Groups(1).Value) < 0 Then TableCreate(myCon, "", WSREC.DBDir, m.Groups(1).Value)
    Next
    For Each ymd As String In ymds
      TableCreate(myCon, "", WSREC.DBDir, "sn" & Strings.Left(ymd, 4))
      For i As Integer = 1 To saups
        TableCreate(myCon, "", WSREC.JinryoDir & i, "jr" & Strings.Left(ymd, 6))
        TableCreate(myCon, "", WSREC.MisDir & i, "jr" & Strings.Left(ymd, 6))
      Next
    Next
    myCon.ChangeDatabase(WSREC.DBDir)
  End Sub

  ''' <summary>Fills each field of a settings record from the key of that name in the section.</summary>
  Private Sub ReadRecord(iniFile As String, section As String, rec As Object)
    For Each f As FieldInfo In rec.GetType().GetFields()
      f.SetValue(rec, IniFileRead(iniFile, section, f.Name))
    Next
  End Sub

End Module
