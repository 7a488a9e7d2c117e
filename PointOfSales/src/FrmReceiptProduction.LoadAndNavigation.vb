' Drives the production-receipt form's loading, record browsing and switching between browse and
' edit modes. On load it reads system settings and fills the lookup combos for the current
' language, and when first shown it fills LisNo with this branch's documents and opens one of
' them. Each navigation step moves LisNo and then runs GetInvoiceShow, which loads the header and
' detail lines, recounts the position and applies the archive lock. BTNENABLEDTRUE sets browse
' mode and BtnEnableFalse sets edit mode, and an enabled BtnSave is what the other handlers read
' as being in edit mode.
Imports System.Data.SqlClient

Partial Public Class FrmReceiptProduction
    Inherits Form

    ''' <summary>
    ''' Asks for confirmation only while in edit mode (BtnSave enabled). The default button is No,
    ''' so pressing Enter keeps the form open.
    ''' </summary>
    Private Sub FrmReceiptProduction_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If BtnSave.Enabled Then
            Dim result As String = MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
            If result = vbYes Then
            Else
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the layout for right-to-left. It only moves direct children of Panels that sit
    ''' directly on the form. Example: in a 500-wide panel, a child at Left 20 with Width 100 moves
    ''' to Left 500 - 120 = 380.
    ''' </summary>
    Public Sub flipflop()
        For Each parent As Control In Me.Controls
            Dim FirstChild As Control = parent
            FirstChild = Nothing
            If TypeOf parent Is Panel Then
                For Each child As Control In parent.Controls
                    With child
                        .Location = New Point(Val(parent.Width - (child.Left + child.Width)), child.Top)
                        .RightToLeft = System.Windows.Forms.RightToLeft.Yes
                    End With
                Next
            End If
        Next
        ' The grid is left out of the right-to-left switch that its sibling controls get.
        DGVINVOICE.RightToLeft = False
    End Sub

    ''' <summary>
    ''' Only "ar-Sa" and "en-Us" fill the warehouse, unit and customer combos; any other language
    ''' leaves them empty. Only "en-Us" mirrors the layout.
    ''' </summary>
    Private Sub FrmReceiptProduction_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        BGCOLOR()
        LblBrCode.Text = ModPointOfSales.BranchCodeNo
        LblBrCode1.Text = ModPointOfSales.BranchCodeNo
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 1, CmbWare)
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCName", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 1, CmbWare)
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCNameEng", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
            flipflop()
        End If
        ' Item lookups are set up before FillComboBoxes and GetSetting, and the update-price
        ' choice defaults to its first entry.
        Clsmain.SetAutoComplete(CmbItemNo, CmbItemName, BranchID)
        FillComboBoxes()
        GetSetting()
        CmbUpdatePrice.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Reads the first SettingSystem row into shared settings used elsewhere in the form. If the
    ''' table is empty, the earlier values stay unchanged.
    ''' </summary>
    Sub GetSetting()
        Dim SqlConn As New SqlConnection
        SqlConn.ConnectionString = SqlConstring
        Dim Sqlcomm As New SqlCommand
        Sqlcomm.Connection = SqlConn
        SqlConn.Open()
        Sqlcomm.CommandText = "SELECT * FROM  SettingSystem"
        Dim Red As SqlDataReader = Sqlcomm.ExecuteReader
        If Red.Read Then
            CalnderID = Val(Red!TypeCalendarNo)
            PostDayNo = Val(Red!DayNoEditInvoice.ToString)
            ChangeUserNo = Red!ChangeUserDoc
            SelectCostCenterID = Red!ChCostCenter
            Price3 = Red!PriceDeci
            UpdatePr = Red!UpdatePirce
            ' Derived from the length of the PriceDeci value: a value with 5 characters gives 3,
            ' and one with 4 characters gives 2.
            Price3D = Val(Len(Price3)) - 2
        End If
        Sqlcomm.Dispose()
        Red.Close()
        SqlConn.Close()
    End Sub

    ''' <summary>
    ''' If the stored colour name cannot be converted, the empty Catch keeps the form's existing
    ''' background.
    ''' </summary>
    Sub BGCOLOR()
        Try
            Dim bgc As New ColorConverter()
            Me.BackColor = bgc.ConvertFromString(Clsmain.GetEnter4("SettingColor", "NameColor", "ID", "10"))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The same DataSet is passed to both fills. Cost centres are filtered to the current branch,
    ''' whose ID is joined into the SQL text.
    ''' </summary>
    Sub FillComboBoxes()
        Dim QueryString As String
        Dim ds As New DataSet
        QueryString = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=12"
        Clsmain.filldataset(CmbStats, ds, QueryString, "2")
        CmbStats.SelectedValue = 0
        QueryString = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & ""
        Clsmain.filldataset(CmbCostCenter, ds, QueryString, "2")
        CmbCostCenter.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' Nothing happens when no invoice number is loaded. DocmentPost returns the posting number,
    ''' and 0 means not posted. That result sets the title bar and decides whether BtnBrowseGaid can
    ''' open the posting.
    ''' </summary>
    Sub PostGaid(ByVal UserIDR As String)
        Try
            If TxtInvoiceNo.Text <> "" Then
                Dim Ino As String = Clsmain.DocmentPost(BranchID, FinancialID, TxtInvoiceNo.Text, 24)
                If Ino <> 0 Then
                    Me.Text = Clsmain.GetMsg("Deliveryproduction") & " | " & Clsmain.GetMsg("PostInvoice") & " : " & Ino & " | " & Clsmain.GetMsg("UserName") & " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                    BtnBrowseGaid.Enabled = True
                Else
                    Me.Text = Clsmain.GetMsg("Deliveryproduction") & " | " & Clsmain.GetMsg("NotPostInvoice") & " | " & Clsmain.GetMsg("UserName") & " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                    BtnBrowseGaid.Enabled = False
                End If
                LblGaidNo.Text = Ino
                LblUserNo.Text = UserIDR
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' PermissionString has to be loaded before BTNENABLEDTRUE, because that method applies
    ''' permissions through SetThisFormPermissions.
    ''' </summary>
    Private Sub FrmReceiptProduction_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        BTNENABLEDTRUE()
        Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "24", LisNo, DocNoR, PermissionString)
        ' A document number set in DocNoR through GetTypeAddj opens that document. If the list has
        ' no matching entry, the user is told and the last record opens instead.
        If DocNoR.ToString <> "" Then
            LisNo.Text = DocNoR
            TxtID.Text = LisNo.SelectedValue
            If LisNo.Text.ToString = DocNoR.ToString And TxtID.Text <> "" Then
                GetInvoiceShow()
            Else
                MessageBox.Show(Clsmain.GetMsg("NotShowInvoie"), Clsmain.GetMsg("HeaderRepN"))
                BTNLASTRECORD()
            End If
        ElseIf ProdDocNo <> "" Then
            BTNLASTRECORD()
            NEWRECORD()
            TxtInvoiceSalesNo.Text = ProdDocNo
            TxtInvoiceSalesNo_Leave(sender, e)
        Else
            BTNLASTRECORD()
        End If
        ' Both hand-off values are cleared so the next time the form opens it does not reuse them.
        DocNoR = ""
        ProdDocNo = ""
    End Sub

    ''' <summary>
    ''' ArchiveFiles runs last so its lock overrides the buttons that SetThisFormPermissions enabled
    ''' during loading. The empty Catch leaves the form as it was if any step fails.
    ''' </summary>
    Sub GetInvoiceShow()
        Try
            TxtID.Text = LisNo.SelectedValue
            LoadDispayInvoices()
            RecordCount()
            ArchiveFiles()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnPrevious_Click(sender As Object, e As EventArgs) Handles BtnPrevious.Click
        BTNPREVIETRECORD()
    End Sub

    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        BTNNEXTRECORD()
    End Sub

    Private Sub BtnLast_Click(sender As Object, e As EventArgs) Handles BtnLast.Click
        BTNLASTRECORD()
    End Sub

    ''' <summary>
    ''' The navigation helpers only change LisNo's index and reload. RecordCount disables the
    ''' buttons at either end, so the buttons cannot step past the list.
    ''' </summary>
    Private Sub BTNFIRSTRECORD()
        LisNo.SelectedIndex = 0
        GetInvoiceShow()
    End Sub

    Private Sub BTNPREVIETRECORD()
        LisNo.SelectedIndex -= 1
        GetInvoiceShow()
    End Sub

    Private Sub BTNNEXTRECORD()
        LisNo.SelectedIndex += 1
        GetInvoiceShow()
    End Sub

    Private Sub BTNLASTRECORD()
        LisNo.SelectedIndex = LisNo.Items.Count - 1
        GetInvoiceShow()
    End Sub

    ''' <summary>
    ''' Example: with 5 entries and index 0, the label shows position 1 of 5, First and Previous are
    ''' disabled, and Next and Last are enabled. With an empty list, both pairs are disabled and the
    ''' fields are cleared.
    ''' </summary>
    Private Sub RecordCount()
        Try
            Dim LisCount As Integer
            Dim LisSelected As Integer
            Dim BtnFN As Boolean = False
            Dim BtnNL As Boolean = False
            LisCount = LisNo.Items.Count
            LisSelected = LisNo.SelectedIndex + 1
            RECORDSLABEL.Text = Clsmain.GetMsg("FromN") + LisSelected.ToString + Clsmain.GetMsg("ToN") + LisCount.ToString
            If LisNo.SelectedIndex > 0 Then
                BtnFN = True
            End If
            If LisNo.SelectedIndex < LisNo.Items.Count - 1 Then
                BtnNL = True
            End If
            BtnFirst.Enabled = BtnFN
            BtnPrevious.Enabled = BtnFN
            BtnNext.Enabled = BtnNL
            BtnLast.Enabled = BtnNL
            If LisCount = 0 Then
                CLEARDATA()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads the header of the document whose code is in TxtID, then refreshes the grid, totals,
    ''' permissions and post state. Any exception is shown to the user.
    ''' </summary>
    Private Sub LoadDispayInvoices()
        Try
            Dim InvoiceID As String = ""
            Dim SqlConn As New SqlConnection With {
                .ConnectionString = SqlConstring
            }
            SqlConn.Open()
            Dim Sqlcomm As New SqlCommand With {
                .Connection = SqlConn
            }
            Dim OverTime As Short = 0
            Sqlcomm.CommandText = "Select * from AllInvoices where BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=24 and InvoiceCode=@InvoiceCode"
            Sqlcomm.Parameters.AddWithValue("@BranchID", BranchID)
            Sqlcomm.Parameters.AddWithValue("@FinancialID", FinancialID)
            Sqlcomm.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
            ' CloseConnection makes closing the reader also close SqlConn.
            Using Red As SqlDataReader = Sqlcomm.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
            If Red.Read Then
                TxtID.Text = Red!InvoiceCode.ToString
                TxtInvoiceNo.Text = Red!InvoiceID.ToString
                DTInvoice.Text = Red!DateGr.ToString
                CmbTypeInvoice.SelectedIndex = Red!PayType.ToString
                ' A nonzero customer ID shows the registered customer and the balance of its
                ' account. Zero shows the free-text CustomerName with a balance of 0.
                If Red!PrCuID.ToString <> 0 Then
                    If currentLanguage = "ar-Sa" Then
                        CmbNameCustomers.Text = Clsmain.GetEnter4("ProviderCustomers", "PCName", "ProviderCustomerID", Red!PrCuID.ToString)
                    ElseIf currentLanguage = "en-Us" Then
                        CmbNameCustomers.Text = Clsmain.GetEnter4("ProviderCustomers", "PCNameEng", "ProviderCustomerID", Red!PrCuID.ToString)
                    End If
                    ' The balance lookup uses CmbNameCustomers.SelectedValue, so it depends on the
                    ' Text set above selecting the matching item.
                    LblCustomerBalance.Text = Val(Clsmain.GetEnter8("ViewChartOfAccount", "Balance", "AccID", Val(Clsmain.GetEnter4("ProviderCustomers", "AccID", "ProviderCustomerID", CmbNameCustomers.SelectedValue)), "BranchID", BranchID, "FinancialID", FinancialID))
                Else
                    CmbNameCustomers.SelectedValue = 0
                    CmbNameCustomers.Text = Red!CustomerName.ToString
                    LblCustomerBalance.Text = 0
                End If
                CmbStats.SelectedValue = Red!PriceID.ToString
                TxtNote.Text = Red!Note.ToString
                TxtTime.Text = Red!TimeIN.ToString
                TxtInvoiceSalesNo.Text = Red!ReturnInvoiceID.ToString
                CmbUpdatePrice.SelectedIndex = Red!UpdatePrice.ToString
                CmbCostCenter.SelectedValue = Red!CostCenterID.ToString
                TxtPatch.Text = Red!ProvInvNo.ToString
                TxtTimeProd.Text = Val(Red!BonusPercent.ToString)
                LblCopyNo.Text = Val(Red!CopyNo.ToString)
                LblReturnInNo.Text = Red!ReturnInvoiceID.ToString
                TxtNet.Text = Clsmain.GetDis(CStr(Math.Round(Val(Red!NetInv.ToString), 2)))
                ' Whichever balance was set above is rounded to 2 decimals and formatted.
                LblCustomerBalance.Text = Clsmain.GetDis(CStr(Math.Round(Val(LblCustomerBalance.Text), 2)))
                UserOldNo = Red!UserID.ToString
                ' PostGaid sets the title bar and the posting labels from this document's user.
                PostGaid(Red!UserID.ToString)
            End If
            Red.Close()
            End Using
            SqlConn.Close()
            FillGridAdju()
            FillData()
            SUMTotal()
            SetThisFormPermissions()
            PostDone()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    Private Sub BtnFirst_Click(sender As Object, e As EventArgs) Handles BtnFirst.Click
        BTNFIRSTRECORD()
    End Sub

    ''' <summary>
    ''' BTNCONTRALFALSE and BTNCONTRALTRUE switch all four navigation buttons together. RecordCount
    ''' sets them individually.
    ''' </summary>
    Private Sub BTNCONTRALFALSE()
        BtnNext.Enabled = False
        BtnLast.Enabled = False
        BtnPrevious.Enabled = False
        BtnFirst.Enabled = False
    End Sub

    Private Sub BTNCONTRALTRUE()
        BtnNext.Enabled = True
        BtnLast.Enabled = True
        BtnPrevious.Enabled = True
        BtnFirst.Enabled = True
    End Sub

    ''' <summary>
    ''' When FYear is set, every editing button is switched off, whatever permissions allowed.
    ''' </summary>
    Sub ArchiveFiles()
        If FYear Then
            BtnUndo.Enabled = False
            BtnSave.Enabled = False
            BtnNew.Enabled = False
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each button follows its own permission number in PermissionString.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        BtnNew.Enabled = ClsPer.HasPermission(PermissionString, 449)
        BtnEdit.Enabled = ClsPer.HasPermission(PermissionString, 450)
        BtnDelete.Enabled = ClsPer.HasPermission(PermissionString, 451)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 452)
        SalesInvoice.Enabled = ClsPer.HasPermission(PermissionString, 34)
        BtnFind.Enabled = ClsPer.HasPermission(PermissionString, 430)
    End Sub

    ''' <summary>
    ''' Only stores the document number in DocNoR. FrmReceiptProduction_Shown opens that document
    ''' and then clears the value.
    ''' </summary>
    Function GetTypeAddj(ByVal Addj As String, ByVal DocNo As String)
        DocNoR = DocNo
    End Function

    ''' <summary>
    ''' Shows the item name in the current language, with " # " and the batch number appended when a
    ''' batch is present.
    ''' </summary>
    Private Sub FillGridAdju()
        Dim CmItN As String = ""
        If currentLanguage = "ar-Sa" Then
            CmItN = "ItemName"
        ElseIf currentLanguage = "en-Us" Then
            CmItN = "ItemNameEng"
        End If
        Ad = New SqlDataAdapter("Select  ID,InvoiceCode,ItemID,Case When  BatchNo ='' then (Select " & CmItN & " from Items where Items.ItemID=AllInvoicesDetails.ItemID) else (select " & CmItN & " from Items where Items.ItemID=AllInvoicesDetails.ItemID) +' # '+ BatchNo end  as CmbItemNameD,UnitID,WarehouseID,BatchNo,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,TaxDetails,NetDetails,CostPrice,OtherPrice,OfferItem,ProductItem,SerialNo,NotesItem,TaxPerItem,EmployeeID from AllInvoicesDetails where InvoiceCode =@InvoiceCode Order By ID", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        ' The SqlCommandBuilder lets Ad generate insert, update and delete commands from this
        ' single-table select.
        cmd = New SqlCommandBuilder(Ad)
        ' TbD is cleared before filling so lines from the previously shown document do not pile
        ' up.
        TbD.Clear()
        Ad.Fill(TbD)
        DGVINVOICE.DataSource = TbD
        FillData()
    End Sub

    ''' <summary>
    ''' Allows only the ASCII digits 48–57, the period (46) and backspace (8). Any other key is
    ''' marked handled and dropped.
    ''' </summary>
    Private Sub TxtQty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtQty.KeyPress, TxtQtyLoss.KeyPress
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then
        ElseIf Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
        Else
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Val turns a missing unit record into 0.
    ''' </summary>
    Private Sub CmbUnitName_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbUnitName.SelectionChangeCommitted
        TxtQtyFill.Text = Val(Clsmain.GetEnter8("UnitsItems", "Qty", "ItemID", CmbItemNo.Text, "UnitID", CmbUnitName.SelectedValue, "BranchID", BranchID))
    End Sub

    ''' <summary>
    ''' Works only in edit mode. A click on the Delete column removes the line after confirmation. A
    ''' click anywhere else copies the line into the entry fields for editing.
    ''' </summary>
    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            If BtnSave.Enabled Then
                DeleteROW = ""
                DeleteROW = e.RowIndex.ToString
                If e.ColumnIndex = DGVINVOICE.Columns("Delete").Index Then
                    Dim result As String = MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
                    If result = vbYes Then
                        DeleteROW = e.RowIndex.ToString
                        ' The grid is bound to TbD: the line goes from TbD (Mono's RemoveAt drops only the grid's row).
                        CType(DGVINVOICE.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                        ' After a delete, the grid state, totals and entry fields are refreshed so
                        ' the totals match the remaining lines.
                        FillData()
                        SUMTotal()
                        ClearText()
                        DeleteROW = ""
                        CmbItemNo.Focus()
                    End If
                Else
                    TxtIDDe.Text = DGVINVOICE.CurrentRow.Cells("ID").Value.ToString
                    CmbItemNo.Text = DGVINVOICE.CurrentRow.Cells("ItemID").Value.ToString
                    ' The item is set and its Leave handler runs before the unit is chosen. Then
                    ' the unit's quantity is filled.
                    CmbItemNo_Leave(sender, e)
                    CmbUnitName.SelectedValue = DGVINVOICE.CurrentRow.Cells("UnitID").Value.ToString
                    CmbUnitName_SelectionChangeCommitted(sender, e)
                    CmbWarehoseName.SelectedValue = DGVINVOICE.CurrentRow.Cells("WarehouseID").Value.ToString
                    ' The batch list is loaded for the chosen warehouse first, because the stored
                    ' BatchNo can only be selected once it is in that list.
                    Clsmain.GetBatchNo(CmbItemNo.Text, BranchID, CmbWarehoseName.SelectedValue, CmbBatchNo)
                    CmbBatchNo.SelectedValue = DGVINVOICE.CurrentRow.Cells("BatchNo").Value.ToString
                    TxtQty.Text = Val(DGVINVOICE.CurrentRow.Cells("Quantity").Value.ToString)
                    ' The OtherPrice column is what fills the loss quantity box.
                    TxtQtyLoss.Text = Val(DGVINVOICE.CurrentRow.Cells("OtherPrice").Value.ToString)
                    TxtQty.Focus()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Handling this event, even with an empty body, stops the grid from showing its default error
    ''' dialog for bad cell values.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub

    ''' <summary>
    ''' Each shortcut runs its action only while the matching button is enabled, so keys follow the
    ''' same mode and permission rules as the buttons.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.F8 Then
            If BtnDelete.Enabled Then
                DELETERECORDmESSGE()
            Else
            End If
        End If
        If keyData = Keys.F2 Then
            If BtnNew.Enabled Then
                NEWRECORD()
            Else
            End If
        End If
        If keyData = Keys.F6 Then
            If BtnUndo.Enabled Then
                BTNUNDORECORD()
            Else
            End If
        End If
        If keyData = Keys.F7 Then
            If BtnFind.Enabled Then
                BTNFINDRECORD()
            Else
            End If
        End If
        If keyData = Keys.F3 Then
            If BtnEdit.Enabled Then
                BTNEDITRECORD()
            Else
            End If
        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled Then
                BTNPRINTED()
            Else
            End If
        End If
        If keyData = Keys.F5 Then
            If BtnSave.Enabled Then
                BTNSAVEANDUPDATERECORD()
            Else
            End If
        End If
        If keyData = Keys.Escape Then
            If BtnExit.Enabled Then
                Close()
            Else
            End If
        End If
    End Function

    ''' <summary>
    ''' Sets browse mode: editing buttons are on, the grid fills the form, and text boxes are
    ''' disabled. SetThisFormPermissions then takes away any button the user lacks permission for.
    ''' </summary>
    Private Sub BTNENABLEDTRUE()
        BtnUndo.Enabled = False
        BtnSave.Enabled = False
        BtnNew.Enabled = True
        BtnEdit.Enabled = True
        BtnExit.Enabled = True
        BtnFind.Enabled = True
        BtnDelete.Enabled = True
        BtnPrint.Enabled = True
        DGVINVOICE.Dock = DockStyle.Fill
        DGVINVOICE.ColumnHeadersVisible = True
        EnableFalseTextBox(Me)
        BTNCONTRALTRUE()
        SetThisFormPermissions()
        TxtTime.Enabled = False
        GetEnablRet()
        DeleteROW = ""
        TxtInvoiceNo.ReadOnly = True
        ' Item editing is offered only when the first update-price option is selected.
        If CmbUpdatePrice.SelectedIndex = 0 Then
            TSEditItems.Enabled = True
        Else
            TSEditItems.Enabled = False
        End If
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
    End Sub

    ''' <summary>
    ''' Sets edit mode: only Save and Undo are active, the grid docks to the bottom, and the text
    ''' boxes are enabled.
    ''' </summary>
    Private Sub BtnEnableFalse()
        BtnSave.Enabled = True
        BtnUndo.Enabled = True
        BtnNew.Enabled = False
        BtnEdit.Enabled = False
        BtnExit.Enabled = False
        BtnFind.Enabled = False
        BtnDelete.Enabled = False
        BtnPrint.Enabled = False
        DGVINVOICE.Dock = DockStyle.Bottom
        DGVINVOICE.ColumnHeadersVisible = False
        EnableTrueTextBox(Me)
        BTNCONTRALFALSE()
        ' HasPermission's result is compared with the text "False" here, but assigned directly to
        ' Enabled below.
        If ClsPer.HasPermission(PermissionString, 744) = "False" Then
            TxtInvoiceNo.ReadOnly = True
        End If
        DTInvoice.Enabled = ClsPer.HasPermission(PermissionString, 745)
        TxtTime.Enabled = False
        GetEnablRet()
        ' A cost centre other than "0" in CostCenterPosID is fixed for this record and cannot be
        ' changed.
        If CostCenterPosID <> "0" Then
            If X = False Then
                CmbCostCenter.SelectedValue = CostCenterPosID
            End If
            CmbCostCenter.Enabled = False
        Else
            If X = False Then
                CmbCostCenter.SelectedValue = 0
            End If
        End If
        CmbTypeInvoice.Enabled = False
        CmbNameCustomers.Enabled = False
        CmbStats.Enabled = False
        LblBatchNo.Visible = False
        CmbBatchNo.Visible = False
    End Sub

    ''' <summary>
    ''' The item and unit pickers start disabled in both browse and edit mode.
    ''' </summary>
    Sub GetEnablRet()
        CmbItemNo.Enabled = False
        CmbItemName.Enabled = False
        CmbUnitName.Enabled = False
    End Sub

End Class
