Public Class FrmAttendanceAutomated
    Inherits System.Windows.Forms.Form

End Class
