''' <summary>
''' The Accounting part's entry class; the main window holds one, as it does for each part.
''' </summary>
Public Class ClsAccounting
End Class
