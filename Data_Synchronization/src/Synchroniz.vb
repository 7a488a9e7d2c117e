''' <summary>
''' The synchronization screen that MainMDI.SynchronizAuto opens minimised inside the main window.
''' </summary>
Public Class Synchroniz
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "Synchroniz"
        Text = "Synchroniz"
    End Sub
End Class
