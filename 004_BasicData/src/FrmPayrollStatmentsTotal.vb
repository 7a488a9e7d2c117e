Public Class FrmPayrollStatmentsTotal
    Inherits System.Windows.Forms.Form

End Class
