Public Class FrmReportAttendanceAutomated
    Inherits System.Windows.Forms.Form

End Class
