' Loads and displays purchase invoices on this form. On Load, lookup combo boxes are filled using
' Arabic or English display columns, and system settings and the local currency are read into
' shared fields. On Shown, the user's permissions are loaded and the invoice list is filled. Shown
' then opens one of three things: a document requested through GetTypeAddj, a new record filled
' from a pending purchase order, or the last record. The handoff fields are cleared afterwards.
' GetInvoiceShow drives LoadDispayInvoices, which reads one invoice header into the controls and
' then refreshes the grid, totals and permission-based button states.
Imports Classes
Imports Classes.ClsUser
Imports Classes.ClsPermission
Imports Classes.ClsClasses

Imports System.Data
Imports System.Data.SqlClient

Imports System.Math
Imports System.Resources
Imports System.ComponentModel
Imports CrystalDecisions.Shared
Imports Accounting.ClsFinancialReports
Imports CrystalDecisions.CrystalReports.Engine


Partial Public Class FrmPurchaseInvoices
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The language branch only picks display columns. If currentLanguage matches neither value,
    ''' none of those combos are filled and flipflop is skipped, but settings, grids, currency and
    ''' default selections still run.
    ''' </summary>
    Private Sub FrmPurchaseInvoices_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        BGCOLOR()

        LblBrCode.Text = BranchCodeNo

        If currentLanguage = "ar-Sa" Then

            ' Both branches fill the same combos with the same value columns and filters. Only the
            ' display column changes to its Eng counterpart, so selected values stay valid across
            ' languages.
            Clsmain.FILLCOMBOBOX6("MainData", "MName", "MDCode", "MFrmValue", 1, CmbUnitD)
            Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCName", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 1, CmbNameProvider)
            Clsmain.FILLCOMBOBOX8("MainData", "MName", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)

            Clsmain.FILLCOMBOBOX6("ViewWarwHouseRelted", "BWBrWaName", "WarehouseID", "BranchID", BranchID, CmbWarehoseName)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 1, CmbWare)

            AddInStockReceiptWarehouseDisplay()

            Clsmain.FILLCOMBOBOX4("Currency", "CurrencyCode", "CurrencyID", CmbCurr)


        ElseIf currentLanguage = "en-Us" Then

            Clsmain.FILLCOMBOBOX6("MainData", "MNameEng", "MDCode", "MFrmValue", 1, CmbUnitD)
            Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCNameEng", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 1, CmbNameProvider)
            Clsmain.FILLCOMBOBOX8("MainData", "MNameEng", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)

            Clsmain.FILLCOMBOBOX6("ViewWarwHouseRelted", "BWBrWaNameEng", "WarehouseID", "BranchID", BranchID, CmbWarehoseName)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 1, CmbWare)

            AddInStockReceiptWarehouseDisplay()

            Clsmain.FILLCOMBOBOX4("Currency", "CurrencyCodeEng", "CurrencyID", CmbCurr)

            ' The layout is mirrored only for English; flipflop moves controls inside their
            ' containers.
            flipflop()

        End If


        ' GetSetting runs before the grid is filled because it also sets the number formats of the
        ' price columns in DGVINVOICE.
        GetSetting()


        FillGridUnit()
        Clsmain.SetAutoComplete(CmbItemNo, CmbItemName, BranchID)

        FillComboBoxes()

        GetCyrrency()

        ' Setting SelectedIndex to 0 requires each of these combos to already hold at least one
        ' item, or an exception is raised.
        CmbTypeInvoice.SelectedIndex = 0
        CmbPayments.SelectedIndex = 0

        CmbUpdatePrice.SelectedIndex = 0


    End Sub

    ''' <summary>
    ''' Shown runs after Load, so every lookup combo is already filled when a record is loaded here.
    ''' Permissions are reloaded each time the form is shown.
    ''' </summary>
    Private Sub FrmPurchaseInvoices_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ClsUser.GetDataUser(UserLoginID, BranchID)
        PermissionString = ClsUser.UserPermission
        PermissionStringAcc = ClsUser.UserPermissionAcc

        BTNENABLEDTRUE()

        Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "12", LisNo, DocNoR, PermissionString)

        ' Priority is a requested document first, then a pending purchase order, then the last
        ' record.
        If DocNoR.ToString <> "" Then

            ' Assigning the text selects the matching list entry, and TxtID takes its key. The
            ' check below confirms the entry was actually found before loading it.
            LisNo.Text = DocNoR
            TxtID.Text = LisNo.SelectedValue

            If LisNo.Text.ToString = DocNoR.ToString And TxtID.Text <> "" Then
                GetInvoiceShow()
            Else
                MessageBox.Show(Clsmain.GetMsg("NotShowInvoie"), Clsmain.GetMsg("HeaderRepN"))
                BTNLASTRECORD()
            End If

        ElseIf OrderNo <> "" Then

            ' NEWRECORD clears the form first so that LoadDispalyPuOrder fills a blank invoice
            ' from the order.
            NEWRECORD()
            LoadDispalyPuOrder()
            CmbNameProvider.Focus()

        Else
            BTNLASTRECORD()
        End If

        ' The handoff values are cleared only after loading, because LoadDispayInvoices still
        ' reads ItemDocRNo. Clearing them stops a later Shown from reopening the same document or
        ' order.
        OrderNo = ""
        DocNoR = ""
        ItemDocRNo = ""


    End Sub

    ''' <summary>
    ''' Reads the first Currency row with LocalOrForiegn = 0 into the shared name, part and code
    ''' fields in the current language. If no row matches, or the language is neither value, the
    ''' fields keep their previous contents.
    ''' </summary>
    Public Sub GetCyrrency()

        Using Cnnk As New SqlConnection(SqlConstring)

            Cnnk.Open()

            Using Cmd As New SqlCommand("SELECT * FROM Currency where LocalOrForiegn=0", Cnnk)
                Using Rdr As SqlDataReader = Cmd.ExecuteReader

                    If Rdr.Read Then

                        If currentLanguage = "ar-Sa" Then

                            CurrName = Rdr.Item("CurrencyName").ToString
                            PartCurr = Rdr.Item("CurrencyPart").ToString
                            CurrCode = Rdr.Item("CurrencyCode").ToString

                        ElseIf currentLanguage = "en-Us" Then

                            CurrName = Rdr.Item("CurrencyNameEng").ToString
                            PartCurr = Rdr.Item("CurrencyPartEng").ToString
                            CurrCode = Rdr.Item("CurrencyCodeEng").ToString

                        End If

                    End If

                End Using
            End Using
        End Using

    End Sub
    ''' <summary>
    ''' Reads the first SettingSystem row into shared fields. The decimal count comes from the
    ''' PriceDeci text length minus 2. For example, "0.000" has length 5, which gives 3 and the
    ''' format "N3" on the five price columns. If no row exists, Price3D keeps its previous value
    ''' and the formats still apply.
    ''' </summary>
    Public Sub GetSetting()

        Using Cnnk As New SqlConnection(SqlConstring)

            Cnnk.Open()

            Using Cmd As New SqlCommand("SELECT * FROM SettingSystem", Cnnk)
                Using Rdr As SqlDataReader = Cmd.ExecuteReader

                    If Rdr.Read Then

                        CalnderID = Val(Rdr.Item("TypeCalendarNo").ToString)
                        TypeIn = Val(Rdr.Item("TypeIn").ToString)
                        UpdatePr = Rdr.Item("UpdatePirce").ToString
                        PostDayNo = Val(Rdr.Item("DayNoEditInvoice").ToString)
                        ChangeUserNo = Rdr.Item("ChangeUserDoc").ToString

                        SelectCostCenterID = Rdr.Item("ChCostCenter").ToString

                        Price3 = Rdr.Item("PriceDeci").ToString

                        Price3D = Val(Len(Price3)) - 2

                        PrintBranch = Rdr.Item("PrintHeaderBranch").ToString

                    End If

                End Using
            End Using
        End Using

        DGVINVOICE.Columns("Price").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns("DiscountDetails").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns("TaxDetails").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns("NetDetails").DefaultCellStyle.Format = "N" & Price3D

        DGVINVOICE.Columns("PriceF").DefaultCellStyle.Format = "N" & Price3D


    End Sub
    ''' <summary>
    ''' Converts the colour name stored in SettingColor (row ID "5") into the form's back colour.
    ''' Any failure, such as an unknown name or missing row, is swallowed and leaves the current
    ''' colour.
    ''' </summary>
    Public Sub BGCOLOR()

        Try
            Dim convert As ColorConverter = New ColorConverter()


            BackColor = convert.ConvertFromString(Clsmain.GetEnter4("SettingColor", "NameColor", "ID", "5"))
        Catch
        End Try
    End Sub
    Public Sub FillComboBoxes()
        Dim ds As New DataSet
        Dim str As String

        ' Lists cost centres of the branch, excluding any code that another row of the same set
        ' references in PerNo.
        str = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & " and MDCode Not In (Select PerNo from MainData where MFrmValue=5 and MBranchID=" & BranchID & " )"

        Clsmain.filldataset(CmbCostCenter, ds, str, "2")
        ' Setting SelectedValue to 0 leaves the cost centre unselected unless an entry with value
        ' 0 exists.
        CmbCostCenter.SelectedValue = 0

    End Sub
    ''' <summary>
    ''' Mirrors controls horizontally inside their containers: new Left = container width − (Left +
    ''' Width). For example, width 800, Left 10 and Width 100 gives Left 690. It moves controls on
    ''' TabPages of top-level containers, children of Panels on those pages, and children of
    ''' top-level Panels. Top-level controls themselves are not moved. Applying it twice restores
    ''' the original positions.
    ''' </summary>
    Public Sub flipflop()
        For Each ctl As Control In Me.Controls

            Dim C As Control

            C = ctl
            C = Nothing

            For Each ctl2 As Control In ctl.Controls

                If TypeOf ctl2 Is TabPage Then

                    For Each ctl3 As Control In ctl2.Controls
                        Dim C2 As Control
                        C2 = ctl3

                        C2.Location = New Point(Val(ctl2.Width - (ctl3.Left + ctl3.Width)), ctl3.Top)

                        C2 = Nothing

                        If TypeOf ctl3 Is Panel Then
                            For Each ctl4 As Control In ctl3.Controls
                                Dim C3 As Control
                                C3 = ctl4

                                C3.Location = New Point(Val(ctl3.Width - (ctl4.Left + ctl4.Width)), ctl4.Top)

                                C3 = Nothing

                            Next

                        End If

                    Next

                End If

            Next

            If TypeOf ctl Is Panel Then

                For Each ctl2 As Control In ctl.Controls
                    Dim C3 As Control
                    C3 = ctl2

                    C3.Location = New Point(Val(ctl.Width - (ctl2.Left + ctl2.Width)), ctl2.Top)

                    C3 = Nothing
                Next
            End If

        Next

    End Sub

    ''' <summary>
    ''' SkipClosePrompt lets exactly one close pass without a prompt and then resets. While BtnSave
    ''' is enabled, any answer other than Yes cancels the close. Exceptions are swallowed, so the
    ''' close proceeds.
    ''' </summary>
    Private Sub FrmPurchaseInvoices_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If SkipClosePrompt = True Then
                SkipClosePrompt = False
                Exit Sub
            End If
            If BtnSave.Enabled = True Then If Not MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then e.Cancel = True

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Disables every TextBox and ComboBox at any depth under root, depth first. CmbPayments is
    ''' disabled explicitly as well.
    ''' </summary>
    Sub EnableFalseTextBox(ByVal root As Control)
        For Each c As Control In root.Controls
            EnableFalseTextBox(c)
            If TypeOf c Is TextBox Then
                DirectCast(c, TextBox).Enabled = False

            End If
            If TypeOf c Is ComboBox Then
                DirectCast(c, ComboBox).Enabled = False

            End If
        Next
        CmbPayments.Enabled = False
    End Sub

    ''' <summary>
    ''' Re-enables every TextBox and ComboBox under root. It then turns CmbPayments back off when X
    ''' holds and CmbTypeInvoice is at index 1, so the blanket enable does not unlock it in that
    ''' case.
    ''' </summary>
    Sub EnableTrueTextBox(ByVal root As Control)
        For Each c As Control In root.Controls
            EnableTrueTextBox(c)
            If TypeOf c Is TextBox Then
                DirectCast(c, TextBox).Enabled = True
            End If
            If TypeOf c Is ComboBox Then
                DirectCast(c, ComboBox).Enabled = True
            End If

        Next
        If X Then
            If CmbTypeInvoice.SelectedIndex = 1 Then
                CmbPayments.Enabled = False
            End If
        End If

    End Sub

    Private Sub TxtInvoiceNo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtInvoiceNo.KeyDown
        ' Enter is swallowed in the invoice number box, so it triggers no default key handling.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' ArchiveFiles runs last so that its lockout overrides the buttons SetThisFormPermissions
    ''' enabled during loading. Any exception stops the sequence silently.
    ''' </summary>
    Public Sub GetInvoiceShow()

        Try
            TxtID.Text = LisNo.SelectedValue

            LoadDispayInvoices()

            RecordCount()

            ArchiveFiles()

        Catch ex As Exception
        End Try

    End Sub
    Public Sub ArchiveFiles()
        ' When FYear is set, editing is blocked whatever the permissions. When it is not set,
        ' nothing is re-enabled here.
        If FYear Then
            BtnUndo.Enabled = False
            BtnSave.Enabled = False
            BtnNew.Enabled = False
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
            ToolStripMenuItem7.Enabled = False


        End If

    End Sub
    ''' <summary>
    ''' Each button and menu item is enabled only when the permission string contains its numeric
    ''' permission; ToolStripMenuItem7 shares BtnNew's number. Print is withheld once LblCopyNo is
    ''' above 0 unless permission 785 is present, so LblCopyNo must be loaded before this runs.
    ''' </summary>
    Private Sub SetThisFormPermissions()

        BtnNew.Enabled = ClsPer.HasPermission(PermissionString, 187)
        BtnEdit.Enabled = ClsPer.HasPermission(PermissionString, 188)
        BtnDelete.Enabled = ClsPer.HasPermission(PermissionString, 189)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 190)
        BtnBrows.Enabled = ClsPer.HasPermission(PermissionString, 19)
        BtnFind.Enabled = ClsPer.HasPermission(PermissionString, 70)

        ToolStripMenuItem13.Enabled = ClsPer.HasPermission(PermissionString, 714)
        ToolStripMenuItem7.Enabled = ClsPer.HasPermission(PermissionString, 187)

        ToolStripMenuItem10.Enabled = ClsPer.HasPermission(PermissionString, 36)
        ToolStripMenuItem9.Enabled = ClsPer.HasPermission(PermissionString, 41)
        ToolStripMenuItem14.Enabled = ClsPer.HasPermission(PermissionString, 33)
        ToolStripMenuItem15.Enabled = ClsPer.HasPermission(PermissionString, 34)
        ToolStripMenuItem16.Enabled = ClsPer.HasPermission(PermissionString, 30)
        ToolStripMenuItem17.Enabled = ClsPer.HasPermission(PermissionString, 31)

        ToolStripMenuItem18.Enabled = ClsPer.HasPermission(PermissionString, 291)

        ToolStripMenuItem8.Enabled = ClsPer.HasPermission(PermissionString, 303)

        If ClsPer.HasPermission(PermissionString, 608) Then
            TxtNetItems.ReadOnly = False
        Else
            TxtNetItems.ReadOnly = True
        End If


        If Not ClsPer.HasPermission(PermissionString, 785) Then
            If Val(LblCopyNo.Text) > 0 Then
                BtnPrint.Enabled = False
            End If
        End If

    End Sub
    ''' <summary>
    ''' Stores the document and item numbers that Shown and LoadDispayInvoices consume. It must be
    ''' called before the form is shown to have an effect.
    ''' </summary>
    Public Function GetTypeAddj(ByVal ItemDocNo As String, ByVal DocNo As String)

        ItemDocRNo = ItemDocNo
        DocNoR = DocNo

    End Function

    ''' <summary>
    ''' Loads the invoice whose code is in TxtID for the current branch and financial year. If no
    ''' row is found, the controls keep their old values, but the follow-up refresh steps still run.
    ''' Errors are swallowed.
    ''' </summary>
    Private Sub LoadDispayInvoices()
        Try


            Using Cnnk As New SqlConnection(SqlConstring)

                Cnnk.Open()

                ' The ExAm subquery totals expense amounts plus expense tax recorded against this
                ' invoice code and branch. It returns null when there are none, which Val then
                ' reads as 0 further down.
                Using Cmd As New SqlCommand("Select *,(Select Sum(Amount+TaxAmountExp) as D from ExpensesPurchase_Sales where InvoiceID=AllInvoices.InvoiceCode and BranchID=AllInvoices.BranchID and TypeFrm=12) as ExAm from AllInvoices where BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=12 and InvoiceCode=@InvoiceCode", Cnnk)
                    Cmd.Parameters.AddWithValue("@BranchID", ModPurchasesvb.BranchID)
                    Cmd.Parameters.AddWithValue("@FinancialID", ModPurchasesvb.FinancialID)
                    Cmd.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
                    Using Rdr As SqlDataReader = Cmd.ExecuteReader

                        If Rdr.Read Then
                            LblID.Text = Rdr.Item("InvoiceCode").ToString
                            TxtID.Text = Rdr.Item("InvoiceCode").ToString
                            TxtInvoiceNo.Text = Rdr.Item("InvoiceID").ToString
                            DTInvoice.Text = Rdr.Item("DateGr").ToString

                            TxtNote.Text = Rdr.Item("Note").ToString
                            TxtTime.Text = Rdr.Item("TimeIN").ToString
                            CmbTypeInvoice.SelectedIndex = Rdr.Item("PayType").ToString

                            CmbNameProvider.SelectedValue = Rdr.Item("PrCuID").ToString
                            ' A nonzero PrCuID means a registered provider, so contact, balance,
                            ' credit and tax type come from ClsCust. Otherwise the contact fields
                            ' stored on the invoice are used, balances are zeroed, and ProTax is
                            ' set to 1.
                            If Rdr.Item("PrCuID").ToString <> 0 Then

                                ClsCust.GetAccountsTree(Rdr.Item("PrCuID").ToString, "1", BranchID)

                                CmbNameProvider.Text = ClsCust.CustomerName

                                ProTax = ClsCust.CustomerTypeTax

                                LblProviderBalance.Text = Val(ClsCust.CustomerBal)
                                TsPeriodProvider.Text = Val(ClsCust.CustomerPeriod)
                                TsMaxCreditProvider.Text = Val(ClsCust.CustomerMaxBal)
                                TxtPerCu.Text = ClsCust.CustomerPerDis

                                ' The balance label colour follows the result of GetBalanceAcc for
                                ' the provider's account under the accounting permissions.
                                If Clsmain.GetBalanceAcc(ClsCust.CustomerAccID, ModPurchasesvb.PermissionStringAcc) Then
                                    LblProviderBalance.ForeColor = Color.White
                                Else
                                    LblProviderBalance.ForeColor = Color.Navy
                                End If

                                TxtMobielNo.Text = ClsCust.CustomerMobileNo
                                TxtAddress.Text = ClsCust.CustomerAddress
                                TxtTaxNo.Text = ClsCust.CustomerTaxNo
                            Else
                                CmbNameProvider.Text = Rdr.Item("CustomerName").ToString
                                TxtMobielNo.Text = Rdr.Item("MobileCustomer").ToString
                                TxtAddress.Text = Rdr.Item("AddressCustomer").ToString
                                TxtTaxNo.Text = Rdr.Item("PCTaxNo").ToString

                                LblProviderBalance.Text = 0
                                TsPeriodProvider.Text = 0
                                TsMaxCreditProvider.Text = 0
                                TxtPerCu.Text = 0
                                ProTax = 1
                            End If

                            ' CInt(Val(...)) turns a null or empty column into 0 rather than
                            ' raising a conversion error.
                            CmbFund.SelectedValue = CInt(Val(Rdr.Item("CashierID").ToString))

                            ' Amounts are rounded to two decimals before GetDis formats them, and
                            ' the exchange rate to four.
                            TxtTotals.Text = Clsmain.GetDis(Round(Val(Rdr.Item("TotalInv").ToString), 2))
                            TxtDiscountAmount.Text = Round(Val(Rdr.Item("DiscountInv").ToString), 2)
                            TxtTaxTotal.Text = Round(Val(Rdr.Item("TaxAmount").ToString), 2)
                            TxtNet.Text = Clsmain.GetDis(Round(Val(Rdr.Item("NetInv").ToString), 2))
                            TxtExAmount.Text = Clsmain.GetDis(Round(Val(Rdr.Item("ExAm").ToString), 2))

                            TxtProvNo.Text = Rdr.Item("ProvInvNo").ToString
                            DtProvdDate.Text = Rdr.Item("ProvInvDate").ToString

                            CmbUpdatePrice.SelectedIndex = Rdr.Item("UpdatePrice").ToString
                            ' UpdatePrice runs right after the loaded index is set, so dependent
                            ' state follows the stored value rather than the default.
                            UpdatePrice()
                            CmbPayments.SelectedIndex = Val(Rdr.Item("QutationID").ToString)

                            CmbCostCenter.SelectedValue = CInt(Val(Rdr.Item("CostCenterID").ToString))
                            TxtOrderNo.Text = Val(Rdr.Item("OrderPurchase").ToString)
                            TxtCardNo.Text = Rdr.Item("CardNoCustomer").ToString
                            CmbCurr.SelectedValue = Rdr.Item("CurrencyID").ToString
                            TxtPriceTransfer.Text = Round(Val(Rdr.Item("Transfer").ToString), 4)
                            TxtCheckNo.Text = Rdr.Item("CheckNo").ToString
                            DtCheck.Text = Rdr.Item("CheckDate").ToString
                            ChkBons.Checked = Rdr.Item("TaxBounsQty").ToString
                            TxtRefNo.Text = Rdr.Item("ReferenceNo").ToString

                            TxtContractNo.Text = Rdr.Item("ContractNo").ToString
                            TxtContractDetail.Text = Rdr.Item("ContractDetails").ToString
                            DTDue.Text = Rdr.Item("DueDate").ToString
                            ChPayTax.Checked = Rdr.Item("PaidTaxProvider").ToString
                            ' The copy count must be set here because SetThisFormPermissions reads
                            ' it to decide whether printing stays enabled.
                            LblCopyNo.Text = Val(Rdr.Item("CopyNo").ToString)
                            UserOldNo = Rdr.Item("UserID").ToString

                            PostGaid(Rdr.Item("UserID").ToString)

                        End If
                    End Using
                End Using
            End Using

            ' These steps run after the reader and connection close. Detail lines are filled
            ' before the totals are summed. SelectFirstRowByItemNo uses ItemDocRNo, which Shown
            ' clears only after this method returns.
            FillGridAdju()

            SUMTotal()
            SumUnitItems()

            SetThisFormPermissions()
            GetReturnNo()

            PostDone()

            SelectFirstRowByItemNo(ItemDocRNo)
            SetInStockPurchaseOrderItemLock()

        Catch ex As Exception

        End Try

    End Sub

End Class
