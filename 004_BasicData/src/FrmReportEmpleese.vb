Public Class FrmReportEmpleese
    Inherits System.Windows.Forms.Form

End Class
