''' <summary>
''' The "Current File" screen (main menu item MinCurrentFile), opened from the main menu.
''' </summary>
Public Class MinCurrentFile
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "MinCurrentFile"
        Me.Text = "Current File"
    End Sub
End Class
