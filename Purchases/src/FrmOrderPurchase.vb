''' <summary>
''' Purchase orders (AllInvoices.FrmValue 11), opened on a document by GetTypeAddj. GetPlan opens
''' it on the materials of a production plan (AllInvoices.FrmValue 27, FrmOrderProductionPlan's
''' transfer); BtnSave saves them as a new purchase order and writes its number on the plan
''' (OrderPurchase).
''' </summary>
Public Class FrmOrderPurchase
    Inherits Inventory_Stocks.FrmStockDocument

    ''' <summary>
    ''' Turns the materials of a production plan into a new purchase order. GetPlan records the
    ''' plan's InvoiceCode before the form is shown, and the Shown override then lists that plan's
    ''' lines instead of the usual document. BtnSave copies the plan into AllInvoices as FrmValue 11
    ''' and writes the new order's number back on the plan. Without a plan, the form works as the
    ''' base stock document. After a save, it reopens on the new order through DocNo.
    ''' </summary>
    Dim PlanNo As String = ""
    ''' <summary>
    ''' Starts disabled. It is enabled only once a plan with lines has been loaded, and disabled
    ''' again after the save.
    ''' </summary>
    Friend WithEvents BtnSave As New Button With {.Dock = DockStyle.Bottom, .Enabled = False, .Text = "Save"}

    Public Sub New()
        FrmValueNo = "11"
        Name = "FrmOrderPurchase"
        Controls.Add(BtnSave)
    End Sub

    ''' <summary>
    ''' Call this before Show, because the plan code is read in the Shown override. An empty string
    ''' leaves the ordinary document view.
    ''' </summary>
    Public Function GetPlan(ByVal PlanID As String)
        PlanNo = PlanID
    End Function

    Protected Overrides Sub FrmStockDocument_Shown(sender As Object, e As EventArgs)
        If PlanNo = "" Then
            MyBase.FrmStockDocument_Shown(sender, e)
            Exit Sub
        End If
        ' PlanNo is the plan's InvoiceCode, passed as @Code. The lines appear in their stored
        ' order (d.ID).
        ShowLines("Select d.ItemID,i.ItemName,d.UnitID,d.WarehouseID,d.Quantity,d.Price,d.NetDetails,d.BatchNo from AllInvoicesDetails d left join Items i on i.ItemID=d.ItemID where d.InvoiceCode=@Code order by d.ID", PlanNo)
        TxtNote.Text = PlanNo
        BtnSave.Enabled = DGVINVOICE.Rows.Count > 0
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        ' Code is sought over all of AllInvoices. No is sought only among the FrmValue 11 rows of
        ' this branch and financial year.
        Dim Code As Integer = Val(Clsmain.MaxRecord2("AllInvoices", "InvoiceCode"))
        Dim No As Integer = Val(Clsmain.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 11, "BranchID", BranchID, "FinancialID", FinancialID))
        Using Sqlcon As New SqlConnection(SqlConstring)
            Sqlcon.Open()
            Using Tr As SqlTransaction = Sqlcon.BeginTransaction
                ' All three statements run in one transaction: the header is copied from the plan
                ' row, with the plan's InvoiceID going into OrderPurchase; the plan's detail rows
                ' are copied under Code; then the plan's OrderPurchase is set to No. The lines are
                ' taken from the stored plan, not from the grid; only TxtNote comes from the form.
                ' If ExecuteNonQuery throws, the transaction is disposed uncommitted and rolled
                ' back.
                Using Sqlcmd As New SqlCommand("Insert into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,UserID,DateGr,TimeIN,Note,FrmValue,OrderPurchase,TotalInv,NetInv) " &
                                               "Select @Code,@No,@BranchID,@FinancialID,@UserID,@DateGr,@TimeIN,@Note,11,InvoiceID,TotalInv,NetInv from AllInvoices where InvoiceCode=@Plan and FrmValue=27;" &
                                               "Insert into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,NetDetails,BatchNo,BranchID,FinancialID) " &
                                               "Select @Code,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,NetDetails,BatchNo,@BranchID,@FinancialID from AllInvoicesDetails where InvoiceCode=@Plan;" &
                                               "Update AllInvoices set OrderPurchase=@No where InvoiceCode=@Plan and FrmValue=27", Sqlcon, Tr)
                    Sqlcmd.Parameters.AddWithValue("@Code", Code)
                    Sqlcmd.Parameters.AddWithValue("@No", No)
                    Sqlcmd.Parameters.AddWithValue("@BranchID", Val(BranchID))
                    Sqlcmd.Parameters.AddWithValue("@FinancialID", Val(FinancialID))
                    Sqlcmd.Parameters.AddWithValue("@UserID", Val(UserLoginID))
                    ' Date and time are text from the client clock. TimeIN is 12-hour with AM/PM,
                    ' for example 02:05:09 PM.
                    Sqlcmd.Parameters.AddWithValue("@DateGr", Format(Now, "yyyy/MM/dd"))
                    Sqlcmd.Parameters.AddWithValue("@TimeIN", Format(Now, "hh:mm:ss tt"))
                    Sqlcmd.Parameters.AddWithValue("@Note", TxtNote.Text)
                    Sqlcmd.Parameters.AddWithValue("@Plan", Val(PlanNo))
                    Sqlcmd.ExecuteNonQuery()
                End Using
                Tr.Commit()
            End Using
        End Using
        ' Clearing PlanNo sends the base Shown down its normal path, and DocNo = Code opens the
        ' order just saved.
        PlanNo = ""
        BtnSave.Enabled = False
        DocNo = Code.ToString
        MyBase.FrmStockDocument_Shown(sender, e)
    End Sub
End Class
