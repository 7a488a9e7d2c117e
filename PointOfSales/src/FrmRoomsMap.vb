Imports System.Data.SqlClient
''' <summary>
''' The map of the branch's tables (MainData rows with MFrmValue 8; MName is the table number): one
''' button a table, red while an open order (AllInvoices FrmValue 9 or 29 with Bookmark) sits on it.
''' FrmTy "A" offers every table, "B" only the tables with an open order. A click puts the table
''' number into TabNo and closes; closing without a choice leaves TabNo "0".
''' </summary>
Public Class FrmRoomsMap
    Inherits Form
    Public FrmTy As String = "A"
    Friend WithEvents PanelTables As FlowLayoutPanel
    Friend WithEvents BtnExit As Button

    Public Sub New()
        PanelTables = New FlowLayoutPanel With {.Name = "PanelTables", .Dock = DockStyle.Fill, .AutoScroll = True}
        BtnExit = New Button With {.Name = "BtnExit", .Text = "X", .Dock = DockStyle.Bottom, .Height = 40}
        Controls.Add(PanelTables)
        Controls.Add(BtnExit)
        Name = "FrmRoomsMap"
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(800, 500)
    End Sub

    ''' <summary>The table numbers of the branch and whether each has an open order.</summary>
    Public Function LoadTables() As DataTable
        Dim Tb As New DataTable
        Dim Sql As String = "Select MName, Case When Exists(Select 1 from AllInvoices where BranchID=@BranchID and FinancialID=@FinancialID and FrmValue in (9,29) and Bookmark='True' and TablePosNo=MainData.MName) Then 1 Else 0 End as Busy from MainData where MFrmValue=8 and MBranchID=@BranchID Order By MName"
        Using Ad As New SqlDataAdapter(Sql, SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            Ad.SelectCommand.Parameters.AddWithValue("@FinancialID", FinancialID)
            Ad.Fill(Tb)
        End Using
        Return Tb
    End Function

    Private Sub FrmRoomsMap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TabNo = "0"
        Try
            For Each R As DataRow In LoadTables().Rows
                Dim Busy As Boolean = Val(R("Busy").ToString) = 1
                If FrmTy = "B" And Not Busy Then Continue For
                Dim B As New Button With {.Text = R("MName").ToString, .Tag = R("MName").ToString, .Width = 110, .Height = 80,
                    .BackColor = If(Busy, Color.LightCoral, Color.LightGreen), .Font = New Font(Font.FontFamily, 14, FontStyle.Bold)}
                AddHandler B.Click, AddressOf Table_Click
                PanelTables.Controls.Add(B)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Table_Click(sender As Object, e As EventArgs)
        TabNo = CType(sender, Button).Tag.ToString
        Close()
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Close()
    End Sub
End Class
