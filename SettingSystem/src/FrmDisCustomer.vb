''' <summary>
''' The customer's display (main menu item FrmDisCustomer): the pole display on a serial port that the cashier
''' screens show the welcome message and the amounts on (GetScaleSetting reads these values, SendCommDisplayLED
''' uses them). Type 0 (none) switches the display off.
''' </summary>
Public Class FrmDisCustomer
    Inherits FrmSettingsBase

    Public Sub New()
        Me.Name = "FrmDisCustomer"
        Me.Text = "Customer display"
        AddList("ZTypeLED", "Display type", "None", "Type 1 (clears with form feed)", "Type 2 (clears with ESC @)")
        AddText("ZMSGWelcome", "Welcome message").MaxLength = 20
        AddChoice("ZPortNo", "Port", My.Computer.Ports.SerialPortNames)
        AddChoice("ZSpeed", "Speed (baud)", {"2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        AddList("ZParityNo", "Parity", "None", "Odd", "Even", "Mark", "Space")
        AddChoice("ZDataBit", "Data bits", {"7", "8"})
        AddChoice("ZStopBit", "Stop bits", {"1", "2"})
        AddList("ZHandShaking", "Handshaking", "None", "XOn/XOff", "RTS", "RTS and XOn/XOff")
    End Sub

    ''' <summary>A display needs its port.</summary>
    Protected Overrides Function Validations() As Boolean
        If FieldValue("ZTypeLED") <> "0" AndAlso FieldValue("ZPortNo") = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectNoN"), Clsmain.GetMsg("HeaderRepN"))
            Fields("ZPortNo").Focus()
            Return False
        End If
        Return True
    End Function
End Class
