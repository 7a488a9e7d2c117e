''' <summary>
''' The card of a registered provider (ProviderCustomers, FrmValueCust 1) opened from the invoice:
''' GetC names the provider, whose data are shown when the screen opens.
''' </summary>
Public Class FrmProviders
    Inherits System.Windows.Forms.Form

    Dim ProviderNo As String = ""
    Friend WithEvents DGVINVOICE As New DataGridView With {.ReadOnly = True, .Dock = DockStyle.Fill, .AllowUserToAddRows = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}

    Public Sub New()
        Controls.Add(DGVINVOICE)
        Size = New Size(800, 200)
        Name = "FrmProviders"
        If currentLanguage = "ar-Sa" Then RightToLeft = RightToLeft.Yes
    End Sub

    Public Function GetC(ByVal ProviderID As Object)
        ProviderNo = If(ProviderID, "").ToString
    End Function

    Private Sub FrmProviders_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim Tb As New DataTable
        Using Sqlcon As New SqlConnection(SqlConstring)
            Using Da As New SqlDataAdapter("Select ProviderCustomerCode,PCName,PCNameEng,PCPerson,Phone,Mobile,PCAddress,EMail,AccID,TaxNo from ProviderCustomers where BranchID=@BranchID and FrmValueCust=1 and ProviderCustomerID=@ID", Sqlcon)
                Da.SelectCommand.Parameters.AddWithValue("@BranchID", Val(BranchID))
                Da.SelectCommand.Parameters.AddWithValue("@ID", Val(ProviderNo))
                Da.Fill(Tb)
            End Using
        End Using
        DGVINVOICE.DataSource = Tb
    End Sub
End Class
