Public Class FrmCopyTaxAllItems
    Inherits System.Windows.Forms.Form

End Class
