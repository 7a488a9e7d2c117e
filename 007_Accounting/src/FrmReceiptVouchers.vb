''' <summary>
''' Receipt voucher screen, opened on a voucher from the reports and the journal entries.
''' </summary>
Public Class FrmReceiptVouchers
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
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReceiptVouchers"
    End Sub
End Class
