Imports PointOfSales.Classes
Imports PointOfSales.ClassesBasicData
Imports EInvoiceZatca.EInvoiceZatcaMoudle
Imports PointOfSales.ClsSetting
Imports PointOfSales.Classes.clsMyInvoices
Imports PointOfSales.Classes.ClsSjobOrders
Imports PointOfSales.Reports
Imports System.Data.SqlClient
Imports Classes.Clsmain
Imports PointOfSales.ClsReports
Imports System.IO.Ports
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FrmInvoiceJobOrder
    Inherits Form

    ''' <summary>
    ''' Reads the component rows of the product item given by ItemID and UnitID from View_ItemsJoin
    ''' for this branch. When NewR is "0", each component becomes a new line in TbD. Otherwise the
    ''' matching component line already in the grid is found through IsValisJoin and its quantity,
    ''' total, tax and net are recomputed. Any exception is shown in a message box, and rows handled
    ''' before it stay as they are.
    ''' </summary>
    Public Sub loadDispalyItemJoin(ByVal ItemID As String, ByVal UnitID As String, ByVal Qty As String, ByVal WarID As String, ByVal NewR As String, ByVal BatchNo As String)
        Try

            Dim NameF As String = ""
            ' Picks the item-name column for the current language. That column's text is placed
            ' straight into the SELECT list below.
            If (currentLanguage = "ar-Sa") Then
                NameF = "ItemName"
            ElseIf (currentLanguage = "en-Us") Then
                NameF = "ItemNameEng"
            End If
            ' Only the exact text "0" is raised to 1. That way a zero quantity does not zero every
            ' component quantity that is scaled by it.
            If Qty = "0" Then
                Qty = "1"
            End If
            ' The value from GetPrice(0) and WarID are spliced into the SELECT as the PriceJ and
            ' WareHouseIDJ expressions, so every component row gets the same price expression and
            ' warehouse.
            Dim Pric As String = GetPrice(0)
            Dim DisItem As String = ""


            Using conn As New SqlConnection(SqlConstring)
                If conn.State = ConnectionState.Closed Then conn.Open()
                Dim COM = New SqlCommand
                COM.Connection = conn
                Dim AddItems As Short = 0
                ' QuantityJ is the component's per-unit Quantity times the product quantity,
                ' computed in SQL. For example, 2 per unit × Qty 3 gives 6.
                COM.CommandText = "SELECT ItemID  As ItemIDJ,UnitID as UnitIDJ," & NameF & " as ItemName," & WarID & " as WareHouseIDJ,(Quantity*" & Qty & ") as QuantityJ,Quantity, Qty as QuantityFullJ,JoinItem As JoinItemID,JoinUnitID," & Pric & " as PriceJ,UnitPriceAverage as CostPriceJ,HidePriceJoin,HidePriceMain,AmountVan,BatchNo,TaxCode   FROM View_ItemsJoin  where BranchID= " & BranchID & " And JoinItem=@ItemID And JoinUnitID=@UnitID and JoinItem in (Select ItemID from items where TypeItems<>5) "
                COM.Parameters.AddWithValue("@ItemID", ItemID)
                COM.Parameters.AddWithValue("@UnitID", UnitID)
                Dim Rdr As SqlDataReader = COM.ExecuteReader()
                While Rdr.Read()

                    If NewR = "0" Then
                        Dim ddwo As DataRow = TbD.NewRow
                        ddwo.Item("ItemID") = Rdr("ItemIDJ").ToString
                        ' A component with a batch shows as "Name # Batch" in the item-name cell.
                        If (Rdr.Item("BatchNo").ToString = "") Then
                            ddwo.Item("CmbItemNameD") = Rdr("ItemName").ToString
                        Else
                            ddwo.Item("CmbItemNameD") = Rdr("ItemName").ToString + " # " + Rdr("BatchNo").ToString
                        End If
                        ddwo.Item("UnitID") = Rdr("UnitIDJ").ToString
                        ddwo.Item("WarehouseID") = Rdr("WareHouseIDJ").ToString

                        ddwo.Item("Quantity") = Rdr("QuantityJ").ToString
                        ddwo.Item("QuantityBouns") = 0

                        ' When HidePriceJoin is set, the price is 0, so the line's total, tax and
                        ' net below all come out 0.
                        If Not CBool(Rdr("HidePriceJoin").ToString) Then
                            ddwo.Item("Price") = Math.Round(Val(Rdr("PriceJ").ToString), 4)

                        Else
                            ddwo.Item("Price") = 0
                        End If



                        ' Total = quantity × price, rounded to 4 places. For example, 6 × 2.5 =
                        ' 15.
                        ddwo.Item("TotalDetails") = Math.Round(Val(ddwo.Item("Quantity")) * Val(ddwo.Item("Price")), 4)

                        ddwo.Item("DiscountDetails") = 0
                        ' Tax is total × AmountVan percent, rounded to 4 places and then
                        ' multiplied by ProTax and BranchProTax, so either one being 0 removes the
                        ' tax. For example, 15 × 15 × 0.01 = 2.25, giving a net of 17.25.
                        ddwo.Item("TaxDetails") = Math.Round((Val(ddwo.Item("TotalDetails") * Val(Rdr("AmountVan").ToString) * 0.01)), 4) * Val(ProTax) * Val(BranchProTax)
                        ' The stored rate is also multiplied by both tax flags, so it reads 0
                        ' whenever tax is switched off.
                        ddwo.Item("TaxPerItem") = Math.Round((Val(Rdr("AmountVan").ToString)), 2) * Val(ProTax) * Val(BranchProTax)

                        ddwo.Item("NetDetails") = Math.Round(Val(ddwo.Item("TotalDetails")) + Val(ddwo.Item("TaxDetails")), 4)
                        ddwo.Item("QuantityFull") = Val(Rdr("QuantityFullJ").ToString)

                        ddwo.Item("CostPrice") = Math.Round(Val(Rdr("CostPriceJ").ToString), 4)
                        ddwo.Item("OtherPrice") = 0
                        ddwo.Item("OfferItem") = 0
                        ' ProductItem holds the parent item ID. IsValisJoin and IsValisProPrint
                        ' treat any value other than "0" as a component line.
                        ddwo.Item("ProductItem") = Rdr("JoinItemID").ToString
                        ddwo.Item("SerialNo") = ""
                        ddwo.Item("NotesItem") = ""

                        ddwo.Item("EmployeeID") = EmpID
                        ddwo.Item("BatchNo") = Rdr("BatchNo").ToString
                        ddwo.Item("SpeciaQty") = Val(Rdr("Quantity").ToString)
                        ddwo.Item("UnitSpID") = Rdr("JoinUnitID").ToString
                        ' ItemSpID takes the BatchNo argument and UnitSpID the parent unit.
                        ' Together with ProductItem they tie the component to one parent line, and
                        ' IsValisJoin matches on them.
                        ddwo.Item("ItemSpID") = BatchNo

                        ' With tax switched off, TaxCode is forced to "Z". ItemTaxCode keeps the
                        ' item's own code either way.
                        If Val(ProTax) = 0 Or Val(BranchProTax) = 0 Then
                            ddwo.Item("TaxCode") = "Z"
                        Else
                            ddwo.Item("TaxCode") = Rdr("TaxCode").ToString
                        End If

                        ddwo.Item("AmountVan") = Math.Round(Val(Rdr("AmountVan").ToString), 2)
                        ddwo.Item("ItemTaxCode") = Rdr("TaxCode").ToString

                        TbD.Rows.Add(ddwo)
                        ' The grid is rebound after each added row.
                        DGVINVOICE.DataSource() = TbD


                    Else

                        ' An empty index means no grid line matches this component, so the row is
                        ' skipped and no line is added on this path.
                        Dim indexJ As String = IsValisJoin(Rdr("ItemIDJ").ToString, Rdr("UnitIDJ").ToString, Rdr("WareHouseIDJ").ToString, Rdr.Item("BatchNo").ToString, BatchNo, ItemID, UnitID)
                        If indexJ = "" Then Continue While
                        Dim indexI As Integer = CInt(indexJ)
                        ' The quantity is replaced with the newly scaled QuantityJ, not added to.
                        ' The price already in the grid is kept.
                        DGVINVOICE.Rows(indexI).Cells("Quantity").Value = Val(Rdr("QuantityJ").ToString)

                        DGVINVOICE.Rows(indexI).Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.Rows(indexI).Cells("Quantity").Value) * Val(DGVINVOICE.Rows(indexI).Cells("Price").Value), 4)
                        ' On this path the tax base is total minus the line's discount. For
                        ' example, with total 15, discount 5 and rate 15: (15 − 5) × 0.15 = 1.5,
                        ' and net = 15 − 5 + 1.5 = 11.5.
                        DGVINVOICE.Rows(indexI).Cells("TaxDetails").Value = Math.Round((Val(DGVINVOICE.Rows(indexI).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(indexI).Cells("DiscountDetails").Value)) * Val(Rdr("AmountVan").ToString) * 0.01, 4) * Val(ProTax) * Val(BranchProTax)
                        DGVINVOICE.Rows(indexI).Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.Rows(indexI).Cells("TotalDetails").Value) - Val(DGVINVOICE.Rows(indexI).Cells("DiscountDetails").Value) + Val(DGVINVOICE.Rows(indexI).Cells("TaxDetails").Value), 4)

                    End If
                End While
                ' The command is disposed before the reader is closed. The connection is closed by
                ' the Using block.
                COM.Dispose()
                Rdr.Close()
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns, as text, the index of the first component grid row whose item, unit, warehouse,
    ''' batch, ItemSpID, ProductItem and UnitSpID all equal the arguments. Returns "" when nothing
    ''' matches or an exception occurs.
    ''' </summary>
    Public Function IsValisJoin(ByVal It As String, ByVal Un As String, ByVal Wr As String, ByVal Ba As String, ByVal PrBa As String, ByVal ItemJoID As String, ByVal UnitJoID As String) As String
        Dim Num As String
        Try
            Num = ""
            For Each rowR As DataGridViewRow In DGVINVOICE.Rows
                If rowR.Cells("ProductItem").Value <> "0" Then
                    If rowR.Cells("ItemID").Value = It And rowR.Cells("UnitID").Value = Un And rowR.Cells("WareHouseID").Value = Wr And rowR.Cells("BatchNo").Value = Ba And rowR.Cells("ItemSpID").Value = PrBa And rowR.Cells("ProductItem").Value = ItemJoID And rowR.Cells("UnitSpID").Value = UnitJoID Then

                        Num = rowR.Cells("ItemID").RowIndex.ToString
                        Exit For
                    End If

                End If
            Next
        Catch ex As Exception

        End Try

        Return Num
    End Function
    ''' <summary>
    ''' Returns "1" when any grid row has ProductItem other than "0", and "" otherwise or on an
    ''' exception. BTNPRINTED uses this to decide whether to ask about printing component lines.
    ''' </summary>
    Public Function IsValisProPrint() As String
        Dim Num As String
        Try
            Num = ""
            For Each rowR As DataGridViewRow In DGVINVOICE.Rows
                If rowR.Cells("ProductItem").Value <> "0" Then
                    Num = "1"
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
        Return Num
    End Function
    ''' <summary>
    ''' Makes the first cell of the last grid row current. Exceptions are ignored.
    ''' </summary>
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then

                Dim RowIndex As Integer = DGVINVOICE.Rows.Count - 1
                DGVINVOICE.CurrentCell = DGVINVOICE(0, RowIndex)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Does the same on DGVINVOICER. The argument is not read.
    ''' </summary>
    Private Sub MoveRow1(i As Integer)
        Try
            If DGVINVOICER.Rows.Count > 0 Then
                Dim RowIndex As Integer = DGVINVOICER.Rows.Count - 1
                DGVINVOICER.CurrentCell = DGVINVOICER(0, RowIndex)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Renumbers column S from 1 on every add, skipping the new-row placeholder. For example, three
    ''' data rows get 1, 2 and 3 whatever rows were added.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim i As Integer = 1
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                ' Check if the row is the new row placeholder
                If Not row.IsNewRow Then
                    row.Cells("S").Value = i
                    i += 1
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The report form gets this form's MDI parent before this form is closed.
    ''' </summary>
    Public Sub BTNFINDRECORD()
        Dim frm As New FrmReportOfBookingCustomer()
        frm.MdiParent = Me.MdiParent
        Me.Close()
        frm.Show()
    End Sub
    Private Sub BtnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFind.Click
        BTNFINDRECORD()
    End Sub

    ''' <summary>
    ''' The main invoice prints first, then the received-items report. The second prints nothing
    ''' when DGVINVOICER is empty.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click

        BTNPRINTED()
        BTNPRINTEDRECIVED()
    End Sub
    ''' <summary>
    ''' Prints the booking invoice through the report viewer. The copy counter goes up first and is
    ''' rolled back, with the button re-enabled, if anything throws.
    ''' </summary>
    Public Function BTNPRINTED()
        Try

            Dim Str As String = ""
            ' Single quotes are doubled because the ID is joined into the query text.
            Dim InvoiceCodeValue As String = TxtID.Text.Replace("'", "''")
            Dim ph As New Reports.DSReport
            ' The incremented count is what the viewer receives as CopyNo below.
            LblCopyNo.Text = Val(LblCopyNo.Text) + 1
            BtnPrint.Enabled = False

            ' When component lines exist, answering Yes prints them too and No limits the report
            ' to ProductItem='0' rows. Every branch keeps OfferItem='0', so the OfferItem='1' rows
            ' printed by BTNPRINTEDRECIVED are left out.
            If IsValisProPrint() = "1" Then
                If MessageBox.Show(GetMsg("ItemJoinPrint"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Str = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode='" & InvoiceCodeValue & "'  and BranchID='" & BranchID & "' and OfferItem='0' Order By ID"
                Else
                    Str = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode='" & InvoiceCodeValue & "'  and BranchID='" & BranchID & "' and ProductItem='0' and OfferItem='0' Order By ID"
                End If
            Else
                Str = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode='" & InvoiceCodeValue & "'  and BranchID='" & BranchID & "' and OfferItem='0' Order By ID"
            End If

            Dim ReportName As String = ""

            ' A language other than the two shown leaves ReportName empty.
            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath() & "\BookingInvoice.rpt"
            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath() & "\BookingInvoiceEng.rpt"
            End If
            Dim R As New Reports.ClsReport
            R.SetvaluesForReport(Str, ph, ReportName, "ViewAllInvoice_InvoiceDetails")
            Dim FrmReportView As New Reports.FrmMainReport
            FrmReportView.CopyNo = Val(LblCopyNo.Text)

            FrmReportView.FrmValueDetials = "JobOrderNo" & BranchCodeNo & "_" & TxtInvoiceNo.Text

            If currentLanguage = "ar-Sa" Then
                ' The remaining amount is converted to words in the main and fractional currency
                ' names and passed to the viewer.
                FrmReportView.GetValueHi(14, tafketArb(GetDis(TxtRemain.Text), CurrName, PartCurr), True)

            ElseIf currentLanguage = "en-Us" Then
                FrmReportView.GetValueHi(14, tafketEng(GetDis(TxtRemain.Text), CurrName, PartCurr), True)
            End If
            FrmReportView.Show()

            Clsmain.UpdateCopayInNo(TxtInvoiceNo.Text, BranchID, "30")
            BtnPrint.Enabled = True

            ' Without permission 787, the button is disabled again once the copy count is above 0,
            ' so only the first print is allowed.
            If ClsPer.HasPermission(PermissionString, 787) = False Then
                If Val(LblCopyNo.Text) > 0 Then
                    BtnPrint.Enabled = False
                End If
            End If

        Catch ex As Exception
            LblCopyNo.Text = Val(LblCopyNo.Text) - 1
            BtnPrint.Enabled = True
            MessageBox.Show(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Prints the OfferItem='1' rows with the receive report, and only when DGVINVOICER has rows.
    ''' This query has no ORDER BY.
    ''' </summary>
    Public Function BTNPRINTEDRECIVED()
        Try
            If DGVINVOICER.Rows.Count > 0 Then
                Dim Str As String = ""
                Dim ph As New Reports.DSReport
                Dim InvoiceCodeValue As String = TxtID.Text.Replace("'", "''")
                Str = "Select InvNo as InvoiceID ,* from ViewAllInvoice_InvoiceDetails where InvoiceCode='" & InvoiceCodeValue & "'  and BranchID='" & BranchID & "' and OfferItem='1'"

                Dim ReportName As String = ""
                If currentLanguage = "ar-Sa" Then
                    ReportName = Application.StartupPath() & "\BookingInvoiceReceive.rpt"
                ElseIf currentLanguage = "en-Us" Then
                    ReportName = Application.StartupPath() & "\BookingInvoiceReceiveEng.rpt"
                End If
                Dim Re As New Reports.ClsReport
                Re.SetvaluesForReport(Str, ph, ReportName, "ViewAllInvoice_InvoiceDetails")
                Dim FrmReportView As New Reports.FrmMainReport
                If currentLanguage = "ar-Sa" Then
                    ' Both languages pass the same arguments. Only the report file differs.
                    FrmReportView.GetValue(2, "", "", "", "")
                ElseIf currentLanguage = "en-Us" Then
                    FrmReportView.GetValue(2, "", "", "", "")
                End If
                FrmReportView.Show()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Function
    Private Sub CmbNameCustomers_GotFocus(sender As Object, e As EventArgs) Handles CmbNameCustomers.GotFocus
        If currentLanguage = "ar-Sa" Then
            SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            SetKeyboardLanguage("EN")
        End If
    End Sub
    ''' <summary>
    ''' Enter is suppressed so it produces no key press in these controls.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtInvoiceNo.KeyDown, CmbTypeInvoice.KeyDown, CmbFund.KeyDown, CmbNameCustomers.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' Lets through only digits, Enter (13), character 0 and Backspace (8). Any other character is
    ''' dropped.
    ''' </summary>
    Private Sub TxtAdjuNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtInvoiceNo.KeyPress, TxtSalesmanNo.KeyPress
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Looks up CmbItemNo's text as a unit barcode when Ty is "0", or as a batch number otherwise.
    ''' On a hit it fills the item, unit, warehouse, batch and tax rate and returns True. No hit or
    ''' an exception returns False.
    ''' </summary>
    Public Function GetBarcodeUnitItems(Ty As String) As Boolean
        Try
            GetBarcodeUnitItems = False
            Using conn As New SqlConnection(SqlConstring)

                Dim com As New SqlCommand
                com.Connection = conn
                If conn.State = ConnectionState.Closed Then conn.Open()
                If Ty = "0" Then
                    com.CommandText = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  UnitBarcode=@Code and BranchID=" & BranchID & ""
                Else
                    com.CommandText = "SELECT ItemID,ItemName,ItemNameEng,UnitID,BatchNo,AmountVan FROM ViewIndexOfItems WHERE  BatchNo=@Code and BranchID=" & BranchID & ""
                End If
                com.Parameters.AddWithValue("@Code", CmbItemNo.Text)
                Dim rd As SqlDataReader = com.ExecuteReader()

                If rd.Read Then
                    ' CmbItemNo is overwritten with the item ID, so the unit and warehouse lists
                    ' below are filled for the item and not for the scanned code.
                    CmbItemNo.Text = rd("ItemID").ToString
                    If currentLanguage = "ar-Sa" Then
                        CmbItemName.Text = rd("ItemName").ToString
                        FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    ElseIf currentLanguage = "en-Us" Then
                        CmbItemName.Text = rd("ItemNameEng").ToString
                        FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", CmbUnitName)
                        FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                    End If
                    ' The tax rate becomes 0 when either tax flag is 0.
                    TxtTaxPerItem.Text = Val(rd("AmountVan").ToString) * Val(ProTax) * Val(BranchProTax)

                    ' The unit is selected only after its list is filled above, so the value can
                    ' be found.
                    CmbUnitName.SelectedValue = rd("UnitID").ToString

                    ' The warehouse can be chosen when there is no salesman or the salesman's
                    ' goods setting is 0. A set WarehousePosID then locks it to that warehouse. In
                    ' every other case the field shows a message text with value 0.
                    If CmbNameSalesman.SelectedValue = "0" Or (CmbNameSalesman.SelectedValue <> "0" And Clsmain.GetSalesmanHisGoods(CmbNameSalesman.SelectedValue, BranchID) = 0) Then
                        If currentLanguage = "ar-Sa" Then
                            FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                        ElseIf currentLanguage = "en-Us" Then
                            FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, CmbWarehoseName)
                        End If
                        CmbWarehoseName.Enabled = True
                        CmbWarehoseName.DropDownStyle = ComboBoxStyle.DropDownList
                        If WarehousePosID <> "0" Then
                            CmbWarehoseName.Enabled = False
                            CmbWarehoseName.SelectedValue = WarehousePosID
                        End If
                    Else
                        CmbWarehoseName.Enabled = False
                        CmbWarehoseName.DropDownStyle = ComboBoxStyle.Simple
                        CmbWarehoseName.Text = GetMsg("SalesmanWareN")
                        CmbWarehoseName.SelectedValue = 0
                    End If
                    ' The batch list depends on the chosen warehouse, so it is loaded only after
                    ' the warehouse is settled. Then the batch from the barcode row is selected.
                    Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                    CmbBatchNo.SelectedValue = rd("BatchNo").ToString
                    GetBarcodeUnitItems = True
                End If
                com.Dispose()
                rd.Close()
            End Using
        Catch ex As Exception

        End Try
    End Function

    Private Sub CmbItemNo_GotFocus(sender As Object, e As EventArgs) Handles CmbItemNo.GotFocus, CmbItemNoMr.GotFocus
        Try
            Clsmain.SetKeyboardLanguage("EN")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Enter goes to the net field when it is editable, otherwise to the add button.
    ''' </summary>
    Private Sub TxtTaxPerItem_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtTaxPerItem.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                If TxtNetItems.ReadOnly = False Then
                    TxtNetItems.Focus()
                Else
                    BtnAddItem.Focus()
                End If

        End Select
    End Sub

End Class
