''' <summary>
''' Statement of an account, opened from the main menu and the customer card.
''' </summary>
Public Class FrmReportOfStatmentAccount
    Inherits System.Windows.Forms.Form

    ''' <summary>The account, branch and cost centre the statement is for.</summary>
    Public AccNID As String = "", BrID As String = "", CoID As String = "0"

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportOfStatmentAccount"
    End Sub
End Class
