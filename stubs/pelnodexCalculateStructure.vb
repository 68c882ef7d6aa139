' Stand-in for the maker's record library pelnodexCalculateStructure: the records the payment
' screens pass around (eligibility message, visit, patient).
Namespace pelnodexCalculateStructure
  Public Class clsCalculateStructure
    ''' <summary>Eligibility message of one medical-aid visit (nmessage4).</summary>
    Public Structure careSupplyRecord
      Public admbonGubun, admDate, admdisNumber, admGyobu, admGyobuYN, adminGubun, admNumber, admpregYn As String
      Public admProgram, admrequestYn, admskCode, admSpecialcode, admType, Baby, bonGubun, canclientInfo As String
      Public canclientJumin, canDate, canType, Chart, clientInfo, clientJumin, disNumber, Etc1 As String
      Public etc10, Etc11, Etc12, Etc13, Etc14, Etc15, Etc2, Etc3 As String
      Public Etc4, Etc5, Etc6, Etc7, Etc8, etc9, Gubun, Gyobu As String
      Public GyobuYN, inGubun, Jinchal, Jongbl, Jumin, Kwamok, m2pregYn, m2requestYn As String
      Public m2Resymd, m2Specialcode, m2yKiho1, m2yKiho2, m2yKiho3, m2yKiho4, m2yMyung1, m2yMyung2 As String
      Public m2yMyung3, m2yMyung4, motherJumin, outKiho, pregYn, requestYn, Saup, sendDate As String
      Public skCode, Specialcode, Suname, Weibgu, Ymd, Yuhyung As String
      Public admbonKumak, admchungKumak, admdmdKumak, admdmdRest, admpregBigup, admpregKumak, admpregRest, Auto As Double
      Public bonKumak, candmdRest, chungKumak, dmdKumak, dmdRest, m2dmdRest, m2pregRest, pregBigup As Double
      Public pregKumak, pregRest As Double
      Public admIlsu, admToyakIlsu, Ilsu, ToyakIlsu As Integer
    End Structure

    ''' <summary>The visit a payment belongs to.</summary>
    Public Structure reSnRecord
      Public Saup, Weibgu, Chart, Yuhyung, Jinchal, Ymd As String
    End Structure

    ''' <summary>Patient master row (wj).</summary>
    Public Structure wjRecord
      Public Auto, bigupChk, birthDay, Black, Bunji, Chamgo, Chart, Email As String
      Public Etc10, Etc11, Etc12, Etc13, Etc14, Etc15, Etc4, Etc5, Etc8 As String
      Public Etc9, Fymd, Gongje, Hanbang, hpTel, ibDC, Jinchal, Jumin As String
      Public Juso, Kwamok, Lymd, Mansung, Marry, Memo, motherJumin, motherName As String
      Public Post, Pregnant, Suname, Tel, Um, weDC, Wekuk, Xray As String
      Public ptSeq As Double
    End Structure
  End Class
End Namespace
