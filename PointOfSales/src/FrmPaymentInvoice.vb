''' <summary>
''' Payment dialog for a sales invoice: the booking payment dialog (cash, card and commission split,
''' read back through ObIn, Undo = "1" on cancel) for invoices (FrmValue 9), with the customer's
''' details shown beside it and a payment type the caller may preset.
''' </summary>
Public Class FrmPaymentInvoice
    Inherits FrmPaymentInvoiceBooking

    ''' <summary>The booking the invoice was made from ("0" or 0 when none).</summary>
    Public BookIDP As String = "0"
    ''' <summary>
    ''' 0 or less: no preset; 1: all cash; 3, 4 and 5: card types 9, 8 and 4; any other value: card
    ''' type 1, with the whole net on the card.
    ''' </summary>
    Public PresetPaymentType As Integer = 0
    Friend WithEvents PanelCustomer As Panel
    Friend WithEvents TxtCustomerName As TextBox
    Friend WithEvents TxtMobileNo As TextBox
    Friend WithEvents TxtCardNo As TextBox
    Friend WithEvents TxtAddressCus As TextBox
    Friend WithEvents TxtTaxNo As TextBox

    Public Sub New()
        MyBase.New()
        PaymentFrmValue = 9
        PanelCustomer = New Panel With {.Dock = DockStyle.Bottom, .Height = 56, .Name = "PanelCustomer"}
        TxtCustomerName = AddField("TxtCustomerName", 0, 0, 300)
        TxtMobileNo = AddField("TxtMobileNo", 0, 306, 140)
        TxtCardNo = AddField("TxtCardNo", 0, 452, 140)
        TxtAddressCus = AddField("TxtAddressCus", 28, 0, 300)
        TxtTaxNo = AddField("TxtTaxNo", 28, 306, 286)
        Controls.Add(PanelCustomer)
        Height += PanelCustomer.Height
    End Sub

    Private Function AddField(Name As String, Top As Integer, Left As Integer, Width As Integer) As TextBox
        Dim T As New TextBox With {.Name = Name, .ReadOnly = True, .TabStop = False, .Top = Top + 2, .Left = Left + 2, .Width = Width}
        PanelCustomer.Controls.Add(T)
        Return T
    End Function

    Private Sub FrmPaymentInvoice_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If PresetPaymentType <= 0 Then Exit Sub
        If PresetPaymentType = 1 Then
            TxtAmountCash.Text = Math.Round(Val(NetInvP), 2)
            TxtAmoutBank.Text = 0
        Else
            Dim CardType As Integer = 1
            Select Case PresetPaymentType
                Case 3 : CardType = 9
                Case 4 : CardType = 8
                Case 5 : CardType = 4
            End Select
            ListTypeCard.SelectedValue = CardType
            ' A card type with no fund leaves the whole net in cash.
            If ListFund.Items.Count > 0 Then
                TxtAmoutBank.Text = Math.Round(Val(NetInvP), 2)
                TxtAmountCash.Text = 0
            Else
                TxtAmountCash.Text = Math.Round(Val(NetInvP), 2)
                TxtAmoutBank.Text = 0
            End If
        End If
        ApplyBankMethodUI()
        PaymnetAmount()
    End Sub
End Class
