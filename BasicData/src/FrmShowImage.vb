''' <summary>
''' A plain Windows form that adds no controls or members.
''' </summary>
Public Class FrmShowImage
    Inherits System.Windows.Forms.Form

End Class
