' Partial form class for a cashier sales-invoice screen. It covers how the screen is laid out and
' loaded, which fields each permission lets the user edit, how invoice lines in the grid are
' edited and deleted, and the keyboard shortcuts. When the form is shown, it loads the user's
' permission string first, because the permission checks in every other method read it. It then
' reads machine settings from the registry, and these decide whether the customer display is used.
' Invoice lines live in the DataTable TbD, which the grid is bound to. DeleteROW and DeleteDone
' carry the selected row index and a one-time delete authorization from one method to the next.
' ProcessCmdKey handles each key-down and sends it to the matching grid, invoice, print, save or
' delete action.
Imports System.Threading.Thread
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.Net.Mail

Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Runtime.InteropServices
Imports EInvoiceZatca

Partial Public Class FrmSalesInvoicesCashierDisplay
    Inherits Form

    ''' <summary>
    ''' Mirrors every control placed directly inside a top-level Panel: its new Left is the panel
    ''' width minus its right edge. For example, a panel 500 wide with a child at Left 20 and Width
    ''' 100 moves the child to Left 380. Controls nested deeper are not moved.
    ''' </summary>
    Public Sub flipflop()
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is Panel Then
                For Each r As Control In CType(ctrl, Panel).Controls()
                    With r
                        .Location = New Point(Val(ctrl.Width - (r.Left + r.Width)), r.Top)
                        .RightToLeft = RightToLeft.Yes
                    End With
                Next
            End If

        Next
        ' A value of 0 is RightToLeft.No, so both grids go back to left-to-right after the panels
        ' are mirrored.
        DGVINVOICE.RightToLeft = 0
        Me.DataGridViewD.RightToLeft = 0
    End Sub
    ''' <summary>
    ''' Moves each top-level control so its Left becomes its own width plus 10 and keeps its Top. A
    ''' control 200 wide ends up at X 210.
    ''' </summary>
    Public Sub SizeCotrol()

        For Each ctrl As Control In Me.Controls
            With ctrl
                .Location = New Point(Val(ctrl.Width) + 10, ctrl.Top)
            End With

        Next
    End Sub

    ''' <summary>
    ''' Builds the caption from the localized title, a label and the user name looked up by UserID.
    ''' Any failure is swallowed, and the caption then keeps its previous text.
    ''' </summary>
    Public Sub PostGaid(UserIDR As String)
        Try
            Me.Text = Clsmain.GetMsg("SalesInvoicePOS") & " | " & Clsmain.GetMsg("UserName") & " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Closing always blanks the customer display. Closing is questioned only while saving is still
    ''' possible and the grid has lines. Users with permission 633 get a yes/no prompt. Other users
    ''' must pass the FrmDeleteItemCashier dialog, which has to leave DeleteDone non-empty, or the
    ''' close is cancelled.
    ''' </summary>
    Private Sub FrmSalesInvoicesCashierDisplay_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            DisplayLEDCustomerWelcome("N", "0")
            If BtnSave.Enabled = True Then
                If DGVINVOICE.Rows.Count > 0 Then
                    If ClsPer.HasPermission(PermissionString, 633) = True Then
                        Dim result44 As DialogResult = MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
                        If result44 = DialogResult.Yes Then
                        Else
                            e.Cancel = True
                            Me.CmbItemNo.Focus()
                        End If
                    Else
                        Dim FRD As New FrmDeleteItemCashier
                        FRD.ShowDialog()
                        If DeleteDone = "" Then
                            e.Cancel = True
                        End If

                    End If
                End If
            End If
        Catch p As Exception

        End Try
        ' This runs after the Try block in every case, so the panel positions are saved even when
        ' the close was cancelled.
        My.Settings.X = Panel18.Location.X.ToString
        My.Settings.y = Panel18.Location.Y.ToString
        My.Settings.X1 = Panel6.Location.X.ToString
        My.Settings.Y1 = Panel6.Location.Y.ToString


        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Only ever sets fields to read-only. Permission 553 controls the price and permission 413
    ''' controls the three discount fields. Tax and net are made editable unconditionally.
    ''' </summary>
    Sub PriceType()
        If ClsPer.HasPermission(PermissionString, 553) = False Then
            TxtPrice.ReadOnly = True
        End If


        If ClsPer.HasPermission(PermissionString, 413) = False Then
            TxtDiscountItems.ReadOnly = True
            TxtDiscountAmount.ReadOnly = True
            TxtDiscountPer.ReadOnly = True

        End If

        TxtTaxItem.ReadOnly = False
        TxtNetItems.ReadOnly = False
    End Sub
    ''' <summary>
    ''' Order matters here: PermissionString must be loaded before SetThisFormPermissions, which
    ''' reads it. Scale and display settings are read after the new record has been set up.
    ''' </summary>
    Private Sub FrmSalesInvoicesCashierDisplay_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        NEWRECORD()
        SetThisFormPermissions()

        GetScaleSetting()

        ' A TypeUser value of 0 unlocks the fund and salesman choices, which otherwise keep
        ' whatever state they already had.
        If Clsmain.GetEnter4("UsersData", "TypeUser", "UserID", UserLoginID) = 0 Then
            CmbFund.Enabled = True
            CmbNameSalesman.Enabled = True
        End If


    End Sub
    ''' <summary>
    ''' Reads per-application registry values. A DSH of 0 or one that is not a number keeps the
    ''' designed size; otherwise DSH and DSW set the height and width.
    ''' </summary>
    Sub GetScaleSetting()

        If Val(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "DSH")) = 0 Then
        Else
            Me.Height = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "DSH")
            Me.Width = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "DSW")
        End If

        If Clsmain.GetRegValue(Clsmain.GetApplicationName(), "BGDisplay") = "" Then
        Else
            Try

                ' If the background image path fails to load, the exception is ignored and the
                ' picture box keeps its current image.
                PictureBox3.Image = System.Drawing.Image.FromFile(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "BGDisplay"))


            Catch ex As Exception
            End Try

        End If
        ' Val turns a missing or non-numeric value into 0.
        SecBg = Val(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "DSS"))


        ' A ZTypeLED greater than zero turns on the customer display and loads its serial
        ' settings. Otherwise LedType "0" and an empty PortNo make DisplayLEDCustomerWelcome send
        ' nothing.
        If Val(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZTypeLED")) > 0 Then
            LedType = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZTypeLED")

            MSGWelcome = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZMSGWelcome")
            PortNo = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZPortNo")
            Speed = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZSpeed")
            ParityNo = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZParityNo")
            DataBit = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZDataBit")
            StopBit = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZStopBit")
            HandShaking = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZHandShaking")

        Else
            LedType = "0"
            PortNo = ""

        End If


        ' These values are read unconditionally, whatever the display setting is.
        POSFlag = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "PostFlag")
        PosCode = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "PosCode")
        TotalPriceCategory = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "Price")
        Weight = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "Weight")
        CheckDigit = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "CheckDigit")
        WeightTax = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ChTax")


    End Sub
    ''' <summary>
    ''' Sends nothing unless a port and display type were configured by GetScaleSetting. Errors are
    ''' swallowed, so a display fault does not interrupt closing or any other caller.
    ''' </summary>
    Private Sub DisplayLEDCustomerWelcome(TypeShow As String, amount As String)
        Try
            ' Receipt display customer
            If PortNo <> "" And LedType <> "0" Then
                Clsmain.SendCommDisplayLED(MSGWelcome, LedType, TypeShow, amount, PortNo, Speed, DataBit, StopBit, ParityNo)
            End If


        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' F9 in ProcessCmdKey checks this button's Enabled state, so permission 591 also controls the
    ''' shortcut.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        Me.BtnReturnInvoice.Enabled = ClsPer.HasPermission(PermissionString, 591)
    End Sub

    ''' <summary>
    ''' InvoiceCode 0 matches no saved invoice, so the query yields an empty table that carries only
    ''' the line columns. The item name column follows the UI language, and a batch number, when
    ''' present, is appended after " # ". St, AmountVan and ItemTaxCode are computed columns with
    ''' fixed starting values.
    ''' </summary>
    Private Sub FillGridAdju()
        Dim CMMND As String = ""
        If currentLanguage = "ar-Sa" Then
            CMMND = "ItemName"
        ElseIf currentLanguage = "en-Us" Then
            CMMND = "ItemNameEng"
        End If

        Ad = New SqlClient.SqlDataAdapter("Select [ID]      ,[InvoiceCode]      ,[ItemID] , Case When  BatchNo ='' then (Select " & CMMND & " from Items where Items.ItemID=AllInvoicesDetails.ItemID) else (select " & CMMND & " from Items where Items.ItemID=AllInvoicesDetails.ItemID) +' # '+ BatchNo end  as CmbItemNameD    ,[UnitID]      ,[WarehouseID]   ,[BatchNo]   ,[Quantity]      ,[QuantityBouns]      ,[QuantityFull]      ,[Price]      ,[TotalDetails]      ,[DiscountDetails]  ,[TaxDetails]    ,[NetDetails]      ,[CostPrice],[OtherPrice], [OfferItem],[ProductItem],[SerialNo],[NotesItem],[TaxPerItem],[ItemSpID],[UnitSpID],SpecialNo as SNo,SpeciaQty as QuantityS,SpeciaPrice as PriceS,0 as St ,SpeciaState as SGroNo,TaxCode,0.00 as AmountVan,'' as ItemTaxCode from AllInvoicesDetails where InvoiceCode =0", SqlConstring)

        ' The command builder gives Ad its insert, update and delete commands, generated from this
        ' select.
        cmd = New SqlClient.SqlCommandBuilder(Ad)
        TbD.Clear()
        Ad.Fill(TbD)


        DGVINVOICE.DataSource = TbD

    End Sub
    ''' <summary>
    ''' Shared by the quantity and price boxes. It accepts digits (codes 48 to 57), '.' (46) and
    ''' backspace (8) and swallows every other character.
    ''' </summary>
    Private Sub TxtQty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtQty.KeyPress, TxtPrice.KeyPress
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then
        ElseIf Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then

        Else
            e.Handled = True
        End If
        Exit Sub
    End Sub

    Private Sub CmbUnitName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbUnitName.SelectionChangeCommitted
        FillUnitPrice()
    End Sub

    ''' <summary>
    ''' GetItemsUintPrice fills the ClsItem properties read below for the chosen item, unit and
    ''' branch. Prices are rounded to 4 places.
    ''' </summary>
    Sub FillUnitPrice()
        ClsItem.GetItemsUintPrice(Me.CmbItemNo.Text, CmbUnitName.SelectedValue, BranchID, 0, PriceSalesman)
        TxtQtyFill.Text = Val(ClsItem.ItemQtyFill)
        TxtPrice.Text = Math.Round(Val(ClsItem.ItemSalesPrics), 4)
        TxtCostPrice.Text = Math.Round(Val(ClsItem.ItemCostPrice), 4)
        TxtTaxCode.Text = ClsItem.ItemTaxCode
        TaxPerOld = Val(ClsItem.ItemTaxPer)
        TxtPriceSalsman.Text = Math.Round(Val(ClsItem.ItemSalesmanPrice), 4)
        ' The effective tax percent is the item rate times ProTax times BranchProTax. A rate of 15
        ' with both flags at 1 gives 15; either flag at 0 gives 0.
        TxtTaxPerItem.Text = (Val(ClsItem.ItemTaxPer) * Val(ProTax)) * Val(BranchProTax)


    End Sub

    ''' <summary>
    ''' Acts only on non-offer lines (OfferItem "0"). While saving is possible, it records the
    ''' clicked index in DeleteROW for DeleteItems. Special lines, where SNo is not "0", keep the
    ''' entry fields unchanged but still show the item photo. When saving is disabled, the fields
    ''' are cleared instead.
    ''' </summary>
    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            If DGVINVOICE.CurrentRow.Cells("OfferItem").Value.ToString = "0" Then
                If BtnSave.Enabled = True Then
                    DeleteROW = ""

                    DeleteROW = e.RowIndex.ToString
                    If DGVINVOICE.CurrentRow.Cells("SNo").Value.ToString = "0" Then
                        TxtIDDe.Text = DGVINVOICE.CurrentRow.Cells("ID").Value.ToString
                        Me.CmbItemNo.Text = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
                        If currentLanguage = "ar-Sa" Then
                            Me.CmbItemName.Text = Clsmain.GetEnter4("Items", "ItemName", "ItemID", CmbItemNo.Text)
                            Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MName", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                            Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaName", "WareHouseID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)

                        ElseIf currentLanguage = "en-Us" Then
                            Me.CmbItemName.Text = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", CmbItemNo.Text)
                            Clsmain.FILLCOMBOBOXUNIT8("ViewUnits", "MNameEng", "UnitID", "ItemID", CmbItemNo.Text, "BranchID", BranchID, "Qty", Me.CmbUnitName)
                            Clsmain.FILLCOMBOBOX8("ViewWarehouseItems", "BWBrWaNameEng", "WareHouseID", "ItemID", Me.CmbItemNo.Text, "BranchID", BranchID, Me.CmbWarehoseName)

                        End If

                        CmbUnitName.SelectedValue = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString
                        ' This reloads unit data through FillUnitPrice. The lines below then
                        ' overwrite the price, cost, tax and salesman price with the stored line
                        ' values, so the saved line wins over the item's current price; only
                        ' TxtQtyFill keeps the unit value.
                        CmbUnitName_SelectionChangeCommitted(sender, e)
                        CmbWarehoseName.SelectedValue = Me.DGVINVOICE.CurrentRow.Cells("WarehouseID").Value.ToString
                        ' The batch list depends on the warehouse, so it is filled after the
                        ' warehouse has been selected and before the line's batch is chosen.
                        Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                        CmbBatchNo.SelectedValue = Me.DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString
                        TxtQty.Text = Me.DGVINVOICE.CurrentRow.Cells("Quantity").Value.ToString
                        TxtPrice.Text = Math.Round(Val(Me.DGVINVOICE.CurrentRow.Cells("Price").Value.ToString), 4)
                        TxtDiscountItems.Text = Math.Round(Val(Me.DGVINVOICE.CurrentRow.Cells("DiscountDetails").Value.ToString), 4)
                        TxtTaxItem.Text = Math.Round(Val(Me.DGVINVOICE.CurrentRow.Cells("TaxDetails").Value.ToString), 4)
                        TxtTaxPerItem.Text = Math.Round(Val(Me.DGVINVOICE.CurrentRow.Cells("TaxPerItem").Value.ToString), 4)
                        TxtCostPrice.Text = Math.Round(Val(Me.DGVINVOICE.CurrentRow.Cells("CostPrice").Value.ToString), 4)
                        TxtPriceSalsman.Text = Math.Round(Val(Me.DGVINVOICE.CurrentRow.Cells("OtherPrice").Value.ToString), 4)
                        ' TaxPerOld comes from the AmountVan column, which FillGridAdju starts at
                        ' 0.00.
                        TaxPerOld = Me.DGVINVOICE.CurrentRow.Cells("AmountVan").Value.ToString
                        TxtTaxCode.Text = Me.DGVINVOICE.CurrentRow.Cells("TaxCode").Value.ToString

                        TxtQty.Focus()
                    End If
                    Call SHOWPHOTOITEMS()
                Else
                    ClearText()
                End If

            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Does nothing unless DeleteROW was set by a grid click or the F8/Delete keys. Whether the
    ''' user confirms or declines, DeleteROW and the entry fields are cleared afterwards.
    ''' </summary>
    Sub DeleteItems()
        If DGVINVOICE.CurrentRow.Cells("OfferItem").Value.ToString = "0" Then
            If DeleteROW <> "" Then


                ' Without permission 346, the authorization dialog must set DeleteDone. It is
                ' reset right away, so each further delete needs a new authorization.
                If Not ClsPer.HasPermission(PermissionString, 346) Then
                    Dim FRD As New FrmDeleteItemCashier
                    FRD.ShowDialog()
                    If DeleteDone = "" Then
                        Exit Sub
                    End If
                    DeleteDone = ""
                End If


                Dim result44 As DialogResult = MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
                If result44 = DialogResult.Yes Then
                    ' These values are read before the deletion, because CurrentRow moves to another
                    ' row once this one is removed.
                    Dim CmbItemNoD As String = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
                    Dim CmbUnitNameD As String = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString
                    Dim CmbBatchNoD As String = DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString
                    Dim RowOf As String = DGVINVOICE.CurrentRow.Cells("SGroNo").Value.ToString


                    ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                    CType(DGVINVOICE.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                    ' After the line itself, linked lines in the same group are removed. Coupons,
                    ' discounts, offer prices and totals are then recalculated from what remains.
                    DeleteMulteRows(CmbItemNoD, CmbUnitNameD, CmbBatchNoD, RowOf)
                    CouponDelete()
                    DiscountDelete("U")
                    GetOfferPrice("D")

                    Call SUMTotal()
                    Call FillData()


                    DeletePermission()
                End If
                DeleteROW = ""
                Call ClearText()
                Me.CmbItemNo.Focus()
                Exit Sub
            End If
        End If
    End Sub
    Private Sub TxtCopenDiscount_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtCopenDiscount.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Me.BtnSave.Focus()
        End Select
    End Sub
    Private Sub TxtCardNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtCardNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                Me.BtnSave.Focus()
        End Select

    End Sub
    ''' <summary>
    ''' Looks only at rows whose SGroNo equals RowOf. In VB, And binds tighter than Or, so a row
    ''' goes when OfferItem equals the item and ItemSpID equals BatNo, or when ProductItem equals
    ''' the item, UnitSpID equals the unit and ItemSpID equals BatNo.
    ''' </summary>
    Sub DeleteMulteRows(IteID As String, UniID As String, BatNo As String, RowOf As String)
        ' Walks backwards so that a deletion does not shift rows that have not been checked yet.
        For i = Me.DGVINVOICE.Rows.Count - 1 To 0 Step -1

            If Me.DGVINVOICE.Rows(i).Cells("SGroNo").Value.ToString = RowOf Then


                If Me.DGVINVOICE.Rows(i).Cells("OfferItem").Value.ToString = IteID And Me.DGVINVOICE.Rows(i).Cells("ItemSpID").Value.ToString = BatNo Or Me.DGVINVOICE.Rows(i).Cells("ProductItem").Value.ToString = IteID And Me.DGVINVOICE.Rows(i).Cells("UnitSpID").Value.ToString = UniID And Me.DGVINVOICE.Rows(i).Cells("ItemSpID").Value.ToString = BatNo Then
                    ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                    CType(DGVINVOICE.Rows(i).DataBoundItem, DataRowView).Delete()

                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Handling this event keeps the grid from showing its default error dialog. The error itself
    ''' is discarded.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub
    ''' <summary>
    ''' Matches open MDI children by type name, ignoring case. It activates the first match,
    ''' restores it if minimized and returns True. It returns False when none matches.
    ''' </summary>
    Private Function ISMDIChiled(MDIChildFromName As String) As Boolean
        For Each mdiChild As Form In Me.MdiChildren
            If TypeName(mdiChild).ToUpper = MDIChildFromName.ToUpper Then
                mdiChild.Activate()
                If (mdiChild.WindowState = FormWindowState.Minimized) Then
                    mdiChild.WindowState = FormWindowState.Normal
                End If
                Return True
            End If
        Next
        Return False
    End Function


    ''' <summary>
    ''' Only key-down messages, 0x100 (WM_KEYDOWN) and 0x104 (WM_SYSKEYDOWN), are handled here; all
    ''' others go straight to the base class. Each handled key-down stamps TimeIn.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If msg.Msg <> &H100 AndAlso msg.Msg <> &H104 Then
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If

        My.Settings.TimeIn = Now
        ' When ShouldPassArrowKeysToActiveControl agrees, Up and Down go to the focused control;
        ' otherwise they move the grid selection.
        If (keyData = Keys.Up OrElse keyData = Keys.Down) AndAlso ShouldPassArrowKeysToActiveControl() Then
            Return MyBase.ProcessCmdKey(msg, keyData)
        End If

        Select Case keyData
            Case Keys.Up
                MoveInvoiceGridRow(-1)
            Case Keys.Down
                MoveInvoiceGridRow(1)
            Case Keys.F1
                NewInvoice()
            Case Keys.F2
                ShowCustomer()
            Case Keys.F3
                EditInvoiceLineByShortcut()
            Case Keys.F4
                BTNPRINTLASTINVOICE()
            ' Keys.F4 Or Keys.Control is a different value from Keys.F4, so Ctrl+F4 only closes an
            ' open item dropdown. Returning here keeps it from the base handler.
            Case Keys.F4 Or Keys.Control
                CloseActiveItemComboDropDown()
                Return True
            Case Keys.F5
                If BtnSave.Enabled = True Then
                    BTNSAVEANDUPDATERECORD()

                End If
            Case Keys.F8
                If Me.BtnDelete.Enabled = True AndAlso DGVINVOICE.Rows.Count > 0 Then
                    DeleteROW = DGVINVOICE.CurrentRow.Index.ToString()
                    Call DeleteItems()
                End If
            Case Keys.F9
                If Me.BtnReturnInvoice.Enabled = True Then
                    Call RetunInvoice()
                End If
            Case Keys.F11
                ShowBarcode()

            Case Keys.F12
                OpenCashDrower()
            ' Removes a line only while the item code box is empty. Delete is still consumed
            ' below, so it never reaches the focused control.
            Case Keys.Delete
                If Me.BtnDelete.Enabled = True AndAlso DGVINVOICE.Rows.Count > 0 Then
                    If CmbItemNo.Text = "" Then
                        DeleteROW = DGVINVOICE.CurrentRow.Index.ToString()
                        Call DeleteItems()
                    End If
                End If
            Case Keys.D Or Keys.Control

                BtnGetDiscountUser()


            ' Moves both panels to fixed positions, which FormClosing then saves as the new stored
            ' layout.
            Case Keys.L Or Keys.Control

                Panel18.Location = New Point(11, 13)

                Panel6.Location = New Point(1342, 13)

            ' Escape closes the form only when Save or Exit is enabled, but it is consumed either
            ' way.
            Case Keys.Escape
                If BtnSave.Enabled = True OrElse BtnExit.Enabled = True Then
                    Me.Close()
                End If

        End Select

        ' Returning True marks every listed shortcut as handled even when its action did nothing.
        ' Any other key goes to the base handler.
        Select Case keyData
            Case Keys.Escape
                Return True
            Case Keys.Up, Keys.Down, Keys.Delete, Keys.F1, Keys.F2, Keys.F3, Keys.F4, Keys.F5, Keys.F8, Keys.F9, Keys.F11, Keys.F12, Keys.D Or Keys.Control, Keys.L Or Keys.Control, Keys.F4 Or Keys.Control
                Return True
            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
    End Function

    ''' <summary>
    ''' Acts only on the item code or item name combo, and only while its list is open.
    ''' </summary>
    Private Sub CloseActiveItemComboDropDown()
        Dim activeCombo As ComboBox = GetActiveComboBox()
        If activeCombo Is Nothing Then Return

        If (activeCombo Is CmbItemNo OrElse activeCombo Is CmbItemName) AndAlso activeCombo.DroppedDown Then
            activeCombo.DroppedDown = False
        End If
    End Sub

    ''' <summary>
    ''' ActiveControl may be the edit box inside a combo, so its parent is checked one level up. It
    ''' returns Nothing when neither is a ComboBox.
    ''' </summary>
    Private Function GetActiveComboBox() As ComboBox
        Dim focusedControl As Control = Me.ActiveControl
        If focusedControl Is Nothing Then Return Nothing

        Dim combo As ComboBox = TryCast(focusedControl, ComboBox)
        If combo Is Nothing AndAlso focusedControl.Parent IsNot Nothing Then
            combo = TryCast(focusedControl.Parent, ComboBox)
        End If
        Return combo
    End Function

    Private Function IsAutoSuggestVisible() As Boolean
        ' Looks up a top-level window by the class name "Auto-Suggest Dropdown" and reports True
        ' only when it exists and is visible.
        Dim suggestionForm As IntPtr = FindWindow("Auto-Suggest Dropdown", Nothing)
        Return suggestionForm <> IntPtr.Zero AndAlso IsWindowVisible(suggestionForm)
    End Function


End Class
