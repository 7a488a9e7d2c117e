' Looks up sales invoices for one mobile number within the current branch and financial period,
' and lets the user pick one to hand back. Leaving the mobile box with a long enough number runs
' the query, fills the shared DataSet, binds it to the grid and selects the last row.
' Double-clicking a row stores its looked-up reference in RetuInID and closes the form, so a
' caller reads that field after closing.
Imports System.Data.SqlClient
Imports Classes

Public Class FrmReportOfSalesInvoicesMobile


#Region "CreateObject"
    Dim Clsmain As New ClsClasses
    Dim Tb As New DataSet
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
#End Region

#Region "Defind Variable"

  
    ''' <summary>
    ''' Stays empty unless a row is picked by double-click; the exit handler resets it to empty.
    ''' </summary>
    Public RetuInID As String = ""

#End Region

    Private Sub FrmReportOfSalesInvoices_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
#Region "FillGridSearch"
    Private Sub FillGridSearch()
        Try
            ' Matches the number against either mobile column and keeps only FrmValue 9 rows,
            ' ordered as integers so 10 follows 9.
            Ad = New SqlClient.SqlDataAdapter("Select InvoiceCode,InvNo as InvoiceID,DateGr,NetInv from dbo.ViewAllInvoice where BranchID =@BranchID And FinancialID= @FinancialID  And FrmValue=9 And (MobileCustomer =@Mobile OR Mobile=@Mobile) Order By Cast(InvoiceID as int)", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            Ad.SelectCommand.Parameters.AddWithValue("@FinancialID", FinancialID)
            Ad.SelectCommand.Parameters.AddWithValue("@Mobile", TxtMobileCustomer.Text)
            cmd = New SqlClient.SqlCommandBuilder(Ad)
            ' Clears earlier results so a repeated search replaces the rows instead of appending
            ' to them.
            Tb.Clear()
            Ad.Fill(Tb, "ViewAllInvoice")
            DGVINVOICE.DataSource = Tb.Tables("ViewAllInvoice")
            MoveRow()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

#Region "MoveRow"
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                ' With the integer ordering, the last row holds the highest invoice number.
                DGVINVOICE.CurrentCell = DGVINVOICE("InvoiceID", DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region
    Private Sub BtnExit_Click(sender As Object, e As EventArgs)
        RetuInID = ""
        Me.Close()
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' Enter acts as Tab to move between fields; Escape closes without clearing RetuInID.
        If keyData = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If

        If keyData = Keys.Escape Then
            Close()
        End If
    End Function
    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        Try
            ' Rows with an empty invoice number are ignored, and any error, such as no current
            ' row, is swallowed.
            If DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString = "" Then Exit Sub
            RetuInID = Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString)
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub

    Private Sub BtnShow_Click(sender As Object, e As EventArgs)
        Call FillGridSearch()
    End Sub

    Private Sub TxtFromNo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMobileCustomer.KeyPress
        ' Enter, NUL and Backspace pass through; any other non-digit key is rejected.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 Then
            If Asc(e.KeyChar) = 8 Then
                Exit Sub
            End If
            If Not IsNumeric(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub TxtMobileCustomer_Leave(sender As Object, e As EventArgs) Handles TxtMobileCustomer.Leave
        ' Fewer than ten characters sends focus back to the box, so the user cannot leave it with
        ' a short number.
        If Len(TxtMobileCustomer.Text) > 9 Then
            FillGridSearch()
        Else
            TxtMobileCustomer.Focus()
        End If
    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub
End Class
