Public Class FrmEmpStatus
    Inherits System.Windows.Forms.Form

End Class
