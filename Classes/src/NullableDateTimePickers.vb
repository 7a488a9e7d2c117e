''' <summary>
''' The names under which the screens' designers place the date box (NullableDateTimePicker): 1 and
''' 2 for dates; 3, 4 and 5 for times of day (HH:mm), which have no calendar button.
''' </summary>
Public Class NullableDateTimePicker1
    Inherits NullableDateTimePicker
End Class

Public Class NullableDateTimePicker2
    Inherits NullableDateTimePicker
End Class

Public Class NullableTimePicker
    Inherits NullableDateTimePicker

    Public Sub New()
        MyBase.New()
        MaskedTextBox1.Mask = "00:00"
        Button1.Visible = False
    End Sub

    Public Property [ReadOnly] As Boolean
        Get
            Return MaskedTextBox1.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            MaskedTextBox1.ReadOnly = value
        End Set
    End Property

    ''' <summary>A complete HH:mm time, as that time of today.</summary>
    Protected Overrides Function ParseDateText(ByVal text As String) As Date?
        Dim p() As String = text.Trim.Split(":"c)
        Dim h, m As Integer
        If p.Length <> 2 OrElse Not Integer.TryParse(p(0), h) OrElse Not Integer.TryParse(p(1), m) Then Return Nothing
        If h < 0 OrElse h > 23 OrElse m < 0 OrElse m > 59 Then Return Nothing
        Return Today.AddHours(h).AddMinutes(m)
    End Function
End Class

Public Class NullableDateTimePicker3
    Inherits NullableTimePicker
End Class

Public Class NullableDateTimePicker4
    Inherits NullableTimePicker
End Class

Public Class NullableDateTimePicker5
    Inherits NullableTimePicker
End Class
