' Sends a medical-aid visit approval request and reports the outcome, working from the careR
' record and a flag in the first row of the care sheet. Records with no saved eligibility check
' (Auto = 0) or no main diagnosis code are rejected first. For Gubun 0 or 2, the stored balance is
' refreshed through getdmdRest and recalculated when it has changed, then SendMessage3 sends the
' request. For Gubun 1, nothing is resent when the visit values still match the approved ones.
' Otherwise SendMessage5 runs, the record is recalculated, re-saved and re-read, and SendMessage3
' sends it again.
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar
Imports GrapeCity.Win.Editors
Imports GrapeCity.Win.CalendarGrid

Imports pelnodexCalculateStructure.clsCalculateStructure

Partial Public Class frmSuNap
    Inherits DevComponents.DotNetBar.OfficeForm


    Private Function careAdmission() As Boolean
        ' Starts empty and stays empty only when the sheet cell is "Y" and Specialcode is one of
        ' the four listed codes. In every other case it becomes "N" and ends up in requestYn.
        Dim myToyakGbn As String = ""

        '투약의 경우 수술이 넘어왔을때는 처리하지 않음, 혈전의 경우 
        With sprCare.ActiveSheet
            ' UCase lets a lower-case "y" count the same as "Y".
            If UCase(.Cells(1, 4).Value) <> "Y" Then myToyakGbn = "N"
        End With

        With careR
            If .Auto = 0 Then
                MsgBox("저장된 의료급여 진료확인 내역이 없습니다.!!" & vbCrLf &
                       "자격조회후 다시 저장하여 주세요.!!", 64, "가 나 정 보 (주)")
                careAdmission = False
                Exit Function
            End If

            If Trim(.skCode) = "" Then
                MsgBox("의료급여 환자는 주상병코드를 입력해야합니다.!!", vbInformation, "가 나 정 보 (주)")
                careAdmission = False
                Exit Function
            End If

            ' The Then branch is empty on purpose, so only codes outside the list force "N". For
            ' example, Specialcode "b002" with the cell set to "Y" leaves the flag empty.
            If UCase(.Specialcode) = "M001" Or UCase(.Specialcode) = "M002" Or UCase(.Specialcode) = "B001" Or UCase(.Specialcode) = "B002" Then
            Else

                myToyakGbn = "N"
            End If

            .requestYn = myToyakGbn


            Dim myOname As String

            ' The institution number comes from WKSREC indexed by Saup, and every send call below
            ' receives it.
            myOname = Trim(WKSREC(.Saup).Yoyangno)

            ' These hold the two balances used below: myTemp for the ordinary balance and myTemp2
            ' for the pregnancy balance. In the Gubun 1 path getdmdRest is not called, so both
            ' start at 0 when passed to SendMessage5.
            Dim myTemp As Double
            Dim myTemp2 As Double

            ErrLog2("careAdmission Start", False)

            Select Case Trim(.Gubun)
                Case "0", "2"     '의료급여 승인 & 생활유지비 자동입력

                    '부양의료비 찾아야함
                    If (Trim(.bonGubun) <> "1" And Trim(.Jongbl) = "1") Or Trim(.pregYn) = "1" Then     '본인 산정특례구분 1이면 제외
                        '임신부 입원 & 출산 여부 확인
                        myTemp = getdmdRest(myOname, .Jumin, .Suname, .Baby, .motherJumin, .Etc6, myTemp2)


                        ' Only a difference from the stored balance (m2pregRest or m2dmdRest)
                        ' triggers gaesanReset. The non-pregnancy path also reruns dmdKumakCheck
                        ' so the amounts are recomputed before SendMessage3 uses them.
                        If Trim(.pregYn) = "1" Then
                            If .m2pregRest <> myTemp2 Then
                                gaesanReset(myTemp2, .pregYn)
                            End If

                        Else
                            If .m2dmdRest <> myTemp Then
                                gaesanReset(myTemp, "")

                                '본인분 예산계산 다시

                                Call dmdKumakCheck()

                            End If
                        End If
                    End If

                    '승인처리
                    If clsCareObject.SendMessage3(myCon, Trim(WSREC.Setup158), .Auto, .Saup, .Weibgu, .Chart, .Yuhyung, .Jinchal, .Ymd, myOname, .Jumin, .Suname, .bonGubun,
                                         .Ilsu, .ToyakIlsu, .bonKumak, .dmdKumak, .chungKumak, .skCode, .Gyobu, .Specialcode, .requestYn, .disNumber,
                                         Trim(WSREC.Setup159), Trim(WSREC.Setup160), Trim(WSREC.Setup62), Trim(WSREC.Setup63),
                                         .admNumber, .admdmdRest, .Baby, .motherJumin, .Kwamok, .inGubun, .GyobuYN, .admProgram, .pregYn, .pregKumak, .pregBigup, .Etc7) = False Then

                        careAdmission = False
                        Exit Function
                    Else

                        ' admNumber and admdmdRest are read after SendMessage3 returns. The format
                        ' adds thousands separators, so 1234567 shows as "1,234,567".
                        MsgBox("승인완료 되었습니다.!!" & vbCrLf & vbCrLf &
                               "진료확인번호: " & .admNumber & vbCrLf &
                               "생활유지비잔액: " & Format(.admdmdRest, "###,###,###,##0") & "원", vbInformation, "가 나 정 보 (주)")
                    End If

                Case "1"     '승인,취소 리턴
                    ' When all seven values equal their approved counterparts, the function
                    ' returns True at once and sends nothing.
                    If .Ilsu = .admIlsu And .ToyakIlsu = .admToyakIlsu And .dmdKumak = .admdmdKumak And Trim(.skCode) = Trim(.admskCode) And Trim(.Gyobu) = Trim(.admGyobu) And Trim(.Specialcode) = Trim(.admSpecialcode) And .pregKumak = .admpregKumak Then
                        careAdmission = True
                        Exit Function
                    End If

                    If clsCareObject.SendMessage5(myCon, Trim(WSREC.Setup158), .Auto, .Ymd, .admNumber, myOname, .Jumin, .Suname, myTemp,
                                           Trim(WSREC.Setup159), Trim(WSREC.Setup160), Trim(WSREC.Setup62), Trim(WSREC.Setup63),
                                           .Baby, .motherJumin, myTemp2) = False Then

                        careAdmission = False
                        Exit Function
                    Else

                        If Trim(.pregYn) = "1" Then
                            gaesanReset(myTemp2, .pregYn)
                        Else
                            gaesanReset(myTemp, "")

                            Call dmdKumakCheck()
                        End If

                        ' The order here matters: recalculate, then re-save, then re-read the
                        ' record, so that the second SendMessage3 sends the updated values.
                        Call Message4Resave()

                        modSunap.Message4Read(.Saup, .Weibgu, .Chart, .Yuhyung, .Jinchal, .Ymd)
                        '다시 전송
                        If clsCareObject.SendMessage3(myCon, Trim(WSREC.Setup158), .Auto, .Saup, .Weibgu, .Chart, .Yuhyung, .Jinchal, .Ymd, myOname, .Jumin, .Suname, .bonGubun,
                                             .Ilsu, .ToyakIlsu, .bonKumak, .dmdKumak, .chungKumak, .skCode, .Gyobu, .Specialcode, .requestYn, .disNumber,
                                             Trim(WSREC.Setup159), Trim(WSREC.Setup160), Trim(WSREC.Setup62), Trim(WSREC.Setup63),
                                             .admNumber, .admdmdRest, .Baby, .motherJumin, .Kwamok, .inGubun, .GyobuYN, .admProgram, .pregYn, .pregKumak, .pregBigup, .Etc7) = False Then

                            careAdmission = False
                            Exit Function
                        End If

                        MsgBox("승인완료 되었습니다.!!" & vbCrLf & vbCrLf &
                               "진료확인번호: " & .admNumber & vbCrLf &
                               "생활유지비잔액: " & Format(.admdmdRest, "###,###,###,##0") & "원", vbInformation, "가 나 정 보 (주)")
                    End If

                Case "3"     '승인취소중 
                    MsgBox("현재 취소대기중인 환자입니다.!!" & vbCrLf &
                           "취소완료하고 다시 승인하세요.!!", vbInformation, "가 나 정 보 (주)")
                    careAdmission = False
                    Exit Function

                ' Unlike Case 3, this shows the message and then falls through to return True.
                Case "4"     '승인취소완료
                    MsgBox("현재 승인취소된 환자입니다.!!", vbInformation, "가 나 정 보 (주)")
                ' Any other Gubun value fails silently, with no message shown.
                Case Else      '승인요청 리턴

                    careAdmission = False
                    Exit Function


            End Select
        End With
        careAdmission = True
    End Function

End Class
