Public Class FrmLoansForms
    Inherits System.Windows.Forms.Form

End Class
