' Builds a per-invoice payment breakdown for the current branch and financial period, covering
' cash, bank card, change, points, booking, rounding and remaining amounts. It shows the breakdown
' in a grid, appends separator and totals rows, and can hand the same data to a report form. Load
' reads the permission string and fills the filter combos, and Shown runs the first search.
' FillGridSearch builds the WHERE text and parameters, refills the shared DataSet Tb, prunes rows
' in memory by document type, then calls ADDTotal and MoveRow. Printing and double-click work on
' whatever Tb and the grid hold after the last search.
Imports System.Data.SqlClient
Imports Classes

Public Class FrmReportOfSalesInvoicesDetailsPayment
    Private Clsmain As New ClsClasses
    Private ClsPer As New ClsPermissions
    ''' <summary>
    ''' Single DataSet reused by every search: FillGridSearch clears and refills its ViewAllInvoice
    ''' table, the grid binds to it, SumTotal computes over it and BTNPRINTED passes it to the
    ''' report.
    ''' </summary>
    Private Tb As New DataSet
    Private Ad As SqlDataAdapter
    Private cmd As SqlCommandBuilder
    Dim adjuR As String = ""
    Private WithEvents SmtpServer As New System.Net.Mail.SmtpClient
    Private Sub FrmReportOfSalesInvoicesDetailsPayment_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Permissionstring must be loaded before FillComboBoxes, because that method checks
        ' permission 134 against it to decide whether the user combo is locked.
        Permissionstring = CStr(Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID))
        FillComboBoxes()
        ' Set after the combos are filled so the search fired from Shown uses document type index
        ' 0.
        CmbTypeDoc.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Each combo is filled from a query scoped to the current branch. A selected value of 0 is
    ''' what FillGridSearch treats as no filter for that combo.
    ''' </summary>
    Sub FillComboBoxes()
        Dim Str As String
        Dim Ds As New DataSet
        Str = "SELECT MDCode,MName,MNameEng FROM MainData where MBranchID=" & BranchID & " AND MFrmValue=0"

        Clsmain.filldataset(CmbFund, Ds, Str, 1)
        CmbFund.SelectedValue = 0

        Str = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & ""
        Clsmain.filldataset(CmbCostCenter, Ds, Str, 1)
        CmbCostCenter.SelectedValue = 0
        ' When CostCenterPosID is not "0", the combo is fixed to that center and disabled, so
        ' every search is restricted to it.
        If CostCenterPosID <> "0" Then
            CmbCostCenter.Enabled = False
            CmbCostCenter.SelectedValue = CostCenterPosID
        End If
        Str = "SELECT UserID,UserName,UserName FROM ViewUsersBranch where BranchID= " & BranchID & ""
        Clsmain.filldataset(CmbUserName, Ds, Str, 1)
        CmbUserName.SelectedValue = 0
        Str = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where BranchID=" & BranchID & ""
        Clsmain.filldataset(CmbNameSalesman, Ds, Str, 1)
        CmbNameSalesman.SelectedValue = 0
    
        ' Without permission 134 the user combo is locked to the logged-in user, so only that
        ' user's invoices can be listed.
        If ClsPer.HasPermission(Permissionstring, 134) = False Then
            CmbUserName.Enabled = False
            CmbUserName.SelectedValue = UserLoginID
        End If
        ' Same locking as the cost center: a non-"0" SalesmanPosID fixes and disables the salesman
        ' combo.
        If SalesmanPosID <> "0" Then
            CmbNameSalesman.Enabled = False
            CmbNameSalesman.SelectedValue = SalesmanPosID
        End If


    End Sub
    Private Sub SetThisFormPermissions()
    End Sub
    ''' <summary>
    ''' Shows the wait form and pumps messages so it paints before the query blocks the UI thread.
    ''' It then assembles Wh from each filled filter, fills Tb, prunes rows by CmbTypeDoc and
    ''' appends the totals.
    ''' </summary>
    Private Sub FillGridSearch()
        Dim frm As New FrmPleaseWait
        frm.Show()
        Application.DoEvents()
        Try
            Dim Wh As String = ""
            Dim Dt1 As String = ""
            Dim Dt2 As String = ""
            Dim Prms As New List(Of SqlParameter)
            ' Date and time boxes are joined and reformatted as yyyy/MM/dd HH:mm. Text that is not
            ' a valid date passes through unchanged.
            Dt1 = FormatDateText(DTFrom.Text + " " & FromTime.Text, "yyyy/MM/dd HH:mm")
            Dt2 = FormatDateText(DTTo.Text + " " & ToTime.Text, "yyyy/MM/dd HH:mm")
            ' Both numbers given gives a BETWEEN range, and only From gives an exact match. Only
            ' To given adds no invoice-number filter at all.
            If TxtFromNo.Text <> "" And TxtToNo.Text <> "" Then
                Wh = " And InvoiceID  BETWEEN @FromNo AND @ToNo"
                Prms.Add(New SqlParameter("@FromNo", TxtFromNo.Text))
                Prms.Add(New SqlParameter("@ToNo", TxtToNo.Text))
            ElseIf TxtFromNo.Text <> "" Then
                Wh = " And InvoiceID  =@FromNo"
                Prms.Add(New SqlParameter("@FromNo", TxtFromNo.Text))
            End If
            ' "/  /" is the trimmed text of an empty masked date box. The date-time range is
            ' applied only when both boxes hold something.
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                Wh += " And DateGr +' '+ TimeIN  BETWEEN @Dt1 AND @Dt2"
                Prms.Add(New SqlParameter("@Dt1", Dt1))
                Prms.Add(New SqlParameter("@Dt2", Dt2))
            End If
            'Sales And Cash  invoice with reurn
            If CmbTypeDoc.SelectedIndex = 0 Then
                ' Index 0 keeps FrmValue 9/10 with PayType 0 or 1, and 30/31 only with PayType 0.
                ' Index 5 keeps 9/10 with PayType 1, and index 1 keeps all four with PayType 0.
                ' Other indexes add no SQL type filter and rely on the in-memory pruning after
                ' Fill.
                Wh += " And ((FrmValue in (9,10) and PayType in (0,1)) Or (FrmValue in (30,31) and PayType=0))"

            ElseIf CmbTypeDoc.SelectedIndex = 5 Then
                Wh += " And (FrmValue in (9,10) and PayType = 1)"
             
                'Cash Only
            ElseIf CmbTypeDoc.SelectedIndex = 1 Then
                Wh += " And (FrmValue in (9,10,30,31) and PayType = 0)"
              
            End If
            If CmbFund.SelectedValue <> 0 Then
                ' The fund matches if any of the four account columns equals it.
                Wh += "  And (AccCheckID =" & CmbFund.SelectedValue & " or AccCashID=" & CmbFund.SelectedValue & " or CashierID =" & CmbFund.SelectedValue & " or AccChangeID=" & CmbFund.SelectedValue & ")"
            End If
           
            If CmbUserName.SelectedValue <> 0 Then
                Wh += "  And UserID = " & CmbUserName.SelectedValue & ""
            End If
            If TxtCardNo.Text.Trim <> "" Then
                Wh += "  And CardNoCustomer =@CardNo"
                Prms.Add(New SqlParameter("@CardNo", TxtCardNo.Text))
            End If
            If TxtCoponDisc.Text.Trim <> "" Then
                Wh += "  And CouponNo =@CouponNo"
                Prms.Add(New SqlParameter("@CouponNo", TxtCoponDisc.Text))
            End If
            If TxtMobileNo.Text.Trim <> "" Then
                Wh += "  And MobileCustomer =@MobileNo"
                Prms.Add(New SqlParameter("@MobileNo", TxtMobileNo.Text))
            End If
            If CmbCostCenter.SelectedValue = "0" Then
            Else
                Dim Catit As String = ""
                ' LoadTreeCostCenter turns the selected center into the list placed inside IN.
                Dim Cwh As String = " And CostCenterID  in (" & Clsmain.LoadTreeCostCenter(CmbCostCenter.SelectedValue, Catit) & ") "
                Wh += Cwh
            End If
           
            If CmbNameSalesman.SelectedValue = 0 Then
            Else
                Wh += "  And SalesManCode= " & CmbNameSalesman.SelectedValue & ""
            End If
            ' Casting gives numeric order, so invoice 10 follows 9 instead of sorting before it as
            ' text would.
            Wh += " Order By Cast(InvoiceID as int)"
            ' Amounts come out signed: returns negative, sales positive. For example, a PayType 0
            ' return with NetInv 50 gives AmountCash -50 when TypeReturn is 0. When TypeReturn is
            ' 1 it gives ChangeAmount -50 and AmountCash 0 instead, and NetInv is -50 either way.
            ' A PayType 0 sale uses AmountCash+RoundAmount when UpdatePrice is 3, otherwise
            ' NetInv. AmountVBankNetStc drops card types 8 and 9. RemainAmount carries NetInv only
            ' for PayType 1 sales and returns.
            Ad = New SqlDataAdapter("Select  Case When FrmValue=9 then N'" & Clsmain.GetMsg("Sales") & "' when FrmValue=10 then N'" & Clsmain.GetMsg("RSales") & "' when FrmValue=30 then N'" & Clsmain.GetMsg("Book") & "' else N'" & Clsmain.GetMsg("RBook") & "' End as MName,InvoiceCode,InvNo as InvoiceID,DateGr,CardNoCustomer,Case When (FrmValue=30 and PayType=0) then  AmountCash When (FrmValue=31 and PayType=0) then -1 *DiscountInv  When (FrmValue=10 and PayType=0) then (Case When TypeReturn=0 then  -1*NetInv else 0 End) When (FrmValue=9 and PayType=0) then (Case When UpdatePrice=3 then isnull((AmountCash+RoundAmount),0) else NetInv End) else 0 end as AmountCash,isnull(AmountVBank,0) as AmountVBank,Case When isnull(BankCardTypeID,0) in (8,9) then 0 else isnull(AmountVBank,0) End as AmountVBankNetStc,CAST(NULL AS decimal(18,2)) as AmountTabbyTamara,                         Case When (FrmValue=10 and PayType=0 and TypeReturn=1) then -1*NetInv When (FrmValue=9 and PayType=0) then isnull(ChangeAmount,0) else  0 End as ChangeAmount,isnull(PointAmount,0) as PointAmount,isnull(BookingAmount,0) as BookingAmount,isnull(RoundAmount,0) as RoundAmount,isnull(RemainInv,0) as RemainInv,Case when FrmValue=9 then Round(NetInv,2)+RoundAmount when FrmValue=30 then AmountCash+AmountVBank when FrmValue=31 then -1* DiscountInv else -1*NetInv end as NetInv,ComissCard,isnull(BankCardTypeID,0) as BankCardTypeID,FrmValue,Case When (FrmValue=9 and PayType=1) then NetInv When (FrmValue=10 and PayType=1) then -1*NetInv else 0 End as RemainAmount from dbo.ViewAllInvoice where BranchID =" & BranchID & " And FinancialID= " & FinancialID & " " & Wh & " ", SqlConstring)
            ' Only the parameters whose filters were actually added to Wh are in Prms, so names
            ' and values match.
            Ad.SelectCommand.Parameters.AddRange(Prms.ToArray())
            cmd = New SqlCommandBuilder(Ad)
            ' Clearing first removes the previous result, including its separator and totals rows,
            ' so they do not pile up across searches.
            Tb.Clear()
            Ad.Fill(Tb, "ViewAllInvoice")
            'Type Invoice Cash
            If CmbTypeDoc.SelectedIndex = 1 Then
                For i As Integer = 0 To Tb.Tables("ViewAllInvoice").Rows.Count - 1 Step 1
                    If Tb.Tables("ViewAllInvoice").Rows(i).Item("AmountCash") = 0 Then
                        Tb.Tables("ViewAllInvoice").Rows(i).BeginEdit()
                        Tb.Tables("ViewAllInvoice").Rows(i).Delete()
                    End If
                Next
                Tb.Tables("ViewAllInvoice").AcceptChanges()
                'Type Invoice Vbank
            ElseIf CmbTypeDoc.SelectedIndex = 2 Then
                For i As Integer = 0 To Tb.Tables("ViewAllInvoice").Rows.Count - 1 Step 1
                    ' BankCardTypeID is already forced to 0 when null by the query, so Val always
                    ' gets a number.
                    Dim BankIVBank As Integer = Val(Tb.Tables("ViewAllInvoice").Rows(i).Item("BankCardTypeID").ToString)
                    ' Index 2 keeps nonzero card amounts except card types 8 and 9, matching how
                    ' AmountVBankNetStc is computed.
                    If Tb.Tables("ViewAllInvoice").Rows(i).Item("AmountVBank") = 0 OrElse BankIVBank = 8 OrElse BankIVBank = 9 Then
                        Tb.Tables("ViewAllInvoice").Rows(i).BeginEdit()
                        Tb.Tables("ViewAllInvoice").Rows(i).Delete()
                    End If
                Next
                Tb.Tables("ViewAllInvoice").AcceptChanges()
                'Tabby
            ElseIf CmbTypeDoc.SelectedIndex = 7 Then
                For i As Integer = 0 To Tb.Tables("ViewAllInvoice").Rows.Count - 1 Step 1


                    ' Index 7 keeps only card type 9 rows with a nonzero card amount.
                    If Tb.Tables("ViewAllInvoice").Rows(i).Item("AmountVBank") = 0 OrElse Val(Tb.Tables("ViewAllInvoice").Rows(i).Item("BankCardTypeID").ToString) <> 9 Then
                        Tb.Tables("ViewAllInvoice").Rows(i).BeginEdit()
                        Tb.Tables("ViewAllInvoice").Rows(i).Delete()
                    End If
                Next
                Tb.Tables("ViewAllInvoice").AcceptChanges()
                'Tamara
            ElseIf CmbTypeDoc.SelectedIndex = 8 Then
                For i As Integer = 0 To Tb.Tables("ViewAllInvoice").Rows.Count - 1 Step 1


                    ' Index 8 keeps only card type 8 rows with a nonzero card amount.
                    If Tb.Tables("ViewAllInvoice").Rows(i).Item("AmountVBank") = 0 OrElse Val(Tb.Tables("ViewAllInvoice").Rows(i).Item("BankCardTypeID").ToString) <> 8 Then
                        Tb.Tables("ViewAllInvoice").Rows(i).BeginEdit()
                        Tb.Tables("ViewAllInvoice").Rows(i).Delete()
                    End If
                Next
                Tb.Tables("ViewAllInvoice").AcceptChanges()
            ElseIf CmbTypeDoc.SelectedIndex = 9 Then
                For i As Integer = 0 To Tb.Tables("ViewAllInvoice").Rows.Count - 1 Step 1


                    ' Index 9 keeps only card type 4 rows with a nonzero card amount.
                    If Tb.Tables("ViewAllInvoice").Rows(i).Item("AmountVBank") = 0 OrElse Val(Tb.Tables("ViewAllInvoice").Rows(i).Item("BankCardTypeID").ToString) <> 4 Then
                        Tb.Tables("ViewAllInvoice").Rows(i).BeginEdit()
                        Tb.Tables("ViewAllInvoice").Rows(i).Delete()
                    End If
                Next
                Tb.Tables("ViewAllInvoice").AcceptChanges()
                'Type Exchange
            ElseIf CmbTypeDoc.SelectedIndex = 3 Then
                For i As Integer = 0 To Tb.Tables("ViewAllInvoice").Rows.Count - 1 Step 1
                    ' Index 3 keeps rows with nonzero ChangeAmount, which includes TypeReturn 1
                    ' returns, since the query puts -NetInv there.
                    If Tb.Tables("ViewAllInvoice").Rows(i).Item("ChangeAmount") = 0 Then
                        Tb.Tables("ViewAllInvoice").Rows(i).BeginEdit()
                        Tb.Tables("ViewAllInvoice").Rows(i).Delete()
                    End If
                Next
                Tb.Tables("ViewAllInvoice").AcceptChanges()
               
                'Type Discount
            ElseIf CmbTypeDoc.SelectedIndex = 4 Then
                For i As Integer = 0 To Tb.Tables("ViewAllInvoice").Rows.Count - 1 Step 1
                    ' Index 4 keeps rows with nonzero PointAmount, and index 6 below does the same
                    ' for BookingAmount.
                    If Tb.Tables("ViewAllInvoice").Rows(i).Item("PointAmount") = 0 Then
                        Tb.Tables("ViewAllInvoice").Rows(i).BeginEdit()
                        Tb.Tables("ViewAllInvoice").Rows(i).Delete()
                    End If

                Next
                Tb.Tables("ViewAllInvoice").AcceptChanges()
            ElseIf CmbTypeDoc.SelectedIndex = 6 Then
                For i As Integer = 0 To Tb.Tables("ViewAllInvoice").Rows.Count - 1 Step 1
                    If Tb.Tables("ViewAllInvoice").Rows(i).Item("BookingAmount") = 0 Then
                        Tb.Tables("ViewAllInvoice").Rows(i).BeginEdit()
                        Tb.Tables("ViewAllInvoice").Rows(i).Delete()
                    End If

                Next
                Tb.Tables("ViewAllInvoice").AcceptChanges()
            End If
            ' With auto-generation off, only the grid's designed columns show, bound by their
            ' DataPropertyName.
            DGVINVOICE.AutoGenerateColumns = False
            DGVINVOICE.DataSource = Tb.Tables("ViewAllInvoice")
            ' Totals run after pruning so they cover only the kept rows. MoveRow runs after that
            ' so the current cell lands on the last appended row.
            ADDTotal()
            MoveRow()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' These calls sit after the Try block, so the wait form closes even when the query throws.
        ' The error itself is shown to the user.
        Clsmain.DBOperation()
        frm.Close()

    End Sub
    ''' <summary>
    ''' Renumbers Sr from the top on every add and stops at the "========" separator, so the
    ''' separator and totals rows get no number.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim i As Integer = 1
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If Not row.IsNewRow Then
                    If row.Cells("DateGr").Value <> "========" Then
                        row.Cells("Sr").Value = i
                        i = i + 1
                    Else
                        Exit Sub
                    End If

                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                ' Selects the InvoiceID cell of the last row, which after ADDTotal is the totals
                ' row or the card-number row.
                DGVINVOICE.CurrentCell = DGVINVOICE("InvoiceID", DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Adds a separator row and then a totals row. The separator holds 0 in every summed column, so
    ''' it does not change the sums taken after it is added.
    ''' </summary>
    Private Sub ADDTotal()
        Try
            Dim NewRowTotal As DataRow = Tb.Tables("ViewAllInvoice").NewRow

            ' A null InvoiceID makes the double-click handler ignore these extra rows, because
            ' DBNull converts to an empty string.
            NewRowTotal("InvoiceID") = DBNull.Value
            NewRowTotal("DateGr") = "========"
            NewRowTotal("MName") = "======"
            NewRowTotal("AmountCash") = 0
            NewRowTotal("AmountVBank") = 0
            NewRowTotal("AmountVBankNetStc") = 0
            NewRowTotal("AmountTabbyTamara") = DBNull.Value
            NewRowTotal("ChangeAmount") = 0
            NewRowTotal("NetInv") = 0
            NewRowTotal("RemainInv") = 0
            NewRowTotal("PointAmount") = 0
            NewRowTotal("BookingAmount") = 0
            NewRowTotal("ComissCard") = 0
            NewRowTotal("FrmValue") = 0
            NewRowTotal("RoundAmount") = 0
            NewRowTotal("RemainAmount") = 0

            Tb.Tables("ViewAllInvoice").Rows.Add(NewRowTotal)
            NewRowTotal = Tb.Tables("ViewAllInvoice").NewRow
            NewRowTotal("DateGr") = Clsmain.GetMsg("TotalN")
            NewRowTotal("NetInv") = SumTotal("NetInv")
            NewRowTotal("AmountCash") = SumTotal("AmountCash")
            NewRowTotal("AmountVBank") = SumTotal("AmountVBank")
            NewRowTotal("AmountVBankNetStc") = SumTotal("AmountVBankNetStc")
            NewRowTotal("AmountTabbyTamara") = DBNull.Value
            NewRowTotal("ChangeAmount") = SumTotal("ChangeAmount")
            NewRowTotal("PointAmount") = SumTotal("PointAmount")
            NewRowTotal("RemainInv") = SumTotal("RemainInv")
            NewRowTotal("RoundAmount") = SumTotal("RoundAmount")
            NewRowTotal("BookingAmount") = SumTotal("BookingAmount")
            NewRowTotal("ComissCard") = SumTotal("ComissCard")
            NewRowTotal("RemainAmount") = SumTotal("RemainAmount")
            NewRowTotal("FrmValue") = 0

            Tb.Tables("ViewAllInvoice").Rows.Add(NewRowTotal)
            ' With document type 4 and a card number entered, a third row records that card number
            ' under the totals.
            If CmbTypeDoc.SelectedIndex = 4 And TxtCardNo.Text.Trim <> "" Then
                NewRowTotal = Tb.Tables("ViewAllInvoice").NewRow
                NewRowTotal("DateGr") = Clsmain.GetMsg("CardNo")
                NewRowTotal("MName") = TxtCardNo.Text
                Tb.Tables("ViewAllInvoice").Rows.Add(NewRowTotal)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sum over the whole table with no filter. A null result from an empty table becomes "" and
    ''' Val turns it into 0, and any other error also returns 0. For example, 12.5 and -3.25 sum to
    ''' 9.25.
    ''' </summary>
    Public Function SumTotal(ByVal T As String)
        Try
            SumTotal = Math.Round(Val(Tb.Tables("ViewAllInvoice").Compute("Sum(" & T & ")", String.Empty).ToString), 2)
        Catch ex As Exception
            SumTotal = 0
        End Try
    End Function
    ''' <summary>
    ''' Used by both the search and the print title, so both show the same date text.
    ''' </summary>
    Private Function FormatDateText(ByVal S As String, ByVal Pattern As String) As String
        If IsDate(S) Then Return Format(CDate(S), Pattern)
        Return S
    End Function
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' F7 and F4 act only while their buttons are enabled, and Escape closes the form. The function
    ''' returns False on every path, so the key still goes on to normal processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If (keyData = Keys.F7) Then

            If BtnShow.Enabled = True Then
                FillGridSearch()
            Else
                Exit Function
            End If
        End If
        If (keyData = Keys.F4) Then

            If BtnPrint.Enabled = True Then
                BTNPRINTED()
            Else
                Exit Function
            End If
        End If
        If keyData = Keys.Escape Then

            Me.Close()
        End If

    End Function
    ''' <summary>
    ''' Finds an MDI child by name, ignoring case, brings it to the front and returns True. It
    ''' returns False when no child matches.
    ''' </summary>
    Private Function NOtOpen(ByVal frm As String) As Boolean
        NOtOpen = False
        For Each ChildForm As Form In Me.MdiChildren
            If UCase(ChildForm.Name) = UCase(frm) Then
                NOtOpen = True
                ChildForm.Show()
                ChildForm.BringToFront()
                Exit For
            End If
        Next
    End Function

    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick

        Try
            ' Rows with an empty InvoiceID are the separator, totals and card rows, and are
            ' skipped.
            If DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString <> "" Then
                ' FrmValue picks the form: 9 and 10 use the "Sales" width setting, 30 "Book" and
                ' 31 "RBook". Each form is loaded through GetInvoiceRef and opened under this
                ' form's MDI parent. A stored width of "0" keeps the form's own width.
                If DGVINVOICE.CurrentRow.Cells("FrmValue").Value.ToString = 9 Then
                    Dim frm = New FrmSalesInvoices

                    If Clsmain.GetSizeWForm("Sales") <> "0" Then
                        frm.Width = Clsmain.GetSizeWForm("Sales")
                    End If

                   
                    frm.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString))
                    frm.MdiParent = Me.MdiParent
                    frm.Show()
                ElseIf DGVINVOICE.CurrentRow.Cells("FrmValue").Value.ToString = 10 Then
                    Dim frm = New FrmReturnSalesInvoices

                    If Clsmain.GetSizeWForm("Sales") <> "0" Then
                        frm.Width = Clsmain.GetSizeWForm("Sales")
                    End If


                    frm.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString))
                    frm.MdiParent = Me.MdiParent
                    frm.Show()
                ElseIf DGVINVOICE.CurrentRow.Cells("FrmValue").Value.ToString = 30 Then
                    Dim frm = New FrmInvoiceJobOrder

                    If Clsmain.GetSizeWForm("Book") <> "0" Then
                        frm.Width = Clsmain.GetSizeWForm("Book")
                    End If

                
                    frm.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString))
                    frm.MdiParent = Me.MdiParent
                    frm.Show()
                ElseIf DGVINVOICE.CurrentRow.Cells("FrmValue").Value.ToString = 31 Then
                    Dim frm = New FrmReturnInvoiceJobOrder

                    If Clsmain.GetSizeWForm("RBook") <> "0" Then
                        frm.Width = Clsmain.GetSizeWForm("RBook")
                    End If

                  
                    frm.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString))
                    frm.MdiParent = Me.MdiParent
                    frm.Show()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handling this event keeps the grid from raising its own error dialog for cell values it
    ''' cannot format.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception

            ex.ToString()
        End Try
    End Sub
    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        FillGridSearch()
    End Sub
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub
    ''' <summary>
    ''' Chooses the Arabic or English .rpt beside the executable from currentLanguage and builds the
    ''' title from the same formatted dates. It passes Tb as it stands, including the separator and
    ''' totals rows, with an empty Str. Any other language leaves ReportName and PrintTitle empty.
    ''' </summary>
    Function BTNPRINTED()
        Try
            Dim Dt1 As String = ""
            Dim Dt2 As String = ""
            Dt1 = FormatDateText(DTFrom.Text + " " & FromTime.Text, "yyyy/MM/dd HH:mm")
            Dt2 = FormatDateText(DTTo.Text + " " & ToTime.Text, "yyyy/MM/dd HH:mm")
            Dim Str As String = ""
            Dim ReportName As String = "" : Dim PrintTitle As String = ""
            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath & "\ReportOfSalesInvoicePayments.rpt"
                PrintTitle = "كشف فواتير مجمع الكاشير تفصيلي من تاريخ : " & Dt1 & " إلى تاريخ : " & Dt2 & ""

            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath & "\ReportOfSalesInvoicePaymentsEng.rpt"
                PrintTitle = "Report Cash Sales Invoice Details From Date : " & Dt1 & " To Date : " & Dt2 & ""

            End If

            Dim Clsrep As New Reports.ClsReport
            Clsrep.SetvaluesForReport(Str, Tb, ReportName, "ViewAllInvoice")

            Dim frm As New Reports.FrmMainReport
            frm.GetValue(2, PrintTitle, "", "", "")
            frm.Show()

        Catch ex As Exception

        End Try
    End Function
    Private Sub TxtFromNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtFromNo.KeyPress, TxtToNo.KeyPress, TxtCardNo.KeyPress
        ' Lets Enter (13), NUL (0), Backspace (8) and digits through and swallows every other key.
        ' The handler is shared by the number, range and card boxes.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then

            e.Handled = True
        End If
    End Sub
    Private Sub TxtFromNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFromNo.TextChanged
    End Sub

    ''' <summary>
    ''' Searching in Shown rather than Load lets the wait form appear over an already visible
    ''' window.
    ''' </summary>
    Private Sub FrmReportOfSalesInvoicesDetailsPayment_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        FillGridSearch()
        SetThisFormPermissions()
    End Sub

    Private Sub CmbNameSalesman_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbNameSalesman.KeyUp
        ' Pressing Ctrl opens the search dialog with code "26". A returned NOR other than "0"
        ' becomes the selection, and On Error Resume Next ignores a value the combo rejects.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Frm As New BasicData.FrmSearchData
                Frm.Frm = "26"
                Frm.ShowDialog()
                If Frm.NOR <> "0" Then
                    CmbNameSalesman.SelectedValue = Frm.NOR
                End If
        End Select
    End Sub
    Private Sub CmbCostCenter_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbCostCenter.KeyUp
        ' Same lookup pattern with code "1", and focus returns to the combo after the dialog
        ' closes.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Frm As New BasicData.FrmSearchData
                Frm.Frm = "1"
                Frm.ShowDialog()
                If Frm.NOR <> "0" Then
                    CmbCostCenter.SelectedValue = Frm.NOR
                End If
        End Select
        CmbCostCenter.Focus()
    End Sub
    Private Sub CmbUserName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbUserName.KeyUp
        ' Same lookup pattern with code "24" for the user combo, even when that combo is disabled.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Frm As New BasicData.FrmSearchData
                Frm.Frm = "24"
                Frm.ShowDialog()
                If Frm.NOR <> "0" Then
                    CmbUserName.SelectedValue = Frm.NOR
                End If
        End Select
    End Sub
   
    Private Sub CmbCostCenter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbCostCenter.SelectedIndexChanged

    End Sub

End Class
