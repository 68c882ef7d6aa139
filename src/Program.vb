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

  Private ReadOnly Screens As String = "SeReceipt | RcHistory [gubun code] | SuNap saup weibgu chart yuhyung jinchal ymd chong bon chung bigup [sunap] | " &
                                             "IbSuNap chart yuhyung suname ibymd bscode saup jinchal jongbl drg kwamok jumin [duty] | MiSuNap chart saup ymd"

  Public Sub Main(args As String())
    Application.EnableVisualStyles()
    If args.Length = 0 Then
      MsgBox("cybeLio SCREEN ...: " & Screens, vbInformation)
      Exit Sub
    End If
    Startup(Path.Combine(Application.StartupPath, "SuClient.ini"), Format(Now, "yyyyMMdd"), If(args(0) = "SuNap", Arg(args, 6), If(args(0) = "MiSuNap", Arg(args, 3), Format(Now, "yyyyMMdd"))))
    Select Case args(0)
      Case "SuNap"
        SuNapScreen(args).ShowDialog()
      Case "IbSuNap"
        IbSuNapScreen(args).ShowDialog()
      Case "MiSuNap"
        Dim frm As frmMiSuNap = MiSuNapScreen(args)
        If frm IsNot Nothing Then frm.ShowDialog()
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

  ''' <summary>
  ''' The outpatient payment screen for a visit: SuNap saup weibgu chart yuhyung jinchal ymd chong bon
  ''' chung bigup [sunap]. The amount to collect defaults to the patient share.
  ''' </summary>
  Public Function SuNapScreen(args As String()) As frmSuNap
    snRec.Saup = Arg(args, 1) : snRec.Weibgu = Arg(args, 2) : snRec.Chart = Arg(args, 3)
    snRec.Yuhyung = Arg(args, 4) : snRec.Jinchal = Arg(args, 5) : snRec.Ymd = Arg(args, 6)
    saR.Initialize()
    saR.chongKumak = Val(Arg(args, 7)) : saR.bonKumak = Val(Arg(args, 8))
    saR.chungKumak = Val(Arg(args, 9)) : saR.bigupKumak = Val(Arg(args, 10))
    saR.sunapKumak = If(Arg(args, 11) = "", saR.bonKumak, Val(Arg(args, 11)))
    saR.sunapGu = "1"
    PatientRead(snRec.Chart)
    Hanbang = UCase(WKSREC(CInt(snRec.Saup)).Hanbang) = "Y"
    Dim frm As New frmSuNap
    frm.firstSetting()
    Return frm
  End Function

  ''' <summary>The inpatient interim payment screen: IbSuNap chart yuhyung suname ibymd bscode saup jinchal jongbl drg kwamok jumin [duty].</summary>
  Public Function IbSuNapScreen(args As String()) As frmIbSuNap
    nDuty = Arg(args, 12)
    Dim frm As New frmIbSuNap
    frm.firstSetting(Arg(args, 1), Arg(args, 2), Arg(args, 3), Arg(args, 4), Arg(args, 5), Arg(args, 6), Arg(args, 7), Arg(args, 8), Arg(args, 9), Arg(args, 10), Arg(args, 11))
    Return frm
  End Function

  ''' <summary>The unpaid-balance settlement screen for a patient: MiSuNap chart saup ymd.</summary>
  Public Function MiSuNapScreen(args As String()) As frmMiSuNap
    snRec.Chart = Arg(args, 1) : snRec.Saup = Arg(args, 2) : snRec.Ymd = Arg(args, 3)
    saR.Initialize()
    PatientRead(snRec.Chart)
    Dim frm As New frmMiSuNap
    Return If(frm.firstSetting(saR.misuTotal), frm, Nothing)
  End Function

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
    For Each ymd As String In ymds.Distinct()
      TableCreate(myCon, "", WSREC.DBDir, "sn" & Strings.Left(ymd, 4))
      For i As Integer = 1 To saups
        For Each monthly As String In {"jr", "kb"}
          TableCreate(myCon, "", WSREC.JinryoDir & i, monthly & Strings.Left(ymd, 6))
          TableCreate(myCon, "", WSREC.MisDir & i, monthly & Strings.Left(ymd, 6))
        Next
      Next
    Next
    myCon.ChangeDatabase(WSREC.DBDir)
    ' The medical-aid approval service, a plug-in like the program's others.
    clsCareObject = DllReflection("pelnodexCare.dll", "clsCare")
  End Sub

  ''' <summary>The patient's name and resident number, and the open unpaid total, into saR.</summary>
  Private Sub PatientRead(chart As String)
    Using cmd As New MySqlCommand("SELECT wj_suname, " & Decryptsql("wj_jumin", "jumin") & ", (SELECT IFNULL(SUM(ms_restkumak), 0) FROM misu WHERE ms_chart = @c AND ms_end <> '1') AS misu FROM wj WHERE wj_chart = @c", myCon)
      cmd.Parameters.AddWithValue("@c", chart)
      Using r As MySqlDataReader = cmd.ExecuteReader()
        If r.Read() Then
          saR.Suname = r("wj_suname") & "" : saR.Jumin = r("jumin") & "" : saR.misuTotal = CDbl(r("misu"))
        End If
      End Using
    End Using
  End Sub

  ''' <summary>Fills each field of a settings record from the key of that name in the section.</summary>
  Private Sub ReadRecord(iniFile As String, section As String, rec As Object)
    For Each f As FieldInfo In rec.GetType().GetFields()
      Dim v As String = IniFileRead(iniFile, section, f.Name)
      f.SetValue(rec, If(f.FieldType Is GetType(Boolean), CObj(UCase(v) = "Y"), v))
    Next
  End Sub

End Module
