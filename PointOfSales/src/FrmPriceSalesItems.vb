' Builds an item-level report of sales and sales-return prices from the ViewSalesPriceItems view,
' shows it in DGVINVOICE with a separator row and a totals row appended, and passes the same
' DataSet to a report form for printing. Load fills the lookup combos and may preselect a customer
' and an item from the shared CuID and ItemsNo values, which Account and GetItem set before the
' form opens. Shown then reads the user's permissions, runs the first search and clears those
' shared values. LoadDispaySearchAddItem adds one clause for each filter that is not "0" or blank
' and refills the form-level Tb. ADDTotal, SumTotal, the grid and the print routine all read that
' same DataSet.
Imports System.Data.SqlClient
Public Class FrmPriceSalesItems
    ''' <summary>
    ''' Shared helper used for settings, lookups, combo filling, messages and keyboard switching
    ''' throughout the form.
    ''' </summary>
    Dim Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' Holds the single result table "ViewSalesPriceItems". Each search clears and refills it, and
    ''' printing sends it as it stands, so a print always reflects the last search, including the
    ''' separator and totals rows.
    ''' </summary>
    Dim Tb As New DataSet
    ''' <summary>
    ''' Kept at form level and replaced on each search; only its select command is ever run here.
    ''' </summary>
    Private Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder

    Private Sub FrmPriceSalesItems_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The start date text comes from the "D" setting; the end date keeps its designer value.
        DTFrom.Text = Clsmain.GetSetting("D")
        ' The combos must be filled before any SelectedValue or SelectedIndex below is set, or
        ' those assignments have no rows to match.
        FillComboBoxes()
        CmbTypeInvoice.SelectedIndex = 0
        ' Index 3 maps to "Order By DateGr" in the search, so the first result is sorted by date.
        DUOrder.SelectedIndex = 3
        ' Index 0 maps to FrmValue=9 in the search, the value that double-click opens in
        ' FrmSalesInvoices.
        CmbTypeDoc.SelectedIndex = 0

        ' CuID is filled by Account before the form opens; when it is empty, the customer combo
        ' keeps the "0" value set by FillComboBoxes.
        If CuID <> "" Then
            If currentLanguage = "ar-Sa" Then
                ' The name column is chosen by UI language; any other language value leaves the
                ' text unchanged.
                CmbCustomerName.Text = Clsmain.GetEnter8("ProviderCustomers", "PCName", "ProviderCustomerID", CuID, "FrmValueCust", "0", "BranchID", BranchID)
            ElseIf currentLanguage = "en-Us" Then
                CmbCustomerName.Text = Clsmain.GetEnter8("ProviderCustomers", "PCNameEng", "ProviderCustomerID", CuID, "FrmValueCust", "0", "BranchID", BranchID)
            End If
        End If
        ' Runs after the customer is preselected so that the branch list matches that customer;
        ' with no customer, it is built for value 0.
        Call FillCustomer()
        ' ItemsNo is filled by GetItem before the form opens; the item name is looked up from the
        ' number in the language-specific column.
        If ItemsNo <> "" Then
            CmbItemNo.Text = ItemsNo
            If currentLanguage = "ar-Sa" Then
                CmbItemName.Text = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
            ElseIf currentLanguage = "en-Us" Then
                CmbItemName.Text = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
            End If
        End If

    End Sub
    Private Sub CmbItemNo_GotFocus(sender As Object, e As EventArgs) Handles CmbItemNo.GotFocus
        Try
            ' Any failure to change the keyboard layout is ignored, and focus proceeds normally.
            Clsmain.SetKeyboardLanguage("EN")
        Catch ex As Exception
        End Try
    End Sub
    Private Sub CmbItemNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                ' Pressing Ctrl opens the search dialog in mode "4"; after it closes, NOR carries
                ' the chosen code and NAMER its name.
                Dim frm As New BasicData.FrmSearchData
                frm.Frm = "4"
                frm.ShowDialog()
                ' As with the list searches, a result of "0" keeps the current item.
                If frm.NOR <> "0" Then
                    CmbItemNo.Text = frm.NOR
                    CmbItemName.Text = frm.NAMER
                End If
        End Select
    End Sub
    Private Sub CmbItemName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                ' Same dialog and result handling as the item-number box, so Ctrl works from
                ' either item field.
                Dim frm As New BasicData.FrmSearchData
                frm.Frm = "4"
                frm.ShowDialog()
                If frm.NOR <> "0" Then
                    CmbItemNo.Text = frm.NOR
                    CmbItemName.Text = frm.NAMER
                End If
        End Select
    End Sub
    Private Sub CmbGroups_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbGroups.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim frm As New BasicData.FrmSearchData
                frm.Frm = "10"
                frm.ShowDialog()
                If frm.NOR <> "0" Then
                    ' The combo is data-bound by filldataset, so setting SelectedValue selects the
                    ' row whose code equals the returned value.
                    Me.CmbGroups.SelectedValue = frm.NOR
                End If
        End Select
    End Sub
    Private Sub CmbClass_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbClass.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim frm As New BasicData.FrmSearchData
                frm.Frm = "11"
                frm.ShowDialog()
                If frm.NOR <> "0" Then
                    Me.CmbClass.SelectedValue = frm.NOR
                End If
        End Select
    End Sub
    Private Sub CmbCompany_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCompany.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim frm As New BasicData.FrmSearchData
                frm.Frm = "13"
                frm.ShowDialog()
                If frm.NOR <> "0" Then
                    Me.CmbCompany.SelectedValue = frm.NOR
                End If
        End Select
    End Sub

    Private Sub CmbItemName_GotFocus(sender As Object, e As EventArgs) Handles CmbItemName.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub
    Private Sub CmbCustomerName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCustomerName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim frm As New BasicData.FrmSearchData
                frm.Frm = "20"
                frm.ShowDialog()
                If frm.NOR <> "0" Then
                    Me.CmbCustomerName.SelectedValue = frm.NOR
                End If
        End Select
    End Sub
    Private Sub CmbNameSalesman_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameSalesman.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim frm As New BasicData.FrmSearchData
                frm.Frm = "26"
                frm.ShowDialog()
                If frm.NOR <> "0" Then
                    Me.CmbNameSalesman.SelectedValue = frm.NOR
                End If
        End Select
    End Sub
    Private Sub CmbCostCenter_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCostCenter.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim frm As New BasicData.FrmSearchData
                frm.Frm = "1"
                frm.ShowDialog()
                If frm.NOR <> "0" Then
                    Me.CmbCostCenter.SelectedValue = frm.NOR
                End If
                ' Unlike the other search handlers, this one returns focus to the cost-center box
                ' after the dialog closes.
                Me.CmbCostCenter.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Stores the item number in the shared ItemsNo for Load to read; Shown clears it afterwards.
    ''' No value is returned.
    ''' </summary>
    Function GetItem(ByVal ItemR As String)
        ItemsNo = ItemR
    End Function
    ''' <summary>
    ''' Stores the customer ID in the shared CuID for Load to read; Shown clears it afterwards. No
    ''' value is returned.
    ''' </summary>
    Function Account(ByVal AccR As String)
        CuID = AccR
    End Function
    ''' <summary>
    ''' Every combo is filled with a code, Arabic name and English name query through the same
    ''' DataSet and then reset to value 0. The search treats 0 as "no filter" for that field.
    ''' </summary>
    Sub FillComboBoxes()
        Dim SQL As String
        Dim ds As New DataSet

        ' Links the item number and item name boxes to an autocomplete source built by the helper.
        Clsmain.SetAutoComplete(CmbItemNo, CmbItemName, "")

        SQL = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=2"
        Clsmain.filldataset(CmbGroups, ds, SQL, "1")
        CmbGroups.SelectedValue = 0
        ' Only customers of the current branch with FrmValueCust=0 are listed.
        SQL = "SELECT ProviderCustomerID,PCName,PCNameEng FROM ProviderCustomers where BranchID=" & BranchID & " and FrmValueCust=0"
        Clsmain.filldataset(CmbCustomerName, ds, SQL, "1")
        CmbCustomerName.SelectedValue = 0
        SQL = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=17"
        Clsmain.filldataset(CmbClass, ds, SQL, "1")
        CmbClass.SelectedValue = 0
        SQL = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=1"
        Clsmain.filldataset(CmbUnit, ds, SQL, "1")
        CmbUnit.SelectedValue = 0

        SQL = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & ""
        Clsmain.filldataset(CmbCostCenter, ds, SQL, "1")
        CmbCostCenter.SelectedValue = 0
        ' A non-"0" CostCenterPosID locks the combo to that cost center, so every search for this
        ' user is restricted to it.
        If CostCenterPosID <> "0" Then
            CmbCostCenter.Enabled = False
            CmbCostCenter.SelectedValue = CostCenterPosID
        End If

        SQL = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=6"
        Clsmain.filldataset(CmbCompany, ds, SQL, "1")
        CmbCompany.SelectedValue = 0


        SQL = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where BranchID=" & BranchID & ""
        Clsmain.filldataset(CmbNameSalesman, ds, SQL, "1")
        CmbNameSalesman.SelectedValue = 0
        ' The salesman filter is locked the same way whenever SalesmanPosID is not "0".
        If SalesmanPosID <> "0" Then
            CmbNameSalesman.Enabled = False
            CmbNameSalesman.SelectedValue = SalesmanPosID
        End If

        SQL = "SELECT EmployeeCode,EmployeeNameA,EmployeeNameE FROM ViewEmployessStatus "
        Clsmain.filldataset(CmbEmpName, ds, SQL, "1")
        ' The employee combo is reset with the string "0", while the other combos use the number
        ' 0; the search compares against "0".
        CmbEmpName.SelectedValue = "0"

    End Sub
    ''' <summary>
    ''' Two permission IDs control the Show and Print buttons. The F4 shortcut checks
    ''' BtnPrint.Enabled, so it follows the same rule as the button.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        Dim ObjPermissions As New Classes.ClsPermissions
        If ObjPermissions.HasPermission(PermissionString, 179) = True Then
            BtnShow.Enabled = True
        Else
            BtnShow.Enabled = False
        End If
        If ObjPermissions.HasPermission(PermissionString, 180) = True Then
            BtnPrint.Enabled = True
        Else
            BtnPrint.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Enter moves focus as Tab does, F7 runs the search, F4 prints if printing is enabled, and
    ''' Escape closes the form.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
        If keyData = Keys.F7 Then
            LoadDispaySearchAddItem()
        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled = True Then BTNPRINTED()
        End If
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function
    ''' <summary>
    ''' The wait form is shown, and DoEvents lets it paint before the query blocks the UI thread.
    ''' </summary>
    Private Sub LoadDispaySearchAddItem()

        Dim frmPleas As New Classes.FrmPleaseWait
        frmPleas.Show()
        Application.DoEvents()

        Try
            Dim SQLN As String = ""
            Dim SQLR As String = ""
            Dim SQlOrder As String = ""
            Dim FromDateTime As String = ""
            Dim ToDateTime As String = ""

            ' Each date is joined to its time with a space and compared on the server against
            ' DateGr + ' ' + TimeIN as text.
            FromDateTime = DTFrom.Text & " " & FromTime.Text
            ToDateTime = DTTo.Text & " " & ToTime.Text

            ' The date range is applied only when neither date box shows just its bare "/  /"
            ' separators.
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                SQLR = SQLR & " And DateGr +' '+ TimeIN  BETWEEN @FromDateTime AND @ToDateTime"
            End If

            ' For each combo, "0" means no filter, so the empty Then branches add nothing.
            If Me.CmbGroups.SelectedValue = "0" Then
            Else
                Dim SQLTemp = ""
                ' The helper's result is placed inside an IN list for MDCodeGroup; the company
                ' filter does the same for MDCodeGroup1.
                Dim SQLRT As String = Clsmain.LoadTreeGroup(Me.CmbGroups.SelectedValue, SQLTemp, 2)
                SQLR = SQLR & " And MDCodeGroup  in (" & SQLRT & ") "
            End If

            If Me.CmbCompany.SelectedValue = "0" Then
            Else
                Dim SQLTemp = ""
                Dim SQLRT As String = Clsmain.LoadTreeGroup(Me.CmbCompany.SelectedValue, SQLTemp, 6)
                SQLR = SQLR & " And MDCodeGroup1  in (" & SQLRT & ") "
            End If

            ' Item number and item name go in as parameters. The name is wrapped in % on both
            ' sides and matched against both name columns, so "tea" becomes "%tea%".
            If CmbItemNo.Text.Trim <> "" Then
                SQLR = SQLR & " And ItemID = @ItemID "
            End If
            If CmbItemName.Text.Trim <> "" Then
                SQLR = SQLR & "  And (ItemName like @ItemName or ItemNameEng like @ItemName)"
            End If
            ' The class filter compares against the number 0 and places the selected code directly
            ' into the SQL text.
            If Me.CmbClass.SelectedValue = 0 Then
            Else
                SQLR = SQLR & "  And MDCodeGroup2=" & Me.CmbClass.SelectedValue & ""
            End If

            If Me.CmbCostCenter.SelectedValue = "0" Then
            Else
                Dim SQLTemp = ""
                Dim SQLRT As String = Clsmain.LoadTreeCostCenter(Me.CmbCostCenter.SelectedValue, SQLTemp)
                Dim SQLCostCenter As String = " And CostCenterID  in (" & SQLRT & ") "
                SQLR += SQLCostCenter
            End If

            If Me.CmbCustomerName.SelectedValue = "0" Then
            Else
                SQLR = SQLR & "  And PrCuID=" & Me.CmbCustomerName.SelectedValue & ""
            End If

            ' Index 0 adds no payment filter, index 1 adds PayType=0, and index 2 adds PayType=1.
            If Me.CmbTypeInvoice.SelectedIndex = 1 Then
                SQLR = SQLR & "  And PayType=0"
            ElseIf Me.CmbTypeInvoice.SelectedIndex = 2 Then
                SQLR = SQLR & "  And PayType=1"
            End If

            If Me.CmbNameSalesman.SelectedValue = "0" Then
            Else
                SQLR = SQLR & "  And SalesManCode= " & Me.CmbNameSalesman.SelectedValue & ""
            End If
            If Me.CmbUnit.SelectedValue = "0" Then
            Else
                SQLR = SQLR & "  And UnitID= " & Me.CmbUnit.SelectedValue & ""
            End If
            If Me.CmbBranchCustomer.SelectedValue = "0" Then
            Else
                SQLR = SQLR & "  And CustomerBranchID = " & Me.CmbBranchCustomer.SelectedValue & ""
            End If
            If Me.CmbEmpName.SelectedValue = "0" Then
            Else
                SQLR = SQLR & "  And EmployeeID= " & Me.CmbEmpName.SelectedValue & ""
            End If
            ' Index 0 limits rows to FrmValue=9 and index 1 to FrmValue=10; double-click opens the
            ' sales or the return form according to that same value.
            If CmbTypeDoc.SelectedIndex = 0 Then
                SQLR = SQLR & " and FrmValue=9"
            ElseIf CmbTypeDoc.SelectedIndex = 1 Then
                SQLR = SQLR & " and FrmValue=10"
            End If

            ' The ORDER BY text is appended to the filter and also kept in SQlOrder for
            ' ROW_NUMBER, so column S numbers rows in display order. With index 0, the highest
            ' price gets S=1.
            If DUOrder.SelectedIndex = 0 Then
                SQLR = SQLR & " Order By Price DESC"
                SQlOrder = "Order By Price DESC"
            ElseIf DUOrder.SelectedIndex = 1 Then
                SQLR = SQLR & " Order By Price  ASC"
                SQlOrder = "Order By Price  ASC"
            ElseIf DUOrder.SelectedIndex = 2 Then
                ' The cast sorts invoice IDs as numbers, so "10" follows "9" instead of "1".
                SQLR = SQLR & " ORDER BY Cast(InvoiceID as int) "
                SQlOrder = "ORDER BY Cast(InvoiceID as int)"
            ElseIf DUOrder.SelectedIndex = 3 Then
                SQLR = SQLR & " Order By DateGr"
                SQlOrder = "Order By DateGr"
            ElseIf DUOrder.SelectedIndex = 4 Then
                If currentLanguage = "ar-Sa" Then
                    SQLR = SQLR & " Order By PCName"
                    SQlOrder = "Order By PCName"
                ElseIf currentLanguage = "en-Us" Then
                    SQLR = SQLR & " Order By PCNameEng"
                    SQlOrder = "Order By PCNameEng"
                End If
            ElseIf DUOrder.SelectedIndex = 5 Then
                SQLR = SQLR & " Order By ItemID"
                SQlOrder = "Order By ItemID"
            Else
                If currentLanguage = "ar-Sa" Then
                    SQLR = SQLR & " Order By ItemName"
                    SQlOrder = "Order By ItemName"
                ElseIf currentLanguage = "en-Us" Then
                    SQLR = SQLR & " Order By ItemNameEng"
                    SQlOrder = "Order By ItemNameEng"
                End If
            End If

            Dim ItemName As String = ""
            Dim UnitName As String = ""
            Dim CustomerName As String = ""

            ' Language-specific columns are aliased to fixed names, so the grid columns and report
            ' fields are the same in either language.
            If currentLanguage = "ar-Sa" Then
                ItemName = "ItemName"
                UnitName = "Units"
                CustomerName = "PCName"
            ElseIf currentLanguage = "en-Us" Then
                ItemName = "ItemNameEng"
                UnitName = "UnitsEng"
                CustomerName = "PCNameEng"
            End If

            ' Price is the net minus discount, divided by quantity and rounded to two places, with
            ' 0 when quantity is 0. For example, net 105, discount 5 and quantity 4 give Price
            ' 25.00 and NetDetails 100; with tax 15, OtherPrice is 115.
            Ad = New SqlDataAdapter("SELECT ROW_NUMBER() OVER(" & SQlOrder & ") as S,InvNo as InvoiceID,DateGr,ItemID," & CustomerName & " as PCName," & ItemName & " as ItemName," & UnitName & " as Units,Quantity,QuantityBouns,case when Quantity=0 then 0 else Round(((NetDetails-DiscountDetails)/Quantity),2) End as Price" & _
                                    ", Round((NetDetails-DiscountDetails),2) as NetDetails,TaxDetails,Round((NetDetails-DiscountDetails+TaxDetails),2) as OtherPrice,FrmValue FROM " & _
                                    "ViewSalesPriceItems where BranchID=" & BranchID & "  " & SQLR & " ", SqlConstring)
            ' All four parameters are added on every search, even when their clauses were not put
            ' into the SQL text.
            Ad.SelectCommand.Parameters.AddWithValue("@FromDateTime", FromDateTime)
            Ad.SelectCommand.Parameters.AddWithValue("@ToDateTime", ToDateTime)
            Ad.SelectCommand.Parameters.AddWithValue("@ItemID", CmbItemNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@ItemName", "%" & CmbItemName.Text & "%")
            cmd = New SqlCommandBuilder(Ad)
            ' Clearing before Fill keeps rows from earlier searches, including their totals rows,
            ' from piling up in the table.
            Tb.Clear()
            Ad.Fill(Tb, "ViewSalesPriceItems")
            DGVINVOICE.DataSource = Tb.Tables("ViewSalesPriceItems")
            ' The totals are appended before MoveRow, so MoveRow lands on the totals row.
            ADDTotal()
            MoveRow()
        Catch ex As Exception
        End Try

        ' This runs after the try block whether or not the query succeeded, and the wait form is
        ' closed in both cases.
        Clsmain.DBOperation()
        frmPleas.Close()

    End Sub
    ''' <summary>
    ''' Sets the current cell to InvoiceID in the last row, which scrolls the grid to the bottom,
    ''' where ADDTotal places the totals.
    ''' </summary>
    Private Sub MoveRow()
        Try
            If Me.DGVINVOICE.Rows.Count > 0 Then
                Me.DGVINVOICE.CurrentCell = Me.DGVINVOICE.Item("InvoiceID", Me.DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Uses DataTable.Compute to sum the named column, passes the text through Val and rounds to
    ''' two places. An empty table yields DBNull, which becomes "" and Val turns into 0; any
    ''' exception also returns 0.
    ''' </summary>
    Function SumTotal(T As String)
        Try
            Return Math.Round(Val(Tb.Tables("ViewSalesPriceItems").Compute("Sum(" & T & ")", String.Empty).ToString), 2)
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Appends a separator row of "=" text and then a totals row labelled from message "TotalN".
    ''' The sums are taken before the totals row is added, so it is not counted in them, and the
    ''' separator's empty numeric cells are not counted either.
    ''' </summary>
    Private Sub ADDTotal()
        Try
            Dim NewRow As DataRow
            ' Price is left out of the totals; only quantities, net, tax and net plus tax are
            ' summed.
            NewRow = Tb.Tables("ViewSalesPriceItems").NewRow()
            NewRow("DateGr") = "======"
            NewRow("ItemID") = "==========="
            NewRow("Units") = "====="
            NewRow("PCName") = "==========="
            Tb.Tables("ViewSalesPriceItems").Rows.Add(NewRow)

            NewRow = Tb.Tables("ViewSalesPriceItems").NewRow()
            NewRow("ItemName") = Clsmain.GetMsg("TotalN")
            NewRow("Quantity") = SumTotal("Quantity")
            NewRow("QuantityBouns") = SumTotal("QuantityBouns")
            NewRow("NetDetails") = SumTotal("NetDetails")
            NewRow("OtherPrice") = SumTotal("OtherPrice")
            NewRow("TaxDetails") = SumTotal("TaxDetails")

            Tb.Tables("ViewSalesPriceItems").Rows.Add(NewRow)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Separator and totals rows have no InvoiceID, so double-clicking them does nothing. Real rows
    ''' open the matching form as an MDI sibling, positioned on this item and the invoice reference
    ''' that GetInvoiceRef resolves.
    ''' </summary>
    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        Try
            If DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString <> "" Then
                If Val(DGVINVOICE.CurrentRow.Cells("FrmValue").Value) = 9 Then
                    Dim FRMSaInvoices As New FrmSalesInvoices
                    ' A width setting of "0" keeps the form's designer width.
                    If Clsmain.GetSizeWForm("Sales") <> "0" Then
                        FRMSaInvoices.Width = Clsmain.GetSizeWForm("Sales")
                    End If
                    FRMSaInvoices.GetTypeAddj(DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString, Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString))
                    FRMSaInvoices.MdiParent = Me.MdiParent
                    FRMSaInvoices.Show()
                ElseIf Val(DGVINVOICE.CurrentRow.Cells("FrmValue").Value) = 10 Then
                    Dim frmr As New FrmReturnSalesInvoices
                    If Clsmain.GetSizeWForm("Sales") <> "0" Then
                        frmr.Width = Clsmain.GetSizeWForm("Sales")
                    End If
                    frmr.GetTypeAddj(DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString, Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString))
                    frmr.MdiParent = Me.MdiParent
                    frmr.Show()
                End If

            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Handling this event stops the grid from showing its default error dialog when a cell value
    ''' cannot be displayed.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As System.Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        Call LoadDispaySearchAddItem()
    End Sub
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        Call BTNPRINTED()
    End Sub
    ''' <summary>
    ''' The report file is chosen by language and by whether tax columns are wanted, and the title
    ''' by document type and date range. The current Tb, including the separator and totals rows, is
    ''' handed to the report unchanged.
    ''' </summary>
    Function BTNPRINTED()
        Try
            Dim FromDateTime As String = ""
            Dim ToDateTime As String = ""


            FromDateTime = DTFrom.Text & " " & FromTime.Text
            ToDateTime = DTTo.Text & " " & ToTime.Text

            Dim Path As String = ""
            Dim GridTitle As String = ""

            If currentLanguage = "ar-Sa" Then
                ' The checkbox that shows the tax columns in the grid also selects the tax version
                ' of the report file.
                If ChAddTax.Checked = True Then
                    Path = Application.StartupPath & "\SalesPriceItemsTax.rpt"
                Else
                    Path = Application.StartupPath & "\SalesPriceItems.rpt"
                End If
                If CmbTypeDoc.SelectedIndex = 0 Then
                    GridTitle = "تقرير حركة أسعار بيع الأصناف من تاريخ : " & FromDateTime & "  إلى تاريخ : " & ToDateTime & ""
                ElseIf CmbTypeDoc.SelectedIndex = 1 Then
                    GridTitle = "تقرير حركة أسعار مرتجعات بيع الأصناف من تاريخ : " & FromDateTime & " إلى تاريخ : " & ToDateTime & ""
                End If
            ElseIf currentLanguage = "en-Us" Then
                If ChAddTax.Checked = True Then
                    Path = Application.StartupPath & "\SalesPriceItemsTaxEng.rpt"
                Else
                    Path = Application.StartupPath & "\SalesPriceItemsEng.rpt"
                End If
                If CmbTypeDoc.SelectedIndex = 0 Then
                    GridTitle = " Report Of Price Sales Items From Date : " & FromDateTime & " To Date : " & ToDateTime & ""
                ElseIf CmbTypeDoc.SelectedIndex = 1 Then
                    GridTitle = " Report Of Price Return Sales Items From Date : " & FromDateTime & " To Date : " & ToDateTime & ""
                End If
            End If

            Dim objRpt As New Reports.ClsReport
            objRpt.SetvaluesForReport("", Tb, Path, "ViewSalesPriceItems")
            Dim frm As New Reports.FrmMainReport
            ' The title is the only text argument filled; the other three are passed as empty
            ' strings.
            frm.GetValue(2, GridTitle, "", "", "")
            frm.Show()
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Permissions are read here instead of in Load, and the first search runs automatically. CuID
    ''' and ItemsNo are cleared afterwards, once Load has used them, so the next form opened does
    ''' not inherit them.
    ''' </summary>
    Private Sub FrmPriceSalesItems_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        SetThisFormPermissions()
        LoadDispaySearchAddItem()
        CuID = ""
        ItemsNo = ""
    End Sub
    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click

    End Sub

    Private Sub CmbCustomerName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbCustomerName.SelectedIndexChanged
    End Sub
    Private Sub CmbCustomerName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbCustomerName.SelectionChangeCommitted
    End Sub
    ''' <summary>
    ''' Lists the branches of the customer currently selected in CmbCustomerName, then resets the
    ''' selection to 0, which the search treats as no branch filter.
    ''' </summary>
    Sub FillCustomer()
        Dim SQLN As String = ""
        Dim ds As New DataSet
        SQLN = "SELECT ID,PCName,PCName FROM CustomersBranch where BranchID=" & BranchID & " and CustomerID=" & Me.CmbCustomerName.SelectedValue & ""
        Clsmain.filldataset(CmbBranchCustomer, ds, SQLN, "1")
        CmbBranchCustomer.SelectedValue = 0
        CmbBranchCustomer.Enabled = True
    End Sub

    Private Sub CmbBranchCustomer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbBranchCustomer.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Switches between showing the tax columns and showing the customer name. Nothing changes
    ''' until the grid has a current row, that is, until a search has returned data.
    ''' </summary>
    Private Sub ChAddTax_CheckedChanged(sender As Object, e As EventArgs) Handles ChAddTax.CheckedChanged
        Try
            If DGVINVOICE IsNot Nothing Then
                If DGVINVOICE.CurrentRow IsNot Nothing Then
                    If ChAddTax.Checked = False Then
                        DGVINVOICE.Columns("OtherPrice").Visible = False
                        DGVINVOICE.Columns("TaxDetails").Visible = False
                        DGVINVOICE.Columns("PCName").Visible = True
                    Else
                        DGVINVOICE.Columns("OtherPrice").Visible = True
                        DGVINVOICE.Columns("TaxDetails").Visible = True
                        DGVINVOICE.Columns("PCName").Visible = False
                    End If
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub CmbEmpName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbEmpName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim frm As New BasicData.FrmSearchData
                frm.Frm = "9"
                frm.ShowDialog()
                If frm.NOR <> "0" Then
                    Me.CmbEmpName.SelectedValue = frm.NOR
                End If
        End Select
    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub

    Private Sub CmbEmpName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbEmpName.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Rebuilds the branch list whenever focus leaves the customer box, so the branch choices
    ''' always belong to the customer shown there.
    ''' </summary>
    Private Sub CmbCustomerName_Leave(sender As Object, e As EventArgs) Handles CmbCustomerName.Leave
        Call FillCustomer()
    End Sub
End Class
