' Lists the invoices of one form type (FrmValue=31) in the current branch and financial period
' from dbo.ViewAllInvoice, filtered and sorted by the user's choices, then adds a separator row
' and a totals row and can print the same result. Load reads the user's permission string, fills
' the filter combos and sets defaults. Shown runs a first search and then enables the Show and
' Print buttons by permission. FillGridSearch fills the shared DataSet Tb and then calls ADDTotal
' and MoveRow. BTNPRINTED hands that same Tb to the report, and double-clicking a grid row opens
' the matching return invoice form.
Imports BasicData
Imports Classes

Public Class FrmReportOfBookingReturnCustomer
    Dim Clsmain As New ClsClasses
    Dim ClsPer As New ClsPermissions
    ''' <summary>
    ''' Tb is shared by FillGridSearch, ADDTotal, SumTotal and BTNPRINTED, so a printout always
    ''' reflects the last search, including its separator and totals rows.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlClient.SqlDataAdapter
    Dim cmd As SqlClient.SqlCommandBuilder
    '==================================================================
    Private Sub FrmReportOfBookingReturnCustomer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' PermissionString must be loaded before FillComboBoxes checks permission 134 and before
        ' Shown calls SetThisFormPermissions.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)

        DTFrom.Text = Clsmain.GetSetting("D")
        ' Index 0 applies no pay-type filter; FillGridSearch only filters at indexes 1 and 2.
        CmbTypeInvoice.SelectedIndex = 0
        FillComboBoxes()
        ' This runs after the combos are filled. Index 5 sorts by DateGr then TimeIN, which is the
        ' order used by the first search that Shown runs.
        DUOrder.SelectedIndex = 5
    End Sub
    '=================================================================================================
    Sub FillComboBoxes()
        ' The same DataSet and table name "1" are passed to every fill call below.
        Dim ds As New DataSet
        Dim sql As String

        sql = "SELECT MDCode,MName,MNameEng FROM MainData where MBranchID=" & BranchID & " AND MFrmValue=0"
        Clsmain.filldataset(CmbFund, ds, sql, "1")
        ' A SelectedValue of 0 means "all" for every combo in FillGridSearch, so this default
        ' applies no fund filter.
        CmbFund.SelectedValue = 0

        ' UserName is selected twice so this query has the same three-column shape as the other
        ' combo queries.
        sql = "SELECT UserID,UserName,UserName FROM UsersData "
        Clsmain.filldataset(CmbUserName, ds, sql, "1")
        CmbUserName.SelectedValue = 0
        ' Without permission 134 the user filter is locked to the logged-in user, so only that
        ' user's invoices can be listed.
        If ClsPer.HasPermission(PermissionString, 134) = False Then
            CmbUserName.Enabled = False
            CmbUserName.SelectedValue = UserLoginID
        End If

        sql = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where BranchID=" & BranchID & ""
        Clsmain.filldataset(CmbNameSalesman, ds, sql, "1")
        CmbNameSalesman.SelectedValue = 0
        ' A SalesmanPosID of "0" leaves the combo free; any other value fixes the salesman filter
        ' and disables the combo.
        If SalesmanPosID <> "0" Then
            CmbNameSalesman.Enabled = False
            CmbNameSalesman.SelectedValue = SalesmanPosID
        End If


        sql = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & ""
        Clsmain.filldataset(CmbCostCenter, ds, sql, "1")
        CmbCostCenter.SelectedValue = 0
        ' The cost-center combo follows the same locking rule, driven by CostCenterPosID.
        If CostCenterPosID <> "0" Then
            CmbCostCenter.Enabled = False
            CmbCostCenter.SelectedValue = CostCenterPosID
        End If

    End Sub
    '=================================================================================================
    Private Sub CmbCostCenter_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCostCenter.KeyUp

        On Error Resume Next
        ' Pressing Ctrl opens FrmSearchData in mode "1". A returned NOR of "0" means nothing was
        ' picked, so the current selection is kept.
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FrmSearch As New FrmSearchData
                FrmSearch.Frm = "1"
                FrmSearch.ShowDialog()
                If FrmSearch.NOR <> "0" Then
                    CmbCostCenter.SelectedValue = FrmSearch.NOR
                End If
                CmbCostCenter.Focus()
        End Select
    End Sub
    '========================================================================
    Private Sub CmbNameSalesman_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameSalesman.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FrmSearch As New FrmSearchData
                ' Mode "26" is used for the salesman lookup, with the same "0" means nothing
                ' picked rule.
                FrmSearch.Frm = "26"
                FrmSearch.ShowDialog()
                If FrmSearch.NOR <> "0" Then
                    CmbNameSalesman.SelectedValue = FrmSearch.NOR
                End If
        End Select
    End Sub
    '========================================================================
    Private Sub CmbUserName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbUserName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim FrmSearch As New FrmSearchData
                ' Mode "24" is used for the user lookup.
                FrmSearch.Frm = "24"
                FrmSearch.ShowDialog()
                If FrmSearch.NOR <> "0" Then
                    CmbUserName.SelectedValue = FrmSearch.NOR
                End If
        End Select
    End Sub
    '==================================================================
    Private Sub SetThisFormPermissions()
        ' Permissions 606 and 607 gate Show and Print. Shown calls this after its first
        ' FillGridSearch, so the first listing appears regardless of 606.
        BtnShow.Enabled = ClsPer.HasPermission(PermissionString, 606)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 607)
    End Sub
    '==================================================================
    Private Sub FillGridSearch()
        Dim frmWait As New FrmPleaseWait
        ' DoEvents lets the wait form paint before the query blocks the UI thread.
        frmWait.Show()
        Application.DoEvents()
        Try
            Dim STR As String = ""
            Dim SQOrder As String = ""
            Dim Prms As New List(Of SqlClient.SqlParameter)
            '=========================================================
            If TxtFromNo.Text <> "" And TxtToNo.Text <> "" Then
                STR = "And InvoiceID  BETWEEN @FromNo AND @ToNo "
                Prms.Add(New SqlClient.SqlParameter("@FromNo", TxtFromNo.Text))
                Prms.Add(New SqlClient.SqlParameter("@ToNo", TxtToNo.Text))
            ElseIf TxtFromNo.Text <> "" Then
                STR = "And InvoiceID  =@FromNo "
                Prms.Add(New SqlClient.SqlParameter("@FromNo", TxtFromNo.Text))
            End If
            '==================================================================
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                STR = STR & "And DateGr  BETWEEN @DateFrom AND @DateTo"
                Prms.Add(New SqlClient.SqlParameter("@DateFrom", DTFrom.Text))
                Prms.Add(New SqlClient.SqlParameter("@DateTo", DTTo.Text))
            End If
            '==================================================================
            STR &= "  And FrmValue=31"
            If TxtCustomerName.Text.Trim = "" Then
            Else
                STR = STR & "  And (PCName like @CustomerName OR PCNameEng like @CustomerName)"
                ' No wildcards are added, so LIKE behaves as an exact match unless the user types
                ' % or _ into the box.
                Prms.Add(New SqlClient.SqlParameter("@CustomerName", TxtCustomerName.Text))
            End If
            '==================================================================
            If CmbUserName.SelectedValue = 0 Then
            Else
                ' Combo values are concatenated into the SQL directly. Only the text-box values go
                ' through parameters.
                STR = STR & "  And UserID = " & CmbUserName.SelectedValue & ""
            End If
            '==================================================================

            If CmbCostCenter.SelectedValue = "0" Then
            Else
                Dim SFind, SSn As String
                ' LoadTreeCostCenter's result is placed inside IN (...), so it must be a
                ' comma-separated list of ids.
                SFind = Clsmain.LoadTreeCostCenter(CmbCostCenter.SelectedValue, "")
                SSn = " And CostCenterID  in (" & SFind & ") "
                STR &= SSn
            End If
            '==================================================================
            If TxtMobileCustomer.Text.Trim <> "" Then
                ' The same mobile parameter is matched against both the customer mobile and the
                ' Mobile column.
                STR = STR & "  And (MobileCustomer =@Mobile OR Mobile=@Mobile)"
                Prms.Add(New SqlClient.SqlParameter("@Mobile", TxtMobileCustomer.Text))
            End If
            '==================================================================
            If CmbNameSalesman.SelectedValue = 0 Then
            Else
                STR = STR & "  And SalesManCode= " & CmbNameSalesman.SelectedValue & ""
            End If
            '==================================================================
            If CmbFund.SelectedValue = 0 Then
            Else
                STR = STR & "  And CashierID =" & CmbFund.SelectedValue & ""
            End If
            '==================================================================    
            If CmbTypeInvoice.SelectedIndex = 1 Then
                STR = STR & "  And PayType=0"
            ElseIf CmbTypeInvoice.SelectedIndex = 2 Then
                STR = STR & "  And PayType=1"
            End If
            '========================================================

            If DUOrder.SelectedIndex = 0 Then
                STR = STR & " Order By PrCuID"
                SQOrder = " Order By PrCuID"
            ElseIf DUOrder.SelectedIndex = 1 Then
                If currentLanguage = "ar-Sa" Then
                    STR = STR & " Order By PCName"
                    SQOrder = " Order By PCName"
                ElseIf currentLanguage = "en-Us" Then
                    STR = STR & " Order By PCNameEng"
                    SQOrder = " Order By PCNameEng"
                End If
            ElseIf DUOrder.SelectedIndex = 2 Then
                STR = STR & " ORDER BY NetInv  DESC "
                SQOrder = " ORDER BY NetInv  DESC "
            ElseIf DUOrder.SelectedIndex = 3 Then
                STR = STR & " Order By NetInv ASC"
                SQOrder = " Order By NetInv ASC"
            ElseIf DUOrder.SelectedIndex = 4 Then
                ' The cast sorts numerically, so invoice 9 comes before 10, whereas a text sort
                ' would put "10" first.
                STR = STR & " Order By Cast(InvoiceID as int)"
                SQOrder = " Order By Cast(InvoiceID as int)"
            ElseIf DUOrder.SelectedIndex = 5 Then
                STR = STR & " Order By DateGr,TimeIN"
                SQOrder = " Order By DateGr,TimeIN"
            End If
            '========================================================================================
            Dim SS As String = ""
            ' The name column is chosen by language but aliased as PCName, so the grid, ADDTotal
            ' and the report always use PCName.
            If currentLanguage = "ar-Sa" Then
                SS = "PCName"
            ElseIf currentLanguage = "en-Us" Then
                SS = "PCNameEng"
            End If

            ' InvNo is exposed as InvoiceID and RInvNo as ReturnInvoiceID. Branch and financial
            ' period are always filtered before the user-built fragment.
            Ad = New SqlClient.SqlDataAdapter("Select ROW_NUMBER() OVER(" & SQOrder & ") as Sr,InvoiceCode,InvNo as InvoiceID, RInvNo as ReturnInvoiceID," & SS & " as PCName,DateGr,TotalInv,TaxAmount,BonusPercent,DiscountInv from dbo.ViewAllInvoice where BranchID =" & BranchID & " And FinancialID= " & FinancialID & " " & STR & " ", SqlConstring)
            Ad.SelectCommand.Parameters.AddRange(Prms.ToArray())
            cmd = New SqlClient.SqlCommandBuilder(Ad)
            ' Clearing the DataSet first stops rows from an earlier search, including its
            ' separator and totals rows, from accumulating.
            Tb.Clear()
            Ad.Fill(Tb, "ViewAllInvoice")
            DGVINVOICE.DataSource = Tb.Tables("ViewAllInvoice")

            ' ADDTotal must run after the fill so its sums cover the fetched rows. MoveRow runs
            ' last so it lands on the appended totals row.
            ADDTotal()
            MoveRow()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' This runs whether or not the query failed, and the wait form is closed afterwards either
        ' way.
        Clsmain.DBOperation()
        frmWait.Close()
    End Sub
    '==================================================================
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                ' The current cell moves to the last grid row, which after ADDTotal is the totals
                ' row, so the grid scrolls to the end.
                DGVINVOICE.CurrentCell = DGVINVOICE("InvoiceID", DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception
        End Try
    End Sub
    '==================================================================
    Function SumTotal(ByVal T As String)
        Try
            ' Compute sums the column over every row in the table. With no rows the result is
            ' DBNull, and Val of its text gives 0. For example, 10.456 and 5 sum to 15.456, which
            ' rounds to 15.46. Any exception, such as an unknown column, also returns 0.
            Return Math.Round(Val(Tb.Tables("ViewAllInvoice").Compute("Sum(" & T & ")", String.Empty).ToString), 2)
        Catch ex As Exception
            Return 0
        End Try
    End Function
    '=================================================================================
    Private Sub ADDTotal()
        Try
            Dim Row As DataRow
            ' The separator row uses zeros in its numeric columns so the sums computed next are
            ' unchanged. Its null InvoiceID makes double-click ignore it.
            Row = Tb.Tables("ViewAllInvoice").NewRow()
            Row("InvoiceID") = DBNull.Value
            Row("DateGr") = "========"
            Row("PCName") = "================"
            Row("DiscountInv") = 0
            Row("TotalInv") = 0
            Row("BonusPercent") = 0
            Row("TaxAmount") = 0

            Tb.Tables("ViewAllInvoice").Rows.Add(Row)

            Row = Tb.Tables("ViewAllInvoice").NewRow()
            ' The totals row puts a label in PCName and leaves InvoiceID null, so double-clicking
            ' it opens nothing.
            Row("PCName") = Clsmain.GetMsg("TotalN")
            Row("DiscountInv") = SumTotal("DiscountInv")
            Row("TotalInv") = SumTotal("TotalInv")
            Row("BonusPercent") = SumTotal("BonusPercent")
            Row("TaxAmount") = SumTotal("TaxAmount")
            Tb.Tables("ViewAllInvoice").Rows.Add(Row)

        Catch ex As Exception
        End Try
    End Sub
    '============================================================
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    '============================================================
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' The F7 and F4 shortcuts run the same routines as the buttons, but only while those
        ' buttons are enabled, so the keyboard follows the same permission state.
        If keyData = Keys.F7 Then
            If BtnShow.Enabled = True Then
                FillGridSearch()
            Else
            End If
        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled = True Then
                BTNPRINTED()
            Else
            End If
        End If
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function
    '-------------------------------------------------------------------------------------------------------------------------------------

    Private Function NOtOpen(ByVal frm As String) As Boolean
        Dim NotOpenForm As Boolean = False

        ' The search matches this form's MDI children by name, ignoring case. The first match is
        ' shown and brought to front, and True is returned; no match returns False.
        For Each ChildForm As Form In Me.MdiChildren()

            If UCase(ChildForm.Name) = UCase(frm) Then
                NotOpenForm = True
                ChildForm.Show()
                ChildForm.BringToFront()
                Exit For
            End If
        Next
        Return NotOpenForm
    End Function
    '========================================================================
    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        Try
            Dim frm As FrmReturnInvoiceJobOrder
            ' Only rows with a non-empty InvoiceID (the InvNo alias) open a form, which excludes
            ' the separator and totals rows.
            If DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString <> "" Then
                frm = New FrmReturnInvoiceJobOrder
                ' A stored width of "0" keeps the form's default width.
                If Clsmain.GetSizeWForm("RBook") <> "0" Then
                    frm.Width = Clsmain.GetSizeWForm("RBook")
                End If
                ' The invoice number is converted through GetInvoiceRef before it is passed to
                ' GetTypeAddj.
                frm.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString()))
                ' The new form shares this form's MDI parent so it opens alongside this one.
                frm.MdiParent = Me.MdiParent
                frm.Show()
            End If
        Catch ex As Exception
        End Try
    End Sub
    '&&&&&&&&&&&&&&&&&------------------------------------------------
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        ' Because this handler exists, the grid does not show its default error dialog for cell
        ' data errors.
        Try
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub
    '=====================================================================================================
    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        FillGridSearch()
    End Sub
    '=====================================================================================================
    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub
    '=====================================================================================================
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub
    '=====================================================================================================
    Function BTNPRINTED()
        Try
            Dim STR As String
            STR = ""
            Dim RPTName As String
            RPTName = ""

            Dim HeaderRep As String
            HeaderRep = ""
            If currentLanguage = "ar-Sa" Then
                ' The report file is taken from the startup folder and chosen by language. The
                ' Arabic header embeds the raw date texts.
                RPTName = Application.StartupPath & "\ReportOfBookingInvoiceReturn.rpt"
                HeaderRep = "كشف مرتجعات أوامر العمل" & " " & "من تاريخ  : " & DTFrom.Text & " " & "إلى تاريخ : " & DTTo.Text & ""
            ElseIf currentLanguage = "en-Us" Then
                RPTName = Application.StartupPath & "\ReportOfBookingInvoiceReturnEng.rpt"
                HeaderRep = "Report Of Return Job Order" & " " & "From Date : " & DTFrom.Text & " " & "To Date : " & DTTo.Text & ""
            End If

            Dim Rptm As New Reports.ClsReport
            ' STR is passed empty, and Tb is passed as the ViewAllInvoice table, so the printout
            ' shows the last search without querying again.
            Rptm.SetvaluesForReport(STR, Tb, RPTName, "ViewAllInvoice")
            Dim FrmM As New Reports.FrmMainReport
            FrmM.GetValue(2, HeaderRep, "", "", "")
            FrmM.Show()
        Catch ex As Exception
        End Try
    End Function
    '=====================================================================================================
    Private Sub TxtFromNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtFromNo.KeyPress, TxtToNo.KeyPress
        ' Enter (13), NUL (0) and Backspace (8) are allowed, along with digits. Any other key,
        ' such as "a", is suppressed. This handler serves both number boxes.
        Dim char1 As Integer = Asc(e.KeyChar)
        If char1 <> 13 AndAlso char1 <> 0 AndAlso char1 <> 8 Then
            If Not IsNumeric(e.KeyChar) Then
                e.Handled = True
            End If
        End If
    End Sub
    '=====================================================================================================
    Private Sub TxtFromNo_TextChanged(sender As Object, e As EventArgs) Handles TxtFromNo.TextChanged

    End Sub

    ''' <summary>
    ''' The grid is filled before permissions are applied to the buttons.
    ''' </summary>
    Private Sub FrmReportOfBookingReturnCustomer_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        FillGridSearch()
        SetThisFormPermissions()
    End Sub
End Class
