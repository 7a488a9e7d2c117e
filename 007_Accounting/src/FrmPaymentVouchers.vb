''' <summary>
''' Payment voucher screen, opened on a voucher from the lines of a journal entry (FrmMovementsEntry).
''' </summary>
Public Class FrmPaymentVouchers
    Inherits System.Windows.Forms.Form

    Public adjuR As String = "", DocNoR As String = ""

    ''' <summary>
    ''' Sets the voucher the screen opens on, as FrmDiscountVouchers.GetTypeAddj does.
    ''' </summary>
    Public Sub GetTypeAddj(Addj As String, DocNo As String)
        adjuR = Addj
        DocNoR = DocNo
    End Sub

    Public Sub New()
        Me.Name = "FrmPaymentVouchers"
    End Sub
End Class
