''' <summary>
''' Debit limit of an account, opened from the customer card.
''' </summary>
Public Class FrmDebitLimit
    Inherits System.Windows.Forms.Form

    ''' <summary>The account number the limit is set for.</summary>
    Public TypeAccNo As String = ""
    ''' <summary>The kind of account (0 = customer).</summary>
    Public TypeAccID As String = "0"

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmDebitLimit"
    End Sub
End Class
