Public Class FrmExitForms
    Inherits System.Windows.Forms.Form

End Class
