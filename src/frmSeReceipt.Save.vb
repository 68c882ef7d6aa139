' Records receipt entries in the gb table and keeps the on-screen list of them current. The
' constructor sets colours, the spread cursor and printer settings, and the Load handler adds
' newer gb columns, shows the logged-in user's name, fills the category combo, sets the three date
' pickers to today and calls clear. clear empties the input boxes, asks MaxGbQuery for the next
' serial number, and reloads the list for the search range unless it is given an argument.
' saveReceipt checks the input, then updates the matching row or inserts a new one, and the save
' button clears the form after a successful save.
Option Explicit On

Imports pelnodexModCommon.modCommon
Imports pelnodexModCommon.clsBaseList
Imports pelnodexModCommon.SettingsBool
Imports pelnodexDrawPrint.modPrint
Imports pelnodexDrawPrint.clsDrawPrint
Imports pelnodexModComSpread.modComSpread
Imports pelnodexVarSetup
Imports MySql.Data.MySqlClient

Partial Public Class frmSeReceipt
    Inherits DevComponents.DotNetBar.OfficeForm

    Dim clsSunap As New clsSunap
    '사용자 확인 변수
    '로그인한 사용자의 사번과 이름
    '프린터 설정 변수

    Public Sub New()
        MyBase.New()

        'Windows Form 디자이너에 필요 합니다.
        InitializeComponent()
        clsSunap.mycolor()

        Call SpreadSetCursor(Me)
        ' A new PrintDocument is created only so that its PrinterSettings can be kept in
        ' printsetting.
        Dim tmp As New System.Drawing.Printing.PrintDocument()
        printsetting = tmp.PrinterSettings
        chkNotDaySum.Checked = 기타수납_일계표시안함

    End Sub

    ''' <summary>
    ''' AlterTable runs before any query, so the later selects and saves can use the gb_inkumakcard,
    ''' gb_memo and gb_time columns.
    ''' </summary>
    Private Sub frmSeReceipt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim HRc As DataTable = Nothing
        Dim SSQL As String = ""

        '간식비영수증 테이블에 에러나면 2022년 6월 경 테이블 업데이트
        Call AlterTable()

        UserName = Trim(mUsrR.ID)                           '사용자 이름 변수에 로그인 사용자 설정

        ' A blank login ID skips the member lookup. If no row matches, TxtUser keeps whatever text
        ' it already had.
        If UserName <> "" Then
            SSQL = " SELECT user_name FROM member "
            SSQL = SSQL & " WHERE user_id = '" & MySqlHelper.EscapeString(UserName) & "' "

            HRc = My_SELECT(myCon, SSQL, WSREC.DBDir)
            If HRc.Rows.Count <> 0 Then
                If HRc.Rows.Count <> 0 Then
                    TxtUser.Text = HRc.Rows(0).Item("user_name")
                End If
            End If
        End If
        HRc = Nothing

        '기타코드 50번에 간식비영수증항목 콤보박스목록으로 입력
        Call ktLoad()

        ' The yyyy-MM-dd layout matters: clear and MaxGbQuery cut characters 1-4, 6-7 and 9-10 out
        ' of the pickers' text to build an eight-digit yyyyMMdd key.
        Dim thisDay As String = Format(Date.Now, "yyyy-MM-dd")

        tdbDate.Value = thisDay
        tdbdJo1.Value = thisDay
        tdbdJo2.Value = thisDay

        ' clear runs after the pickers are set, so the serial number and the list are based on
        ' today.
        clear()

        ' A blank message leaves txtBigo as the designer set it.
        Dim OutMsg As String = Seeks("기타수납", "출력메세지", "bl_etc1")   '기본환경 기타수납의 출력메세지 데이터를 읽는다.

        If Trim(OutMsg) <> "" Then
            txtBigo.Text = OutMsg   '텍스트박스에 설정
        End If

        ' The value returned by LoginLogInsert is kept on mUsrR as plogAuto.
        mUsrR.plogAuto = LoginLogInsert(mUsrR, "기타수납")

    End Sub

    Private Sub AlterTable()
        Dim SSQL As String = ""

        ' Each ALTER has its own Try with an empty Catch, so a failure such as an existing column
        ' is ignored and the second statement still runs. The first statement adds all three
        ' columns in a single command.
        Try
            SSQL = " ALTER TABLE gb "
            SSQL = SSQL & " ADD  COLUMN  gb_inkumakcard  DOUBLE  AFTER  gb_inkumak,  "
            SSQL = SSQL & " ADD  COLUMN  gb_memo  TEXT  AFTER  gb_hbuser, "
            SSQL = SSQL & " ADD  COLUMN  gb_time  VARCHAR(4)  AFTER  gb_gubun "
            My_EXECUTE(myCon, SSQL, WSREC.DBDir)
        Catch ex As Exception
        End Try

        Try
            SSQL = " ALTER TABLE gb "
            SSQL = SSQL & " MODIFY gb_sex VARCHAR(2) "
            My_EXECUTE(myCon, SSQL, WSREC.DBDir)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ktLoad()    '기타코드 50번에 간식비영수증항목 콤보박스목록으로 입력
        Dim HRc As DataTable = Nothing
        Dim SSQL As String = ""

        ' Only codes that start with 50 are read, and the sub-code 00 is skipped.
        SSQL = " SELECT mid(kt_code, 3, 2), kt_myung FROM kt "
        SSQL &= " WHERE LEFT(kt_code, 2) = '50' "
        SSQL &= " AND mid(kt_code, 3, 2) <> '00' "
        SSQL &= " ORDER BY kt_code ASC "
        HRc = My_SELECT(myCon, SSQL, WSREC.DBDir)

        If HRc.Rows.Count <> 0 Then
            For Each dr As DataRow In HRc.Rows
                ' The column is read by its expression text because the query gives it no alias. A
                ' code 5003 named X becomes the item "03  X", and saveReceipt later takes its
                ' first two characters back as the category code.
                CmbGubun.Items.Add(dr("mid(kt_code, 3, 2)") & "" & "  " & dr("kt_myung"))
            Next

            ' When no rows are found the combo is left with no selection. saveReceipt then gets an
            ' empty category and refuses to save.
            CmbGubun.SelectedIndex = 0
        Else
            Call Msg("기초자료에 기타코드 등록의 50번에 간식비영수증 항목코드를 등록하세요!!!", MessageBoxButtons.OK, 1, "")
            Exit Sub
        End If

        HRc = Nothing
    End Sub

    Private Sub clear(Optional Chk As String = "")
        Dim sFrDate As String = ""
        Dim sToDate As String = ""

        ' Turns the picker text YYYY-MM-DD into YYYYMMDD for SprReset's range.
        sFrDate = Strings.Left(tdbdJo1.Text, 4) & Mid(tdbdJo1.Text, 6, 2) & Mid(tdbdJo1.Text, 9, 2)
        sToDate = Strings.Left(tdbdJo2.Text, 4) & Mid(tdbdJo2.Text, 6, 2) & Mid(tdbdJo2.Text, 9, 2)

        MaxGbQuery()
        TxtChart.Text = ""
        txtYuhyung.Text = ""
        txtJongbl.Text = ""
        TxtName.Text = ""
        TxtSex.Text = ""
        txtBsCode.Text = ""
        TxtInKumak.Text = ""
        TxtInKumakCard.Text = ""
        TxtHbKumak.Text = ""
        TxtHbUser.Text = ""
        txtMemo.Text = ""
        txtAccKumak.Text = ""

        ' Any non-empty Chk clears the boxes and the serial number but skips reloading the list.
        If Chk = "" Then

            SprReset(sFrDate, sToDate)              '스프레드 기타수납 내역 재조회
        End If
    End Sub

    ''' <summary>
    ''' The serial number comes from the issue date in tdbDate, not from the search range, and it
    ''' counts gb rows of every category for that day.
    ''' </summary>
    Private Sub MaxGbQuery()
        Dim dRTN As DataTable = Nothing
        Dim SSQL As String = ""
        Dim iNum As Integer = 0
        Dim sFrDate As String = Strings.Left(tdbDate.Text, 4) & Mid(tdbDate.Text, 6, 2) & Mid(tdbDate.Text, 9, 2)

        ' If that day's highest gb_num is 41, TxtNum becomes "00042". A day with no rows gives 0
        ' through ifnull, so TxtNum becomes "00001".
        SSQL = String.Format("
SELECT ifnull(MAX(gb_num), 0) num FROM gb 
WHERE gb_ymd = '{0}' ", sFrDate)

        dRTN = My_SELECT(myCon, SSQL, WSREC.DBDir)

        ' The row count is used as a Boolean, so any count other than zero takes the first branch.
        If dRTN.Rows.Count Then
            iNum = CInt(Val(dRTN.Rows(0).Item("num")))
            TxtNum.Text = Format(iNum + 1, "00000")
        Else
            TxtNum.Text = "00001"
        End If

        dRTN.Dispose()
    End Sub

    ''' <summary>
    ''' After a successful save, clear works out the next serial number and reloads the list.
    ''' </summary>
    Private Sub CmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        If saveReceipt() = True Then
            clear()
            TxtChart.Focus()
        End If
    End Sub

    Private Function saveReceipt() As Boolean
        Dim sSql As String = ""
        Dim sNum As String = ""
        Dim sChart As String = ""
        Dim sYuhyung As String = ""
        Dim sJongbl As String = ""
        Dim sName As String = ""
        Dim sSex As String = ""
        Dim sBsCode As String = ""
        Dim dComjino As Double = 0
        Dim sComjiUser As String = ""
        Dim dHbKumak As Double = 0
        Dim sHbUser As String = ""
        Dim sGubun As String = ""
        Dim sYmd As String = ""
        Dim sTime As String = ""
        Dim dKumakCard As Double = 0
        Dim sMemo As String = ""
        Dim dAccKumak As Double = 0
        ' optWe checked stores "2" in gb_etc2, and anything else stores "1".
        Dim sEtc2 As String = If(optWe.Checked, "2", "1")

        saveReceipt = True

        ' Only the first two characters of the combo text are used, which is the sub-code that
        ' ktLoad placed in front of each item.
        sGubun = MySqlHelper.EscapeString(Strings.Left(CmbGubun.Text, 2))                     '영수증명
        sNum = MySqlHelper.EscapeString(TxtNum.Text)                                  '일련번호
        ' Apostrophes become backticks before escaping, so the stored name or chart number never
        ' contains an apostrophe.
        sChart = MySqlHelper.EscapeString(Strings.Replace(TxtChart.Text, "'", "`") & "")           '차트번호
        sYuhyung = MySqlHelper.EscapeString(Strings.Left(txtYuhyung.Text, 2))                 '유형
        sJongbl = MySqlHelper.EscapeString(Strings.Left(txtJongbl.Text, 1))                   '종별
        sName = MySqlHelper.EscapeString(Strings.Replace(TxtName.Text, "'", "`") & "")             '성명
        sBsCode = MySqlHelper.EscapeString(Strings.Left(txtBsCode.Text, 3))                   '지정내역
        ' A blank box is written back as "0". Like txtAccKumak below, a non-numeric value counts as 0.
        If Trim(TxtInKumak.Text) = "" Then TxtInKumak.Text = "0"
        dComjino = If(IsNumeric(TxtInKumak.Text), CDbl(TxtInKumak.Text), 0)                          '입금금액
        sComjiUser = MySqlHelper.EscapeString(Strings.Replace(TxtUser.Text, "'", "`") & "")        '입금자
        sHbUser = MySqlHelper.EscapeString(Strings.Replace(TxtHbUser.Text, "'", "`") & "")         '환불자
        If Trim(TxtHbKumak.Text) = "" Then TxtHbKumak.Text = "0"
        dHbKumak = If(IsNumeric(TxtHbKumak.Text), CDbl(TxtHbKumak.Text), 0)                          '환불금액
        sYmd = Format(tdbDate.Value, "yyyyMMdd")            '발행일자
        ' HH is the 24-hour clock, so 14:30 is stored as "1430".
        sTime = Format(Date.Now, "HH:mm")                   '발행시간
        sTime = Strings.Replace(sTime, ":", "")                     '발행시간
        If Trim(TxtInKumakCard.Text) = "" Then TxtInKumakCard.Text = "0"
        dKumakCard = If(IsNumeric(TxtInKumakCard.Text), CDbl(TxtInKumakCard.Text), 0)                    '입금금액
        sMemo = MySqlHelper.EscapeString(Strings.Replace(txtMemo.Text, "'", "`") & "")             '메모
        sSex = MySqlHelper.EscapeString(TxtSex.Text)                                  '성별
        ' Unlike the three amount boxes above, txtAccKumak is not written back as "0" when it is
        ' blank.
        dAccKumak = If(IsNumeric(txtAccKumak.Text), CDbl(txtAccKumak.Text), 0)  '비급여 금액


        If sGubun = "" Then
            MsgBox("영수증구분을 확인하세요.", vbInformation, "Demo Medical")
            CmbGubun.Focus()
            saveReceipt = False
            Exit Function
        End If

        If sChart = "" Then
            MsgBox("차트번호를 확인하세요.", vbInformation, "Demo Medical")
            TxtChart.Focus()
            saveReceipt = False
            Exit Function
        End If

        ' At least one of the four amounts must be non-zero. Negative amounts pass this check.
        If dComjino = 0 And dKumakCard = 0 And dHbKumak = 0 And dAccKumak = 0 Then
            Call Msg("입금액을 확인하세요.", MessageBoxButtons.OK, 1, "")
            TxtInKumak.Focus()
            saveReceipt = False
            Exit Function
        End If

        ' A row counts as the same receipt when its category, issue date and serial number all
        ' match.
        sSql = " SELECT * FROM gb "
        sSql = sSql & " WHERE gb_gubun = '" & sGubun & "' "
        sSql = sSql & " AND gb_ymd = '" & sYmd & "' "
        sSql = sSql & " AND gb_num = '" & sNum & "' "

        If My_SELECT(myCon, sSql, WSREC.DBDir).Rows.Count <> 0 Then
            ' Answering No returns False and writes nothing, so the form keeps its input.
            If Msg("같은 발행일자의 같은 일련번호로 저장된 값이 있습니다. 덮어 씌우시겠습니까?", MessageBoxButtons.YesNo, 1, "") = DialogResult.No Then
                saveReceipt = False
                Exit Function
            End If

            ' Overwriting replaces every field, including gb_time, which is set to the current
            ' time. gb_etc3 is emptied, and the extra amount goes into gb_etc1 as a quoted value.
            sSql = " UPDATE gb SET "
            sSql = sSql & " gb_ymd = '" & sYmd & "', gb_num = '" & sNum & "', gb_gubun = '" & sGubun & "', gb_time = '" & sTime & "', gb_chart = '" & sChart & "', "
            sSql = sSql & " gb_yuhyung = '" & sYuhyung & "', gb_jongbl = '" & sJongbl & "', gb_suname = '" & sName & "', gb_sex = '" & sSex & "', gb_bscode = '" & sBsCode & "', "
            sSql = sSql & " gb_inkumak = " & dComjino & ", gb_inkumakcard = " & dKumakCard & ",  gb_inuser = '" & sComjiUser & "', gb_hbkumak = " & dHbKumak & ", "
            sSql = sSql & " gb_hbuser = '" & sHbUser & "', gb_memo = '" & sMemo & "', gb_etc1 = '" & dAccKumak & "', gb_etc2 = '" & sEtc2 & "', gb_etc3 = '' "

            sSql = sSql & " WHERE gb_gubun = '" & sGubun & "' "
            sSql = sSql & " AND gb_ymd = '" & sYmd & "' "
            sSql = sSql & " AND gb_num = '" & sNum & "' "

            My_EXECUTE(myCon, sSql, WSREC.DBDir)
        Else
            ' The insert writes the same fields as the update and passes NULL for gb_auto.
            sSql = " REPLACE INTO gb "
            sSql = sSql & " ( gb_auto, gb_ymd, gb_num, gb_gubun, gb_time, gb_chart, gb_yuhyung, gb_jongbl, gb_suname, gb_sex, gb_bscode, gb_inkumak, gb_inkumakcard, gb_inuser, "
            sSql = sSql & " gb_hbkumak, gb_hbuser, gb_memo, gb_etc1, gb_etc2, gb_etc3 ) "
            sSql = sSql & " VALUES (  "
            sSql = sSql & " NULL, '" & sYmd & "', '" & sNum & "', '" & sGubun & "', '" & sTime & "', '" & sChart & "', '" & sYuhyung & "' , '" & sJongbl & "' ,  "
            sSql = sSql & " '" & sName & "', '" & sSex & "', '" & sBsCode & "', " & dComjino & ", " & dKumakCard & ", '" & sComjiUser & "', " & dHbKumak & ", '" & sHbUser & "', "
            sSql = sSql & " '" & sMemo & "', '" & dAccKumak & "', '" & sEtc2 & "', '' ) "

            My_EXECUTE(myCon, sSql, WSREC.DBDir)
        End If

        ' Both branches reach this line, so any input that passes the checks makes the click
        ' handler clear the form.
        saveReceipt = True

    End Function
End Class
