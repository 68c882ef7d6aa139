' Stand-in for the DevComponents DotNetBar controls that the screens are built from.
Namespace DevComponents.DotNetBar
  ''' <summary>The forms' base: an ordinary Form.</summary>
  Public Class OfficeForm
    Inherits Form
    Public Property EnableGlass As Boolean
  End Class
End Namespace
