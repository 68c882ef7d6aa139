''' <summary>Shared look of the payment screens.</summary>
Public Class clsSunap
  ''' <summary>Sets the colour scheme that the DotNetBar controls of every screen are drawn in.</summary>
  Public Sub mycolor()
    DevComponents.DotNetBar.StyleManager.Style = DevComponents.DotNetBar.eStyle.Office2010Blue
  End Sub
End Class
