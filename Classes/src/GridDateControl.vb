''' <summary>A grid column of dates, shown as yyyy/MM/dd.</summary>
Public Class GridDateControl
    Inherits DataGridViewTextBoxColumn

    Public Sub New()
        MyBase.New()
        Me.DefaultCellStyle.Format = "yyyy/MM/dd"
    End Sub
End Class
