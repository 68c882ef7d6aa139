''' <summary>An amount box: takes digits only and shows them with thousands separators.</summary>
Public Class MoneyTextboxX
  Inherits DevComponents.DotNetBar.Controls.TextBoxX

  Public Sub New()
    TextAlign = HorizontalAlignment.Right
  End Sub

  Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
    If Not (Char.IsDigit(e.KeyChar) OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = "-"c) Then e.Handled = True
    MyBase.OnKeyPress(e)
  End Sub

  Protected Overrides Sub OnLeave(e As EventArgs)
    MyBase.OnLeave(e)
    Dim v As Double = Val(Replace(Text, ",", ""))
    If v <> 0 Then Text = Format(v, "#,##0")
  End Sub
End Class
