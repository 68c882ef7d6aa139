' Stand-in for the maker's medical-aid plug-in behind modSunap.clsCareObject (clsCare), which talks
' to the national health-insurance approval server: SendMessage3 approves a visit's eligibility
' message (nmessage4, by msg4_auto), SendMessage5 cancels that approval and getdmdRest tells a
' patient's balances. The server's own state, each patient's living-cost and prenatal-support
' balance, is kept in carebalance of the program's database, on the connection the caller passes.
' The server settings (Setup158-160, Setup62, Setup63), the institution number and the other
' identity fields are taken and not used.
Imports MySql.Data.MySqlClient

Public Class clsCare
  ''' <summary>What a patient the stand-in has not seen yet starts with: a year of living-cost
  ''' support (6,000 won a month) and the prenatal support.</summary>
  Public Const DmdAllowance As Double = 72000
  Public Const PregAllowance As Double = 1000000

  ''' <summary>
  ''' Approves the message msg4_auto = Auto while its status is "0" or "2": takes the living-cost
  ''' claim dmdKumak and the prenatal claim pregKumak off the patient's balances, writes the
  ''' approval (a new number, what was sent, the balances left) into the msg4_adm* columns with
  ''' status "1", and hands back the number and the living-cost balance left. False, after a
  ''' message and with nothing changed, when the message is missing or not waiting, the patient
  ''' has no resident number, or a claim is negative or above its balance.
  ''' </summary>
  Public Function SendMessage3(myCon As MySqlConnection, setup158 As String, Auto As Double, Saup As String, Weibgu As String,
                               Chart As String, Yuhyung As String, Jinchal As String, Ymd As String, Oname As String,
                               Jumin As String, Suname As String, bonGubun As String, Ilsu As Integer, ToyakIlsu As Integer,
                               bonKumak As Double, dmdKumak As Double, chungKumak As Double, skCode As String, Gyobu As String,
                               Specialcode As String, requestYn As String, disNumber As String,
                               setup159 As String, setup160 As String, setup62 As String, setup63 As String,
                               ByRef admNumber As String, ByRef admdmdRest As Double, Baby As String, motherJumin As String,
                               Kwamok As String, inGubun As String, GyobuYN As String, admProgram As String, pregYn As String,
                               pregKumak As Double, pregBigup As Double, Etc7 As String) As Boolean
    Const Title As String = "의료급여 승인"
    Dim who As String = Patient(Jumin, motherJumin)
    If who = "" Then Return Refuse(Nothing, Title, "주민등록번호가 없어 승인할 수 없습니다.")
    If dmdKumak < 0 Or pregKumak < 0 Then Return Refuse(Nothing, Title, "청구액이 0보다 작습니다.")
    Dim tx As MySqlTransaction = Nothing
    Try
      tx = Begin(myCon)
      Dim msg As DataRow = MessageRow(tx, Auto)
      If msg Is Nothing Then Return Refuse(tx, Title, "진료확인 내역이 없습니다.")
      Dim gubun As String = Trim(msg("msg4_gubun") & "")
      If gubun <> "0" And gubun <> "2" Then Return Refuse(tx, Title, "승인을 요청할 수 있는 진료확인이 아닙니다 (상태 " & gubun & ").")

      Dim dmdRest, pregRest As Double
      ReadBalance(tx, who, dmdRest, pregRest)
      If dmdKumak > dmdRest Then Return Refuse(tx, Title, "생활유지비청구액(" & Won(dmdKumak) & ")이 생활유지비잔액(" & Won(dmdRest) & ")보다 큽니다.")
      If pregKumak > pregRest Then Return Refuse(tx, Title, "산전지원금청구액(" & Won(pregKumak) & ")이 산전지원금잔액(" & Won(pregRest) & ")보다 큽니다.")
      dmdRest -= dmdKumak
      pregRest -= pregKumak
      WriteBalance(tx, who, dmdRest, pregRest)

      Dim number As String = CStr(Table(tx, "SELECT UUID_SHORT()").Rows(0)(0))
      Execute(tx, "UPDATE nmessage4 SET msg4_gubun = '1', msg4_senddate = @now, msg4_admdate = @now, msg4_admnumber = @number," &
                  " msg4_admbongubun = @bongubun, msg4_admilsu = @ilsu, msg4_admtoyakilsu = @toyakilsu, msg4_admbonkumak = @bonkumak," &
                  " msg4_admdmdkumak = @dmdkumak, msg4_admchungkumak = @chungkumak, msg4_admdmdrest = @dmdrest, msg4_admskcode = @skcode," &
                  " msg4_admingubun = @ingubun, msg4_admgyobuyn = @gyobuyn, msg4_admgyobu = @gyobu, msg4_admdisnumber = @disnumber," &
                  " msg4_admspecialcode = @specialcode, msg4_admrequestyn = @requestyn, msg4_admprogram = @program, msg4_admpregyn = @pregyn," &
                  " msg4_admpregkumak = @pregkumak, msg4_admpregbigup = @pregbigup, msg4_admpregrest = @pregrest" &
                  " WHERE msg4_auto = @auto",
              "@now", Format(Now, "yyyyMMddHHmmss"), "@number", number, "@bongubun", bonGubun & "", "@ilsu", Ilsu, "@toyakilsu", ToyakIlsu,
              "@bonkumak", bonKumak, "@dmdkumak", dmdKumak, "@chungkumak", chungKumak, "@dmdrest", dmdRest, "@skcode", skCode & "",
              "@ingubun", inGubun & "", "@gyobuyn", GyobuYN & "", "@gyobu", Gyobu & "", "@disnumber", disNumber & "",
              "@specialcode", Specialcode & "", "@requestyn", requestYn & "", "@program", admProgram & "", "@pregyn", pregYn & "",
              "@pregkumak", pregKumak, "@pregbigup", pregBigup, "@pregrest", pregRest, "@auto", Auto)
      tx.Commit()
      admNumber = number
      admdmdRest = dmdRest
      Return True
    Catch ex As MySqlException
      Return Refuse(tx, Title, ex.Message)
    End Try
  End Function

  ''' <summary>
  ''' Cancels the approval admNumber of the message msg4_auto = Auto: gives its claims back to the
  ''' patient's balances, puts the message back to status "0" without an approval number, records
  ''' the cancellation in msg4_can* (type "4", 승인취소완료), and hands back the balances as they now
  ''' stand. False, after a message and with nothing changed, when that approval is not in force.
  ''' </summary>
  Public Function SendMessage5(myCon As MySqlConnection, setup158 As String, Auto As Double, Ymd As String, admNumber As String,
                               Oname As String, Jumin As String, Suname As String, ByRef dmdRest As Double,
                               setup159 As String, setup160 As String, setup62 As String, setup63 As String,
                               Baby As String, motherJumin As String, ByRef pregRest As Double) As Boolean
    Const Title As String = "의료급여 승인취소"
    Dim who As String = Patient(Jumin, motherJumin)
    If who = "" Then Return Refuse(Nothing, Title, "주민등록번호가 없어 취소할 수 없습니다.")
    Dim tx As MySqlTransaction = Nothing
    Try
      tx = Begin(myCon)
      Dim msg As DataRow = MessageRow(tx, Auto)
      If msg Is Nothing OrElse Trim(msg("msg4_gubun") & "") <> "1" OrElse Trim(msg("msg4_admnumber") & "") <> Trim(admNumber & "") Then
        Return Refuse(tx, Title, "취소할 승인 내역이 없습니다 (진료확인번호 " & Trim(admNumber & "") & ").")
      End If

      Dim dmd, preg As Double
      ReadBalance(tx, who, dmd, preg)
      dmd += CDbl(msg("msg4_admdmdkumak"))
      preg += CDbl(msg("msg4_admpregkumak"))
      WriteBalance(tx, who, dmd, preg)
      Execute(tx, "UPDATE nmessage4 SET msg4_gubun = '0', msg4_admnumber = '', msg4_cantype = '4', msg4_candate = @now," &
                  " msg4_candmdrest = @dmd, msg4_canpregrest = @preg WHERE msg4_auto = @auto",
              "@now", Format(Now, "yyyyMMddHHmmss"), "@dmd", dmd, "@preg", preg, "@auto", Auto)
      tx.Commit()
      dmdRest = dmd
      pregRest = preg
      Return True
    Catch ex As MySqlException
      Return Refuse(tx, Title, ex.Message)
    End Try
  End Function

  ''' <summary>Hands back the patient's living-cost and prenatal balances as the stand-in holds them.
  ''' False, after a message, when the patient has no resident number or the database fails.</summary>
  Public Function getdmdRest(myCon As MySqlConnection, setup158 As String, YoyangKiho As String, Jumin As String, Suname As String,
                             setup159 As String, setup160 As String, setup62 As String, setup63 As String, ByRef dmdRest As Double,
                             Baby As String, motherJumin As String, motherName As String, ByRef pregRest As Double) As Boolean
    Const Title As String = "생활유지비 잔액조회"
    Dim who As String = Patient(Jumin, motherJumin)
    If who = "" Then Return Refuse(Nothing, Title, "주민등록번호가 없어 잔액을 조회할 수 없습니다.")
    Dim tx As MySqlTransaction = Nothing
    Try
      tx = Begin(myCon)
      ReadBalance(tx, who, dmdRest, pregRest)
      tx.Commit()
      Return True
    Catch ex As MySqlException
      Return Refuse(tx, Title, ex.Message)
    End Try
  End Function

  ''' <summary>Whose balances: the resident number without its dash, or the mother's for a newborn
  ''' that has none yet; "" when neither is given.</summary>
  Private Shared Function Patient(jumin As String, motherJumin As String) As String
    Dim who As String = Replace(Trim(jumin & ""), "-", "")
    If who = "" Then who = Replace(Trim(motherJumin & ""), "-", "")
    Return who
  End Function

  ''' <summary>The patient's balances, or the allowances for one not seen yet. The resident number
  ''' is kept only as its SHA-256.</summary>
  Private Shared Sub ReadBalance(tx As MySqlTransaction, who As String, ByRef dmdRest As Double, ByRef pregRest As Double)
    Dim dt As DataTable = Table(tx, "SELECT cb_dmdrest, cb_pregrest FROM carebalance WHERE cb_jumin = SHA2(@who, 256) FOR UPDATE", "@who", who)
    If dt.Rows.Count = 0 Then
      dmdRest = DmdAllowance
      pregRest = PregAllowance
    Else
      dmdRest = CDbl(dt.Rows(0)("cb_dmdrest"))
      pregRest = CDbl(dt.Rows(0)("cb_pregrest"))
    End If
  End Sub

  Private Shared Sub WriteBalance(tx As MySqlTransaction, who As String, dmdRest As Double, pregRest As Double)
    Execute(tx, "INSERT INTO carebalance (cb_jumin, cb_dmdrest, cb_pregrest) VALUES (SHA2(@who, 256), @dmd, @preg)" &
                " ON DUPLICATE KEY UPDATE cb_dmdrest = @dmd, cb_pregrest = @preg", "@who", who, "@dmd", dmdRest, "@preg", pregRest)
  End Sub

  ''' <summary>The message's status and approval, locked until the end of the transaction; Nothing when there is none.</summary>
  Private Shared Function MessageRow(tx As MySqlTransaction, auto As Double) As DataRow
    Dim dt As DataTable = Table(tx, "SELECT msg4_gubun, msg4_admnumber, msg4_admdmdkumak, msg4_admpregkumak FROM nmessage4" &
                                    " WHERE msg4_auto = @auto FOR UPDATE", "@auto", auto)
    Return If(dt.Rows.Count = 0, Nothing, dt.Rows(0))
  End Function

  Private Shared Function Begin(con As MySqlConnection) As MySqlTransaction
    If con.State <> ConnectionState.Open Then con.Open()
    Return con.BeginTransaction()
  End Function

  ''' <summary>A command on the transaction's connection; args are pairs of parameter name and value.</summary>
  Private Shared Function Command(tx As MySqlTransaction, sql As String, args() As Object) As MySqlCommand
    Dim cmd As New MySqlCommand(sql, tx.Connection, tx)
    For i As Integer = 0 To args.Length - 2 Step 2
      cmd.Parameters.AddWithValue(CStr(args(i)), args(i + 1))
    Next
    Return cmd
  End Function

  Private Shared Function Table(tx As MySqlTransaction, sql As String, ParamArray args() As Object) As DataTable
    Dim dt As New DataTable
    Using cmd As MySqlCommand = Command(tx, sql, args), da As New MySqlDataAdapter(cmd)
      da.Fill(dt)
    End Using
    Return dt
  End Function

  Private Shared Sub Execute(tx As MySqlTransaction, sql As String, ParamArray args() As Object)
    Using cmd As MySqlCommand = Command(tx, sql, args)
      cmd.ExecuteNonQuery()
    End Using
  End Sub

  Private Shared Function Won(amount As Double) As String
    Return Format(amount, "#,##0") & "원"
  End Function

  ''' <summary>Undoes the transaction, when one is open, and tells why; always False.</summary>
  Private Shared Function Refuse(tx As MySqlTransaction, title As String, why As String) As Boolean
    If tx IsNot Nothing AndAlso tx.Connection IsNot Nothing Then tx.Rollback()
    MessageBox.Show(why, title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    Return False
  End Function
End Class
