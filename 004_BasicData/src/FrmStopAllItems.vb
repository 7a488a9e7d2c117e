Public Class FrmStopAllItems
    Inherits System.Windows.Forms.Form

End Class
