' Until the other-receipts screen joins the build (its issue), frmRcHistory's field needs its type.
Partial Public Class frmSeReceipt
  Inherits DevComponents.DotNetBar.OfficeForm
End Class
