' Lists sales invoices from ViewAllInvoice for the current branch and financial year so the user
' can pick one, then passes its code back through the shared PosNo value and closes. The public
' field S picks the invoice kind, FrmValue 9 for "0" or 29 for "1", and must be set before the
' form loads, because Load already runs the query. FillGridSearch fills the grid, and that fires
' RowsAdded, which numbers and colours the rows. UpdateCloseInvoice clears BookMark on every
' listed invoice and then reloads the grid.
Imports Classes
Imports PointOfSales.ModPointOfSales
Imports System.Data.SqlClient

Public Class FrmReportOfSalesInvoicesPOS
    Inherits System.Windows.Forms.Form
    Dim Clsmain As New ClsClasses
    Private Tb As New DataTable
    Private Ad As SqlDataAdapter
    Private cmd As SqlCommandBuilder
    ''' <summary>
    ''' Mode switch read by FillGridSearch, AddInvoice and UpdateCloseInvoice; any value other than
    ''' "0" or "1" adds no FrmValue filter to the query.
    ''' </summary>
    Public S As String = "0"
    Private Sub FrmReportOfSalesInvoicesPOS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If currentLanguage = "ar-Sa" Then

        ElseIf currentLanguage = "en-Us" Then
            ' The English layout mirrors the designer's right-to-left placement.
            flipflop()
        End If
        FillGridSearch()
    End Sub

    ''' <summary>
    ''' Paints only the Sr cell of the row being formatted, so the row number stands out over the
    ''' red or green row colour set in RowsAdded.
    ''' </summary>
    Private Sub DGVINVOICE_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        ' Format cell formatting
        DGVINVOICE(DGVINVOICE.Columns.Item("Sr").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(11, 67, 123)
    End Sub
    ''' <summary>
    ''' Mirrors each direct child of every top-level panel: new Left = panel width minus the old
    ''' right edge, e.g. width 800, Left 100, Width 200 gives Left 500. Controls nested deeper, or
    ''' outside a panel, keep their position.
    ''' </summary>
    Public Sub flipflop()
        For Each C As Control In Me.Controls
            Dim S As Control = C
            S = Nothing
            If TypeOf (C) Is Panel Then
                For Each ctrl2 As Control In C.Controls

                    With ctrl2
                        .Location = New Point(Val((C.Width - (ctrl2.Left + ctrl2.Width))), ctrl2.Top)
                        .RightToLeft = Windows.Forms.RightToLeft.Yes
                    End With
                Next 'ctrl2
            End If 'Control Is Panel
        Next 'C
    End Sub
    Private Sub FillGridSearch()
        Try
            ' Each fragment starts with And, so it can be appended after the fixed FinancialID
            ' condition in any combination.
            Dim Wh As String = ""
            If S = "0" Then
                Wh = Wh & "  And FrmValue=9 "
            ElseIf S = "1" Then
                Wh = Wh & "  And FrmValue=29"
            End If
            If TxtInvoiceNo.Text.Trim <> "" Then
                Wh = Wh & "  And InvoiceID=@InvoiceID"
            End If
            If TxtOrderNo.Text.Trim <> "" Then
                Wh = Wh & "  And OrderPosNo=@OrderPosNo"
            End If
            If TxtSitNo.Text.Trim <> "" Then
                Wh = Wh & "  And TablePosNo=@TablePosNo"
            End If
            Wh = Wh & " Order By Cast(InvoiceID as int)"
            ' Ret counts AllInvoices rows with FrmValue 10 that name this invoice in
            ' ReturnInvoiceID within the same branch, and RowsAdded colours by it. TypeOrderPosN
            ' shows the NotApproval message text when TypeOrderPos is 4, otherwise the Approval
            ' text.
            Ad = New SqlDataAdapter("Select InvoiceCode,InvNo as InvoiceID,DateGr,TimeIN,OrderPosNo,TablePosNo,BookMark,isnull((Select Count(*) from AllInvoices where ReturnInvoiceID=ViewAllInvoice.InvoiceID and BranchID=ViewAllInvoice.BranchID and FrmValue=10),0) as Ret,Case When TypeOrderPos=4 then N'" & Clsmain.GetMsg("NotApproval") & "' else N'" & Clsmain.GetMsg("Approval") & "' end as  TypeOrderPosN,TypeOrderPos from ViewAllInvoice where BranchID =" & BranchID & " And FinancialID= " & FinancialID & " " & Wh & " ", SqlConstring)
            ' All three parameters are always added; the query text refers only to those whose
            ' text box is non-blank.
            Ad.SelectCommand.Parameters.AddWithValue("@InvoiceID", TxtInvoiceNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@OrderPosNo", TxtOrderNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@TablePosNo", TxtSitNo.Text)
            cmd = New SqlCommandBuilder(Ad)
            ' The same DataTable is reused, so it is emptied first to keep earlier results from
            ' piling up.
            Tb.Clear()
            Ad.Fill(Tb)
            DGVINVOICE.DataSource = Tb

            ' Closing invoices is allowed only when GetEnter4 returns 0 for the logged-in user;
            ' the F9 key checks the same Enabled flag.
            If Clsmain.GetEnter4("UsersData", "TypeUser", "UserID", UserLoginID) = 0 Then
                BtnCloseInvoice.Enabled = True
            Else
                BtnCloseInvoice.Enabled = False
            End If

            MoveRow()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' No value is returned, so the function gives back False and the keys still go on to normal
    ''' processing after these actions run.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean

        If keyData = Keys.Escape Then
            ' Escape and BtnExit both reset PosNo to "0" before closing, so the calling code gets
            ' no invoice.
            PosNo = "0"
            Me.Close()
        End If
        If keyData = Keys.F2 Then
            If BtnAddInvoice.Enabled = True Then
                AddInvoice()
            End If
        End If
        If keyData = Keys.F7 Then
            If BtnShowInvoice.Enabled = True Then
                FillGridSearch()
            End If
        End If
        If keyData = Keys.F9 Then
            If BtnCloseInvoice.Enabled = True Then
                UpdateCloseInvoice()
            End If
        End If

    End Function

    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            ' Every row is renumbered from 1 on each add event, so Sr stays in step with the grid
            ' order after a fill.
            Dim i As Integer = 1
            For Each r As DataGridViewRow In DGVINVOICE.Rows
                If Not r.IsNewRow Then
                    ' Any count of 1 or more turns the row red; a count of 0 stays green.
                    If Val(r.Cells("Ret").Value.ToString) > 0 Then
                        r.DefaultCellStyle.BackColor = Color.FromArgb(255, 129, 129)
                    Else
                        r.DefaultCellStyle.BackColor = Color.FromArgb(192, 255, 192)
                    End If
                    r.Cells("Sr").Value = i
                    i = i + 1
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub

    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        AddInvoice()
    End Sub
    Sub AddInvoice()
        Try
            ' A blank invoice code leaves the form open and PosNo unchanged.
            If DGVINVOICE.CurrentRow.Cells("InvoiceCode").Value.ToString <> "" Then
                If S = "0" Then
                    PosNo = DGVINVOICE.CurrentRow.Cells("InvoiceCode").Value.ToString
                ElseIf S = "1" Then
                    ' In mode "1" only orders whose TypeOrderPos is 4 hand back their code; any
                    ' other order closes the form with PosNo 0.
                    If DGVINVOICE.CurrentRow.Cells("TypeOrderPos").Value.ToString = 4 Then
                        PosNo = DGVINVOICE.CurrentRow.Cells("InvoiceCode").Value.ToString
                    Else
                        PosNo = 0
                    End If
                End If
                Me.Close()
            End If
        Catch ex As Exception
        End Try
    End Sub
   
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception
            ex.ToString()
        End Try

    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        PosNo = "0"
        Me.Close()
    End Sub

    Private Sub BtnCloseInvoice_Click(sender As Object, e As EventArgs) Handles BtnCloseInvoice.Click
        UpdateCloseInvoice()
    End Sub
    Private Sub UpdateCloseInvoice()
        Dim cn As New SqlConnection
        Try
            Dim Status As Integer
            cn.ConnectionString = SqlConstring
            cn.Open()
            Dim cma As New SqlCommand
            cma.Connection = cn
            cma.CommandType = CommandType.Text
            cma.Parameters.Clear()
            ' Acts on every row the current filter shows, not just the selected one, so narrowing
            ' the search first limits which invoices are closed.
            For Each t As DataGridViewRow In DGVINVOICE.Rows
                If Not t.IsNewRow Then
                    cma.Parameters.Clear()
                    ' The grid shows InvNo under the InvoiceID name, so GetInvoiceRef turns it
                    ' into the value matched against AllInvoices.InvoiceID.
                    cma.Parameters.AddWithValue("@InvoiceID", Clsmain.GetInvoiceRef(t.Cells("InvoiceID").Value.ToString))
                    If S = "0" Then
                        ' DueDate receives only the current time as HH:mm, e.g. 14:05.
                        cma.CommandText = "Update AllInvoices set [BookMark]='False',DueDate='" & Format(Now, "HH:mm") & "' where FinancialID= " & FinancialID & " and BranchID=" & BranchID & " and InvoiceID=@InvoiceID and FrmValue=9"
                        Status = cma.ExecuteNonQuery()
                    Else
                        ' Mode "1" also marks the order Done, besides clearing BookMark.
                        cma.CommandText = "Update AllInvoices set [BookMark]='False',[Done]='True',DueDate='" & Format(Now, "HH:mm") & "' where FinancialID= " & FinancialID & " and BranchID=" & BranchID & " and InvoiceID=@InvoiceID and FrmValue=29"
                        Status = cma.ExecuteNonQuery()
                    End If
                End If

            Next

            cma.Dispose()
            cn.Close()
            ' Reloading drops the rows that no longer match the filter and recounts Ret.
            FillGridSearch()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' Even after an error the grid is reloaded, so it shows whichever updates went through
            ' before the failure.
            FillGridSearch()
        Finally
            cn.Dispose()
        End Try
    End Sub

    Private Sub BtnAddInvoice_Click(sender As Object, e As EventArgs) Handles BtnAddInvoice.Click
        AddInvoice()
    End Sub

    Private Sub TxtInvoiceNo_Click(sender As Object, e As EventArgs) Handles TxtInvoiceNo.Click
        ' The on-screen keypad hands back its text through the shared DataKeyBord value, which is
        ' read once the modal dialog closes; DataKeyBordEn is reset to 0 before each use.
        Dim Fr As New FrmKeyBored
        DataKeyBordEn = 0
        Fr.ShowDialog()
        TxtInvoiceNo.Text = DataKeyBord
    End Sub

    Private Sub TxtOrderNo_Click(sender As Object, e As EventArgs) Handles TxtOrderNo.Click
        Dim Fr As New FrmKeyBored
        DataKeyBordEn = 0
        Fr.ShowDialog()
        TxtOrderNo.Text = DataKeyBord
    End Sub

    Private Sub TxtSitNo_Click(sender As Object, e As EventArgs) Handles TxtSitNo.Click
        Dim Fr As New FrmKeyBored
        DataKeyBordEn = 0
        Fr.ShowDialog()
        TxtSitNo.Text = DataKeyBord
    End Sub

    Private Sub TxtInvoiceNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtInvoiceNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter moves focus along invoice number, order number, table number, then the Add
                ' button.
                TxtOrderNo.Focus()


        End Select
    End Sub

    Private Sub TxtOrderNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtOrderNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtSitNo.Focus()

        End Select
    End Sub

    Private Sub TxtSitNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtSitNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                BtnAddInvoice.Focus()

        End Select
    End Sub

    Private Sub FrmReportOfSalesInvoicesPOS_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Focus starts on the invoice number box once the form is visible.
        TxtInvoiceNo.Focus()
    End Sub

    Private Sub BtnShowInvoice_Click(sender As Object, e As EventArgs) Handles BtnShowInvoice.Click
        FillGridSearch()
    End Sub
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                ' Selects the InvoiceID cell of the last row, so after the ordered fill the
                ' highest invoice number is current and ready for F2 or a double-click.
                DGVINVOICE.CurrentCell = DGVINVOICE("InvoiceID", DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub
End Class
