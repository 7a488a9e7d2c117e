Public Class FrmEmployessMap
    Inherits System.Windows.Forms.Form

End Class
