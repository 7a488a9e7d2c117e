Public Class FrmGroupsSub
    Inherits System.Windows.Forms.Form

End Class
