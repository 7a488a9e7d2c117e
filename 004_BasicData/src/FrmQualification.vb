Public Class FrmQualification
    Inherits System.Windows.Forms.Form

End Class
