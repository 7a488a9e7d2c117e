''' <summary>
''' The fingerprint enrolment window that the users screen opens for the user in UserID.
''' </summary>
Public Class FrmIdentificationIn
    Inherits System.Windows.Forms.Form

    Public UserID As Integer
End Class
