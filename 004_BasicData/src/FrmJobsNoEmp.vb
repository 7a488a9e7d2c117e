Public Class FrmJobsNoEmp
    Inherits System.Windows.Forms.Form

End Class
