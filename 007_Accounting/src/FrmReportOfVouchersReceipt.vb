''' <summary>
''' Receipt vouchers report, opened from the sales invoices.
''' </summary>
Public Class FrmReportOfVouchersReceipt
    Inherits System.Windows.Forms.Form

    ''' <summary>The invoice whose receipt vouchers are listed.</summary>
    Public InvID As String = ""

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportOfVouchersReceipt"
    End Sub
End Class
