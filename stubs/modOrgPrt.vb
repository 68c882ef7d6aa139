' Stands in for the maker's print helper module (pelnodexModCommon.modOrgPrt): printing a Spread sheet without letting a
' printing error escape.

Namespace pelnodexModCommon

    Public Module modOrgPrt

        ''' <summary>Prints sheet sheetIndex of target (of spread when target is Nothing), or previews it when its
        ''' PrintInfo.Preview is set; a printing error is shown in a message box instead of being thrown.</summary>
        <System.Runtime.CompilerServices.Extension>
        Public Sub SafePrint(spread As FarPoint.Win.Spread.FpSpread, target As FarPoint.Win.Spread.FpSpread, sheetIndex As Integer)
            Try
                Dim grid = If(target, spread)
                grid.PrintSheet(sheetIndex)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "인쇄 오류", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>Splits the box's text into the lines printed for it: at its line breaks, and
        ''' where a line is wider than the box holds (a Hangul character counts as two).</summary>
        Public Sub TextLengthCheck(box As Control, ByRef lines As String())
            Dim width As Integer = Math.Max(10, box.Width \ TextRenderer.MeasureText("0", box.Font).Width)
            Dim result As New List(Of String)
            For Each line As String In box.Text.Replace(vbCr, "").Split(CChar(vbLf))
                Do
                    Dim part As String = modCommon.HLeft(line, width, False)
                    result.Add(part)
                    line = line.Substring(part.Length)
                Loop While line <> ""
            Next
            lines = result.ToArray()
        End Sub

    End Module

End Namespace
