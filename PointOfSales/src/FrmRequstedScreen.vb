''' <summary>
''' Lists the branch's open orders in a grid, each order's header row followed directly by its item
''' rows, and lets the user click a header row to close that order. On load, column widths are
''' restored, ShowData gives the shared table TbN its columns, GetDisplayType reads the display
''' mode, GETBG loads a background image, and LoadDispaySearchAddItem fills TbN. Column T marks each
''' row's kind (0 header, 1 or 2 item), and FillData uses it for icons and colours. TypeDisplay
''' decides which orders are listed and which flag a click clears. Timer1 reloads the grid every 600
''' ticks.
''' </summary>
Public Class FrmRequstedScreen
    Dim Clsmain As New Classes.ClsClasses
    Dim TbN As New DataTable, Tb As New DataTable
    Dim Ad As SqlClient.SqlDataAdapter
    Dim cmd As SqlClient.SqlCommandBuilder
    ''' <summary>
    ''' Display mode read from the registry: True lists FrmValue 29 orders not yet Done; False lists
    ''' FrmValue 9 orders with BookMark set.
    ''' </summary>
    Dim TypeDisplay As Boolean = False
    ''' <summary>
    ''' Tick counter for Timer1; reset to 0 each time it reaches 600.
    ''' </summary>
    Dim TiNo As Int16 = 0
    Private Sub FrmRequstedScreen_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Column widths are saved as strings so FrmRequstedScreen_Load can restore them on the
        ' next open.
        My.Settings.ItemW = CStr(DGVINVOICE.Columns("ItemName").Width)
        My.Settings.UnitW = CStr(DGVINVOICE.Columns("Unit").Width)
        My.Settings.Save()
    End Sub

    Private Sub FrmRequstedScreen_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Val returns 0 for an empty or non-numeric setting, so a missing width leaves the
        ' designer width in place.
        If Val(My.Settings.ItemW) > 0 Then DGVINVOICE.Columns("ItemName").Width = CInt(My.Settings.ItemW)
        If Val(My.Settings.UnitW) > 0 Then DGVINVOICE.Columns("Unit").Width = CInt(My.Settings.UnitW)

        ' ShowData must run first so TbN has every column the later rows and the grid need.
        ' GetDisplayType must run before LoadDispaySearchAddItem, because the order filter depends
        ' on TypeDisplay.
        ShowData()
        GetDisplayType()
        GETBG()
        LoadDispaySearchAddItem()
    End Sub

    Sub ShowData()
        ' The literal columns ('' as ItemName, 0 as T, and so on) give TbN the layout shared by
        ' header and item rows. The rows loaded here are discarded when LoadDispaySearchAddItem
        ' clears TbN.
        Ad = New SqlClient.SqlDataAdapter("SELECT InvoiceCode,OrderPosNo as OrderPurchase,DateGr,TimeIN,'' as TypeOrder,TablePosNo,'' as ItemName,'' as Unit,0 as Quantity,0 as T FROM AllInvoices where BranchID=@BranchID and FrmValue=500", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
        cmd = New SqlClient.SqlCommandBuilder(Ad)
        TbN.Clear()
        Ad.Fill(TbN)
    End Sub
    Sub GETBG()
        ' An empty registry value means no background image. If the file cannot be loaded, the
        ' error is ignored and PictureBox3 keeps its current image.
        If CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName, "BGDisplay")) = "" Then Exit Sub
        Try
            PictureBox3.Image = System.Drawing.Image.FromFile(CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName, "BGDisplay")))
        Catch ex As Exception

        End Try
    End Sub
    Sub GetDisplayType()
        Try
            ' CBool accepts "True" or "False". Any other text throws, and TypeDisplay stays False.
            TypeDisplay = CBool(CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName, "DisplayType")))
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Enter is turned into Tab to move focus, and Escape closes the form. The function always
    ''' returns False, so the key is still processed as usual afterwards.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        If keyData = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
        If keyData = Keys.Escape Then
            Me.Close()
        End If

    End Function
    Private Sub LoadDispaySearchAddItem()
        Try
            Dim NameField As String = "", Condation As String = ""
            ' Selects the Arabic or English name column used to look up the order type text.
            If currentLanguage = "ar-Sa" Then
                NameField = "MDDName"
            ElseIf currentLanguage = "en-Us" Then
                NameField = "MDDNameEng"
            End If
            ' The extra conditions are appended to the query text. OrderPosNo<>0 excludes orders
            ' without a position number in both modes.
            If TypeDisplay = True Then
                Condation += "  And FrmValue=29 And Done='False' and OrderPosNo<>0 and TypeOrderPos<>4"
            Else
                Condation += "  And FrmValue=9  And BookMark='True' and OrderPosNo<>0"
            End If


            ' The subquery turns TypeOrderPos into its display name from MainDataDefault entries
            ' with MDDFrmValue=9. Rows come back in InvoiceID order.
            Ad = New SqlClient.SqlDataAdapter("Select InvoiceCode,OrderPosNo as OrderPurchase,DateGr,TimeIN,(Select " & NameField & " from MainDataDefault where MDDFrmValue=9 and MDDValueNo=AllInvoices.TypeOrderPos) as TypeOrder,TablePosNo from AllInvoices where BranchID =@BranchID And FinancialID= @FinancialID " & Condation & " Order By InvoiceID", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            Ad.SelectCommand.Parameters.AddWithValue("@FinancialID", FinancialID)
            cmd = New SqlClient.SqlCommandBuilder(Ad)
            TbN.Clear()
            Tb.Clear()
            Ad.Fill(Tb)
            ' Each order adds a header row (T=0, date and time joined, dash placeholders), then
            ' loadDispalyItemJoin appends that order's items right after it. For example, orders
            ' with 3 and 1 items give 6 rows: header, 3 items, header, 1 item.
            For i = 0 To Tb.Rows.Count - 1
                Dim NewRow As DataRow = TbN.NewRow()
                NewRow("InvoiceCode") = Tb.Rows(i)("InvoiceCode").ToString
                NewRow("OrderPurchase") = Tb.Rows(i)("OrderPurchase").ToString
                NewRow("DateGr") = Tb.Rows(i)("DateGr").ToString & " " & Tb.Rows(i)("TimeIN").ToString
                NewRow("TimeIN") = Tb.Rows(i)("TimeIN").ToString
                NewRow("TypeOrder") = Tb.Rows(i)("TypeOrder").ToString
                NewRow("TablePosNo") = Tb.Rows(i)("TablePosNo").ToString
                NewRow("ItemName") = "ــــــــــــــــ"
                NewRow("Unit") = "ـــــــ"

                NewRow("T") = 0
                TbN.Rows.Add(NewRow)
                DGVINVOICE.DataSource = TbN
                loadDispalyItemJoin(Tb.Rows(i)("InvoiceCode").ToString)
            Next
            ' The background picture is shown only when no orders are listed.
            If DGVINVOICE.Rows.Count > 0 Then
                PictureBox3.Visible = False
            Else
                PictureBox3.Visible = True

            End If

            FillData()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub FillData()
        Try
            ' Rows with T=0 get icon 0 on a pink background. Item rows get icon 1 (T=1) or icon 2
            ' (T=2) on white.
            For Each DataGridViewRow As DataGridViewRow In DGVINVOICE.Rows
                If Not DataGridViewRow.IsNewRow Then
                    If DataGridViewRow.Cells("T").Value = "0" Then
                        DataGridViewRow.Cells("BtnClose").Value = ImageList1.Images.Item(0)
                        DataGridViewRow.DefaultCellStyle.BackColor = Color.Pink
                    ElseIf DataGridViewRow.Cells("T").Value = "1" Then
                        DataGridViewRow.Cells("BtnClose").Value = ImageList1.Images.Item(1)
                        DataGridViewRow.DefaultCellStyle.BackColor = Color.White
                    ElseIf DataGridViewRow.Cells("T").Value = "2" Then
                        DataGridViewRow.Cells("BtnClose").Value = ImageList1.Images.Item(2)
                        DataGridViewRow.DefaultCellStyle.BackColor = Color.White
                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    Sub loadDispalyItemJoin(ByVal NoR As String)
        Dim sqlQuery As String = ""
        Dim sqlConnection1 As New SqlClient.SqlConnection
        Try
            sqlConnection1.ConnectionString = SqlConstring
            sqlConnection1.Open()
            Dim command As New SqlClient.SqlCommand
            command.Connection = sqlConnection1
            Dim count As Int16 = 0
            ' Reads the invoice's items from the view. The item's notes go on a second line of the
            ' ItemName cell.
            command.CommandText = "SELECT ItemName,Unit,Quantity,ProductItem,NotesItem FROM ViewAllInvoice_InvoiceDetails  where InvoiceCode= @InvoiceCode"
            command.Parameters.AddWithValue("@InvoiceCode", NoR)
            Dim Reader As SqlClient.SqlDataReader = command.ExecuteReader
            While Reader.Read
                Dim NewRow As DataRow = TbN.NewRow()
                NewRow("ItemName") = Reader("ItemName").ToString & vbNewLine & Reader("NotesItem").ToString
                NewRow("Unit") = Reader("Unit").ToString
                NewRow("Quantity") = Reader("Quantity").ToString
                ' Items whose ProductItem is "0" become T=1 and all others T=2, which decides the
                ' icon FillData shows.
                If Reader("ProductItem").ToString = "0" Then
                    NewRow("T") = 1
                Else
                    NewRow("T") = 2
                End If
                TbN.Rows.Add(NewRow)
                DGVINVOICE.DataSource = TbN
            End While
            Reader.Close()
            sqlConnection1.Close()

        Catch ex As Exception
            ' Unlike the other loaders, a failure here is reported in a message box. Rows already
            ' added stay in TbN.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        Finally
            sqlConnection1.Close()
        End Try
    End Sub

    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            ' Only header rows (T=0) respond to a click. After the update the grid is reloaded,
            ' and the closed order drops out because it no longer matches the filter.
            If e.RowIndex >= 0 AndAlso DGVINVOICE.Rows(e.RowIndex).Cells("T").Value.ToString = "0" Then
                UpdateCloseInvoice(DGVINVOICE.Rows(e.RowIndex).Cells("InvoiceCode").Value.ToString)
                LoadDispaySearchAddItem()
                FillData()
                Exit Sub
            End If

        Catch ex As Exception

        End Try
    End Sub

    Sub UpdateCloseInvoice(ByVal NoR As String)
        Dim sqlConnection1 As New SqlClient.SqlConnection
        Try
            sqlConnection1.ConnectionString = SqlConstring
            sqlConnection1.Open()
            Dim command As New SqlClient.SqlCommand
            command.Connection = sqlConnection1
            command.CommandType = CommandType.Text
            command.Parameters.Clear()
            command.Parameters.AddWithValue("@FinancialID", FinancialID)
            command.Parameters.AddWithValue("@BranchID", BranchID)
            command.Parameters.AddWithValue("@InvoiceCode", NoR)
            If TypeDisplay = True Then
                ' DateEnd receives only the current time as hours and minutes, for example
                ' "14:05".
                command.CommandText = "Update AllInvoices set [Done]='True',     DateEnd='" & Format(Now, "HH:mm") & "' where FinancialID= @FinancialID and BranchID=@BranchID and InvoiceCode=@InvoiceCode and FrmValue=29"
            Else
                command.CommandText = "Update AllInvoices set [BookMark]='False',DateEnd='" & Format(Now, "HH:mm") & "' where FinancialID= @FinancialID and BranchID=@BranchID and InvoiceCode=@InvoiceCode and FrmValue=9"
            End If
            Dim Result As Integer = command.ExecuteNonQuery
            command.Dispose()
            sqlConnection1.Close()
        Catch ex As Exception

        Finally
            sqlConnection1.Close()
        End Try
    End Sub

    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch EX As Exception
            EX.ToString()
        End Try
    End Sub

    ''' <summary>
    ''' Runs FillData again once the form is first displayed, so icons and colours are set on the
    ''' grid rows the user sees.
    ''' </summary>
    Private Sub FrmRequstedScreen_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        FillData()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        TiNo += 1
        ' Reloads only on every 600th tick. The real interval depends on Timer1's setting.
        If TiNo = 600 Then
            TiNo = 0
            LoadDispaySearchAddItem()
            FillData()
        End If
    End Sub

    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click

    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub
End Class
