Imports pelnodexModCommon.modCommon

Imports pelnodexCalculateStructure.clsCalculateStructure

Partial Public Class frmSuNap
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Cancels the visit's medical-aid approval, then rereads and shows the message and turns the
    ''' button off. Without an approval, or when the cancel is refused, nothing changes.
    ''' </summary>
    Private Sub cmdCareCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCareCancel.Click
        Dim myTemp As Double
        Dim myTemp2 As Double

        With careR
            If .Auto = 0 Or Trim(.Gubun) <> "1" Then
                MsgBox("승인된 의료급여 진료확인 내역이 없습니다.!!", vbInformation, "가 나 정 보 (주)")
                Exit Sub
            End If

            If clsCareObject.SendMessage5(myCon, Trim(WSREC.Setup158), .Auto, .Ymd, .admNumber, Trim(WKSREC(.Saup).Yoyangno), .Jumin, .Suname, myTemp,
                                   Trim(WSREC.Setup159), Trim(WSREC.Setup160), Trim(WSREC.Setup62), Trim(WSREC.Setup63),
                                   .Baby, .motherJumin, myTemp2) = False Then
                Exit Sub
            End If

            modSunap.Message4Read(.Saup, .Weibgu, .Chart, .Yuhyung, .Jinchal, .Ymd)
        End With

        careDisplay(careR)
        cmdCareCancel.Enabled = False

        MsgBox("승인취소 되었습니다.!!" & vbCrLf & vbCrLf &
               "생활유지비잔액: " & Format(myTemp, "###,###,###,##0") & "원", vbInformation, "가 나 정 보 (주)")
    End Sub

End Class
