Public Class FrmPayrollSettingMontly
    Inherits System.Windows.Forms.Form

End Class
