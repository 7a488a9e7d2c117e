''' <summary>
''' MainMDI's idle detector (IdleDetector): watches the keyboard and mouse input of the whole program and
''' raises TimedOut once no input has come for the given minutes.
''' </summary>
Public Class IdleTimeout
    Implements IMessageFilter, IDisposable

    Public Event TimedOut As EventHandler

    Private WithEvents Tm As New Timer
    Private LastInput As DateTime = Now
    Private IdleMinutes As Integer

    Public Sub New(ByVal Minutes As Integer)
        IdleMinutes = Minutes
        Tm.Interval = 1000
        Application.AddMessageFilter(Me)
        Tm.Start()
    End Sub

    ''' <summary>Keyboard (0x100-0x109) and mouse (0x200-0x20E) messages count as input.</summary>
    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        If (m.Msg >= &H100 AndAlso m.Msg <= &H109) OrElse (m.Msg >= &H200 AndAlso m.Msg <= &H20E) Then LastInput = Now
        Return False
    End Function

    Private Sub Tm_Tick(sender As Object, e As EventArgs) Handles Tm.Tick
        If Now.Subtract(LastInput).TotalMinutes >= IdleMinutes Then
            Tm.Stop()
            RaiseEvent TimedOut(Me, EventArgs.Empty)
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Tm.Stop()
        Application.RemoveMessageFilter(Me)
    End Sub
End Class
