''' <summary>
''' Opening balance of an account, opened from the customer card.
''' </summary>
Public Class FrmOpeningBalance
    Inherits System.Windows.Forms.Form

    ''' <summary>The account whose opening balance is shown.</summary>
    Public AccRID As String = ""

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmOpeningBalance"
    End Sub
End Class
