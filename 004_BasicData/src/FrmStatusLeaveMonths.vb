Public Class FrmStatusLeaveMonths
    Inherits System.Windows.Forms.Form

End Class
