Public Class FrmDeleteMulteItems
    Inherits System.Windows.Forms.Form

End Class
