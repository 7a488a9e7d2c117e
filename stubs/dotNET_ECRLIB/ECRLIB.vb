' Stand-in for the payment terminal library dotNET_ECRLIB (class ECRLIB), used by
' PointOfSales (FrmPaymentInvoicePosSub, FrmPaymentInvoiceBooking) and SettingSystem
' (FrmSettingBanksSpan). The terminal on the given port answers from the amount and the card in the
' card file (TerminalCard): a receipt text that says APPROVED or DECLINED and names the card scheme.
Imports System.Text

Public Class ECRLIB
    ''' <summary>Asks the terminal on the port whether it is there; Nothing when no port is given.</summary>
    Public Function checkDevice2(ByVal port As String) As Byte()
        If String.IsNullOrWhiteSpace(port) Then Return Nothing
        Return Encoding.ASCII.GetBytes("ECR READY " & port.Trim())
    End Function

    ''' <summary>True when the answer of checkDevice2 says the terminal is ready.</summary>
    Public Function checkDeviceFn(ByVal response As Byte()) As Boolean
        Return response IsNot Nothing AndAlso Encoding.ASCII.GetString(response).StartsWith("ECR READY")
    End Function

    ''' <summary>
    ''' Runs a transaction: tranCode "PUR" (purchase) with the amount in minor units. Returns the
    ''' terminal's receipt text, or Nothing when there is no terminal on the port or the code is not
    ''' a purchase.
    ''' </summary>
    Public Function StartAUCECRTran(ByVal tranCode As Byte(), ByVal ecrRef As Byte(), ByVal tender As Byte(), ByVal amount As Byte(),
                                    ByVal tranType As Byte(), ByVal tip As Byte(), ByVal arqc As Byte(), ByVal aid As Byte(),
                                    ByVal dispCode As Byte(), ByVal port As String, ByVal printFlag As Integer) As Byte()
        If Not checkDeviceFn(checkDevice2(port)) OrElse tranCode Is Nothing OrElse Encoding.ASCII.GetString(tranCode) <> "PUR" Then Return Nothing
        Dim minor As Long
        Long.TryParse(Encoding.ASCII.GetString(If(amount, New Byte() {})).Split("."c)(0).Trim(), minor)
        Dim r As TerminalResult = TerminalCard.Decide(minor)
        Dim receipt As String = String.Join(";", New String() {"PUR", r.Code, r.Text, r.SchemeName, r.MaskedPan, minor.ToString(), r.Rrn, r.Stan, r.AuthCode, r.TerminalId, r.Stamp})
        Return Encoding.ASCII.GetBytes(receipt)
    End Function
End Class
