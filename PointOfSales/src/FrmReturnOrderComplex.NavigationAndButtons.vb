' Shows an invoice whose item lines, stored in AllInvoicesDetails with ProductItem '0', sit in TbD
' and DGVINVOICE, and whose component lines, with any other ProductItem, sit in TbR and
' DGVINVOICER, followed by a separator row and a quantity total row. The component list is either
' read back from the saved invoice or rebuilt from View_Complex for each item line, scaled by that
' line's quantity. Invoices are browsed through the LisNo list, and each move calls
' GetInvoiceShow. The form switches between a browse mode and an edit mode, and the enabled state
' of the buttons decides which grid clicks and function keys act. Deleting runs a stored procedure
' and then reloads LisNo.
Imports System.Data.SqlClient
Partial Public Class FrmReturnOrderComplex
    Inherits Form

    ''' <summary>
    ''' Loads the saved item lines of the invoice in TxtID into TbD, then calls FillData and
    ''' FillGridMat. FillGridMat replaces the form-level Ad and cmd, so after this method returns
    ''' they refer to the component query, not the line query.
    ''' </summary>
    Private Sub FillGridAdju()
        Dim CmbItemName As String = ""


        ' Picks the Arabic or English item-name column, and that column name is then joined into
        ' the SQL text.
        If (currentLanguage = "ar-Sa") Then
            CmbItemName = "ItemName"


        ElseIf (currentLanguage = "en-Us") Then
            CmbItemName = "ItemNameEng"

        End If

        ' When BatchNo is not empty, the display name becomes name + ' # ' + batch, for example
        ' "Flour # B12".
        Ad = New SqlDataAdapter("Select  ID,InvoiceCode,ItemID,Case When  BatchNo ='' then (Select " & CmbItemName & " from Items where Items.ItemID=AllInvoicesDetails.ItemID) else (select " & CmbItemName & " from Items where Items.ItemID=AllInvoicesDetails.ItemID) +' # '+ BatchNo end  as CmbItemNameD,UnitID,WarehouseID,BatchNo,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,TaxDetails,NetDetails,CostPrice,OtherPrice,OfferItem,ProductItem,SerialNo,NotesItem,TaxPerItem from AllInvoicesDetails where InvoiceCode =@InvoiceCode and ProductItem='0' Order By ID", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        cmd = New SqlCommandBuilder(Ad)
        ' Clearing before Fill keeps rows from a previously shown invoice from staying in the
        ' table.
        TbD.Clear()
        Ad.Fill(TbD)
        DGVINVOICE.DataSource = TbD
        FillData()
        FillGridMat()
    End Sub
    ''' <summary>
    ''' Loads the saved component lines (ProductItem&lt;&gt;'0') of the same invoice into TbR under
    ''' the R-suffixed column names that GetMatrialsItems and ADDTotal also write. It then appends
    ''' the total rows.
    ''' </summary>
    Private Sub FillGridMat()
        Dim CmbItemName As String = ""
        Dim CmbWarehoseName As String = ""
        Dim CmbUnitName As String = ""


        If (currentLanguage = "ar-Sa") Then
            CmbItemName = "ItemName"
            CmbWarehoseName = "Warehouse"
            CmbUnitName = "Unit"


        ElseIf (currentLanguage = "en-Us") Then
            CmbItemName = "ItemNameEng"
            CmbWarehoseName = "WarehouseEng"
            CmbUnitName = "UnitEng"

        End If

        ' The columns are aliased to the TbR column names so that rows from this query and rows
        ' built in GetMatrialsItems share one schema.
        Ad = New SqlDataAdapter("Select ItemID as ItemIDR, Case When  BatchNo ='' then " & CmbItemName & " else " & CmbItemName & " +' # '+ BatchNo end  as ItemName,UnitID as UnitIDR," & CmbUnitName & " as Unit,WarehouseID as WarehouseIDR," & CmbWarehoseName & " as Warehouse,BatchNo as BatchNoR,Quantity as QuantityR,QuantityFull as QuantityFullR,ProductItem as ProductItemR,OfferItem as OfferItemR from ViewAllInvoice_InvoiceDetails where InvoiceCode =@InvoiceCode and ProductItem<>'0'", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        cmd = New SqlCommandBuilder(Ad)
        TbR.Clear()
        Ad.Fill(TbR)
        DGVINVOICER.DataSource = TbR
        ADDTotal()
    End Sub
    ''' <summary>
    ''' Rebuilds the component list from the current grid lines instead of from the database. TbR is
    ''' emptied first, so the old totals and components are replaced rather than added to.
    ''' </summary>
    Private Sub FillPriceMatrila()


        TbR.Clear()


        If (DGVINVOICE.Rows.Count > 0) Then
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                ' The grid's blank new-entry row has no item, so it is skipped.
                If Not row.IsNewRow Then
                    GetMatrialsItems(row.Cells("ItemID").Value, row.Cells("UnitID").Value, row.Cells("Quantity").Value, row.Cells("WarehouseID").Value)
                End If
            Next
        End If
        ' The totals are appended only once, after every line has added its components, so the
        ' separator and total end up last.
        ADDTotal()

    End Sub
    ''' <summary>
    ''' For one item line, adds one TbR row for each component that View_Complex lists for that
    ''' item, unit, branch and warehouse. Each component quantity is multiplied by the line
    ''' quantity. Any error is shown in a message box, and rows already added stay in TbR.
    ''' </summary>
    Public Sub GetMatrialsItems(ByVal IteID As String, ByVal UniID As String, ByVal Qty As String, ByVal WareID As String)
        Try
            Dim BarcodeItem As String = ""
            Using ConnectionString As New SqlConnection
            ConnectionString.ConnectionString = SqlConstring
            ConnectionString.Open()


            Dim cmd As New SqlCommand


            cmd.Connection = ConnectionString


            cmd.CommandText = "Select * from View_Complex where JoinItem=@JoinItem and JoinUnitID=@JoinUnitID and BranchID=@BranchID and WareHouseID=@WareHouseID"
            ' If(x, "") turns a Nothing argument into an empty string, so the parameter is never
            ' given a null reference.
            cmd.Parameters.AddWithValue("@JoinItem", If(IteID, ""))
            cmd.Parameters.AddWithValue("@JoinUnitID", If(UniID, ""))
            cmd.Parameters.AddWithValue("@BranchID", If(BranchID, ""))
            cmd.Parameters.AddWithValue("@WareHouseID", If(WareID, ""))
            Using sa As SqlDataReader = cmd.ExecuteReader()

            While sa.Read

                Dim Lis As DataRow = TbR.NewRow
                Lis("ItemIDR") = sa.Item("ItemID").ToString
                If currentLanguage = "ar-Sa" Then
                    If sa.Item("BatchNo").ToString = "" Then
                        Lis("ItemName") = sa.Item("ItemName").ToString
                    Else
                        Lis("ItemName") = sa.Item("ItemName").ToString & " # " & sa.Item("BatchNo").ToString
                    End If


                    ' MName and BWBrWaName, or their Eng forms, fill the display columns Unit and
                    ' Warehouse to match the aliases used in FillGridMat.
                    Lis("Unit") = sa.Item("MName").ToString
                    Lis("Warehouse") = sa.Item("BWBrWaName").ToString

                ElseIf currentLanguage = "en-Us" Then
                    If sa.Item("BatchNo").ToString = "" Then
                        Lis("ItemName") = sa.Item("ItemNameEng").ToString
                    Else
                        Lis("ItemName") = sa.Item("ItemNameEng").ToString & " # " & sa.Item("BatchNo").ToString
                    End If


                    Lis("Unit") = sa.Item("MNameEng").ToString
                    Lis("Warehouse") = sa.Item("BWBrWaNameEng").ToString

                End If


                Lis("UnitIDR") = sa.Item("UnitID").ToString
                ' The warehouse comes from the parent line, not from the view row.
                Lis("WarehouseIDR") = WareID

                ' Scales the per-unit component quantity by the line quantity. For example, 0.25
                ' per unit with Qty "3" gives 0.75. Val gives 0 for text that does not start with
                ' a number, which makes the result 0.
                Lis("QuantityR") = Math.Round(CDbl(sa.Item("Quantity").ToString) * Val(Qty), 4)
                Lis("QuantityFullR") = Val(sa.Item("Qty").ToString)
                ' Both ProductItemR and OfferItemR hold the parent item's ID, which links each
                ' component row back to the line that produced it.
                Lis("ProductItemR") = IteID
                Lis("OfferItemR") = IteID
                Lis("BatchNoR") = sa.Item("BatchNo").ToString
                TbR.Rows.Add(Lis)

                DGVINVOICER.DataSource = TbR

            End While
            sa.Close()
            End Using
            ConnectionString.Close()
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try
    End Sub

    Private Sub BtnPrevious_Click(sender As Object, e As EventArgs) Handles BtnPrevious.Click
        BTNPREVIETRECORD()
    End Sub

    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        BTNNEXTRECORD()
    End Sub

    Private Sub BtnLast_Click(sender As Object, e As EventArgs) Handles BtnLast.Click
        BTNLASTRECORD()
    End Sub
    ''' <summary>
    ''' Every navigation method moves the LisNo selection and then reloads the shown invoice through
    ''' GetInvoiceShow.
    ''' </summary>
    Private Sub BTNFIRSTRECORD()
        LisNo.SelectedIndex = 0
        GetInvoiceShow()
    End Sub
    Private Sub BTNPREVIETRECORD()
        LisNo.SelectedIndex = LisNo.SelectedIndex - 1
        GetInvoiceShow()
    End Sub
    Private Sub BTNNEXTRECORD()
        LisNo.SelectedIndex = LisNo.SelectedIndex + 1
        GetInvoiceShow()
    End Sub
    Private Sub BTNLASTRECORD()
        LisNo.SelectedIndex = LisNo.Items.Count - 1
        GetInvoiceShow()
    End Sub


    ''' <summary>
    ''' Updates the position label and the navigation buttons from the LisNo selection. For example,
    ''' with 3 entries and index 0, the label shows 1 of 3, First and Previous are disabled, and
    ''' Next and Last are enabled. If the list is empty, the form fields are cleared. Exceptions are
    ''' ignored.
    ''' </summary>
    Private Sub RecordCount()
        Try
            Dim C, CurrentPos As Integer
            Dim FirstB As Boolean = False
            Dim LastB As Boolean = False
            C = LisNo.Items.Count
            CurrentPos = LisNo.SelectedIndex + 1
            RECORDSLABEL.Text = GetMsg("FromN") & CurrentPos.ToString & GetMsg("ToN") & C.ToString
            If LisNo.SelectedIndex > 0 Then
                FirstB = True
            End If
            If LisNo.SelectedIndex < LisNo.Items.Count - 1 Then LastB = True
            BtnFirst.Enabled = FirstB
            BtnPrevious.Enabled = FirstB
            BtnNext.Enabled = LastB
            BtnLast.Enabled = LastB
            If (C = 0) Then
                CLEARDATA()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub BtnFirst_Click(sender As Object, e As EventArgs) Handles BtnFirst.Click
        BTNFIRSTRECORD()
    End Sub
    Private Sub BTNCONTRALFALSE()

        BtnNext.Enabled = False
        BtnLast.Enabled = False
        BtnPrevious.Enabled = False
        BtnFirst.Enabled = False
    End Sub
    Private Sub BTNCONTRALTRUE()
        BtnNext.Enabled = True
        BtnLast.Enabled = True
        BtnPrevious.Enabled = True
        BtnFirst.Enabled = True
    End Sub


    ''' <summary>
    ''' Accepts only digits (48–57), '.' (46), Backspace (8) and '%' (37). Setting Handled on any
    ''' other key stops the character from reaching the box.
    ''' </summary>
    Private Sub TxtDiscountItems_KeyPress(sender As Object, e As KeyPressEventArgs)
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then

        ElseIf (Asc(e.KeyChar) = 46) Or (Asc(e.KeyChar) = 8) Then
        ElseIf (Asc(e.KeyChar) = 37) Then
        Else
            e.Handled = True
        End If


    End Sub

    ''' <summary>
    ''' Same digit filter for quantity and cost, but without '%'.
    ''' </summary>
    Private Sub TxtQty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtQty.KeyPress, TxtPriceCost.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then

        ElseIf (Asc(e.KeyChar) = 46) Or (Asc(e.KeyChar) = 8) Then
        Else
            e.Handled = True
        End If



    End Sub

    ''' <summary>
    ''' When a unit is chosen, TxtQtyFill gets that unit's Qty from UnitsItems for the current item
    ''' and branch, and TxtPriceCost gets the PricsItems price rounded to 3 decimals.
    ''' </summary>
    Private Sub CmbUnitName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbUnitName.SelectionChangeCommitted

        TxtQtyFill.Text = Val(GetEnter8("UnitsItems", "Qty", "ItemID", CmbItemNo.Text, "UnitID", CmbUnitName.SelectedValue, "BranchID", BranchID))
        TxtPriceCost.Text = Math.Round(Val(PricsItems(CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 2)), 3)
    End Sub


    ''' <summary>
    ''' Acts only in edit mode, which is when BtnSave is enabled. A click in the Delete column
    ''' removes the line after a Yes answer. A click anywhere else copies the line into the entry
    ''' controls. Exceptions are ignored.
    ''' </summary>
    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            If (BtnSave.Enabled = True) Then


                DeleteROW = ""
                DeleteROW = e.RowIndex.ToString

                If (e.ColumnIndex = DGVINVOICE.Columns("Delete").Index) Then
                    Dim Stest As String = MessageBox.Show(GetMsg("DeleteN"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
                    If Stest = vbYes Then
                        ' After a row is removed, FillData recalculates and FillPriceMatrila
                        ' rebuilds the component breakdown.
                        ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                        CType(DGVINVOICE.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                        FillData()
                        DeleteROW = ""
                        ClearText()
                        CmbItemNo.Focus()
                        FillPriceMatrila()
                    End If
                Else
                    ' Order matters here: the item is set first and its Leave handler runs, then
                    ' the unit and its handler, then the warehouse, and only then are the batches
                    ' loaded for that item and warehouse so the stored batch can be selected.
                    TxtIDDe.Text = DGVINVOICE.CurrentRow.Cells("ID").Value.ToString
                    CmbItemNo.Text = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
                    CmbItemNo_Leave(sender, e)
                    CmbUnitName.SelectedValue = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName.SelectedValue = DGVINVOICE.CurrentRow.Cells("WarehouseID").Value.ToString
                    GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                    CmbBatchNo.SelectedValue = DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString
                    TxtQty.Text = DGVINVOICE.CurrentRow.Cells("Quantity").Value.ToString
                    ' Overwrites the price that the unit handler just set, so the line's stored
                    ' CostPrice is shown instead of the current price.
                    TxtPriceCost.Text = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("CostPrice").Value.ToString), 3)
                    TxtQty.Focus()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handling this event keeps the grid from showing its default dialog when a cell value cannot
    ''' be displayed or converted.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub
    ''' <summary>
    ''' Maps the function keys to toolbar actions, but only when the matching button is enabled, so
    ''' each key follows the current mode. With no Return, the function gives False, and the key
    ''' still goes on to normal processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean


        If keyData = Keys.F8 Then

            If BtnDelete.Enabled = True Then
                DELETERECORDmESSGE()
            Else
            End If
        End If
        If keyData = Keys.F2 Then

            If BtnNew.Enabled = True Then
                NEWRECORD()
            Else
            End If
        End If
        If keyData = Keys.F6 Then

            If BtnUndo.Enabled = True Then
                BTNUNDORECORD()
            Else
            End If
        End If
        If keyData = Keys.F7 Then

            If BtnFind.Enabled = True Then
                BTNFINDRECORD()
            Else
            End If
        End If

        If keyData = Keys.F3 Then
            If BtnEdit.Enabled = True Then
                BTNEDITRECORD()
            Else
            End If
        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled = True Then
                BTNPRINTED()
            Else
            End If
        End If
        If keyData = Keys.F5 Then

            If BtnSave.Enabled = True Then
                BTNSAVEANDUPDATERECORD()
            Else
            End If
        End If
        If keyData = Keys.Escape Then


            If BtnExit.Enabled = True Then
                Me.Close()
            Else
            End If


        End If
    End Function
    ''' <summary>
    ''' Switches to browse mode. Editing buttons are off, the grid fills the form, and all text and
    ''' combo boxes are disabled before SetThisFormPermissions applies its own settings.
    ''' </summary>
    Private Sub BTNENABLEDTRUE()

        BtnUndo.Enabled = False
        BtnSave.Enabled = False
        BtnNew.Enabled = True
        BtnEdit.Enabled = True
        BtnExit.Enabled = True
        BtnFind.Enabled = True
        BtnDelete.Enabled = True
        BtnPrint.Enabled = True
        BtnPrintDe.Enabled = True
        DGVINVOICE.Dock = DockStyle.Fill

        DGVINVOICE.ColumnHeadersVisible = True
        BTNCONTRALTRUE()
        EnableFalseTextBox(Me)
        SetThisFormPermissions()
        TxtTime.Enabled = False
        TxtPriceCost.Visible = False
        DeleteROW = ""
        TxtInvoiceNo.ReadOnly = True
        CmbTypeInvoice.SelectedIndex = 0
        CmbTypeInvoice.Enabled = False
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
    End Sub
    ''' <summary>
    ''' Switches to edit mode. The grid docks at the bottom without headers, the inputs are enabled
    ''' and navigation is turned off. The invoice number is editable only when permission 737 is
    ''' granted, and the date only with 738.
    ''' </summary>
    Private Sub BtnEnableFalse()
        BtnSave.Enabled = True
        BtnUndo.Enabled = True
        BtnNew.Enabled = False
        BtnEdit.Enabled = False
        BtnExit.Enabled = False
        BtnFind.Enabled = False
        BtnDelete.Enabled = False
        BtnPrint.Enabled = False
        BtnPrintDe.Enabled = False
        DGVINVOICE.Dock = DockStyle.Bottom

        DGVINVOICE.ColumnHeadersVisible = False
        EnableTrueTextBox(Me)
        BTNCONTRALFALSE()
        If (ClsPer.HasPermission(PermissionString, 737) = False) Then
            TxtInvoiceNo.ReadOnly = True
        End If
        DTInvoice.Enabled = ClsPer.HasPermission(PermissionString, 738)
        TxtTime.Enabled = False
        TxtPriceCost.Visible = False
        ClearText()
        ' The invoice type is index 1 in edit mode and index 0 in browse mode, and the user cannot
        ' change it in either mode.
        CmbTypeInvoice.SelectedIndex = 1
        CmbTypeInvoice.Enabled = False
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
    End Sub

    ''' <summary>
    ''' Recurses into each child before testing its type, so boxes inside panels and tabs are
    ''' reached too. Only TextBox and ComboBox controls are changed.
    ''' </summary>
    Public Sub EnableFalseTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableFalseTextBox(ctrl)

            If TypeOf ctrl Is TextBox Then
                Dim txt As TextBox = DirectCast(ctrl, TextBox)
                txt.Enabled = False
            End If
            If TypeOf ctrl Is ComboBox Then
                Dim TxtComb As ComboBox = DirectCast(ctrl, ComboBox)
                TxtComb.Enabled = False
            End If
        Next
    End Sub
    Public Sub EnableTrueTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableTrueTextBox(ctrl)

            If TypeOf ctrl Is TextBox Then
                Dim txt As TextBox = DirectCast(ctrl, TextBox)
                txt.Enabled = True
            End If
            If TypeOf ctrl Is ComboBox Then
                Dim TxtComb As ComboBox = DirectCast(ctrl, ComboBox)
                TxtComb.Enabled = True
            End If
        Next
    End Sub


    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        NEWRECORD()
    End Sub

    ''' <summary>
    ''' Prepares a blank invoice. TxtID gets the next InvoiceCode, and TxtInvoiceNo gets the next
    ''' InvoiceID for FrmValue 26 within the branch and financial year.
    ''' </summary>
    Private Sub NEWRECORD()

        Try
            X = False
            CLEARDATA()
            TbD.Clear()
            TbR.Clear()
            TxtID.Text = MaxRecord2("AllInvoices", "InvoiceCode")
            TxtInvoiceNo.Text = MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 26, "BranchID", BranchID, "FinancialID", FinancialID)
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")
            TxtTime.Text = Format(Now, "HH:mm")
            ' BtnEnableFalse, called next, may set ReadOnly back to True when permission 737 is
            ' missing.
            TxtInvoiceNo.ReadOnly = False
            BtnEnableFalse()
            TabControl1.SelectedIndex = 0
            TxtInvoiceNo.Focus()
            TxtCustomerBalance.Text = 0
            CmbItemNo.Text = ""
            CmbItemName.Text = ""
            TxtInvoiceNo.SelectAll()


        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        End Try


    End Sub

    ''' <summary>
    ''' Unlike the recursive helpers, this clears only controls placed directly on the form, not
    ''' those nested in containers.
    ''' </summary>
    Private Sub CLEARDATA()
        For Each C As Control In Me.Controls
            If TypeOf C Is TextBox Or TypeOf C Is ComboBox Then
                C.Text = ""
            End If
        Next
        TsPeriodCustomer.Text = 0
        TxtCustomerBalance.Text = 0
        TsMaxCreditCustomers.Text = 0

    End Sub
    ''' <summary>
    ''' Sums column T over the component grid. Rows with no ItemIDR, such as the separator and total
    ''' rows from ADDTotal, are skipped, so totals are not counted twice.
    ''' </summary>
    Public Function SUMTotal(ByVal T As String)
        Dim TOTALQTY As Double = 0
        For Each row As DataGridViewRow In DGVINVOICER.Rows


            If IsDBNull(row.Cells("ItemIDR").Value) Then

            Else


                TOTALQTY = Val(row.Cells(T).Value) + Val(TOTALQTY)

            End If


        Next


        Return TOTALQTY
    End Function

    ''' <summary>
    ''' Sums column T over the item-line grid, skipping only cells that hold DBNull.
    ''' </summary>
    Public Function SUMTotalN(ByVal T As String)


        Dim TOTALQTY As Double = 0
        For Each row As DataGridViewRow In DGVINVOICE.Rows

            If IsDBNull(row.Cells(T).Value) Then

            Else

                TOTALQTY = Val(row.Cells(T).Value) + Val(TOTALQTY)
            End If


        Next
        SUMTotalN = TOTALQTY
        Return SUMTotalN
    End Function
    ''' <summary>
    ''' Appends a separator row and a total row to TbR. For example, component quantities 0.75 and
    ''' 1.5 give a total of 2.25, rounded to 2 decimals.
    ''' </summary>
    Private Sub ADDTotal()
        Try
            Dim Lis As DataRow = TbR.NewRow
            Lis("ItemName") = "================"
            Lis("Unit") = "====="
            TbR.Rows.Add(Lis)
            Lis = TbR.NewRow
            Lis("ItemName") = GetMsg("TotalN")
            Lis("QuantityR") = Math.Round(Val(SUMTotal("QuantityR")), 2)
            TbR.Rows.Add(Lis)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    ''' <summary>
    ''' Validations must pass, and the line grid must have rows, before SaveRecord runs.
    ''' </summary>
    Private Sub BTNSAVEANDUPDATERECORD()
        If Validations() Then
            If DGVINVOICE.Rows.Count > 0 Then

                SaveRecord()
            Else
                MessageBox.Show(GetMsg("ENTREITEMN"), GetMsg("HeaderRepN"))
                Return

            End If


        End If
    End Sub
    ''' <summary>
    ''' After the user confirms, a user without permission 581 must pass the PIN dialog. A result of
    ''' P = 0 cancels the delete.
    ''' </summary>
    Private Sub DELETERECORDmESSGE()
        If BtnDelete.Enabled = True Then
            If TxtID.Text <> "" Then
                Dim Stest As String = MessageBox.Show(GetMsg("DeleteDocN"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
                If Stest = vbYes Then

                    If Not ClsPer.HasPermission(PermissionString, 581) Then
                        Using Adminfrm As New Classes.FrmConfimPasswordPIN()
                        Adminfrm.ShowDialog()
                        If Adminfrm.P = 0 Then
                            Exit Sub
                        End If
                        End Using

                    End If
                    DeleteRecord()

                Else
                    Exit Sub
                End If
            Else
                MessageBox.Show(GetMsg("SelectDeleteDocN"), GetMsg("HeaderRepN"))

            End If
        End If
    End Sub
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        DELETERECORDmESSGE()

    End Sub

    ''' <summary>
    ''' Deletes the invoice through the Delete_AllInvioces stored procedure, records the action with
    ''' SaveAllTransferDoc, reloads LisNo for FrmValue 26 and moves to the last entry.
    ''' </summary>
    Private Sub DeleteRecord()

        Dim N As Integer

        Dim ConnectionString As New SqlConnection
        ConnectionString.ConnectionString = SqlConstring


        ConnectionString.Open()
        Dim Cm97 As New SqlCommand
        Cm97.Connection = ConnectionString
        Cm97.CommandType = CommandType.StoredProcedure
        Try
            Cm97.Parameters.Clear()


            Cm97.CommandText = "Delete_AllInvioces"

            Cm97.Parameters.Add("@InvoiceCode", System.Data.SqlDbType.Int).Direction = System.Data.ParameterDirection.Input
            ' CInt throws on text that is not a number. The Catch below shows that error, and
            ' nothing is deleted.
            Cm97.Parameters(0).Value = CInt(TxtID.Text)

            N = Cm97.ExecuteNonQuery

            SaveAllTransferDoc("حذف فك تجميع اصناف", 98, 2, TxtInvoiceNo.Text, BranchID, Val(0), Val(0), CStr(DGVINVOICE.Rows.Count), Val(0), DTInvoice.Text, "")
            ' The list is rebuilt before BTNLASTRECORD, so navigation uses the list without the
            ' deleted invoice.
            FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "26", LisNo, "", PermissionString)
            BTNLASTRECORD()
            Beep()
        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))

        End Try
        ' Runs whether or not the delete succeeded, because exceptions inside the Try are
        ' caught.
        Cm97.Dispose()
        ConnectionString.Close()

    End Sub
End Class
