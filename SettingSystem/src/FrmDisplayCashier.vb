''' <summary>
''' The cashier's display screens (main menu item FrmDisplayCashier): the size of the cashier display screen
''' (DSH/DSW; 0 keeps its own), its background picture (BGDisplay, also the requested orders screen's) and the
''' seconds without a line after which it shows it (DSS), and what the requested orders screen lists
''' (DisplayType: True the preparation orders, False the marked sales invoices).
''' </summary>
Public Class FrmDisplayCashier
    Inherits FrmSettingsBase

    Public WithEvents BtnBrowse As New Button

    Public Sub New()
        Me.Name = "FrmDisplayCashier"
        Me.Text = "Display cashier"
        AddText("DSH", "Screen height (0 its own)")
        AddText("DSW", "Screen width")
        AddText("BGDisplay", "Background picture").Width = 250
        BtnBrowse.Name = "BtnBrowse" : BtnBrowse.Text = "..."
        BtnBrowse.SetBounds(Fields("BGDisplay").Right + 6, Fields("BGDisplay").Top - 1, 44, 24)
        Me.Controls.Add(BtnBrowse)
        AddText("DSS", "Background after (seconds)")
        AddCheck("DisplayType", "Orders screen lists the preparation orders")
    End Sub

    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        Using Dlg As New OpenFileDialog With {.Filter = "Pictures|*.jpg;*.jpeg;*.png;*.bmp;*.gif|*.*|*.*"}
            If Dlg.ShowDialog(Me) = DialogResult.OK Then Fields("BGDisplay").Text = Dlg.FileName
        End Using
    End Sub

    ''' <summary>Sizes and seconds are whole numbers.</summary>
    Protected Overrides Function Validations() As Boolean
        For Each Key As String In {"DSH", "DSW", "DSS"}
            If FieldValue(Key) <> "" AndAlso Not IsNumeric(FieldValue(Key)) Then
                MessageBox.Show(Clsmain.GetMsg("SelectNoN"), Clsmain.GetMsg("HeaderRepN"))
                Fields(Key).Focus()
                Return False
            End If
        Next
        Return True
    End Function
End Class
