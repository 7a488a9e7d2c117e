Public Class FrmPayrollStatments
    Inherits System.Windows.Forms.Form

End Class
