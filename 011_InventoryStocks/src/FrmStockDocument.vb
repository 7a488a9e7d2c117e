''' <summary>
''' What the stock document screens opened from other parts share (transfer and receipt between
''' branches, stock adjustments, inventory counts, salesman out-stocks, and Purchases' purchase orders
''' and returns): the documents of one kind
''' (AllInvoices.FrmValue) of this branch in LisNo, and the lines of the chosen one in DGVINVOICE.
''' GetTypeAddj opens the screen on a document number and the item line to select in it, as
''' FrmSalemanIncomingStocks does; GetOrderID opens it on the lines of a purchase invoice.
''' </summary>
Public Class FrmStockDocument
    Inherits System.Windows.Forms.Form

    Protected Clsmain As New ClsClasses
    Protected FrmValueNo As String = "0"
    Protected DocNo As String = "", ItemDocNo As String = "", OrderNo As String = ""

    Friend WithEvents LisNo As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Dock = DockStyle.Top}
    Protected Friend WithEvents TxtNote As New TextBox With {.ReadOnly = True, .Dock = DockStyle.Top}
    Friend WithEvents TxtTotal As New TextBox With {.ReadOnly = True, .Dock = DockStyle.Bottom}
    Protected Friend WithEvents DGVINVOICE As New DataGridView With {.ReadOnly = True, .Dock = DockStyle.Fill, .AllowUserToAddRows = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}

    Public Sub New()
        Controls.Add(DGVINVOICE)
        Controls.Add(TxtNote)
        Controls.Add(LisNo)
        Controls.Add(TxtTotal)
        Size = New Size(800, 500)
        If currentLanguage = "ar-Sa" Then RightToLeft = RightToLeft.Yes
    End Sub

    Public Overridable Function GetTypeAddj(ByVal ItemDocNo As String, ByVal DocNo As String)
        Me.ItemDocNo = ItemDocNo
        Me.DocNo = DocNo
    End Function

    Public Function GetOrderID(ByVal IDR As String)
        OrderNo = IDR
    End Function

    Protected Overridable Sub FrmStockDocument_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", FrmValueNo, LisNo, DocNo, PermissionString)
        If DocNo <> "" Then
            ' The number may be the document's key (taken first) or its number.
            Dim Code As String = GetCode("Select InvoiceCode From AllInvoices where (InvoiceID=@No or InvoiceCode=@No) and FrmValue=@FrmValue and BranchID=@BranchID order by case when InvoiceCode=@No then 0 else 1 end", DocNo)
            If Code <> "" Then LisNo.SelectedValue = Code
            If Code = "" OrElse LisNo.SelectedValue Is Nothing OrElse LisNo.SelectedValue.ToString <> Code Then
                If Code <> "" Then ShowDocument(Code) Else MessageBox.Show(Clsmain.GetMsg("NotShowInvoie"), Clsmain.GetMsg("HeaderRepN"))
            End If
        ElseIf OrderNo <> "" Then
            ShowLines("Select ItemID,UnitID,WarehouseID,Quantity,Price,NetDetails,BatchNo from AllInvoicesDetails where InvoiceCode=@Code", OrderNo)
            TxtNote.Text = OrderNo
        ElseIf LisNo.Items.Count > 0 Then
            LisNo.SelectedIndex = LisNo.Items.Count - 1
        End If
        DocNo = "" : ItemDocNo = "" : OrderNo = ""
    End Sub

    Protected Function GetCode(ByVal Sql As String, ByVal No As String) As String
        Using Sqlcon As New SqlConnection(SqlConstring)
            Sqlcon.Open()
            Using Sqlcmd As New SqlCommand(Sql, Sqlcon)
                Sqlcmd.Parameters.AddWithValue("@No", No)
                Sqlcmd.Parameters.AddWithValue("@FrmValue", Val(FrmValueNo))
                Sqlcmd.Parameters.AddWithValue("@BranchID", Val(BranchID))
                Return If(Sqlcmd.ExecuteScalar, "").ToString
            End Using
        End Using
    End Function

    Private Sub LisNo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LisNo.SelectedIndexChanged
        If LisNo.SelectedValue Is Nothing OrElse TypeOf LisNo.SelectedValue Is DataRowView Then Exit Sub
        ShowDocument(LisNo.SelectedValue.ToString)
    End Sub

    Protected Sub ShowDocument(ByVal Code As String)
        Using Sqlcon As New SqlConnection(SqlConstring)
            Sqlcon.Open()
            Using Sqlcmd As New SqlCommand("Select InvoiceID,DateGr,Note,NetInv from AllInvoices where InvoiceCode=@Code", Sqlcon)
                Sqlcmd.Parameters.AddWithValue("@Code", Code)
                Using reader As SqlDataReader = Sqlcmd.ExecuteReader
                    If reader.Read Then
                        TxtNote.Text = reader("InvoiceID").ToString & "  " & reader("DateGr").ToString & "  " & reader("Note").ToString
                        TxtTotal.Text = Math.Round(Val(reader("NetInv").ToString), 2).ToString
                    End If
                End Using
            End Using
        End Using
        ShowLines("Select d.ItemID,i.ItemName,d.UnitID,d.WarehouseID,d.Quantity,d.Price,d.NetDetails,d.BatchNo from AllInvoicesDetails d left join Items i on i.ItemID=d.ItemID where d.InvoiceCode=@Code order by d.ID", Code)
    End Sub

    Protected Sub ShowLines(ByVal Sql As String, ByVal Code As String)
        Dim Tb As New DataTable
        Using Sqlcon As New SqlConnection(SqlConstring)
            Using Da As New SqlDataAdapter(Sql, Sqlcon)
                Da.SelectCommand.Parameters.AddWithValue("@Code", Code)
                Da.Fill(Tb)
            End Using
        End Using
        DGVINVOICE.DataSource = Tb
        ' The line of the item the caller asked for is selected.
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If ItemDocNo <> "" AndAlso row.Cells("ItemID").Value.ToString = ItemDocNo Then
                DGVINVOICE.ClearSelection()
                row.Selected = True
                Exit For
            End If
        Next
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Escape Then Me.Close()
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
End Class
