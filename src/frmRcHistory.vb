' Lists records from the gb table in a spread grid and hands back the date and serial number of
' the row the user picks. A caller fills the grid with DataQuery, then reads sYmd and sNum after a
' double-click closes the form.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports MySql.Data.MySqlClient

Imports pelnodexModCommon.modCommon
Imports pelnodexModComSpread.modComSpread

Public Class frmRcHistory
    Public frmSeReceipt As frmSeReceipt
    Friend sYmd As String
    Friend sNum As String

    Private Sub frmRcHistory_Load(sender As Object, e As EventArgs) Handles Me.Load
        SpreadSetCursor(Me)
    End Sub

    ''' <summary>
    ''' Builds the query from the Gubun branch and returns False when nothing matches. A Gubun
    ''' matching no branch adds no WHERE, ORDER BY or LIMIT.
    ''' </summary>
    Public Function DataQuery(Gubun As String, Code As String) As Boolean
        Dim Dt As DataTable = Nothing
        Dim SqlQuery As String = ""
        Dim iRow As Integer = 0
        ' Appending "" turns a Nothing code into an empty string before escaping.
        Dim sCode As String = MySqlHelper.EscapeString(Code & "")

        SqlQuery = " SELECT * FROM gb "

        If Gubun = "" Then
            SqlQuery &= " ORDER BY gb_ymd DESC, gb_num ASC LIMIT 100 "

        ElseIf Gubun = "날짜" Then
            SqlQuery &= " WHERE gb_ymd = '" & sCode & "' "
            SqlQuery &= " ORDER BY gb_ymd ASC "

        ElseIf Gubun = "구분" Then
            SqlQuery &= " WHERE gb_gubun = '" & sCode & "' "
            SqlQuery &= " ORDER BY gb_ymd DESC, gb_num ASC "

        ElseIf Gubun = "차트" Then
            ' Uses >= rather than equality, so rows start at the given chart number and continue
            ' upward in chart order.
            SqlQuery &= " WHERE gb_chart >= '" & sCode & "' "
            SqlQuery &= " ORDER by gb_chart ASC, gb_ymd DESC, gb_num ASC "

        ElseIf Gubun = "수진자명" Then
            ' Substring match on the name, with no ORDER BY.
            SqlQuery &= " WHERE gb_suname LIKE '%" & sCode & "%' "

        ElseIf Gubun = "병동" Then
            SqlQuery &= " WHERE gb_bscode >= '" & sCode & "' "
            SqlQuery &= " ORDER BY gb_bscode ASC, gb_ymd DESC, gb_num ASC "
        End If

        '-- 데이터 쿼리
        Dt = My_SELECT(myCon, SqlQuery, WSREC.DBDir)

        If Dt.Rows.Count <> 0 Then
            DataQuery = True

            With Spr.Sheets(0)
                For Each Data As DataRow In Dt.Rows
                    .RowCount += 1
                    ' gb_ymd is stored as eight digits without separators, so for example 12345678
                    ' shows as "1234-56-78".
                    .Cells(iRow, 0).Value = Format(Val(Data("gb_ymd")), "0000-00-00")
                    .Cells(iRow, 1).Value = Trim(Data("gb_num") & "")       '일련번호
                    .Cells(iRow, 2).Value = Trim(Data("gb_gubun") & "")    '구분
                    .Cells(iRow, 3).Value = Trim(Data("gb_chart") & "")    '차트번호
                    .Cells(iRow, 4).Value = Trim(Data("gb_suname") & "")   '수진자성명
                    .Cells(iRow, 5).Value = Trim(Data("gb_bscode") & "")   '병동코드
                    ' "#,###" turns 1234567 into "1,234,567", and a zero or blank amount shows as
                    ' an empty cell.
                    .Cells(iRow, 6).Value = Format(Val(Trim(Data("gb_inkumak") & "")), "#,###")   '입금액
                    .Cells(iRow, 7).Value = Format(Val(Trim(Data("gb_hbkumak") & "")), "#,###")   '환불액
                    iRow += 1
                Next
                ' Trims any rows past the last one that holds data.
                .RowCount = .GetLastNonEmptyRow(NonEmptyItemFlag.Data) + 1
            End With
        Else
            DataQuery = False
        End If

    End Function

    Private Sub Spr_CellDoubleClick(sender As Object, e As CellClickEventArgs) Handles Spr.CellDoubleClick

        With Spr.Sheets(0)
            If .RowCount <> 0 Then
                ' Removes the hyphens added in DataQuery to restore the stored eight-digit form.
                sYmd = Replace(.Cells(.ActiveRowIndex, 0).Value, "-", "")
                sNum = .Cells(.ActiveRowIndex, 1).Value
            End If
        End With

        ' Closes even when the grid is empty, which leaves sYmd and sNum unchanged.
        Me.Close()

    End Sub

End Class
