Public Class FrmLeaveForms
    Inherits System.Windows.Forms.Form

End Class
