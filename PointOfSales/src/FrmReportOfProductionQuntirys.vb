' Builds an on-screen and printable quantity report from invoices with FrmValue 23 in the current
' branch and financial year, one row per invoice, item and unit. Load fills the filter combos and
' applies permissions, and Shown runs the first search. FillGridSearch turns the filters into a
' WHERE clause and fills the shared DataSet Tb under the table name
' "ViewAllInvoice_InvoiceDetailsBranches". It then derives NetQuantity through SumQty, can drop
' zero-net rows, binds the grid and appends a separator row and a totals row. Printing hands that
' same Tb to the report classes, so it shows whatever the last search left there.
Imports System.Data.SqlClient
Imports Classes
Imports BasicData
Public Class FrmReportOfProductionQuntirys

    Dim Clsmain As New ClsClasses
    '=======================================
    Dim Tb As New DataSet
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    '=======================================

    Private Sub FrmReportOfProductionQuntirys_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The default start date is read from stored setting "D".
        DTFrom.Text = Clsmain.GetSetting("D")
        FillComboBoxes()
        ' PermissionString must be loaded before SetThisFormPermissions, which reads it.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        SetThisFormPermissions()
        ' Index 0 of CmbType applies no pay-type filter in FillGridSearch, and index 0 of DUOrder
        ' sorts by numeric invoice number.
        CmbType.SelectedIndex = 0
        DUOrder.SelectedIndex = 0

    End Sub

    Private Sub CmbBranchName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbBranchName.KeyUp
        ' Any error in the search dialog is ignored, so a failed lookup leaves the combo
        ' unchanged.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FrmSearchData As New FrmSearchData
                FrmSearchData.Frm = 16
                FrmSearchData.ShowDialog()
                ' A NOR of "0" means the dialog closed without a pick, so the current selection is
                ' kept.
                If FrmSearchData.NOR <> "0" Then
                    CmbBranchName.SelectedValue = FrmSearchData.NOR

                End If
        End Select
    End Sub

    Private Sub CmbNameCustomers_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameCustomers.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FrmSearchData As New FrmSearchData
                ' Search mode 20 fills the customer combo, while mode 16 above fills the branch
                ' combo.
                FrmSearchData.Frm = 20
                FrmSearchData.ShowDialog()
                If FrmSearchData.NOR <> "0" Then
                    CmbNameCustomers.SelectedValue = FrmSearchData.NOR

                End If
        End Select
    End Sub

    Private Sub CmbItemNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemNo.GotFocus
        Try
            ' Item numbers are typed with the English keyboard layout, and a failure to switch
            ' layouts is ignored.
            Clsmain.SetKeyboardLanguage("EN")
        Catch ex As Exception

        End Try


    End Sub
    Private Sub CmbItemNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FrmSearchData As New FrmSearchData
                ' Both item fields open the same search (mode 5) and fill both the number and the
                ' name, so they stay paired.
                FrmSearchData.Frm = 5
                FrmSearchData.ShowDialog()
                ' As with the branch and customer searches, the result is copied only when an item
                ' was picked.
                If FrmSearchData.NOR <> "0" Then
                    CmbItemNo.Text = FrmSearchData.NOR
                    CmbItemName.Text = FrmSearchData.NAMER
                End If

        End Select
    End Sub

    Private Sub CmbItemName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FrmSearchData As New FrmSearchData
                FrmSearchData.Frm = 5
                FrmSearchData.ShowDialog()
                If FrmSearchData.NOR <> "0" Then
                    CmbItemNo.Text = FrmSearchData.NOR
                    CmbItemName.Text = FrmSearchData.NAMER
                End If

        End Select
    End Sub

    Public Sub FillComboBoxes()
        '=============================================================
        Dim strSQL As String
        '=============================================================
        Dim CustomersDs As New DataSet
        strSQL = "SELECT ProviderCustomerID,PCName,PCNameEng FROM ProviderCustomers where BranchID=" & BranchID & " and FrmValueCust=0"
        Clsmain.filldataset(CmbNameCustomers, CustomersDs, strSQL, "1")
        ' A SelectedValue of 0 is read by FillGridSearch as "all customers", so no customer filter
        ' applies until one is chosen.
        CmbNameCustomers.SelectedValue = 0
        '=============================================================
        Clsmain.SetAutoComplete(CmbItemNo, CmbItemName, "")
        '=============================================================
        Dim UnitDs As New DataSet
        strSQL = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=12"
        ' The value chosen here filters the UpdatePrice column of the invoices.
        Clsmain.filldataset(CmbStats, UnitDs, strSQL, "1")
        CmbStats.SelectedValue = 0
        '=============================================================
        strSQL = "SELECT BWCode,BWBrWaName,BWBrWaNameEng FROM BranchsAndWarehouse where BWType=0"
        Clsmain.filldataset(CmbBranchName, UnitDs, strSQL, "1")
        ' Defaults to the logged-in branch; the chosen value filters the OrderPurchase column, and
        ' 0 would mean no filter.
        CmbBranchName.SelectedValue = CInt(BranchID)
    End Sub
    Private Sub SetThisFormPermissions()
        Dim p As New ClsPermissions
        ' Permission codes 459 and 460 gate the buttons, and ProcessCmdKey checks the same Enabled
        ' flags, so F7 and F4 follow the same rule.
        BtnShow.Enabled = p.HasPermission(PermissionString, 459)
        BtnPrint.Enabled = p.HasPermission(PermissionString, 460)

    End Sub

    ''' <summary>
    ''' Sums a column of the result table through DataTable.Compute and rounds it to 2 places;
    ''' Compute skips null cells, and an empty table yields an empty string that Val turns into 0.
    ''' Any other error, such as an unknown column, returns 0.
    ''' </summary>
    Function SumTotal(ByVal T As String)
        Try
            SumTotal = Math.Round(Val(Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Compute("Sum(" & T & ")", String.Empty).ToString), 2)
        Catch ex As Exception
            SumTotal = 0
        End Try
    End Function

    ''' <summary>
    ''' Appends a separator row and then a totals row; the "========" text in ItemName is what the
    ''' RowsAdded handler uses to stop numbering. For example, two rows with NetQuantity 5 and 3
    ''' give a total of 8, because the separator's null quantities are skipped by the sum.
    ''' </summary>
    Private Sub ADDTotal()
        Try
            Dim RowTotal As DataRow
            RowTotal = Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").NewRow

            RowTotal("ItemName") = "========"
            RowTotal("DateGr") = "========"

            Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Rows.Add(RowTotal)
            '*********************************************
            RowTotal = Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").NewRow

            RowTotal("SerialNo") = ""
            RowTotal("ItemName") = Clsmain.GetMsg("TotalN")
            RowTotal("NetQuantity") = SumTotal("NetQuantity")
            RowTotal("QuantityT") = SumTotal("QuantityT")
            RowTotal("QuantityR") = SumTotal("QuantityR")
            RowTotal("QuantityL") = SumTotal("QuantityL")
            Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Rows.Add(RowTotal)


        Catch ex As Exception

        End Try
    End Sub
    Private Sub CmbItemNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemNo.Leave
        If currentLanguage = "ar-Sa" Then
            ' Looks up the item name for the typed number in the column for the current language;
            ' with any other language the name field is left as it is.
            CmbItemName.Text = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
        ElseIf currentLanguage = "en-Us" Then
            CmbItemName.Text = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
        End If
    End Sub
    Private Sub CmbItemName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemName.Leave
        If currentLanguage = "ar-Sa" Then
            ' This is the reverse lookup of the one above: the typed name, matched against the
            ' language's name column, fills the item number.
            CmbItemNo.Text = Clsmain.GetEnter4("Items", "ItemID", "ItemName", CmbItemName.Text)
        ElseIf currentLanguage = "en-Us" Then
            CmbItemNo.Text = Clsmain.GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemName.Text)
        End If
    End Sub
    Private Sub FillGridSearch()
        '===========================================
        Dim FrmPle As New FrmPleaseWait
        ' DoEvents lets the wait form paint before the blocking query runs.
        FrmPle.Show()
        Application.DoEvents()
        '===========================================
        Try
            Dim WHERE As String = ""
            Dim Params As New List(Of SqlParameter)
            '==========================================================================================
            Dim OrderBy As String = ""
            ' When both numbers are given the filter is a range; when only From is given it is an
            ' exact match; To alone is ignored.
            If TxtFromNo.Text <> "" And TxtToNo.Text <> "" Then
                WHERE = "And InvoiceID  BETWEEN @FromNo AND @ToNo"
                Params.Add(New SqlParameter("@FromNo", TxtFromNo.Text))
                Params.Add(New SqlParameter("@ToNo", TxtToNo.Text))
            ElseIf TxtFromNo.Text <> "" Then
                WHERE = "And InvoiceID  =@FromNo"
                Params.Add(New SqlParameter("@FromNo", TxtFromNo.Text))
            End If
            '-------------------------------------------------------------------------------
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                WHERE += " And DateGr  BETWEEN @DateFrom AND @DateTo"
                ' The date range applies only when neither masked field shows its empty mask "/
                ' /"; both dates are passed as their text.
                Params.Add(New SqlParameter("@DateFrom", DTFrom.Text))
                Params.Add(New SqlParameter("@DateTo", DTTo.Text))
            End If
            '-------------------------------------------------------------------------------

            WHERE += "  And FrmValue=23"

            ' Combo filters are skipped when the value is 0, and otherwise their values are joined
            ' straight into the SQL text.
            If CmbNameCustomers.SelectedValue <> 0 Then
                WHERE += "  And PrCuID=" & CmbNameCustomers.SelectedValue & ""
            End If
            '----------------------------------------------------------------------------------
            If CmbStats.SelectedValue <> 0 Then
                WHERE += "  And UpdatePrice=" & CmbStats.SelectedValue & ""
            End If
            '----------------------------------------------------------------------------------
            If CmbBranchName.SelectedValue <> 0 Then
                WHERE += "  And OrderPurchase=" & CmbBranchName.SelectedValue & ""
            End If
            '------------------------------------------------------------------------------
            If TxtPatch.Text.Trim <> "" Then
                WHERE += " And ProvInvNo  =@Patch"
                Params.Add(New SqlParameter("@Patch", TxtPatch.Text))
            End If

            ' CmbType index 1 selects PayType 0 and index 2 selects PayType 1; index 0 adds no
            ' condition.
            If CmbType.SelectedIndex = 1 Then
                WHERE += " And PayType  =0 "
            ElseIf CmbType.SelectedIndex = 2 Then
                WHERE += " And PayType  =1 "
            End If

            WHERE += " And ProductItem='0' "
            '===================================================
            If CmbItemNo.Text.Trim <> "" Then
                WHERE += " And ItemID = @ItemID "
                Params.Add(New SqlParameter("@ItemID", CmbItemNo.Text))
            End If
            '===========================
            If DUOrder.SelectedIndex = 0 Then
                ' The cast sorts invoice numbers numerically, so 10 comes after 9 rather than
                ' before 2.
                OrderBy += " Order By Cast(InvoiceID as int)"
            ElseIf DUOrder.SelectedIndex = 1 Then
                OrderBy += " Order By DateGr"
            ElseIf DUOrder.SelectedIndex = 2 Then
                OrderBy += " ORDER BY ItemID"
            End If
            '==========================================================================================
            Dim QtyR As String = "isnull((Select sum(Quantity) from  AllInvoicesDetails as AllInvoicesDetails1 where AllInvoicesDetails.ItemID=AllInvoicesDetails1.ItemID and AllInvoicesDetails.UnitID=AllInvoicesDetails1.UnitID  and InvoiceCode in (Select  InvoiceCode from AllInvoices As AllInvoices1 where  AllInvoices1.FinancialID=AllInvoices.FinancialID and AllInvoices1.BranchID=AllInvoices.BranchID and AllInvoices1.ReturnInvoiceID=AllInvoices.InvoiceID and AllInvoices1.FrmValue=24)),0)"
            ' Uses the same linked-invoice match as QtyR but sums OtherPrice instead of Quantity.
            Dim QtyL As String = "isnull((Select sum(OtherPrice) from  AllInvoicesDetails as AllInvoicesDetails1 where AllInvoicesDetails.ItemID=AllInvoicesDetails1.ItemID and AllInvoicesDetails.UnitID=AllInvoicesDetails1.UnitID  and InvoiceCode in (Select  InvoiceCode from AllInvoices As AllInvoices1 where  AllInvoices1.FinancialID=AllInvoices.FinancialID and AllInvoices1.BranchID=AllInvoices.BranchID and AllInvoices1.ReturnInvoiceID=AllInvoices.InvoiceID and AllInvoices1.FrmValue=24)),0)"

            Dim ItemName As String = ""
            Dim UnitName As String = ""
            ' Picks the item and unit name columns for the current language; they are put into the
            ' subqueries of the main query.
            If currentLanguage = "ar-Sa" Then
                ItemName = "ItemName"
                UnitName = "MName"
            ElseIf currentLanguage = "en-Us" Then
                ItemName = "ItemNameEng"
                UnitName = "MNameEng"
            End If

            ' Groups invoice lines per invoice, item and unit, totalling Quantity as QuantityT.
            ' InvoiceID is shown as branch code, a dash and the invoice number, so branch code 3
            ' and invoice 15 give "3-15". NetQuantity starts as 0.00 and is filled in afterwards
            ' by SumQty.
            Ad = New SqlClient.SqlDataAdapter("SELECT dbo.AllInvoices.InvoiceCode,CAST(dbo.BranchsAndWarehouse.BwCodeID AS Nvarchar) + N'-' + CAST(dbo.AllInvoices.InvoiceID AS Nvarchar) as InvoiceID, dbo.AllInvoices.DateGr,ProvInvNo as SerialNo, dbo.AllInvoicesDetails.ItemID,(Select " & ItemName & " from  Items where Items.ItemID=AllInvoicesDetails.ItemID) as ItemName,(Select " & UnitName & " from  MainData where MainData.MDCode=AllInvoicesDetails.UnitID) as Unit, SUM(dbo.AllInvoicesDetails.Quantity) AS QuantityT," & QtyR & " as QuantityR ," & QtyL & " as QuantityL ,0.00 as NetQuantity FROM  dbo.AllInvoices INNER JOIN dbo.AllInvoicesDetails ON dbo.AllInvoices.InvoiceCode = dbo.AllInvoicesDetails.InvoiceCode LEFT OUTER JOIN dbo.BranchsAndWarehouse ON dbo.AllInvoices.BranchID = dbo.BranchsAndWarehouse.BWCode Where dbo.AllInvoices.BranchID=" & BranchID & " and dbo.AllInvoices.FinancialID=" & FinancialID & " " & WHERE & " GROUP BY dbo.AllInvoices.InvoiceCode, dbo.AllInvoices.InvoiceID, dbo.AllInvoices.DateGr, dbo.AllInvoicesDetails.ItemID,dbo.AllInvoices.ProvInvNo, dbo.AllInvoices.BranchID, dbo.AllInvoices.FinancialID, dbo.AllInvoices.ReturnInvoiceID, dbo.AllInvoicesDetails.UnitID, dbo.BranchsAndWarehouse.BwCodeID " & OrderBy & "", SqlConstring)
            Ad.SelectCommand.Parameters.AddRange(Params.ToArray())

            cmd = New SqlClient.SqlCommandBuilder(Ad)
            ' Clearing first stops repeated searches from piling rows onto the previous result.
            Tb.Clear()
            Ad.Fill(Tb, "ViewAllInvoice_InvoiceDetailsBranches")
            '=======================================================================
            SumQty()

            ' SumQty has to run before this filter because the filter reads NetQuantity. Unless
            ' the box is checked, rows with a net of 0 are removed: Delete only marks a row, so
            ' the count and indexes stay steady during the loop, and AcceptChanges then removes
            ' the marked rows.
            If Not ChKStartBalance.Checked Then
                For r As Integer = 0 To Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Rows.Count - 1
                    If Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Rows(r).Item("NetQuantity") <> 0 Then
                        Continue For
                    Else
                        Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Rows(r).BeginEdit()
                        Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Rows(r).Delete()
                    End If
                Next
                Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").AcceptChanges()
            End If

            ' The table is bound before ADDTotal, so the separator and totals rows appear in the
            ' grid and raise RowsAdded.
            DGVINVOICE.DataSource = Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches")

            ADDTotal()
            MoveRow()
 
        Catch ex As Exception

        End Try
        Clsmain.DBOperation()
        FrmPle.Close()
    End Sub
    Private Sub MoveRow()
        Try
            ' Moves the current cell to the last grid row, the totals row after a search, which
            ' scrolls the grid to the end.
            If DGVINVOICE.Rows.Count > 0 Then
                DGVINVOICE.CurrentCell = DGVINVOICE("InvoiceID", DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Computes NetQuantity for each row as QuantityT minus QuantityR minus QuantityL, rounded to 2
    ''' places; for example 10, 2 and 1.5 give 6.5.
    ''' </summary>
    Sub SumQty()
        For i As Integer = 0 To Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Rows.Count - 1
            Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Rows(i).Item("NetQuantity") = Math.Round(Val(Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Rows(i).Item("QuantityT")) - Val(Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Rows(i).Item("QuantityR")) - Val(Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Rows(i).Item("QuantityL")), 2)
        Next

    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' F7 runs the search and F4 prints, each only while its button is enabled, and Escape closes
    ''' the form. No value is returned, so the result is False and the keys still go through normal
    ''' processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = (Keys.F7) Then
            If BtnShow.Enabled = True Then
                FillGridSearch()
            Else
            End If
        End If

        If keyData = (Keys.F4) Then
            If BtnPrint.Enabled = True Then
                BTNPRINTED()
            Else
            End If
        End If
        If keyData = (Keys.Escape) Then
            Me.Close()
        End If

    End Function

    ''' <summary>
    ''' Handling the event at all stops the grid from showing its default error dialog for bad cell
    ''' values.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception
            ex.ToString()

        End Try
    End Sub

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        FillGridSearch()
    End Sub

    Private Sub DGVINVOICE_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub
    ''' <summary>
    ''' Chooses the Arabic or English report file from the startup folder and builds a title from
    ''' the date fields. It then passes the whole of Tb, including the totals rows, to the report,
    ''' so a search should run first. Errors are ignored.
    ''' </summary>
    Function BTNPRINTED()
        Try
            Dim R As String = ""
            Dim RepName As String = ""
            If currentLanguage = "ar-Sa" Then
                R = Application.StartupPath & "\ReportMovementProduction.rpt"
                RepName = " تقرير حركة الانتاج تفصيلي من تاريخ : " & DTFrom.Text & " إلى تاريخ : " & DTTo.Text & ""
            ElseIf currentLanguage = "en-Us" Then
                R = Application.StartupPath & "\ReportMovementProductionEng.rpt"
                RepName = " Report Of Movement Production Details From Date : " & DTFrom.Text & " To Date : " & DTTo.Text & ""
            End If

            Dim Rep As New Reports.ClsReport
            Rep.SetvaluesForReport("", Tb, R, "ViewAllInvoice_InvoiceDetailsBranches")

            Dim FrmRpdViwer As New Reports.FrmMainReport
            FrmRpdViwer.GetValue(2, RepName, "", "", "")
            FrmRpdViwer.Show()

        Catch ex As Exception

        End Try
    End Function

    Private Sub TxtFromNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtFromNo.KeyPress, TxtToNo.KeyPress
        ' Allows only digits, Enter (13), Backspace (8) and character code 0 in both
        ' invoice-number boxes.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub TxtFromNo_TextChanged(sender As Object, e As EventArgs) Handles TxtFromNo.TextChanged

    End Sub
    Private Sub CmbItemName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbItemName.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub

    ''' <summary>
    ''' Each time rows are added, numbers the S column from 1 over the data rows and stops at the
    ''' "========" separator, so the separator and totals rows stay unnumbered.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim i As Integer = 1

            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If Not row.IsNewRow Then
                    If row.Cells("ItemName").Value <> "========" Then
                        row.Cells("S").Value = i
                        i += 1
                    Else
                        Exit Sub
                    End If
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub

    Private Sub FrmReportOfProductionQuntirys_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The first search runs when the form appears, whether or not BtnShow is enabled.
        FillGridSearch()
    End Sub
End Class
