' Shows the financial years in a grid and lets the user flip each year's archive flag by clicking
' its Archive cell. FillGridYear loads the FinancialYear rows into the shared table Tb, which the
' grid is bound to. A confirmed click calls UPDATERECORDST to toggle the flag in the database,
' then reloads the grid. Enter moves focus like Tab, and Escape closes the form.
Imports System.Data.SqlClient
Imports Classes
Public Class FrmOpenYears
    Dim Clsmain As New ClsClasses
    Dim Tb As New DataTable


    Private Sub FrmOpenYears_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '===2==فى حالة ان اليوز له تصريح
       PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        Call FillGridYear()
    End Sub
    Private Sub FillGridYear()
        Try
            ' BtnRun shows the FArchive message for rows whose Archive is 'True' and the Archive
            ' message for all others.
            Dim sql As String = "Select [FinancialID],[CreateFile],[FinancialName],[BeginingFYGr],[EndingFYGr],[Archive], case when Archive ='True' then @FArchive else @Archive end " & " BtnRun" & _
                           " from FinancialYear"
            Using DA As New SqlDataAdapter(sql, SqlConstring)
                ' A Nothing message is sent as an empty string.
                DA.SelectCommand.Parameters.Add("@FArchive", SqlDbType.NVarChar).Value = If(Clsmain.GetMsg("FArchive"), "")
                DA.SelectCommand.Parameters.Add("@Archive", SqlDbType.NVarChar).Value = If(Clsmain.GetMsg("Archive"), "")
                ' Clearing first makes each reload replace the rows in Tb instead of appending to
                ' them.
                Tb.Clear()
                DA.Fill(Tb)
            End Using
            DataGridView1.DataSource = Tb
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean

        If keyData = Keys.Enter Then
            ' Enter is turned into Tab, and returning True stops any other Enter handling.
            SendKeys.Send("{TAB}")
            Return True
        End If
        If keyData = Keys.Escape Then
            Me.Close()
            Return True
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    Public Function UPDATERECORDST(ByVal ID As String) As Boolean
        Dim rowsAffected As Integer = 0
        Dim Value As Boolean = False
        Try
            Using Connection As New SqlConnection(SqlConstring)
                Using Command As New SqlCommand()

                    Command.Connection = Connection
                    ' The flip happens in SQL, so any stored value other than 'True' becomes
                    ' 'True'.
                    Command.CommandText = "Update FinancialYear set Archive =(case when Archive ='True' then 'False' else 'True' end) where FinancialID=@FinancialID"
                    ' A non-numeric ID makes CInt throw, which shows the error and returns False.
                    Command.Parameters.Add("@FinancialID", SqlDbType.Int).Value = CInt(ID)
                    Connection.Open()
                    rowsAffected = Command.ExecuteNonQuery()
                    Value = rowsAffected > 0
                End Using
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return Value
    End Function
   
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' Clicks on the header row (index -1) are ignored.
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex = DataGridView1.Columns("Archive").Index Then
            Dim row As DataGridViewRow
            row = Me.DataGridView1.Rows(e.RowIndex)
            Dim Status As String
            If row.Cells("Archive").Value.ToString = "True" Then
                Status = Clsmain.GetMsg("Archive")
            Else
                Status = Clsmain.GetMsg("FArchive")
            End If
            Dim Name As String
            Name = row.Cells("FinancialName").Value.ToString
            Dim AA As DialogResult = MessageBox.Show(Name & vbNewLine & Status & vbNewLine & Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If AA = DialogResult.Yes Then
                ' The grid is reloaded only when the update changed a row.
                If UPDATERECORDST(row.Cells("FinancialID").Value.ToString) Then
                    FillGridYear()
                End If
            End If

        End If
    End Sub
   
End Class
