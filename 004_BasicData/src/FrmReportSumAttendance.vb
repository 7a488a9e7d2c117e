Public Class FrmReportSumAttendance
    Inherits System.Windows.Forms.Form

End Class
