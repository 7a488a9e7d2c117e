Public Class FrmImportCustomerPoint
    Inherits System.Windows.Forms.Form

End Class
