' Stand-ins for what the maker's accounting DLL talks to outside the database: the card terminal
' (CardTerminal) and the tax office's cash-receipt service (CashReceiptService). Both answer at
' once, on this machine, with a generated approval number (time of day and a running count), or
' refuse by throwing ApplicationException with the reason.
Imports System.Text.RegularExpressions
Imports System.Threading

''' <summary>Stand-in for the card terminal.</summary>
Public Class CardTerminal
  Private Shared seq As Integer

  ''' <summary>Approves the amount (a refund is sent as a cancellation); returns the 8-digit approval number.</summary>
  Public Function Approve(amount As Double) As String
    If amount <= 0 Then Throw New ApplicationException("카드 승인 금액이 없습니다.")
    Return Format(Now, "HHmmss") & (Interlocked.Increment(seq) Mod 100).ToString("00")
  End Function
End Class

''' <summary>Stand-in for the tax office's cash-receipt service.</summary>
Public Class CashReceiptService
  Private Shared seq As Integer

  ''' <summary>Approves a cash receipt for the identity number (phone, resident, business or card
  ''' number; dashes ignored); returns the 9-digit approval number.</summary>
  Public Function Approve(identity As String, amount As Double) As String
    Dim id As String = Replace(identity & "", "-", "").Trim()
    If Not Regex.IsMatch(id, "^\d{10,19}$") Then Throw New ApplicationException("현금영수증 신분확인번호가 올바르지 않습니다: " & identity)
    If amount <= 0 Then Throw New ApplicationException("현금영수증 금액이 없습니다.")
    Return Format(Now, "HHmmss") & (Interlocked.Increment(seq) Mod 1000).ToString("000")
  End Function
End Class
