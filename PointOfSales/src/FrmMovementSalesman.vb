' Builds a per-item movement report for salesmen over a date range, lets the user print it, and
' can write each item's remaining quantity back as the selected salesman's balance.
' FillGridAccount turns the filter controls into SQL. GetSum supplies one summed subquery per
' invoice kind. SumQty then derives the remaining quantity and value for each row, and ADDTotal
' appends a separator row and a totals row. The shared dataset Tb feeds the grid, the printed
' report and the save loop, so saving always refreshes it first and stops at the separator row.
Imports System.Data.SqlClient

Public Class FrmMovementSalesman
    ''' <summary>
    ''' Helper object used throughout for lookups, messages, group and cost-center tree expansion,
    ''' keyboard switching and combo filling.
    ''' </summary>
    Dim Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' Holds the single table "ViewItemsMoveSalesman", which is reused on every refresh. The grid,
    ''' BTNPRINTED and BtnSave_Click all read this same table.
    ''' </summary>
    Dim Tb As New DataSet
    ''' <summary>
    ''' Recreated on each call to FillGridAccount, and a command builder is attached to the new
    ''' adapter each time.
    ''' </summary>
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' Set by FillGridAccount on every run, so BtnSave_Click can stop before writing balances when
    ''' the query has just failed.
    ''' </summary>
    Dim LoadFailed As Boolean = False


    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    Private Sub FillGridAccount()
        ' The wait form is shown and DoEvents runs so it can paint before the blocking database
        ' query starts.
        Dim F As New Classes.FrmPleaseWait
        F.Show()
        Application.DoEvents()


        Try
            LoadFailed = False
            Dim WSD As String = ""
            ' WSD collects conditions on Items, while Sal collects salesman and cost-center
            ' conditions that only go into the invoice subquery built below.
            Dim Sal As String = ""

            ' A value of "0" in these combos means no filter. Otherwise the tree lookup returns a
            ' list that is placed directly inside an IN clause.
            If CmbGroups.SelectedValue = "0" Then
            Else

                Dim Mcode As String = Clsmain.LoadTreeGroup(CmbGroups.SelectedValue, "", 2)
                WSD &= " And MDCodeGroup " & " in (" & Mcode & ") "
            End If

            If CmbCompany.SelectedValue = "0" Then
            Else
                Dim Mcode As String = Clsmain.LoadTreeGroup(CmbCompany.SelectedValue, "", 6)
                WSD &= " And MDCodeGroup1 " & " in (" & Mcode & ") "
            End If

            If CmbClass.SelectedValue = 0 Then
            Else
                WSD &= "  And MDCodeGroup2=" & CmbClass.SelectedValue & ""
            End If

            ' With both item numbers filled, a BETWEEN range is used. With only one filled, that
            ' number is matched exactly. With neither filled, no item-number condition is added.
            If CmbItemFromNo.Text.Trim <> "" And CmbItemToNo.Text.Trim <> "" Then
                WSD &= " And ItemID Between @ItemFrom and @ItemTo"
            ElseIf CmbItemFromNo.Text.Trim <> "" And CmbItemToNo.Text.Trim = "" Then
                WSD &= " And ItemID = @ItemFrom"
            ElseIf CmbItemFromNo.Text.Trim = "" And CmbItemToNo.Text.Trim <> "" Then
                WSD &= " And ItemID = @ItemTo"
            End If

            If CmbItemName.Text.Trim <> "" Then
                ' The typed text is matched as a substring of both name columns, so either
                ' language's name can find the item.
                WSD &= "  And (ItemName like N'%' + @ItemName + N'%' or ItemNameEng like N'%' + @ItemName + N'%')"
            End If
            If CmbType.SelectedIndex = 0 Then
            Else
                ' Index 0 is the "all" entry, so the stored TypeItems value is the index minus
                ' one. For example, index 2 filters TypeItems=1.
                WSD &= "  And TypeItems=" & CmbType.SelectedIndex - 1 & ""
            End If
            If CmbTypeSalesman.SelectedIndex = "0" Then
            Else



                ' The same offset applies here: SalType is the salesman-type index minus one,
                ' limited to the current branch.
                Sal &= " And SalesManCode in (select SalesManCode from SalesManInfo where  SalType  = " & CmbTypeSalesman.SelectedIndex - 1 & " and BranchID=" & BranchID & ")"
            End If
            If CmbNameSalesman.SelectedValue <> 0 Then

                Sal &= " And SalesManCode=" & CmbNameSalesman.SelectedValue & ""


            End If
            If CmbCostCenter.SelectedValue = "0" Then
            Else
                Dim Mcode As String = Clsmain.LoadTreeCostCenter(CmbCostCenter.SelectedValue, "")
                Dim WHR As String = " And CostCenterID " & " in (" & Mcode & ") "
                Sal &= WHR

            End If
            ' Only items that appear on at least one invoice in this branch, financial period and
            ' date range are kept. That invoice must also have a nonzero salesman, match Sal, and
            ' have one of the four FrmValue kinds summed by GetSum. Items with no such movement
            ' never appear.
            WSD &= " And " &
                        " ItemID " &
                        "In (Select ItemID from  AllInvoicesDetails where " &
                        " InvoiceCode in (Select  InvoiceCode from AllInvoices where BranchID=" & BranchID & " and DateGr>=@DateFrom and DateGr<=@DateTo and " &
                        "FinancialID=" & ModPointOfSales.FinancialID & " and SalesManCode<>0 " & Sal &
                    " and FrmValue in (9,10,3,4)))"

            Dim NameColumn As String = ""

            ' The chosen column is aliased as ItemName, so the grid and the report see one column
            ' name in either language.
            If currentLanguage = "ar-Sa" Then
                NameColumn = "ItemName"
            ElseIf currentLanguage = "en-Us" Then
                NameColumn = "ItemNameEng"
            End If
            ' QtyOut, QtyIn, QtyS and QtySR come from GetSum with FrmValue 4, 3, 9 and 10, and
            ' each is rounded to two places. OtyRemain and NetRemain start as 0.00 placeholders
            ' that SumQty fills in.
            Ad = New SqlDataAdapter("Select ROW_NUMBER() OVER(Order By ItemID) as S,ItemID," & NameColumn & " as ItemName," &
                        "Round(" & GetSum("4") & ",2) as QtyOut," &
                        "Round(" & GetSum("3") & ",2) as QtyIn," &
                        "Round(" & GetSum("9") & ",2) as QtyS ," &
                        "Round(" & GetSum("10") & ",2) as QtySR," &
                        "(isnull((select max(UnitSalesPrice) from UnitsItems where UnitsItems.ItemID=Items.ItemID and UnitsItems.UnitID=Items.MDCodeUnit and UnitsItems.BranchID=" & ModPointOfSales.BranchID & "),0)) as PriceSales," &
                        " 0.00 as OtyRemain,0.00 as NetRemain from Items where  ID<>0" & WSD & " group By ItemID," & NameColumn & ",MDCodeUnit Order By ItemID", SqlConstring)
            ' All five parameters are added on every run, even when the built text does not use
            ' them. The GetSum subqueries share @DateFrom and @DateTo, and the dates are passed as
            ' the pickers' text.
            Ad.SelectCommand.Parameters.AddWithValue("@ItemFrom", CmbItemFromNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@ItemTo", CmbItemToNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@ItemName", CmbItemName.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@DateFrom", DTFrom.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@DateTo", DTTo.Text)

            cmd = New SqlCommandBuilder(Ad)
            ' Clearing first removes the rows from the previous run, including the old separator
            ' and totals rows, so a refresh does not stack them.
            Tb.Clear()
            Ad.Fill(Tb, "ViewItemsMoveSalesman")
            ' The remaining values are computed before ADDTotal so the totals row can sum
            ' OtyRemain and NetRemain.
            SumQty()
            DGVINVOICE.DataSource = Tb.Tables("ViewItemsMoveSalesman")


            ' Rows added to the bound table after binding still show in the grid. MoveRow then
            ' selects the last one.
            ADDTotal()
            MoveRow()

        Catch ex As Exception
            ' The flag lets BtnSave_Click skip the balance update, and the message shows the
            ' database error text.
            LoadFailed = True
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        ' The wait form closes after the Try block, so a failed query also closes it. Query errors
        ' are reported in the Catch block.
        Clsmain.DBOperation()
        F.Close()

    End Sub


    ''' <summary>
    ''' Selects the ItemID cell of the last grid row, which is the totals row after ADDTotal, so the
    ''' grid scrolls to the bottom. Any error is ignored.
    ''' </summary>
    Private Sub MoveRow()
        Try

            If DGVINVOICE.Rows.Count > 0 Then
                DGVINVOICE.CurrentCell = DGVINVOICE.Item("ItemID", DGVINVOICE.Rows.Count - 1)

            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Remaining quantity equals QtyOut minus QtyIn minus QtyS plus QtySR, and its value is the
    ''' sales price times that result, both rounded to two places. For example, 10 - 2 - 5 + 1 = 4,
    ''' and at price 2.5 that gives NetRemain 10.
    ''' </summary>
    Sub SumQty()
        For i As Integer = 0 To Tb.Tables("ViewItemsMoveSalesman").Rows.Count - 1

            Tb.Tables("ViewItemsMoveSalesman").Rows(i).Item("OtyRemain") = Math.Round(Val(Tb.Tables("ViewItemsMoveSalesman").Rows(i).Item("QtyOut")) - Val(Tb.Tables("ViewItemsMoveSalesman").Rows(i).Item("QtyIn")) -
                                                                                      Val(Tb.Tables("ViewItemsMoveSalesman").Rows(i).Item("QtyS")) + Val(Tb.Tables("ViewItemsMoveSalesman").Rows(i).Item("QtySR")), 2)
            Tb.Tables("ViewItemsMoveSalesman").Rows(i).Item("NetRemain") = Math.Round(Val(Tb.Tables("ViewItemsMoveSalesman").Rows(i).Item("PriceSales")) * Val(Tb.Tables("ViewItemsMoveSalesman").Rows(i).Item("OtyRemain")), 2)
        Next
    End Sub
    ''' <summary>
    ''' Returns SQL text, not a number. The subquery is correlated on the outer query's Items.ItemID
    ''' and sums (Quantity+QuantityBouns)*QuantityFull over invoice lines whose invoice has FrmValue
    ''' NoR. The salesman condition is any nonzero salesman when the combo is "0", otherwise that
    ''' exact salesman. The cost-center filter is added as in FillGridAccount, but the salesman-type
    ''' filter is not.
    ''' </summary>
    Function GetSum(ByVal NoR As String)

        Dim Sal As String = ""
        If CmbNameSalesman.SelectedValue = "0" Then
            Sal &= "  And SalesManCode<>0"

        Else

            Sal &= "  And SalesManCode=" & CmbNameSalesman.SelectedValue & ""

        End If
        If CmbCostCenter.SelectedValue = "0" Then
        Else

            Dim Mcode As String = Clsmain.LoadTreeCostCenter(CmbCostCenter.SelectedValue, "")
            Dim WHR As String = " And CostCenterID " & " in (" & Mcode & ") "
            Sal &= WHR

        End If
        ' isnull turns an item with no matching lines into 0 instead of NULL.
        Return "(Select isnull(SUM((Quantity+QuantityBouns)*(QuantityFull)),0) " &
                    "from  AllInvoicesDetails where AllInvoicesDetails.ItemID=Items.ItemID and " &
                    " AllInvoicesDetails.InvoiceCode in (Select  InvoiceCode from AllInvoices where BranchID=" & BranchID & " and FinancialID=" & ModPointOfSales.FinancialID & " and " &
                    " FrmValue =" & NoR & "  and DateGr>=@DateFrom and DateGr<=@DateTo " & Sal & " ))"


    End Function
    ''' <summary>
    ''' Sums one column of the report table with DataTable.Compute and rounds to two places. Any
    ''' error, such as a bad column name, yields 0.
    ''' </summary>
    Public Function SumTotal(ByVal T As String)
        Dim Result

        Try

            ' On an empty table Compute returns DBNull, whose text is empty, so Val gives 0.
            Result = Math.Round(Val(Tb.Tables("ViewItemsMoveSalesman").Compute("Sum(" & T & ")", String.Empty).ToString), 2)
        Catch ex As Exception
            Result = 0
        End Try
        Return Result

    End Function

    ''' <summary>
    ''' Appends a separator row whose ItemID is "=====", then a totals row. Because the separator is
    ''' added first, the sums include it. Its zeros and empty cells change no total, since Compute
    ''' skips nulls. Any error is ignored, which leaves the table without these rows.
    ''' </summary>
    Private Sub ADDTotal()
        Try

            Dim Rows As DataRow
            Rows = Tb.Tables("ViewItemsMoveSalesman").NewRow


            ' BtnSave_Click stops its loop when it reaches this ItemID marker, so the rows after
            ' it are never saved as balances.
            Rows("ItemID") = "====="
            Rows("ItemName") = "======="
            Rows("QtyS") = 0
            Rows("QtySR") = 0

            Rows("NetRemain") = 0
            Rows("OtyRemain") = 0


            Tb.Tables("ViewItemsMoveSalesman").Rows.Add(Rows)


            Rows = Tb.Tables("ViewItemsMoveSalesman").NewRow




            ' The totals row leaves ItemID empty and carries the localized "total" caption in the
            ' name column.
            Rows("ItemName") = Clsmain.GetMsg("TotalN")


            Rows("QtyIn") = Math.Round(SumTotal("QtyIn"), 2)
            Rows("QtyOut") = Math.Round(SumTotal("QtyOut"), 2)
            Rows("QtyS") = Math.Round(SumTotal("QtyS"), 2)
            Rows("QtySR") = Math.Round(SumTotal("QtySR"), 2)

            Rows("NetRemain") = Math.Round(SumTotal("NetRemain"), 2)
            Rows("OtyRemain") = Math.Round(SumTotal("OtyRemain"), 2)


            Tb.Tables("ViewItemsMoveSalesman").Rows.Add(Rows)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Item numbers are typed in English, so the keyboard layout is switched whenever either number
    ''' box gets focus.
    ''' </summary>
    Private Sub CmbItemFromNo_GotFocus(sender As Object, e As EventArgs) Handles CmbItemToNo.GotFocus, CmbItemFromNo.GotFocus
        Try
            Clsmain.SetKeyboardLanguage("EN")

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Pressing Ctrl opens the search dialog, and its NOR result becomes the item number. On Error
    ''' Resume Next ignores any failure in the dialog.
    ''' </summary>
    Private Sub CmbItemFromNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemFromNo.KeyUp
        On Error Resume Next

        Select Case e.KeyCode

            Case Keys.ControlKey

                Dim frmSerch As New BasicData.FrmSearchData
                frmSerch.Frm = "4"
                frmSerch.ShowDialog()

                CmbItemFromNo.Text = frmSerch.NOR
        End Select
    End Sub
    Private Sub CmbItemToNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemToNo.KeyUp
        On Error Resume Next

        Select Case e.KeyCode

            Case Keys.ControlKey

                Dim frmSerch As New BasicData.FrmSearchData
                frmSerch.Frm = "4"
                frmSerch.ShowDialog()

                CmbItemToNo.Text = frmSerch.NOR
        End Select
    End Sub
    ''' <summary>
    ''' This box takes the dialog's NAMER result instead of NOR, filling in a name rather than a
    ''' number.
    ''' </summary>
    Private Sub CmbItemName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next

        Select Case e.KeyCode

            Case Keys.ControlKey

                Dim frmSerch As New BasicData.FrmSearchData
                frmSerch.Frm = "4"
                frmSerch.ShowDialog()

                CmbItemName.Text = frmSerch.NAMER
        End Select
    End Sub
    ''' <summary>
    ''' A NOR of "0" from the search dialog leaves the current selection unchanged.
    ''' </summary>
    Private Sub CmbGroups_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbGroups.KeyUp

        On Error Resume Next

        Select Case e.KeyCode

            Case Keys.ControlKey
                Dim frmSerch As New BasicData.FrmSearchData
                frmSerch.Frm = "10"

                frmSerch.ShowDialog()

                If frmSerch.NOR <> "0" Then
                    CmbGroups.SelectedValue = frmSerch.NOR
                End If


        End Select

    End Sub
    Private Sub CmbClass_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbClass.KeyUp

        On Error Resume Next

        Select Case e.KeyCode

            Case Keys.ControlKey
                Dim frmSerch As New BasicData.FrmSearchData
                frmSerch.Frm = "11"
                frmSerch.ShowDialog()
                If frmSerch.NOR <> "0" Then
                    CmbClass.SelectedValue = frmSerch.NOR
                End If


        End Select

    End Sub
    Private Sub CmbCompany_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCompany.KeyUp

        On Error Resume Next

        Select Case e.KeyCode

            Case Keys.ControlKey
                Dim frmSerch As New BasicData.FrmSearchData
                frmSerch.Frm = "13"
                frmSerch.ShowDialog()
                If frmSerch.NOR <> "0" Then
                    CmbCompany.SelectedValue = frmSerch.NOR
                End If


        End Select

    End Sub

    Private Sub CmbNameSalesman_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameSalesman.KeyUp

        On Error Resume Next

        Select Case e.KeyCode

            Case Keys.ControlKey
                Dim frmSerch As New BasicData.FrmSearchData
                frmSerch.Frm = "26"
                frmSerch.ShowDialog()
                If frmSerch.NOR <> "0" Then
                    CmbNameSalesman.SelectedValue = frmSerch.NOR
                End If


        End Select

    End Sub
    ''' <summary>
    ''' Focus is returned to the combo after the search dialog closes.
    ''' </summary>
    Private Sub CmbCostCenter_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCostCenter.KeyUp

        On Error Resume Next

        Select Case e.KeyCode

            Case Keys.ControlKey
                Dim frmSerch As New BasicData.FrmSearchData
                frmSerch.Frm = "1"
                frmSerch.ShowDialog()

                If frmSerch.NOR <> "0" Then
                    CmbCostCenter.SelectedValue = frmSerch.NOR
                End If

                CmbCostCenter.Focus()

        End Select

    End Sub
    ''' <summary>
    ''' The keyboard layout follows the interface language while the user types a name.
    ''' </summary>
    Private Sub CmbItemName_GotFocus(sender As Object, e As EventArgs) Handles CmbItemName.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub

    ''' <summary>
    ''' The start date comes from a stored setting. Index 0 of both index-based combos is their
    ''' "all" entry, which FillGridAccount tests.
    ''' </summary>
    Private Sub FrmMovementSalesman_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DTFrom.Text = Clsmain.GetSetting("D")
        FillComboBoxes()
        CmbTypeSalesman.SelectedIndex = 0
        CmbType.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Each combo is set to 0, which is the "no filter" value that FillGridAccount and GetSum
    ''' check. When CostCenterPosID or SalesmanPosID is nonzero, that combo is locked to the fixed
    ''' value, so every query is limited to it.
    ''' </summary>
    Sub FillComboBoxes()
        Dim ds As New DataSet
        Dim sql As String

        ' Sets up autocomplete on the item number and name boxes.
        Clsmain.SetAutoComplete(CmbItemFromNo, CmbItemToNo, CmbItemName, "")
        sql = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=2"
        Clsmain.filldataset(CmbGroups, ds, sql, "1")
        CmbGroups.SelectedValue = 0
        sql = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=17"
        Clsmain.filldataset(CmbClass, ds, sql, "1")
        CmbClass.SelectedValue = 0
        sql = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=6"
        Clsmain.filldataset(CmbCompany, ds, sql, "1")
        CmbCompany.SelectedValue = 0

        sql = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & ""
        Clsmain.filldataset(CmbCostCenter, ds, sql, "1")
        CmbCostCenter.SelectedValue = 0
        If CostCenterPosID <> "0" Then
            CmbCostCenter.Enabled = False
            CmbCostCenter.SelectedValue = CostCenterPosID
        End If

        sql = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where BranchID=" & BranchID & ""

        Clsmain.filldataset(CmbNameSalesman, ds, sql, "1")
        CmbNameSalesman.SelectedValue = 0

        If SalesmanPosID <> "0" Then
            CmbNameSalesman.Enabled = False
            CmbNameSalesman.SelectedValue = SalesmanPosID
        End If
    End Sub
#Region "Permissions"
    ''' <summary>
    ''' The Save button is enabled only when PermissionString grants code 667, so this must run
    ''' after FrmMovementSalesman_Shown loads that string.
    ''' </summary>
    Private Sub SetThisFormPermissions()

        Dim Clspermission As New Classes.ClsPermissions
        BtnSave.Enabled = Clspermission.HasPermission(PermissionString, 667)


    End Sub
#End Region
    ''' <summary>
    ''' Enter moves focus with Tab. F7 refreshes and F5 prints, each only when its button is
    ''' enabled. Escape closes the form.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
        If keyData = Keys.F7 Then
            If BtnShow.Enabled Then
                FillGridAccount()
            Else
            End If
        End If

        If keyData = Keys.F5 Then
            If BtnPrint.Enabled Then
                BTNPRINTED()
            Else
            End If
        End If

        If keyData = Keys.Escape Then
            Me.Close()
        End If

    End Function

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click

        FillGridAccount()
    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub

    ''' <summary>
    ''' The permission string for the current user and branch is read before SetThisFormPermissions
    ''' uses it. The first fill then populates the grid as soon as the form appears.
    ''' </summary>
    Private Sub FrmMovementSalesman_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        PermissionString = Clsmain.GetEnter6("UserDataPermission",
                                             "PermssisonString",
                                             "UserID",
                                             UserLoginID,
                                             "BranchID",
                                             BranchID)


        SetThisFormPermissions()
        FillGridAccount()
    End Sub

    Private Sub BtnPrint_Click_1(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub
    ''' <summary>
    ''' Chooses the report file and title by interface language, with the date range in the title.
    ''' It passes Tb, including the separator and totals rows, and the salesman combo text as a
    ''' second title. Errors are ignored.
    ''' </summary>
    Function BTNPRINTED()
        Try
            Dim y As String = ""
            Dim Path As String = ""
            Dim tit As String = ""
            If currentLanguage = "ar-Sa" Then

                Path = Application.StartupPath & "\SalesMovementItemsSalesman.rpt"
                tit = "تقرير حركة اصناف المندوبين" & " " & "من تاريخ" & " " & ": " & DTFrom.Text & " إلى تاريخ : " & DTTo.Text & ""
            ElseIf currentLanguage = "en-Us" Then

                Path = Application.StartupPath & "\SalesMovementItemsSalesmanEng.rpt"
                tit = "Report Of Movement Items Salesman" & " " & "From Date" & " " & ": " & DTFrom.Text & " To Date : " & DTTo.Text & ""
            End If

            Dim Objrep As New Reports.ClsReport
            Objrep.SetvaluesForReport("", Tb, Path, "ViewItemsMoveSalesman")
            Dim v As New Reports.FrmMainReport
            Dim tit3 = CmbNameSalesman.Text
            v.GetValue(3, tit, tit3, "", "")
            v.Show()
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Copies the current salesman and dates into module-level values, then opens the details form
    ''' under the same MDI parent. The clicked row itself is not used.
    ''' </summary>
    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        SalesmanID = CmbNameSalesman.SelectedValue
        FromDateSalesman = DTFrom.Text
        TODateSalesman = DTTo.Text
        Dim frm As New FrmReportOfSalesmanDetails
        frm.MdiParent = Me.MdiParent
        frm.Show()
    End Sub

    ''' <summary>
    ''' A salesman must be selected first. The grid is then refreshed so the balances match the
    ''' current filters, and a failed refresh stops here. Rows are saved in order until the "====="
    ''' separator. The first failed update ends the loop without the success message.
    ''' </summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        If BtnSave.Enabled Then
            If CmbNameSalesman.SelectedValue = 0 Then
                MessageBox.Show(Clsmain.GetMsg("SelectSalesmanN"), Clsmain.GetMsg("HeaderRepN"))
                Exit Sub
            End If
            FillGridAccount()
            If LoadFailed Then Exit Sub
            Dim S As Long = 0
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.IsNewRow Then Continue For ' Skips the extra "new row" placeholder
                If row.Cells("ItemID").Value.ToString = "=====" Then
                    Exit For

                End If
                If UpdateBalance(Val(row.Cells("OtyRemain").Value.ToString), row.Cells("ItemID").Value.ToString) = False Then
                    Exit Sub
                End If
            Next
            MessageBox.Show(Clsmain.GetMsg("FinEditN"), Clsmain.GetMsg("HeaderRepN"))
        End If
    End Sub
    ''' <summary>
    ''' Opens its own connection and sets Quantity to the remaining value for this item, salesman
    ''' and branch. It then deletes every zero-quantity row for that salesman and branch, and this
    ''' delete runs again for each item saved. Because the statement is an UPDATE, an item with no
    ''' existing row is not added.
    ''' </summary>
    Function UpdateBalance(ByVal CurrQty As String, ByVal ItemNo As String)
        Dim ConstrLocal As New SqlConnection
        ConstrLocal.ConnectionString = SqlConstring
        If ConstrLocal.State = ConnectionState.Closed Then
            ConstrLocal.Open()
        End If

        Dim cmd As New SqlCommand
        cmd.Connection = ConstrLocal
        cmd.CommandType = CommandType.Text
        Try
            cmd.Parameters.Clear()
            ' The quantity is formatted into the SQL as a number through Val, while the item
            ' number goes in as a parameter.
            cmd.CommandText = "Update SalesmanQuantity  Set Quantity=" & Val(CurrQty) & "  Where ItemID= @ItemID and SalesmanID=" & CmbNameSalesman.SelectedValue & "  and BranchID=" & BranchID & ""
            cmd.Parameters.AddWithValue("@ItemID", ItemNo)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            cmd.CommandText = "Delete From SalesmanQuantity Where SalesmanID=" & CmbNameSalesman.SelectedValue & "  and BranchID=" & BranchID & " and Quantity=0"
            cmd.ExecuteNonQuery()
            ' The result is returned by assigning it to the function name. True tells the caller
            ' to continue with the next row.
            UpdateBalance = True

        Catch ex As Exception
            UpdateBalance = False
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try

        ' Cleanup runs after the Try, so it also runs when a command failed. A failure in Open
        ' comes before the Try and reaches the caller instead.
        cmd.Dispose()
        ConstrLocal.Close()
    End Function
End Class
