''' <summary>
''' Builds a production summary per item and unit from the filter controls, shows it in DGVINVOICE
''' and prints it. FillGridSearch turns the filters into one condition fragment and uses it both in
''' the main grouped query and in two correlated subqueries, then fills the shared DataSet Tb.
''' SumQty works out each row's net, ChKStartBalance decides whether zero-net rows stay, and
''' ADDTotal appends a separator and a totals row. BTNPRINTED hands the same Tb table to the report,
''' so printing shows whatever the last search loaded. The Shown event, F7 and F4 run only while the
''' buttons enabled by SetThisFormPermissions are enabled.
''' </summary>
Public Class FrmReportOfProductionQuntirysDetails
    Dim Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' Holds the table "ViewAllInvoice_InvoiceDetailsBranches", which the grid, the totals and the
    ''' report all read; each search clears and refills it.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlClient.SqlDataAdapter
    Dim cmd As SqlClient.SqlCommandBuilder
    Private Sub FrmReportOfProductionQuntirysDetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The start date comes from the stored setting "D", while DTTo keeps its designer value.
        DTFrom.Text = CStr(Clsmain.GetSetting("D"))
        FillComboBoxes()
        ' PermissionString must be loaded before SetThisFormPermissions reads it.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        SetThisFormPermissions()

        ' Index 0 of CmbType adds no PayType filter, and index 0 of DUOrder sorts by InvoiceID.
        CmbType.SelectedIndex = 0
        DUOrder.SelectedIndex = 0

    End Sub


    Private Sub CmbBranchName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbBranchName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode

            ' Pressing Ctrl opens the shared search dialog; the Frm code passed decides which list
            ' it shows.
            Case Keys.ControlKey

                Dim MyRecipient As New BasicData.FrmSearchData

                MyRecipient.Frm = 16
                MyRecipient.ShowDialog()

                If MyRecipient.NOR <> "0" Then
                    CmbBranchName.SelectedValue = MyRecipient.NOR
                End If
        End Select
    End Sub

    Private Sub CmbNameCustomers_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameCustomers.KeyUp

        On Error Resume Next
        Select Case e.KeyCode

            Case Keys.ControlKey

                Dim MyRecipient As New BasicData.FrmSearchData

                ' A chosen record replaces the customer filter, and a result of "0" keeps the
                ' current one.
                MyRecipient.Frm = 20

                MyRecipient.ShowDialog()

                If MyRecipient.NOR <> "0" Then
                    CmbNameCustomers.SelectedValue = MyRecipient.NOR
                End If
        End Select

    End Sub

    Private Sub CmbItemNo_GotFocus(sender As Object, e As EventArgs) Handles CmbItemNo.GotFocus
        Try
            ' Item numbers are typed with an English layout; a failure to switch the layout is
            ' ignored.
            Clsmain.SetKeyboardLanguage("EN")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CmbItemNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim MyRecipient As New BasicData.FrmSearchData
                MyRecipient.Frm = 5
                MyRecipient.ShowDialog()
                ' Like the branch and customer searches, "0" means nothing was chosen, so the
                ' current item stays.
                If MyRecipient.NOR <> "0" Then
                    ' Both item boxes are set together so the number and the name always describe
                    ' the same item.
                    CmbItemNo.Text = MyRecipient.NOR
                    CmbItemName.Text = MyRecipient.NAMER
                End If
        End Select
    End Sub

    Private Sub CmbItemName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim MyRecipient As New BasicData.FrmSearchData
                ' Uses the same search as CmbItemNo, so either box can start the lookup.
                MyRecipient.Frm = 5
                MyRecipient.ShowDialog()
                If MyRecipient.NOR <> "0" Then
                    CmbItemNo.Text = MyRecipient.NOR
                    CmbItemName.Text = MyRecipient.NAMER
                End If
        End Select

    End Sub
    ''' <summary>
    ''' Every combo here uses 0 for "no filter", which FillGridSearch checks for, except the branch,
    ''' which starts on the current BranchID and so filters by it by default.
    ''' </summary>
    Sub FillComboBoxes()
        Dim ds As New DataSet
        Dim SQL As String
        ''''''''''''''''''''''''Group Customers'''''''''''''''''''''''


        SQL = "SELECT ProviderCustomerID,PCName,PCNameEng FROM ProviderCustomers where BranchID=" & BranchID & " and FrmValueCust=0"
        ' Only customers of the current branch with FrmValueCust=0 are listed.
        Clsmain.filldataset(CmbNameCustomers, ds, SQL, "1")
        CmbNameCustomers.SelectedValue = 0


        ''''''''''''''''''''''''AutoComplete '''''''''''''''''''''''

        Clsmain.SetAutoComplete(CmbItemNo, CmbItemName, "")

        ' DS3 is reused for the status and branch lists, and each fill binds its own combo.
        Dim DS3 As New DataSet
        '''''''''''''''''''NameStats'''''''''''''''''''''

        SQL = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=12"
        Clsmain.filldataset(CmbStats, DS3, SQL, "1")
        CmbStats.SelectedValue = 0

        ''''''''''NameBranch'''''''''''

        SQL = "SELECT BWCode,BWBrWaName,BWBrWaNameEng FROM BranchsAndWarehouse where BWType=0"
        Clsmain.filldataset(CmbBranchName, DS3, SQL, "1")
        CmbBranchName.SelectedValue = CInt(BranchID)

    End Sub


    Private Sub SetThisFormPermissions()
        Dim _Permission As New Classes.ClsPermissions

        ' The F7/F4 keys and the automatic search on Shown check these Enabled states, so a
        ' missing permission blocks them as well.
        BtnShow.Enabled = _Permission.HasPermission(PermissionString, 459)
        BtnPrint.Enabled = _Permission.HasPermission(PermissionString, 460)

    End Sub
    '''''''''''''''''''''''''''''''''''''''''' TOTAL
    Function SumTotal(ByVal T As String)
        Try
            ' Compute skips null cells, so the separator row, whose numeric cells are empty, adds
            ' nothing to the sum.
            SumTotal = Math.Round(Val(Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Compute("Sum(" & T & ")", String.Empty).ToString), 2)
        Catch ex As Exception
            SumTotal = 0
        End Try
    End Function


    ''' <summary>
    ''' Adds a "========" row and then a totals row; DGVINVOICE_RowsAdded stops numbering at the
    ''' separator.
    ''' </summary>
    Private Sub ADDTotal()
        Dim SumGr As DataRow
        Try

            SumGr = Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").NewRow
            SumGr("ItemName") = "========"
            Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Rows.Add(SumGr)


            SumGr = Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").NewRow
            SumGr("ItemName") = Clsmain.GetMsg("TotalN")
            ' The totals are computed before the totals row is added, so they never include
            ' themselves.
            SumGr("NetQuantity") = SumTotal("NetQuantity")
            SumGr("QuantityT") = SumTotal("QuantityT")
            SumGr("QuantityR") = SumTotal("QuantityR")
            SumGr("QuantityL") = SumTotal("QuantityL")
            ' InvoiceID and DateGr hold the summed day spans and BonusPercent values from the
            ' query, so their totals are sums too.
            SumGr("InvoiceID") = SumTotal("InvoiceID")
            SumGr("DateGr") = SumTotal("DateGr")

            Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Rows.Add(SumGr)

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Looks up the item name in the current language from the typed number; other language codes
    ''' leave the name unchanged.
    ''' </summary>
    Private Sub CmbItemNo_Leave(sender As Object, e As EventArgs) Handles CmbItemNo.Leave

        If currentLanguage = "ar-Sa" Then
            CmbItemName.Text = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
        ElseIf currentLanguage = "en-Us" Then
            CmbItemName.Text = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
        End If
    End Sub

    Private Sub CmbItemName_Leave(sender As Object, e As EventArgs) Handles CmbItemName.Leave
        If currentLanguage = "ar-Sa" Then
            ' Does the reverse lookup, from name to number, using the name column for the current
            ' language.
            CmbItemNo.Text = Clsmain.GetEnter4("Items", "ItemID", "ItemName", CmbItemName.Text)
        ElseIf currentLanguage = "en-Us" Then
            CmbItemNo.Text = Clsmain.GetEnter4("Items", "ItemID", "ItemNameEng", CmbItemName.Text)
        End If
    End Sub


    Private Sub FillGridSearch()
        Dim fr As New Classes.FrmPleaseWait
        fr.Show()
        ' Lets the wait form paint before the blocking query starts.
        Application.DoEvents()

        Try
            Dim TextSearch As String = ""
            Dim TextOrder As String = ""


            ' A "to" number without a "from" number adds no invoice-number filter.
            If TxtFromNo.Text <> "" And TxtToNo.Text <> "" Then


                TextSearch = TextSearch & "And InvoiceID  BETWEEN @FromNo AND @ToNo"

            ElseIf TxtFromNo.Text <> "" Then

                TextSearch = TextSearch & "And InvoiceID  =@FromNo"

            End If


            ' "/  /" is the empty masked date text, so both dates must be filled before a date
            ' range is applied.
            If DTFrom.Text.Trim() <> "/  /" And DTTo.Text.Trim() <> "/  /" Then

                TextSearch = TextSearch & " And DateGr  BETWEEN @DateFrom AND @DateTo"

            End If

            If CmbNameCustomers.SelectedValue <> 0 Then
                TextSearch = TextSearch & "  And PrCuID=" & CmbNameCustomers.SelectedValue & ""

            End If

            If CmbStats.SelectedValue <> 0 Then
                ' A status matches either UpdatePrice or PriceID.
                TextSearch = TextSearch & "  And (UpdatePrice=" & CmbStats.SelectedValue & " or PriceID=" & CmbStats.SelectedValue & ")"

            End If

            If CmbItemNo.Text.Trim <> "" Then
                TextSearch = TextSearch & " And ItemID = @ItemNo "

            End If



            If CmbBranchName.SelectedValue <> 0 Then
                TextSearch = TextSearch & "  And OrderPurchase=" & CmbBranchName.SelectedValue & ""

            End If

            If TxtPatch.Text.Trim() <> "" Then
                TextSearch = TextSearch & " And ProvInvNo  =@PatchNo"
            End If
            ' Index 1 keeps PayType 0 and index 2 keeps PayType 1; index 0 keeps both.
            If CmbType.SelectedIndex = 1 Then

                TextSearch = TextSearch & " And PayType  =0 "

            ElseIf CmbType.SelectedIndex = 2 Then

                TextSearch = TextSearch & " And PayType  =1 "

            End If

            If DUOrder.SelectedIndex = 0 Then

                TextOrder = TextOrder & " Order By InvoiceID"

            ElseIf DUOrder.SelectedIndex = 1 Then

                TextOrder = TextOrder & " Order By DateGr"

            ElseIf DUOrder.SelectedIndex = 2 Then
                TextOrder = TextOrder & " ORDER BY ItemID"

            End If

            ' The query selects the name and unit columns for the current language under fixed
            ' aliases, so the grid and the report bind to one set of names.
            Dim ItemName As String = ""

            Dim Unit As String = ""

            If currentLanguage = "ar-Sa" Then
                ItemName = "ItemName"
                Unit = "Unit"
            ElseIf currentLanguage = "en-Us" Then
                ItemName = "ItemNameEng"
                Unit = "UnitEng"
            End If

            ' Sums the quantity of the same item and unit over FrmValue=24 invoices that pass the
            ' same filters; isnull makes a missing match 0 instead of NULL.
            Dim SumPurch = "isnull((select sum(Quantity) from  AllInvoicesDetails " & _
                " where ItemID=ViewAllInvoice_InvoiceDetails.ItemID and UnitID=ViewAllInvoice_InvoiceDetails.UnitID " & _
                " and InvoiceCode in (Select  InvoiceCode from AllInvoices " & _
                " where  FinancialID=" & FinancialID & " and BranchID=" & BranchID & " and FrmValue=24 " & TextSearch & ")),0)"


            ' Same subquery but summing OtherPrice; it becomes QuantityL and is subtracted from
            ' the net like a quantity.
            Dim SumPrice = "isnull((select sum(OtherPrice) from  AllInvoicesDetails " & _
                " where ItemID=ViewAllInvoice_InvoiceDetails.ItemID and UnitID=ViewAllInvoice_InvoiceDetails.UnitID " & _
                " and InvoiceCode in (Select  InvoiceCode from AllInvoices " & _
                " where  FinancialID=" & FinancialID & " and BranchID=" & BranchID & " and FrmValue=24 " & TextSearch & ")),0)"

            ' Rows are FrmValue=23 lines with ProductItem='0', grouped by item and unit.
            ' NetQuantity starts at 0.00 and is filled by SumQty; InvoiceID is the summed
            ' inclusive day span (ProvInvDate to DateEnd, +1), and DateGr is the summed
            ' BonusPercent.
            Ad = New SqlClient.SqlDataAdapter("SELECT  ItemID, " & _
                          " " & ItemName & " as ItemName , " & Unit & " as Unit, SUM(Quantity) AS QuantityT," & SumPurch & " as QuantityR ," & SumPrice & " as " & _
                          "QuantityL ,0.00 as NetQuantity,Sum(DATEDIFF(day, ProvInvDate, DateEnd)+1) as InvoiceID,SUM(BonusPercent) as DateGr " & _
                          "FROM ViewAllInvoice_InvoiceDetails " & _
                          " Where ProductItem='0' and BranchID=" & BranchID & " and FinancialID=" & _
                          FinancialID & " And FrmValue=23 " & TextSearch & _
                          " GROUP BY  ItemID, UnitID," & ItemName & "," & Unit & " " & TextOrder, SqlConstring)
            ' All six parameters are always added because TextSearch may refer to any of them in
            ' all three places where it appears; the values are passed as the raw control text.
            Ad.SelectCommand.Parameters.AddWithValue("@FromNo", TxtFromNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@ToNo", TxtToNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@DateFrom", DTFrom.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@DateTo", DTTo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@ItemNo", CmbItemNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@PatchNo", TxtPatch.Text)

            cmd = New SqlClient.SqlCommandBuilder(Ad)
            ' Clear empties the earlier result, including its totals rows, before the new fill.
            Tb.Clear()

            Ad.Fill(Tb, "ViewAllInvoice_InvoiceDetailsBranches")

            ' The net must be set before the zero-net filter below, because every row arrives with
            ' NetQuantity 0.
            SumQty()

            ' When unchecked, rows whose net is exactly 0 are removed. Example: T=10, R=4, L=6
            ' gives net 0, so the row is dropped.
            If ChKStartBalance.Checked = False Then

                For I As Integer = 0 To (Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Rows.Count) - 1
                    If Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Rows(I)("NetQuantity") = 0 Then
                        Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Rows(I).BeginEdit()
                        Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Rows(I).Delete()
                    End If

                Next
                ' AcceptChanges removes the rows marked as deleted, so the grid and the totals see
                ' only the remaining rows.
                Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").AcceptChanges()
            End If

            DGVINVOICE.DataSource = Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches")

            ' ADDTotal runs after binding, and the RowsAdded handler numbers the data rows as they
            ' appear.
            ADDTotal()
            MoveRow()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Runs even after a failed query, together with closing the wait form.
        Clsmain.DBOperation()
        fr.Close()
    End Sub

    Private Sub MoveRow()
        Try
            If Me.DGVINVOICE.Rows.Count > 0 Then
                ' Puts the current cell on the last grid row, which is the totals row after
                ' ADDTotal, in the ItemID column.
                Me.DGVINVOICE.CurrentCell = Me.DGVINVOICE.Item("ItemID", Me.DGVINVOICE.Rows.Count - 1)
            End If

        Catch ex As Exception
        End Try
    End Sub
    Sub SumQty()
        For i As Integer = 0 To (Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Rows.Count) - 1
            ' Net = QuantityT - QuantityR - QuantityL, rounded to two places. Example: 12.5 - 3 -
            ' 1.25 = 8.25.
            Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Rows(i)("NetQuantity") = Math.Round(Val(Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Rows(i)("QuantityT")) - Val(Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Rows(i)("QuantityR")) - Val(Tb.Tables("ViewAllInvoice_InvoiceDetailsBranches").Rows(i)("QuantityL")), 2)
        Next
    End Sub


    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()

    End Sub
    ''' <summary>
    ''' F7 searches and F4 prints, each only when its button is enabled; Esc closes the form.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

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

    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception
            ex.ToString()
        End Try

    End Sub

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        FillGridSearch()
    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click

        BTNPRINTED()

    End Sub

    ''' <summary>
    ''' Chooses the report file and the heading text from currentLanguage and passes Tb with the
    ''' result table name, so the totals rows are printed too.
    ''' </summary>
    Public Function BTNPRINTED()
        Try
            Dim Rpt As String = ""
            Dim Rptnote As String = ""

            If currentLanguage = "ar-Sa" Then
                Rpt = Application.StartupPath & "\ReportMovementProductionTotal.rpt"
                ' The Arabic heading states the date range from DTFrom to DTTo.
                Rptnote = " تقرير حركة الانتاج تجميعي من تاريخ : " & DTFrom.Text & " إلى تاريخ : " & DTTo.Text & ""
            ElseIf currentLanguage = "en-Us" Then
                Rpt = Application.StartupPath & "\ReportMovementProductionTotalEng.rpt"
                Rptnote = " Report Of Movement Production Summary From Date : " & DTFrom.Text & " To Date : " & DTTo.Text & ""
            End If

            Dim Report As New Reports.ClsReport
            Report.SetvaluesForReport("", Tb, Rpt, "ViewAllInvoice_InvoiceDetailsBranches")
            Dim FrmReport As New Reports.FrmMainReport
            ' Passes the heading built above to the report form; the value 2 and the empty strings
            ' are passed unchanged.
            FrmReport.GetValue(2, Rptnote, "", "", "")
            FrmReport.Show()

        Catch ex As Exception
        End Try
    End Function

    Private Sub TxtFromNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtFromNo.KeyPress, TxtToNo.KeyPress
        ' Lets through Enter (13), code 0, Backspace (8) and digits, and blocks every other
        ' character in both number boxes.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub TxtFromNo_TextChanged(sender As Object, e As EventArgs) Handles TxtFromNo.TextChanged

    End Sub

    ''' <summary>
    ''' Renumbers column S from 1 for each data row, starting again from the top each time rows are
    ''' added.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try

            Dim currentReportRowIndex As Integer = 1

            For Each r As DataGridViewRow In DGVINVOICE.Rows

                If r.IsNewRow = False Then
                    If r.Cells("ItemName").Value <> "========" Then
                        r.Cells("S").Value = currentReportRowIndex
                        currentReportRowIndex = currentReportRowIndex + 1
                    Else
                        ' Numbering stops at the separator, so the separator and the totals row
                        ' get no number.
                        Exit Sub
                    End If
                End If

            Next

        Catch ex As Exception

        End Try
    End Sub

    Private Sub FrmReportOfProductionQuntirysDetails_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Loads the report as soon as the form appears, but only for users allowed to run the
        ' search.
        If BtnShow.Enabled = True Then
            FillGridSearch()
        End If
    End Sub

    Private Sub CmbItemName_GotFocus(sender As Object, e As EventArgs) Handles CmbItemName.GotFocus
        If currentLanguage = "ar-Sa" Then
            ' The name box switches the keyboard to the report language, unlike the number box,
            ' which always uses English.
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If

    End Sub
End Class
