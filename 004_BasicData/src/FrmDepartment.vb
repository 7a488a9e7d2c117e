Public Class FrmDepartment
    Inherits System.Windows.Forms.Form

End Class
