Public Class FrmSerialData
    Inherits System.Windows.Forms.Form

End Class
