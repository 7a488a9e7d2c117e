' Posts one source document to the ledger after checking that each account its entries need is
' configured. ValdationPostDoc takes a numeric form code and loads the document's header into Tb1.
' For some forms it also loads warehouse, item or expense lines into other tables declared outside
' the method. It then picks two accounts from the loaded settings or from the header row and hands
' them to SaveRecord, while journal movements (form 16) go row by row to UpdateTrail and
' UpdateGaidPosting instead. Settings may be reloaded first, so objSettAcc and objSettAccHR are
' read only after that step, and each failed check shows a message box and returns before
' SaveRecord is called.
Imports System.Data.SqlClient
Partial Public Class ClsPostingAcc


    ''' <summary>
    ''' Returns False after a required account is found missing, or posting fails, and a message
    ''' box has been shown. Returns True when the document was posted, and also when its header query finds no
    ''' rows, so True does not by itself mean entries were written. Net is passed on to SaveRecord
    ''' unchanged.
    ''' </summary>
    Public Function ValdationPostDoc(ByVal Frm As String, ByVal InvoiceCode As String, ByVal Net As String, Optional ByVal branchId As String = "") As Boolean
        Dim BlnInsert As Boolean
        If branchId = "" Then branchId = BranchID
        Try
            ' Settings are reloaded only while TypeLoadSett is "0". The range test then picks the
            ' extra loader: codes 1 to 49 call GetAllSetting and 101 to 149 call GetAllSettingHR.
            ' A code outside both ranges, such as 100 or 150, refreshes only the system settings.
            If TypeLoadSett = "0" Then
                ClsSys.GetSettingSystem()

                ' Frm is a String, so these comparisons convert it to a number. For example, "12"
                ' passes 12 > 0 And 12 < 50. A non-numeric code throws, which lands in the Catch
                ' block and makes the function return False.
                If Frm > 0 And Frm < 50 Then
                    GetAllSetting()
                ElseIf Frm > 100 And Frm < 150 Then
                    GetAllSettingHR()
                End If
            End If
            ' These are the two account identifiers passed to SaveRecord. "0" is the value every
            ' settings-based check below treats as not configured.
            Dim ObjectName As String = "0"
            Dim ObjectNameReplace As String = "0"

            ' The result is set True before any branch runs, so a code that no branch handles,
            ' such as 0 or 20, loads and posts nothing and still returns True.
            BlnInsert = True
            ' Sales and purchase documents share one header query, and a header with no rows
            ' returns True without posting. Codes 8 and 11 fall inside this range and get their
            ' tables filled, but no posting branch below handles them.
            If Frm >= 1 And Frm <= 13 Then
                'Frm=1 from Sales Delivery Note 
                'Frm=2 from Sales Credit Notes
                'Frm=3 from Sales Invoice
                'Frm=4 from Sales Direct Invoice
                'Frm=5 from Sales Order
                'Frm=6 from Sales Transfer Invoice
                'Frm=7 from Sales Invoice Dealer
                'Frm=9 from Sales Cash Invoice
                'Frm=10 from Sales Return Invoice
                '############################################################
                'Frm=12 from Purchases Invoice
                'Frm=13 from Purchases Return Invoice
                '----------------------------------------Start Select Invoice From Sales or Purchases --------------------------------
                Ad1 = New SqlClient.SqlDataAdapter(SqlPostInvoiceHeader(InvoiceCode, branchId), SqlConstring)
                ' Fill adds rows to whatever the table already holds, so it is cleared first.
                ' Without this, rows left from a previous document would stay in Tb1, and Rows(0)
                ' could belong to another invoice.
                Tb1.Clear()
                Ad1.Fill(Tb1)
                If Tb1.Rows.Count = 0 Then
                    Return BlnInsert
                End If
                ' Cash sales (9) and cash sales returns (10) read their warehouse lines through a
                ' separate sales query, and every other code from 1 to 13 uses the general one.
                If Frm = 9 Or Frm = 10 Then
                    AdW = New SqlClient.SqlDataAdapter(SqlPostInvoiceDetailsWarehouseSales(InvoiceCode, branchId), SqlConstring)
                Else
                    AdW = New SqlClient.SqlDataAdapter(SqlPostInvoiceDetailsWarehouse(InvoiceCode, branchId), SqlConstring)
                End If

                TbW.Clear()
                AdW.Fill(TbW)


                ' PyType encodes form and payment type together, one pair per form, with the lower
                ' value for cash: 9 gives 0/1, 12 gives 2/3, 10 gives 4/5 and 13 gives 6/7. For
                ' example, a purchase return (13) with PayType "2" gives 7. It is declared as
                ' String, so the numeric literals are stored as text.
                Dim PyType As String = 0
                If Frm = 9 Then 'Sales Cash Invoice
                    ' Val returns 0 for an empty string, and ToString of a null column is empty,
                    ' so a null or blank PayType counts as cash here.
                    If Val(Tb1.Rows(0)("PayType").ToString) = 0 Then 'Cash
                        PyType = 0 'Pys Cash
                    Else
                        PyType = 1 'Pys Credit
                    End If
                ElseIf Frm = 12 Then 'Purchase Cash Invoice
                    If Val(Tb1.Rows(0)("PayType").ToString) = 0 Then 'Cash
                        PyType = 2
                    Else
                        PyType = 3
                    End If
                ElseIf Frm = 10 Then 'Sales Cash Return Invoice
                    If Val(Tb1.Rows(0)("PayType").ToString) = 0 Then 'Cash
                        PyType = 4
                    Else
                        PyType = 5
                    End If
                ElseIf Frm = 13 Then 'Purchase Cash Return Invoice
                    If Val(Tb1.Rows(0)("PayType").ToString) = 0 Then 'Cash
                        PyType = 6
                    Else
                        PyType = 7
                    End If
                End If
                ' Item lines are loaded and converted only for the four cash and return forms.
                ' FillInvoiceItemsAccTable receives the PyType code computed above, while codes 1
                ' to 8 and 11 leave TbI untouched.
                If Frm = 9 Or Frm = 10 Or Frm = 12 Or Frm = 13 Then
                    AdI = New SqlClient.SqlDataAdapter(SqlPostInvoiceDetailsItemsByType(Frm, InvoiceCode, branchId), SqlConstring)
                    TbI.Clear()
                    AdI.Fill(TbI)
                    FillInvoiceItemsAccTable(PyType)
                End If
            ElseIf Frm = 14 Or Frm = 15 Then 'Frm=14 from Payments Voucher 'Frm=15 from Credit Voucher
                ' With summary posting on, detail lines that share accounts, cost center, dates
                ' and text collapse into one row with summed amounts. For example, two lines of
                ' 100 and 50 with the same ToAccID, FromAccID and cost center become one row with
                ' VoucherAmount 150. VoucherDetails is grouped through the same CONVERT expression
                ' used in the select list, because SQL Server requires a non-aggregated select
                ' expression to match a GROUP BY expression.
                If ClsSys.PostVouchersSummary = "True" Then
                    Ad1 = New SqlClient.SqlDataAdapter("Select RefDocNo,CostCenterID,VoucherID,VoucherCode,ToAccID,ToAccount,ToAccountEng,FromAccID,FromAccount,FromAccountEng,DateGr,DateHi,DateVoucher,MDDName,MDDNameEng,sum(VoucherAmount) as VoucherAmount,sum(TaxAmountExp) as TaxAmountExp,sum(ComissCard) as ComissCard,sum(ComissTax) as ComissTax ,convert(nvarchar(max),VoucherDetails) as VoucherDetails,VoucherTotal from ViewAllVouchers_VouchersDetails where VoucherID =@InvoiceCode and BranchID=@BranchID Group By VoucherID,ToAccID,CostCenterID,VoucherCode,FromAccID,DateGr,DateHi,MDDName,MDDNameEng,DateVoucher,FromAccount,FromAccountEng,VoucherTotal,ToAccount,ToAccountEng,RefDocNo,convert(nvarchar(max),VoucherDetails)", SqlConstring)
                Else
                    Ad1 = New SqlClient.SqlDataAdapter("Select * from ViewAllVouchers_VouchersDetails where VoucherID =@InvoiceCode and BranchID=@BranchID", SqlConstring)

                End If
                ' Both parameters are added after the query text is chosen, so they bind to
                ' whichever of the two statements was built.
                Ad1.SelectCommand.Parameters.AddWithValue("@InvoiceCode", InvoiceCode)
                Ad1.SelectCommand.Parameters.AddWithValue("@BranchID", branchId)
                Tb1.Clear()
                Ad1.Fill(Tb1)
                If Tb1.Rows.Count = 0 Then
                    Return BlnInsert
                End If
            ElseIf Frm = 17 Or Frm = 37 Then 'Frm=17 from Gayed Vouchers 'Frm=37 from normal Vouchers
                ' Codes 17 and 37 always read the ungrouped voucher lines, whatever the summary
                ' setting is.
                Ad1 = New SqlClient.SqlDataAdapter("Select * from ViewAllVouchers_VouchersDetails where VoucherID =@InvoiceCode and BranchID=@BranchID ", SqlConstring)
                Ad1.SelectCommand.Parameters.AddWithValue("@InvoiceCode", InvoiceCode)
                Ad1.SelectCommand.Parameters.AddWithValue("@BranchID", branchId)
                Tb1.Clear()
                Ad1.Fill(Tb1)
                If Tb1.Rows.Count = 0 Then
                    Return BlnInsert
                End If
            ElseIf Frm = 16 Then 'Frm=16 from Gaid Posting
                ' Only movements still marked Done='False' are read, summed per account, date and
                ' cost center. For example, two debits of 100 and 40 to one account on one date
                ' give a single row with Debit 140. FinancialID is concatenated into the text,
                ' while the document key and the branch are bound as parameters. BranchID in GROUP
                ' BY does not split rows, because the WHERE clause already fixes one branch.
                Ad1 = New SqlClient.SqlDataAdapter("Select AccID,DateGrD as DateGr,Sum(DebitLocal) as Debit,Sum(CreditLocal) as Credit,CostCenterID from dbo.ViewMovementsEntry where  FinancialID= " & FinancialID & " And BranchID  =@BranchID and MoveId=@InvoiceCode and Done='False' Group By AccID,DateGrD,CostCenterID,BranchID", SqlConstring)
                Ad1.SelectCommand.Parameters.AddWithValue("@InvoiceCode", InvoiceCode)
                Ad1.SelectCommand.Parameters.AddWithValue("@BranchID", branchId)
                Tb1.Clear()
                Ad1.Fill(Tb1)
                If Tb1.Rows.Count = 0 Then
                    Return BlnInsert
                End If
            ElseIf Frm = 18 Or Frm = 19 Then 'Frm=18 from Expense Invoice 'Frm=19 from Return Expense Invoice
                ' Expense invoices and their returns share one view, keyed by InvoiceCode and
                ' branch.
                Ad1 = New SqlClient.SqlDataAdapter("Select * from View_ExpenssInvoice where InvoiceCode =@InvoiceCode and BranchID=@BranchID", SqlConstring)
                Ad1.SelectCommand.Parameters.AddWithValue("@InvoiceCode", InvoiceCode)
                Ad1.SelectCommand.Parameters.AddWithValue("@BranchID", branchId)
                Tb1.Clear()
                Ad1.Fill(Tb1)
                If Tb1.Rows.Count = 0 Then
                    Return BlnInsert
                End If
            ElseIf Frm = 21 Then 'Frm=21 from Fexid Assets Dp
                ' Depreciation is keyed by AssetNos, while the asset record in form 22 is keyed by
                ' AssetCode. Both header rows must carry the account columns checked in the
                ' posting section.
                Ad1 = New SqlClient.SqlDataAdapter("Select * from View_FexidAssetsDepration where AssetNos =@InvoiceCode and BranchID=@BranchID", SqlConstring)
                Ad1.SelectCommand.Parameters.AddWithValue("@InvoiceCode", InvoiceCode)
                Ad1.SelectCommand.Parameters.AddWithValue("@BranchID", branchId)
                Tb1.Clear()
                Ad1.Fill(Tb1)
                If Tb1.Rows.Count = 0 Then
                    Return BlnInsert
                End If

            ElseIf Frm = 22 Then 'Frm=22 from Fexid Assets
                Ad1 = New SqlClient.SqlDataAdapter("Select * from View_FexidAsstes where AssetCode =@InvoiceCode and BranchID=@BranchID", SqlConstring)
                Ad1.SelectCommand.Parameters.AddWithValue("@InvoiceCode", InvoiceCode)
                Ad1.SelectCommand.Parameters.AddWithValue("@BranchID", branchId)
                Tb1.Clear()
                Ad1.Fill(Tb1)
                If Tb1.Rows.Count = 0 Then
                    Return BlnInsert
                End If
            ElseIf Frm >= 23 And Frm <= 28 Then ' Frm=23 from Production Invoice ' Frm=24 from Production Normal
                ' Codes 23 to 28 read their header from the general invoice view. Only 23, 24 and
                ' 28 build a new production-detail adapter before TbW is refilled.
                Ad1 = New SqlClient.SqlDataAdapter("Select  * from ViewAllInvoice where  InvoiceCode=@InvoiceCode and BranchID=@BranchID ", SqlConstring)
                Ad1.SelectCommand.Parameters.AddWithValue("@InvoiceCode", InvoiceCode)
                Ad1.SelectCommand.Parameters.AddWithValue("@BranchID", branchId)
                Tb1.Clear()
                Ad1.Fill(Tb1)
                If Tb1.Rows.Count = 0 Then
                    Return BlnInsert
                End If
                If Frm = 23 Or Frm = 24 Or Frm = 28 Then
                    AdW = New SqlClient.SqlDataAdapter(SqlPostInvoiceDetailsProduction(Frm, InvoiceCode, branchId), SqlConstring)
                End If
                TbW.Clear()
                AdW.Fill(TbW)

                If Frm = 23 Or Frm = 28 Then
                    ' Production invoices (23) and labor (28) also load their expense lines into
                    ' Tb2. The FrmValue filter gives each form only its own expenses, and the Frm
                    ' string is bound as that parameter's value.
                    Ad2 = New SqlClient.SqlDataAdapter("Select * from View_ExpensesInvoiceProduction where BranchID=@BranchID and InvoiceCode=@InvoiceCode and FrmValue=@Frm", SqlConstring)
                    Ad2.SelectCommand.Parameters.AddWithValue("@BranchID", branchId)
                    Ad2.SelectCommand.Parameters.AddWithValue("@InvoiceCode", InvoiceCode)
                    Ad2.SelectCommand.Parameters.AddWithValue("@Frm", Frm)
                    Tb2.Clear()
                    Ad2.Fill(Tb2)
                End If

            ElseIf Frm = 30 Or Frm = 31 Then 'Frm=30 from Booking Invoice Order, ' 'Frm=31 from Booking Invoice Day
                Ad1 = New SqlClient.SqlDataAdapter("Select * from ViewAllInvoice where  InvoiceCode=@InvoiceCode and BranchID=@BranchID ", SqlConstring)
                Ad1.SelectCommand.Parameters.AddWithValue("@InvoiceCode", InvoiceCode)
                Ad1.SelectCommand.Parameters.AddWithValue("@BranchID", branchId)
                Tb1.Clear()
                Ad1.Fill(Tb1)
                If Tb1.Rows.Count = 0 Then
                    Return BlnInsert
                End If

            ElseIf Frm = 101 Then 'Frm=101 Loan
                ' HR documents (101 to 107) are looked up by their own key alone, with no branch
                ' filter and no early return on an empty result. If nothing is found, the first
                ' Tb1.Rows(0) read in the posting section throws, and the Catch block returns
                ' False.
                Ad1 = New SqlClient.SqlDataAdapter("Select * from ViewLoans where ID =@InvoiceCode", SqlConstring)
                Ad1.SelectCommand.Parameters.AddWithValue("@InvoiceCode", InvoiceCode)
                Tb1.Clear()
                Ad1.Fill(Tb1)
            ElseIf Frm = 102 Or Frm = 103 Then 'Frm=102 Payroll , 103 older Payroll
                Ad1 = New SqlClient.SqlDataAdapter("Select * from ViewPayroll where PayRollID =@InvoiceCode", SqlConstring)
                Ad1.SelectCommand.Parameters.AddWithValue("@InvoiceCode", InvoiceCode)
                Tb1.Clear()
                Ad1.Fill(Tb1)

            ElseIf Frm = 104 Then ' 'Frm=104 Settlement
                Ad1 = New SqlClient.SqlDataAdapter("Select * from ViewSettlement where SettID =@InvoiceCode", SqlConstring)
                Ad1.SelectCommand.Parameters.AddWithValue("@InvoiceCode", InvoiceCode)
                Tb1.Clear()
                Ad1.Fill(Tb1)
            ElseIf Frm = 105 Then ' 'Frm=105 Ohda
                Ad1 = New SqlClient.SqlDataAdapter("Select * from ViewOhda where ID =@InvoiceCode", SqlConstring)
                Ad1.SelectCommand.Parameters.AddWithValue("@InvoiceCode", InvoiceCode)
                Tb1.Clear()
                Ad1.Fill(Tb1)
            ElseIf Frm = 106 Then ' 'Frm=106 Bouns
                Ad1 = New SqlClient.SqlDataAdapter("Select * from ViewBouns where ID =@InvoiceCode", SqlConstring)
                Ad1.SelectCommand.Parameters.AddWithValue("@InvoiceCode", InvoiceCode)
                Tb1.Clear()
                Ad1.Fill(Tb1)
            ElseIf Frm = 107 Then ' 'Frm=107 Tickets
                Ad1 = New SqlClient.SqlDataAdapter("Select * from ViewTickets where ID =@InvoiceCode", SqlConstring)
                Ad1.SelectCommand.Parameters.AddWithValue("@InvoiceCode", InvoiceCode)
                Tb1.Clear()
                Ad1.Fill(Tb1)
            End If


            ' In the posting section, each branch picks ObjectName and ObjectNameReplace, stops
            ' with a message if either is unset, and then makes one SaveRecord call with the first
            ' header row's date, time and document number. The branches test Frm separately
            ' instead of using ElseIf, but no code matches more than one of them.
            If Frm = 1 Or Frm = 2 Then
                'Frm=1 from Sales Delivery Note 
                'Frm=2 from Sales Credit Notes
                ObjectName = objSettAcc(11)
                ObjectNameReplace = objSettAcc(12)
                If ObjectName = "0" Or ObjectNameReplace = "0" Then
                    BlnInsert = False
                    ' Every failure message uses the key HeaderRepN for its caption, and a key
                    ' specific to the missing account for its text.
                    MessageBox.Show(Clsmain.GetMsg("FormEditAddSubAccN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                    Return BlnInsert
                End If
                ' The third SaveRecord argument is 2 for each invoice-style branch (sales,
                ' purchases, production and booking). Vouchers, expenses, loans, settlements,
                ' custody, bonus and tickets pass 1, fixed assets pass 3 and payroll passes 6.
                SaveRecord(Tb1.Rows(0)("DateGr").ToString, Tb1.Rows(0)("TimeIN").ToString, 2, Tb1, Net, ObjectName, ObjectNameReplace, Frm, Tb1.Rows(0)("InvoiceID").ToString, branchId)
            End If
            If Frm = 3 Or Frm = 4 Then 'Frm=3 from Sales Invoice, Frm=4 from Sales Direct Invoice
                ObjectName = objSettAcc(11) ' from sales Invoice
                ' For cash sales, the second account is the salesman's account from the header.
                ' For credit sales, it is the header's AccID, and only the settings account is
                ' checked for "0".
                If Tb1.Rows(0)("PayType") = 0 Then ' Pays Cash only
                    ObjectNameReplace = Tb1.Rows(0)("SalesmanAccID").ToString
                    If ObjectName = "0" Or ObjectNameReplace = "0" Then
                        BlnInsert = False
                        MessageBox.Show(Clsmain.GetMsg("SelectAccInventoryN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                        Return BlnInsert
                    End If
                    SaveRecord(Tb1.Rows(0)("DateGr").ToString, Tb1.Rows(0)("TimeIN").ToString, 2, Tb1, Net, ObjectName, ObjectNameReplace, Frm, Tb1.Rows(0)("InvoiceID").ToString, branchId)
                Else
                    ObjectNameReplace = Tb1.Rows(0)("AccID")
                    If ObjectName = "0" Then
                        BlnInsert = False
                        MessageBox.Show(Clsmain.GetMsg("SelectAccInventoryOperN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                        Return BlnInsert
                    End If
                    SaveRecord(Tb1.Rows(0)("DateGr").ToString, Tb1.Rows(0)("TimeIN").ToString, 2, Tb1, Net, ObjectName, ObjectNameReplace, Frm, Tb1.Rows(0)("InvoiceID").ToString, branchId)
                End If
            End If
            If Frm = 5 Then ' Frm=5 from Sales Order
                ObjectName = objSettAcc(9) ' from sales Order
                ' The second account comes from Clsmain.GetEnter6, called with the
                ' BranchsAndWarehouse arguments and the header's QutationID. A result of "0" is
                ' treated as missing, like an unset setting.
                ObjectNameReplace = Clsmain.GetEnter6("BranchsAndWarehouse", "BWAccID", "BWCode", Tb1.Rows(0)("QutationID"), "BWType", 0)
                If ObjectName = "0" Or ObjectNameReplace = "0" Then
                    BlnInsert = False
                    MessageBox.Show(Clsmain.GetMsg("InventoryAccInOutN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                    Return BlnInsert
                End If
                SaveRecord(Tb1.Rows(0)("DateGr").ToString, Tb1.Rows(0)("TimeIN").ToString, 2, Tb1, Net, ObjectName, ObjectNameReplace, Frm, Tb1.Rows(0)("InvoiceID").ToString, branchId)
            End If
            If Frm = 6 Then ' Frm=6 from Sales Invoice Transfer
                ' Transfers differ from sales orders only in the settings slot, 10 instead of 9.
                ' The second account comes from the same GetEnter6 call.
                ObjectName = objSettAcc(10) ' from sales Invoice Transfer
                ObjectNameReplace = Clsmain.GetEnter6("BranchsAndWarehouse", "BWAccID", "BWCode", Tb1.Rows(0)("QutationID"), "BWType", 0)
                If ObjectName = "0" Or ObjectNameReplace = "0" Then
                    BlnInsert = False
                    MessageBox.Show(Clsmain.GetMsg("InventoryAccInOutN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                    Return BlnInsert
                End If
                SaveRecord(Tb1.Rows(0)("DateGr").ToString, Tb1.Rows(0)("TimeIN").ToString, 2, Tb1, Net, ObjectName, ObjectNameReplace, Frm, Tb1.Rows(0)("InvoiceID").ToString, branchId)
            End If
            If Frm = 7 Then ' Frm=7 from Invoice Dealer
                ' Dealer invoices pair settings slot 11 with slot 15, so no account is read from
                ' the header.
                ObjectName = objSettAcc(11)
                ObjectNameReplace = objSettAcc(15)
                If ObjectName = "0" Or ObjectNameReplace = "0" Then
                    BlnInsert = False
                    MessageBox.Show(Clsmain.GetMsg("InveStockAccN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                    Return BlnInsert
                End If
                SaveRecord(Tb1.Rows(0)("DateGr").ToString, Tb1.Rows(0)("TimeIN").ToString, 2, Tb1, Net, ObjectName, ObjectNameReplace, Frm, Tb1.Rows(0)("InvoiceID").ToString, branchId)
            End If

            If Frm = 12 Then 'Frm=12 from Purchases Invoice Cash 
                ' Purchases pick a settings slot by payment type, 2 for cash and 3 for credit. The
                ' second account comes from the header: MAccID for cash and CustomerAccID for
                ' credit.
                If Tb1.Rows(0)("PayType") = 0 Then ' Pays Cash only 
                    ObjectName = objSettAcc(2)
                    ObjectNameReplace = Tb1.Rows(0)("MAccID").ToString
                    If ObjectName = "0" Or ObjectNameReplace = "0" Then
                        BlnInsert = False
                        MessageBox.Show(Clsmain.GetMsg("PurchasesCashN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                        Return BlnInsert
                    End If
                    ' Tax is checked only when the header carries a nonzero TaxAmount. Val turns
                    ' "0.00" into 0, so an untaxed invoice posts without tax slot 33 configured.
                    If Val(Tb1.Rows(0)("TaxAmount")) <> 0 Then
                        If objSettAcc(33) = "0" Then
                            BlnInsert = False
                            MessageBox.Show(Clsmain.GetMsg("TaxPurchase"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                            Return BlnInsert
                        End If
                    End If
                    SaveRecord(Tb1.Rows(0)("DateGr").ToString, Tb1.Rows(0)("TimeIN").ToString, 2, Tb1, Net, ObjectName, ObjectNameReplace, Frm, Tb1.Rows(0)("InvoiceID").ToString, branchId)
                Else
                    ObjectName = objSettAcc(3)
                    ObjectNameReplace = Tb1.Rows(0)("CustomerAccID").ToString
                    If ObjectName = "0" Or ObjectNameReplace = "0" Then
                        BlnInsert = False
                        MessageBox.Show(Clsmain.GetMsg("PurchasesCreditN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                        Return BlnInsert
                    End If
                    If Val(Tb1.Rows(0)("TaxAmount")) <> 0 Then
                        If objSettAcc(33) = "0" Then
                            BlnInsert = False
                            MessageBox.Show(Clsmain.GetMsg("TaxPurchase"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                            Return BlnInsert
                        End If
                    End If
                    SaveRecord(Tb1.Rows(0)("DateGr").ToString, Tb1.Rows(0)("TimeIN").ToString, 2, Tb1, Net, ObjectName, ObjectNameReplace, Frm, Tb1.Rows(0)("InvoiceID").ToString, branchId)
                End If
            End If
            If Frm = 13 Then 'Frm=13 Return from Purchases Invoice Cash 
                ' Purchase returns mirror purchases, using settings slots 6 (cash) and 7 (credit)
                ' and the same purchase tax slot 33.
                If Tb1.Rows(0)("PayType") = 0 Then ' Pays Cash only 
                    ObjectName = objSettAcc(6)
                    ObjectNameReplace = Tb1.Rows(0)("MAccID").ToString
                    If ObjectName = "0" Or ObjectNameReplace = "0" Then
                        BlnInsert = False
                        MessageBox.Show(Clsmain.GetMsg("RePurchasesCashN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                        Return BlnInsert
                    End If
                    If Val(Tb1.Rows(0)("TaxAmount")) <> 0 Then
                        If objSettAcc(33) = "0" Then
                            BlnInsert = False
                            MessageBox.Show(Clsmain.GetMsg("TaxPurchase"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                            Return BlnInsert
                        End If
                    End If
                    SaveRecord(Tb1.Rows(0)("DateGr").ToString, Tb1.Rows(0)("TimeIN").ToString, 2, Tb1, Net, ObjectName, ObjectNameReplace, Frm, Tb1.Rows(0)("InvoiceID").ToString, branchId)
                Else
                    ObjectName = objSettAcc(7)
                    ObjectNameReplace = Tb1.Rows(0)("CustomerAccID").ToString
                    If ObjectName = "0" Or ObjectNameReplace = "0" Then
                        BlnInsert = False
                        MessageBox.Show(Clsmain.GetMsg("RPurchasesCreditN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                        Return BlnInsert
                    End If
                    If Val(Tb1.Rows(0)("TaxAmount")) <> 0 Then
                        If objSettAcc(33) = "0" Then
                            BlnInsert = False
                            MessageBox.Show(Clsmain.GetMsg("TaxPurchase"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                            Return BlnInsert
                        End If
                    End If
                    SaveRecord(Tb1.Rows(0)("DateGr").ToString, Tb1.Rows(0)("TimeIN").ToString, 2, Tb1, Net, ObjectName, ObjectNameReplace, Frm, Tb1.Rows(0)("InvoiceID").ToString, branchId)
                End If
            End If

            If Frm = 9 Then 'Frm=9 from Sales Invoice 
                ' Cash sales use settings slot 0 with the cash account MAccID, and credit sales
                ' use slot 1 with CustomerAccID. Sales tax uses slot 32, while purchases use 33.
                If Tb1.Rows(0)("PayType") = 0 Then ' Pays Cash only 
                    ObjectName = objSettAcc(0)
                    ObjectNameReplace = Tb1.Rows(0)("MAccID").ToString
                    If ObjectName = "0" Or ObjectNameReplace = "0" Then
                        BlnInsert = False
                        MessageBox.Show(Clsmain.GetMsg("AccCashSalesN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                        Return BlnInsert
                    End If
                    If Val(Tb1.Rows(0)("TaxAmount")) <> 0 Then
                        If objSettAcc(32) = "0" Then
                            BlnInsert = False
                            MessageBox.Show(Clsmain.GetMsg("TaxSales"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)

                            Return BlnInsert
                        End If
                    End If
                    ' Only the cash-sale branch checks loyalty points: a nonzero PointAmount
                    ' requires settings slot 39. Val over ToString makes a null PointAmount count
                    ' as 0.
                    If Val(Tb1.Rows(0)("PointAmount").ToString) <> 0 Then
                        If objSettAcc(39) = "0" Then
                            BlnInsert = False
                            MessageBox.Show(Clsmain.GetMsg("AccountPoint"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                            Return BlnInsert
                        End If
                    End If
                    SaveRecord(Tb1.Rows(0)("DateGr").ToString, Tb1.Rows(0)("TimeIN").ToString, 2, Tb1, Net, ObjectName, ObjectNameReplace, Frm, Tb1.Rows(0)("InvoiceID").ToString, branchId)
                Else
                    ObjectName = objSettAcc(1)
                    ObjectNameReplace = Tb1.Rows(0)("CustomerAccID").ToString
                    If ObjectName = "0" Or ObjectNameReplace = "0" Then
                        BlnInsert = False
                        MessageBox.Show(Clsmain.GetMsg("AccCreditSalesN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                        Return BlnInsert
                    End If
                    If Val(Tb1.Rows(0)("TaxAmount")) <> 0 Then
                        If objSettAcc(32) = "0" Then
                            BlnInsert = False
                            MessageBox.Show(Clsmain.GetMsg("TaxSales"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)

                            Return BlnInsert
                        End If
                    End If
                    SaveRecord(Tb1.Rows(0)("DateGr").ToString, Tb1.Rows(0)("TimeIN").ToString, 2, Tb1, Net, ObjectName, ObjectNameReplace, Frm, Tb1.Rows(0)("InvoiceID").ToString, branchId)
                End If

            End If
            If Frm = 10 Then ' Frm=10 from Sales Return Invoice
                ' Sales returns follow the sales pattern, with slots 4 (cash) and 5 (credit) and
                ' sales tax slot 32.
                If Tb1.Rows(0)("PayType") = 0 Then ' Pays Cash only
                    ObjectName = objSettAcc(4)
                    ObjectNameReplace = Tb1.Rows(0)("MAccID").ToString
                    If ObjectName = "0" Or ObjectNameReplace = "0" Then
                        BlnInsert = False
                        MessageBox.Show(Clsmain.GetMsg("AccRetCashN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                        Return BlnInsert
                    End If
                    If Val(Tb1.Rows(0)("TaxAmount")) <> 0 Then
                        If objSettAcc(32) = "0" Then
                            BlnInsert = False
                            MessageBox.Show(Clsmain.GetMsg("TaxSales"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                            Return BlnInsert
                        End If
                    End If
                    SaveRecord(Tb1.Rows(0)("DateGr").ToString, Tb1.Rows(0)("TimeIN").ToString, 2, Tb1, Net, ObjectName, ObjectNameReplace, Frm, Tb1.Rows(0)("InvoiceID").ToString, branchId)
                Else
                    ObjectName = objSettAcc(5)
                    ObjectNameReplace = Tb1.Rows(0)("CustomerAccID").ToString
                    If ObjectName = "0" Or ObjectNameReplace = "0" Then
                        BlnInsert = False
                        MessageBox.Show(Clsmain.GetMsg("AccRetCreditN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                        Return BlnInsert
                    End If
                    If Val(Tb1.Rows(0)("TaxAmount")) <> 0 Then
                        If objSettAcc(32) = "0" Then
                            BlnInsert = False
                            MessageBox.Show(Clsmain.GetMsg("TaxSales"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                            Return BlnInsert
                        End If
                    End If
                    SaveRecord(Tb1.Rows(0)("DateGr").ToString, Tb1.Rows(0)("TimeIN").ToString, 2, Tb1, Net, ObjectName, ObjectNameReplace, Frm, Tb1.Rows(0)("InvoiceID").ToString, branchId)
                End If
            End If
            If Frm = 14 Or Frm = 15 Or Frm = 17 Or Frm = 37 Then 'Frm=14 from Payments Voucher 'Frm=15 from Credit Voucher Frm=17 from Gayed Vouchers 37 from normal Vouchers 
                ' Vouchers pass the literal 1 for both account arguments, DateVoucher in the time
                ' position and VoucherCode as the document number. Only row 0 supplies the date
                ' and number, although SaveRecord receives Tb1 with all of its rows.
                SaveRecord(Tb1.Rows(0)("DateGr").ToString, Tb1.Rows(0)("DateVoucher").ToString, 1, Tb1, Net, 1, 1, Frm, Tb1.Rows(0)("VoucherCode").ToString, branchId)
            End If
            If Frm = 16 Then  'Frm=16 from Gaid Posting
                ' Journal movements bypass SaveRecord. Each grouped row that has a date goes to
                ' UpdateTrail, rows with a null date are skipped, and UpdateGaidPosting runs once
                ' per processed row for the same document. Net is not used on this path, and if a
                ' row throws partway through, the calls already made in this loop are not undone
                ' here.
                For f = 0 To Tb1.Rows.Count - 1
                    If IsDBNull(Tb1.Rows(f)("DateGr")) Then
                        Continue For
                    End If
                    ' Debit and Credit go through Val, so a null sum becomes 0 for that side. For
                    ' example, a row with Debit 140 and a null Credit passes 140 and 0.
                    UpdateTrail(Tb1.Rows(f)("AccID").ToString, Tb1.Rows(f)("DateGr").ToString, Val(Tb1.Rows(f)("Debit").ToString), Val(Tb1.Rows(f)("Credit").ToString), Tb1.Rows(f)("CostCenterID").ToString, branchId)
                    UpdateGaidPosting(InvoiceCode, branchId)
                Next

            End If

            If Frm = 18 Or Frm = 19 Then 'Frm=18 from Expense Invoice  'Frm=19 from Return Expense Invoice 
                ' Expense invoices take the current clock time, formatted as HH:mm, for the time
                ' argument. Both account arguments are 0, and neither is checked in this method.
                SaveRecord(Tb1.Rows(0)("DateGr").ToString, Format(Now, "HH:mm"), 1, Tb1, Net, 0, 0, Frm, Tb1.Rows(0)("InvoiceID").ToString, branchId)
            End If
            If Frm = 21 Then 'Frm=21 from Fexid Assets Depration
                ' The asset checks compare with an empty string, not with "0". ToString of a null
                ' column gives "", so a null account column fails the check. Depreciation posts on
                ' ToDate with AccExID and AccDeID.
                If Tb1.Rows(0)("AccExID").ToString = "" Then
                    BlnInsert = False
                    MessageBox.Show(Clsmain.GetMsg("SelectAssertAccEx"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                    Return BlnInsert
                End If
                If Tb1.Rows(0)("AccDeID").ToString = "" Then
                    BlnInsert = False
                    MessageBox.Show(Clsmain.GetMsg("SelectAssertAccDe"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                    Return BlnInsert
                End If
                SaveRecord(Tb1.Rows(0)("ToDate").ToString, Format(Now, "HH:mm"), 3, Tb1, Net, Tb1.Rows(0)("AccExID").ToString, Tb1.Rows(0)("AccDeID").ToString, Frm, Tb1.Rows(0)("AssetNos").ToString, branchId)
            End If

            If Frm = 22 Then 'Frm=22 from Fexid Assets
                ' Asset removal checks five header accounts but passes only AccExID and AccDeID to
                ' SaveRecord. The other three stay in the header row that SaveRecord receives as
                ' Tb1, and the entry is dated DateRemove.
                If Tb1.Rows(0)("AccExID").ToString = "" Then
                    BlnInsert = False
                    MessageBox.Show(Clsmain.GetMsg("SelectAssertAccEx"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                    Return BlnInsert
                End If
                If Tb1.Rows(0)("AccDeID").ToString = "" Then
                    BlnInsert = False
                    MessageBox.Show(Clsmain.GetMsg("SelectAssertAccDe"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                    Return BlnInsert
                End If
                If Tb1.Rows(0)("AccID").ToString = "" Then
                    BlnInsert = False
                    MessageBox.Show(Clsmain.GetMsg("SelectAssAcc"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                    Return BlnInsert
                End If
                If Tb1.Rows(0)("AccCashID").ToString = "" Then
                    BlnInsert = False
                    MessageBox.Show(Clsmain.GetMsg("SelectAssertAccCash"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                    Return BlnInsert
                End If
                If Tb1.Rows(0)("AccProfitID").ToString = "" Then
                    BlnInsert = False
                    MessageBox.Show(Clsmain.GetMsg("SelectAssertAccProfit"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                    Return BlnInsert
                End If

                SaveRecord(Tb1.Rows(0)("DateRemove").ToString, Format(Now, "HH:mm"), 3, Tb1, Net, Tb1.Rows(0)("AccExID").ToString, Tb1.Rows(0)("AccDeID").ToString, Frm, Tb1.Rows(0)("AssetCode").ToString, branchId)
            End If

            If Frm = 23 Then 'Frm=23 from Production Invoice
                ' Production invoice and the normal production and labor forms use the same two
                ' settings slots in opposite positions. Form 23 passes slot 28 then slot 11, while
                ' 24 and 28 pass 11 then 28.
                ObjectName = objSettAcc(28)
                ObjectNameReplace = objSettAcc(11)
                If ObjectName = "0" Or ObjectNameReplace = "0" Then
                    BlnInsert = False
                    MessageBox.Show(Clsmain.GetMsg("InveStockProduction"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                    Return BlnInsert
                End If
                SaveRecord(Tb1.Rows(0)("DateGr").ToString, Tb1.Rows(0)("TimeIN").ToString, 2, Tb1, Net, ObjectName, ObjectNameReplace, Frm, Tb1.Rows(0)("InvoiceID").ToString, branchId)
            End If

            If Frm = 24 Then 'Frm=24 from Production Normal
                ObjectName = objSettAcc(11)
                ObjectNameReplace = objSettAcc(28)
                If ObjectName = "0" Or ObjectNameReplace = "0" Then
                    BlnInsert = False
                    MessageBox.Show(Clsmain.GetMsg("InveStockProduction"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                    Return BlnInsert
                End If
                SaveRecord(Tb1.Rows(0)("DateGr").ToString, Tb1.Rows(0)("TimeIN").ToString, 2, Tb1, Net, ObjectName, ObjectNameReplace, Frm, Tb1.Rows(0)("InvoiceID").ToString, branchId)
            End If

            If Frm = 28 Then 'Frm=28 from Labor
                ObjectName = objSettAcc(11)
                ObjectNameReplace = objSettAcc(28)
                If ObjectName = "0" Or ObjectNameReplace = "0" Then
                    BlnInsert = False
                    MessageBox.Show(Clsmain.GetMsg("InveStockProduction"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                    Return BlnInsert
                End If
                SaveRecord(Tb1.Rows(0)("DateGr").ToString, Tb1.Rows(0)("TimeIN").ToString, 2, Tb1, Net, ObjectName, ObjectNameReplace, Frm, Tb1.Rows(0)("InvoiceID").ToString, branchId)
            End If

            If Frm = 30 Or Frm = 31 Then  'Frm=30 from Booking Invoice   Frm=31 from Booking Invoice
                ' Booking reverses the sales order of arguments: the header's cash account
                ' (MAccID) or customer account becomes ObjectName, and settings slot 8 becomes
                ' ObjectNameReplace.
                If Tb1.Rows(0)("PayType") = 0 Then ' Pays Cash only 
                    ObjectName = Tb1.Rows(0)("MAccID").ToString
                    ObjectNameReplace = (objSettAcc(8))
                    If ObjectName = "0" Or ObjectNameReplace = "0" Then
                        BlnInsert = False
                        MessageBox.Show(Clsmain.GetMsg("AccCashBooking"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                        Return BlnInsert
                    End If
                    SaveRecord(Tb1.Rows(0)("DateGr").ToString, Tb1.Rows(0)("TimeIN").ToString, 2, Tb1, Net, ObjectName, ObjectNameReplace, Frm, Tb1.Rows(0)("InvoiceID").ToString, branchId)
                Else
                    ObjectName = Tb1.Rows(0)("CustomerAccID").ToString
                    ObjectNameReplace = (objSettAcc(8))
                    If ObjectName = "0" Or ObjectNameReplace = "0" Then
                        BlnInsert = False
                        MessageBox.Show(Clsmain.GetMsg("AccCreditBooking"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                        Return BlnInsert
                    End If
                    SaveRecord(Tb1.Rows(0)("DateGr").ToString, Tb1.Rows(0)("TimeIN").ToString, 2, Tb1, Net, ObjectName, ObjectNameReplace, Frm, Tb1.Rows(0)("InvoiceID").ToString, branchId)
                End If
            End If

            If Frm = 101 Then ' 'Frm=101 Loan
                ' Loans take both accounts from the header row (AccIDL and AccFundID). They post
                ' on LoanOrderDate with the current time, under the number LoanOrderNo.
                ObjectName = Tb1.Rows(0)("AccIDL").ToString
                ObjectNameReplace = Tb1.Rows(0)("AccFundID").ToString

                If ObjectName = "0" Or ObjectNameReplace = "0" Then
                    BlnInsert = False
                    MessageBox.Show(Clsmain.GetMsg("ExpeeFundEmpAcc"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                    Return BlnInsert
                End If
                SaveRecord(Tb1.Rows(0)("LoanOrderDate").ToString, Format(Now, "HH:mm"), 1, Tb1, Net, ObjectName, ObjectNameReplace, Frm, Tb1.Rows(0)("LoanOrderNo").ToString, branchId)
            End If

            If Frm = 103 Or Frm = 102 Then  'Frm=103 from older Payroll, 102 from Payroll
                If Frm = 103 Then
                    ' Both payroll forms require HR slot 20. Form 103 also needs a BankID on the
                    ' row, and form 102 needs an AccIDDe. VB's Or evaluates both sides, so the row
                    ' is read even when the setting is already "0".
                    If objSettAccHR(20) = "0" Or Tb1.Rows(0)("BankID").ToString = "" Then 'Employes Salaries
                        BlnInsert = False
                        MessageBox.Show(Clsmain.GetMsg("ExFundSalaEmpAcc"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                        Return BlnInsert
                    End If
                Else
                    If objSettAccHR(20) = "0" Or Tb1.Rows(0)("AccIDDe").ToString = "" Then 'Employes Salaries
                        BlnInsert = False
                        MessageBox.Show(Clsmain.GetMsg("ExpeeSalarEmpAcc"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                        Return BlnInsert
                    End If
                End If

                ' Optional payroll components are checked only when their amount is positive, so a
                ' zero loan needs no loan account.
                If Val(Tb1.Rows(0)("Loan").ToString) > 0 Then 'Loan
                    If Tb1.Rows(0)("AccIDL").ToString = "0" Then 'Loan 
                        BlnInsert = False
                        MessageBox.Show(Clsmain.GetMsg("ExpeeFundEmpAcc"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                        Return BlnInsert
                    End If
                End If
                ' Absence and other deductions share HR slot 22, and their sum decides whether it
                ' is needed. For example, AbesnAmount 0 and TotalDeduction 50 give 50, so slot 22
                ' must be set.
                If Val(Tb1.Rows(0)("AbesnAmount").ToString) + Val(Tb1.Rows(0)("TotalDeduction").ToString) > 0 Then 'Abesncess
                    If objSettAccHR(22) = "0" Then  'Abesncess
                        BlnInsert = False
                        MessageBox.Show(Clsmain.GetMsg("AbsenEmpAcc"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                        Return BlnInsert
                    End If
                End If
                ' Bonus slot 25 is required on every payroll, whatever the amounts are.
                If objSettAccHR(25) = "0" Then  'Bouns
                    BlnInsert = False
                    MessageBox.Show(Clsmain.GetMsg("BounsEmpAcc"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                    Return BlnInsert
                End If
                If Val(Tb1.Rows(0)("AllowanceLeave").ToString) > 0 Then 'Allowance leave
                    If objSettAccHR(29) = "0" Then  'Allowance leave
                        BlnInsert = False
                        MessageBox.Show(Clsmain.GetMsg("AllowanceLeave"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                        Return BlnInsert
                    End If
                End If

                If Frm = 103 Then  ' from older Payroll
                    ' Payroll posts with mode 6 on PayRollDate. The second account is passed as
                    ' the raw column object rather than through ToString.
                    SaveRecord(Tb1.Rows(0)("PayRollDate").ToString, Format(Now, "HH:mm"), 6, Tb1, Net, objSettAccHR(20), Tb1.Rows(0)("BankID"), Frm, Tb1.Rows(0)("PayRollID").ToString, branchId)
                Else
                    SaveRecord(Tb1.Rows(0)("PayRollDate").ToString, Format(Now, "HH:mm"), 6, Tb1, Net, objSettAccHR(20), Tb1.Rows(0)("AccIDDe"), Frm, Tb1.Rows(0)("PayRollID").ToString, branchId)
                End If

            End If

            If Frm = 104 Then ' 'Frm=104 Settlement
                ' Settlement requires an employee account (AccIDE not "0") and a BankID. It then
                ' checks each component that has a positive amount: loan, deductions (slot 22),
                ' ticket (slot 28) and opening balance. Slots 25 and 26 are required
                ' unconditionally.
                If Tb1.Rows(0)("AccIDE").ToString = "0" Or Tb1.Rows(0)("BankID").ToString = "" Then 'Employes Salaries
                    BlnInsert = False
                    MessageBox.Show(Clsmain.GetMsg("ExFundSalaEmpAcc"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                    Return BlnInsert
                End If

                If Val(Tb1.Rows(0)("Loan").ToString) > 0 Then 'Loan
                    If Tb1.Rows(0)("AccIDL").ToString = "0" Then 'Loan 
                        BlnInsert = False
                        MessageBox.Show(Clsmain.GetMsg("ExpeeFundEmpAcc"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                        Return BlnInsert
                    End If
                End If
                If Val(Tb1.Rows(0)("AbesnAmount").ToString) + Val(Tb1.Rows(0)("TotalDeduction").ToString) > 0 Then 'Abesncess
                    If objSettAccHR(22) = "0" Then  'Abesncess
                        BlnInsert = False
                        MessageBox.Show(Clsmain.GetMsg("AbsenEmpAcc"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                        Return BlnInsert
                    End If
                End If
                If Val(Tb1.Rows(0)("TickAmount").ToString) > 0 Then 'Ticket Amount
                    If objSettAccHR(28) = "0" Then 'Travel Ticket
                        BlnInsert = False
                        MessageBox.Show(Clsmain.GetMsg("TravelTicketAcc"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                        Return BlnInsert
                    End If
                End If
                If Val(Tb1.Rows(0)("OpenBalance").ToString) > 0 Then 'Open Balance
                    If Tb1.Rows(0)("AccIDE").ToString = "0" Then 'Employed 
                        BlnInsert = False
                        MessageBox.Show(Clsmain.GetMsg("ExpeeEmpAcc"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                        Return BlnInsert
                    End If
                End If
                If objSettAccHR(25) = "0" Then  'Bouns
                    BlnInsert = False
                    MessageBox.Show(Clsmain.GetMsg("BounsEmpAcc"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                    Return BlnInsert
                End If
                If objSettAccHR(26) = "0" Then  'Settlement
                    BlnInsert = False
                    MessageBox.Show(Clsmain.GetMsg("SettlementEmp"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                    Return BlnInsert
                End If
                ' Settlement posts HR slot 26 against the employee account AccIDE on SettDate,
                ' under the number SettNo.
                SaveRecord(Tb1.Rows(0)("SettDate").ToString, Format(Now, "HH:mm"), 1, Tb1, Net, objSettAccHR(26), Tb1.Rows(0)("AccIDE"), Frm, Tb1.Rows(0)("SettNo").ToString, branchId)
            End If

            If Frm = 105 Then  'Frm=105 from Ohda
                ' Custody accounts come from the row and are checked only against an empty string.
                ObjectName = Tb1.Rows(0)("AccIDO").ToString 'Ohda Account in Employed
                ObjectNameReplace = Tb1.Rows(0)("AccFundID").ToString ' Account Fund

                If ObjectName = "" Or ObjectNameReplace = "" Then
                    BlnInsert = False
                    MessageBox.Show(Clsmain.GetMsg("AhodaEmpAcc"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                    Return BlnInsert
                End If
                SaveRecord(Tb1.Rows(0)("OhdaOrderDate").ToString, Format(Now, "HH:mm"), 1, Tb1, Net, ObjectName, ObjectNameReplace, Frm, Tb1.Rows(0)("OhdaOrderNo").ToString, branchId)
            End If

            If Frm = 106 Then  'Frm=106 from Bouns
                ' Bonus pairs HR slot 25 with the row's AccIDDe. The setting is tested for "0" and
                ' the row value for an empty string.
                ObjectName = objSettAccHR(25) ' Bouns Account
                ObjectNameReplace = Tb1.Rows(0)("AccIDDe").ToString ' Account expences 

                If ObjectName = "0" Or ObjectNameReplace = "" Then
                    BlnInsert = False
                    MessageBox.Show(Clsmain.GetMsg("BounsEmpAcc"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                    Return BlnInsert
                End If
                SaveRecord(Tb1.Rows(0)("BonusOrderDate").ToString, Format(Now, "HH:mm"), 1, Tb1, Net, ObjectName, ObjectNameReplace, Frm, Tb1.Rows(0)("BonusOrderNo").ToString, branchId)
            End If

            If Frm = 107 Then  'Frm=107 from Tickets
                ' Tickets follow the bonus pattern with HR slot 28, posting on TicOrderDate under
                ' TicOrderNo.
                ObjectName = objSettAccHR(28) ' Tickets Account
                ObjectNameReplace = Tb1.Rows(0)("AccIDDe").ToString ' Account expences

                If ObjectName = "0" Or ObjectNameReplace = "" Then
                    BlnInsert = False
                    MessageBox.Show(Clsmain.GetMsg("TravelTicketAcc"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
                    Return BlnInsert
                End If
                SaveRecord(Tb1.Rows(0)("TicOrderDate").ToString, Format(Now, "HH:mm"), 1, Tb1, Net, ObjectName, ObjectNameReplace, Frm, Tb1.Rows(0)("TicOrderNo").ToString, branchId)
            End If

        Catch ex As Exception
            ' Any exception lands here and returns False after showing its message: a non-numeric
            ' Frm, a missing column, an HR document with no row, or an exception thrown from
            ' SaveRecord or the update calls. Work those calls finished before the exception is
            ' not rolled back in this method.
            BlnInsert = False
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK)
        End Try
        ' This is True unless a check above returned False or posting failed.
        Return BlnInsert
    End Function

End Class
