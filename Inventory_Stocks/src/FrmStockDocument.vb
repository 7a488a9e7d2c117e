''' <summary>
''' What the stock document screens opened from other parts share (transfer and receipt between
''' branches, stock adjustments, inventory counts, stock received from a salesman, and Purchases'
''' returns): the documents of one kind (AllInvoices.FrmValue) of this branch in LisNo, the lines of
''' the chosen one in DGVINVOICE, and New, Save and Delete of a document of that kind, saved and
''' deleted through the stored procedures FrmSalemanIncomingStocks calls (Insert_AllInvoices,
''' Insert_AllInvoicesDetails, which moves the stock as the kind says, Delete_AllInvioces) and posted
''' as ClsPostingAcc posts that kind. GetTypeAddj opens the screen on a document number and the item
''' line to select in it, as FrmSalemanIncomingStocks does; GetOrderID opens a new document filled
''' with the lines of another document (a purchase invoice to transfer).
''' </summary>
Public Class FrmStockDocument
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared helper through which this screen reads single values (GetEnter4, GetEnter8,
    ''' GetEnter10), fills the document list, draws the next numbers, reads stock and prices and
    ''' looks up message texts.
    ''' </summary>
    Protected Clsmain As New ClsClasses
    ''' <summary>
    ''' Used twice: to post a saved document when its kind is posted on save, and to rebalance a
    ''' journal move after one document's details are removed from it.
    ''' </summary>
    Protected ClsPoAcc As New ClsPostingAcc
    ''' <summary>
    ''' The document kind (AllInvoices.FrmValue) as text. A subclass sets it in its own constructor,
    ''' as FrmSalemanOutStocks does. The base constructor runs before that assignment, so nothing
    ''' that depends on the kind is read before Shown. Every query, visible field and validation
    ''' branches on it.
    ''' </summary>
    Protected FrmValueNo As String = "0"
    ''' <summary>
    ''' Set by GetTypeAddj and GetOrderID before the form is shown. Shown reads them once and clears
    ''' them. ShowLines also reads ItemDocNo to select a line, so the preselection applies only to
    ''' the first document shown.
    ''' </summary>
    Protected DocNo As String = "", ItemDocNo As String = "", OrderNo As String = ""
    ''' <summary>The header values of the new document that its kind and its source give, by the
    ''' name of Insert_AllInvoices' parameter (@DeliveryID, which the procedure does not take, is
    ''' written after it).</summary>
    Protected Head As New Dictionary(Of String, Object)
    ''' <summary>
    ''' The rows of the document being made. Only NewRecord creates this table, so FillFrom,
    ''' BtnAddItem_Click, Validations and SaveRecord all rely on NewRecord having run first.
    ''' </summary>
    Protected Lines As DataTable
    ''' <summary>
    ''' True from NewRecord until EditMode(False). It stops LisNo from loading a document over the
    ''' one being made, and it gates cell recalculation and saving.
    ''' </summary>
    Protected IsNew As Boolean = False

    Friend PanelHead As New FlowLayoutPanel, PanelNote As New FlowLayoutPanel, PanelLine As New FlowLayoutPanel, PanelButtons As New FlowLayoutPanel
    Friend WithEvents LisNo As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 90}
    Friend DTInvoice As New DateTimePicker With {.Format = DateTimePickerFormat.Custom, .CustomFormat = "yyyy/MM/dd", .Width = 110}
    Friend WithEvents CmbWarehouse As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 150}
    Friend CmbBranch As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 150}
    Friend CmbSalesman As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 150}
    Friend WithEvents CmbSource As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 150}
    Protected Friend WithEvents TxtNote As New TextBox With {.Width = 420}
    Friend TxtParty As New TextBox With {.ReadOnly = True, .Width = 260}
    Friend WithEvents TxtTotal As New TextBox With {.ReadOnly = True, .Width = 100}
    ''' <summary>
    ''' This combo is editable, not a drop-down list, so any item number can be typed. Leaving it
    ''' fills the item's name, units, batches and price.
    ''' </summary>
    Friend WithEvents CmbItemNo As New ComboBox With {.Width = 110}
    Friend TxtItemName As New TextBox With {.ReadOnly = True, .Width = 180}
    Friend CmbUnit As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Width = 90}
    Friend CmbBatch As New ComboBox With {.Width = 90}
    Friend TxtQty As New TextBox With {.Width = 70}
    Friend TxtPrice As New TextBox With {.Width = 80}
    Friend WithEvents BtnAddItem As New Button, BtnRemoveLine As New Button, BtnNew As New Button, BtnSave As New Button, BtnDelete As New Button
    ''' <summary>
    ''' EditMode switches the grid's ReadOnly. BindLines then decides, column by column, which cell
    ''' may be typed into.
    ''' </summary>
    Protected Friend WithEvents DGVINVOICE As New DataGridView With {.ReadOnly = True, .Dock = DockStyle.Fill, .AllowUserToAddRows = False,
        .AllowUserToDeleteRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}

    ''' <summary>
    ''' The constructor only builds the layout. Data is loaded in Shown, once the subclass has set
    ''' FrmValueNo.
    ''' </summary>
    Public Sub New()
        Size = New Size(1100, 560)
        For Each P As FlowLayoutPanel In {PanelHead, PanelNote, PanelLine, PanelButtons}
            P.Dock = DockStyle.Top : P.AutoSize = True : P.Padding = New Padding(4)
            ' Each label stands before its field in the reading order of the language.
            If currentLanguage = "ar-Sa" Then P.FlowDirection = FlowDirection.RightToLeft
        Next
        Field(PanelHead, T("رقم المستند", "Document"), LisNo)
        Field(PanelHead, T("التاريخ", "Date"), DTInvoice)
        Field(PanelHead, T("المستودع", "Warehouse"), CmbWarehouse)
        Field(PanelHead, T("الفرع الآخر", "Other branch"), CmbBranch)
        Field(PanelHead, T("المندوب", "Salesman"), CmbSalesman)
        Field(PanelHead, T("من المستند", "From document"), CmbSource)
        Field(PanelNote, T("ملاحظات", "Note"), TxtNote)
        Field(PanelNote, T("المورد", "Supplier"), TxtParty)
        Field(PanelLine, T("الصنف", "Item"), CmbItemNo)
        PanelLine.Controls.Add(TxtItemName)
        Field(PanelLine, T("الوحدة", "Unit"), CmbUnit)
        Field(PanelLine, T("الدفعة", "Batch"), CmbBatch)
        Field(PanelLine, T("الكمية", "Quantity"), TxtQty)
        Field(PanelLine, T("السعر", "Price"), TxtPrice)
        BtnAddItem.Text = T("إضافة", "Add") : BtnRemoveLine.Text = T("حذف السطر", "Remove line")
        BtnNew.Text = T("جديد", "New") : BtnSave.Text = T("حفظ", "Save") : BtnDelete.Text = T("حذف", "Delete")
        For Each B As Button In {BtnAddItem, BtnRemoveLine, BtnNew, BtnSave, BtnDelete}
            B.AutoSize = True
        Next
        PanelLine.Controls.AddRange(New Control() {BtnAddItem, BtnRemoveLine})
        PanelButtons.Controls.AddRange(New Control() {BtnNew, BtnSave, BtnDelete})
        Field(PanelButtons, T("الإجمالي", "Total"), TxtTotal)
        ' Docked controls are laid out from the last added to the first. PanelHead therefore ends
        ' at the very top, then PanelNote, PanelLine and PanelButtons, and the grid (Fill) takes
        ' the rest. Reordering this array reorders the panels.
        Controls.AddRange(New Control() {DGVINVOICE, PanelButtons, PanelLine, PanelNote, PanelHead})
        If currentLanguage = "ar-Sa" Then RightToLeft = RightToLeft.Yes
        ' The screen starts in browsing mode, with the editing controls disabled.
        EditMode(False)
    End Sub

    ''' <summary>
    ''' Any language other than "ar-Sa" gets the English text.
    ''' </summary>
    Protected Shared Function T(ByVal Ar As String, ByVal En As String) As String
        Return If(currentLanguage = "ar-Sa", Ar, En)
    End Function

    ''' <summary>A field with its label before it; the label is kept in the field's Tag.</summary>
    Private Sub Field(ByVal Panel As FlowLayoutPanel, ByVal Caption As String, ByVal C As Control)
        ' The top margin of 7 lowers the label so it lines up with the text of the field beside
        ' it.
        Dim Lbl As New Label With {.Text = Caption, .AutoSize = True, .Margin = New Padding(3, 7, 0, 0)}
        ' ShowField and the count's caption change in Shown reach the label through Tag. ShowField
        ' casts Tag to Label, so it may only be given controls that were placed through Field.
        C.Tag = Lbl
        Panel.Controls.Add(Lbl)
        Panel.Controls.Add(C)
    End Sub

    ''' <summary>
    ''' Hides or shows a field together with its label.
    ''' </summary>
    Private Sub ShowField(ByVal C As Control, ByVal Visible As Boolean)
        C.Visible = Visible
        CType(C.Tag, Label).Visible = Visible
    End Sub

    ''' <summary>
    ''' Must be called before the form is shown, because Shown consumes and clears both values. When
    ''' DocNo is given, it takes precedence over an order number from GetOrderID.
    ''' </summary>
    Public Overridable Function GetTypeAddj(ByVal ItemDocNo As String, ByVal DocNo As String)
        Me.ItemDocNo = ItemDocNo
        Me.DocNo = DocNo
    End Function

    ''' <summary>
    ''' Shown then opens a new document filled from the document with this code, unless a document
    ''' number was also given.
    ''' </summary>
    Public Function GetOrderID(ByVal IDR As String)
        OrderNo = IDR
    End Function

    ''' <summary>
    ''' The steps run in this order: permissions, title, field visibility for the kind, the lists,
    ''' then the requested document. The document list needs PermissionString, and opening a
    ''' document needs the lists already bound.
    ''' </summary>
    Protected Overridable Sub FrmStockDocument_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The permission string filters the document list and is checked again in SaveRecord for
        ' issuing beyond stock.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        ' The window title comes from the MainDataDefault row for this kind. When no row is found,
        ' the title set by the subclass stays.
        Dim Kind As DataTable = ReadTable("Select MDDName,MDDNameEng From MainDataDefault Where MDDFrmValue=4 And MDDValueNo=@p0", Val(FrmValueNo))
        If Kind.Rows.Count > 0 Then Text = Kind.Rows(0)(If(currentLanguage = "ar-Sa", 0, 1)).ToString
        ' The other branch is shown for a transfer (5) and a receipt (6). The salesman is shown
        ' for kind 3. The source document is shown for a receipt (6) and a purchase return (13).
        ' The supplier is shown only for a purchase return.
        ShowField(CmbBranch, FrmValueNo = "5" Or FrmValueNo = "6")
        ShowField(CmbSalesman, FrmValueNo = "3")
        ShowField(CmbSource, FrmValueNo = "6" Or FrmValueNo = "13")
        ShowField(TxtParty, FrmValueNo = "13")
        ' In a count (7) the typed quantity is the counted one, while the book quantity comes from
        ' stock in BtnAddItem_Click.
        If FrmValueNo = "7" Then CType(TxtQty.Tag, Label).Text = T("الكمية المجردة", "Counted quantity")
        ' Lists this branch's warehouses. Bind preselects the first one, so a line always has a
        ' warehouse unless the branch has none.
        Bind(CmbWarehouse, "Select WarehouseID,BWBrWaName,BWBrWaNameEng From ViewWarwHouseRelted Where BranchID=@p0", Val(BranchID))
        ' Lists the branches (BWType 0) other than this one, as targets of a transfer.
        Bind(CmbBranch, "Select BWCode,BWBrWaName,BWBrWaNameEng From BranchsAndWarehouse Where BWType=0 And BWCode<>@p0", Val(BranchID))
        Bind(CmbSalesman, "Select SalesManCode,SalName,SalNameEng From SalesManInfo Where BranchID=@p0", Val(BranchID))
        Clsmain.SetAutoComplete(CmbItemNo, TxtItemName, BranchID)
        FillSources()
        ' Filling LisNo can raise SelectedIndexChanged, which loads the selected document before
        ' the branches below run.
        Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", FrmValueNo, LisNo, DocNo, PermissionString)
        If DocNo <> "" Then
            ' The number may be the document's key (taken first) or its number.
            Dim Code As String = GetCode("Select InvoiceCode From AllInvoices where (InvoiceID=@No or InvoiceCode=@No) and FrmValue=@FrmValue and BranchID=@BranchID order by case when InvoiceCode=@No then 0 else 1 end", DocNo)
            ' Setting SelectedValue raises SelectedIndexChanged, which shows the document. The
            ' next test catches a document the list does not hold (for example, one filtered out
            ' by permission). In that case SelectedValue stays unset or different, and the
            ' document is shown directly. An empty Code means no match, which is reported.
            If Code <> "" Then LisNo.SelectedValue = Code
            If Code = "" OrElse LisNo.SelectedValue Is Nothing OrElse LisNo.SelectedValue.ToString <> Code Then
                If Code <> "" Then ShowDocument(Code) Else MessageBox.Show(Clsmain.GetMsg("NotShowInvoie"), Clsmain.GetMsg("HeaderRepN"))
            End If
        ElseIf OrderNo <> "" Then
            ' NewRecord must come first so that Lines exists before FillFrom writes into it.
            NewRecord()
            FillFrom(OrderNo)
        ElseIf LisNo.Items.Count > 0 Then
            ' With nothing requested, the last document in the list is shown.
            LisNo.SelectedIndex = LisNo.Items.Count - 1
        End If
        ' Cleared so that later documents are not opened with a preselected line or a stale
        ' source.
        DocNo = "" : ItemDocNo = "" : OrderNo = ""
    End Sub

    ''' <summary>The documents a new one of this kind is made from: the transfers sent to this branch
    ''' and not yet received (a receipt), the purchase invoices of this branch (a purchase return).</summary>
    Private Sub FillSources()
        ' Only receipts (6) and purchase returns (13) are made from a source. For other kinds,
        ' CmbSource keeps whatever it was bound to.
        If FrmValueNo = "6" Then
            ' Transfers (5) addressed to this branch (QutationID) that no receipt here has taken.
            ' A receipt counts as having taken a transfer when its ReturnInvoiceID is the
            ' transfer's number and its QutationID is the sending branch. Example: transfer 12
            ' from branch A is listed as "12 - A" until a receipt with ReturnInvoiceID 12 and
            ' QutationID A is saved. FillSources is rerun after each save and delete.
            Bind(CmbSource, "Select a.InvoiceCode,Cast(a.InvoiceID As nvarchar(20))+N' - '+w.BWBrWaName,Cast(a.InvoiceID As nvarchar(20))+N' - '+w.BWBrWaNameEng From AllInvoices a Inner Join BranchsAndWarehouse w On w.BWCode=a.BranchID " &
                 "Where a.FrmValue=5 And a.QutationID=@p0 And Not Exists (Select 1 From AllInvoices r Where r.FrmValue=6 And r.BranchID=@p0 And r.QutationID=a.BranchID And r.ReturnInvoiceID=a.InvoiceID) Order By a.InvoiceCode", Val(BranchID))
        ElseIf FrmValueNo = "13" Then
            ' The InvoiceID fills both name columns, so the list reads the same in either
            ' language.
            Bind(CmbSource, "Select InvoiceCode,InvoiceID,InvoiceID From AllInvoices Where FrmValue=12 And BranchID=@p0 Order By InvoiceID", Val(BranchID))
        End If
    End Sub

    Protected Function GetCode(ByVal Sql As String, ByVal No As String) As String
        Using Sqlcon As New SqlConnection(SqlConstring)
            Sqlcon.Open()
            Using Sqlcmd As New SqlCommand(Sql, Sqlcon)
                Sqlcmd.Parameters.AddWithValue("@No", No)
                Sqlcmd.Parameters.AddWithValue("@FrmValue", Val(FrmValueNo))
                Sqlcmd.Parameters.AddWithValue("@BranchID", Val(BranchID))
                ' ExecuteScalar returns Nothing when there is no row, which If turns into "". A
                ' NULL value likewise becomes "" through ToString.
                Return If(Sqlcmd.ExecuteScalar, "").ToString
            End Using
        End Using
    End Function


    ''' <summary>A list of the rows of Sql (value, Arabic name, English name), showing the name of the language.</summary>
    Private Sub Bind(ByVal Cmb As ComboBox, ByVal Sql As String, ByVal ParamArray Values() As Object)
        ' Columns are taken by position: 0 is the value, 1 the Arabic name and 2 the English name.
        ' Any error leaves the combo as it was, with no message.
        Try
            Dim Tb As DataTable = ReadTable(Sql, Values)
            Cmb.DisplayMember = Tb.Columns(If(currentLanguage = "ar-Sa", 1, 2)).ColumnName
            Cmb.ValueMember = Tb.Columns(0).ColumnName
            Cmb.DataSource = Tb
            ' Only the warehouse starts preselected. Branch, salesman, source and unit start
            ' empty, so the user's choice is checked in Validations (or in BtnAddItem_Click and
            ' CmbItemNo_Leave for the unit).
            Cmb.SelectedIndex = If(Cmb Is CmbWarehouse AndAlso Tb.Rows.Count > 0, 0, -1)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LisNo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles LisNo.SelectedIndexChanged
        ' Skipped while a document is being made, when nothing is selected, and during binding,
        ' while SelectedValue is still the DataRowView rather than the code.
        If IsNew OrElse LisNo.SelectedValue Is Nothing OrElse TypeOf LisNo.SelectedValue Is DataRowView Then Exit Sub
        ShowDocument(LisNo.SelectedValue.ToString)
    End Sub

    Protected Sub ShowDocument(ByVal Code As String)
        ' Showing a document always ends any editing. The header fields are overwritten and the
        ' lines are rebound from the database.
        EditMode(False)
        Dim Tb As DataTable = ReadTable("Select InvoiceID,DateGr,Note,NetInv,QutationID,SalesManCode,CustomerName From AllInvoices where InvoiceCode=@p0", Val(Code))
        If Tb.Rows.Count > 0 Then
            Dim R As DataRow = Tb.Rows(0)
            TxtNote.Text = R("Note").ToString
            ' NetInv is rounded to 2 places for display. The saved value keeps 4.
            TxtTotal.Text = Math.Round(Val(R("NetInv").ToString), 2).ToString
            TxtParty.Text = R("CustomerName").ToString
            If IsDate(R("DateGr").ToString) Then DTInvoice.Value = CDate(R("DateGr").ToString)
            ' QutationID holds the other branch for a transfer or a receipt. SalesManCode is shown
            ' only for kind 3.
            If FrmValueNo = "5" Or FrmValueNo = "6" Then CmbBranch.SelectedValue = CInt(Val(R("QutationID").ToString))
            If FrmValueNo = "3" Then CmbSalesman.SelectedValue = CInt(Val(R("SalesManCode").ToString))
        End If
        ShowLines(LinesSql(), Code)
    End Sub

    ''' <summary>The lines of a document as the screen shows them.</summary>
    Private Function LinesSql() As String
        ' The empty suffix picks the Arabic columns (ItemName, Unit) and "Eng" picks ItemNameEng
        ' and UnitEng. Both are aliased to one name, so the grid and Lines see the same columns in
        ' either language.
        Dim Eng As String = If(currentLanguage = "ar-Sa", "", "Eng")
        ' This column list also gives Lines its schema (NewRecord reads it with code -1), so a
        ' column added here becomes part of new documents. Ordering by ID shows lines in their
        ' saved order.
        Return "Select ItemID,ItemName" & Eng & " As ItemName,UnitID,Unit" & Eng & " As Unit,WarehouseID,Warehouse,BatchNo,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,TaxDetails,TaxPerItem,NetDetails,CostPrice " &
               "From ViewAllInvoice_InvoiceDetails Where InvoiceCode=@Code Order By ID"
    End Function

    Protected Sub ShowLines(ByVal Sql As String, ByVal Code As String)
        Dim Tb As New DataTable
        Using Sqlcon As New SqlConnection(SqlConstring)
            Using Da As New SqlDataAdapter(Sql, Sqlcon)
                ' The code is bound as a number through Val, so a non-numeric code is sent as 0.
                Da.SelectCommand.Parameters.AddWithValue("@Code", Val(Code))
                Da.Fill(Tb)
            End Using
        End Using
        BindLines(Tb)
        ' The line of the item the caller asked for is selected.
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            ' Only the first line with the requested item is selected. With no ItemDocNo, the
            ' grid's default selection stays.
            If ItemDocNo <> "" AndAlso row.Cells("ItemID").Value.ToString = ItemDocNo Then
                DGVINVOICE.ClearSelection()
                row.Selected = True
                Exit For
            End If
        Next
    End Sub

    ''' <summary>Shows the lines; while a new document is made, only its quantity column takes typing.</summary>
    Private Sub BindLines(ByVal Tb As DataTable)
        DGVINVOICE.DataSource = Tb
        ' A count edits the counted quantity (QuantityBouns). Every other kind edits Quantity.
        Dim QtyCol As String = If(FrmValueNo = "7", "QuantityBouns", "Quantity")
        Dim Captions As New Dictionary(Of String, String) From {
            {"ItemID", T("رقم الصنف", "Item no.")}, {"ItemName", T("الصنف", "Item")}, {"Unit", T("الوحدة", "Unit")},
            {"Warehouse", T("المستودع", "Warehouse")}, {"BatchNo", T("الدفعة", "Batch")},
            {"Quantity", If(FrmValueNo = "7", T("الكمية الدفترية", "Book quantity"), T("الكمية", "Quantity"))},
            {"QuantityBouns", T("الكمية المجردة", "Counted quantity")}, {"Price", T("السعر", "Price")},
            {"DiscountDetails", T("الخصم", "Discount")}, {"TaxDetails", T("الضريبة", "VAT")}, {"NetDetails", T("الصافي", "Net")}}
        For Each Col As DataGridViewColumn In DGVINVOICE.Columns
            ' A column is shown only if it has a caption. QuantityBouns appears only in a count,
            ' and discount and tax only in a purchase return. Example: a transfer (5) shows item
            ' no., item, unit, warehouse, batch, quantity, price and net.
            Col.Visible = Captions.ContainsKey(Col.Name) AndAlso (Col.Name <> "QuantityBouns" OrElse FrmValueNo = "7") AndAlso
                (FrmValueNo = "13" OrElse (Col.Name <> "DiscountDetails" And Col.Name <> "TaxDetails"))
            If Col.Visible Then Col.HeaderText = Captions(Col.Name)
            ' Only Decimal columns coming from the database get N2. The Double columns that
            ' NewRecord adds keep the default format.
            If Col.ValueType Is GetType(Decimal) Then Col.DefaultCellStyle.Format = "N2"
            ' Every column but the quantity is read-only. This has effect only while EditMode
            ' leaves the grid editable.
            Col.ReadOnly = Col.Name <> QtyCol
        Next
        DGVINVOICE.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
    End Sub

    ''' <summary>Browsing (False) or making a new document (True).</summary>
    Protected Sub EditMode(ByVal Editing As Boolean)
        ' EditMode is the only place IsNew changes.
        IsNew = Editing
        ' Disabling PanelLine disables every control inside it, including Add and Remove line.
        For Each C As Control In {DTInvoice, CmbWarehouse, CmbBranch, CmbSalesman, CmbSource, TxtNote, PanelLine, BtnSave}
            C.Enabled = Editing
        Next
        ' LisNo is locked while editing, so the document being made cannot be replaced by another
        ' one from the list.
        BtnNew.Enabled = Not Editing : BtnDelete.Enabled = Not Editing : LisNo.Enabled = Not Editing
        DGVINVOICE.ReadOnly = Not Editing
    End Sub

    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        NewRecord()
    End Sub

    Protected Sub NewRecord()
        ' Clearing Head stops header values of an earlier source from reaching this document.
        Head.Clear()
        ' Reading the lines of code -1 gives Lines the view's columns, the schema every later line
        ' is written into.
        Lines = ReadTable(LinesSql().Replace("@Code", "@p0"), -1)
        For Each Col As String In {"DiscUnit", "TaxUnit", "MaxQty"}
            ' These columns hold the per-unit discount and tax and the most a purchase return may
            ' take back. Defaulting them to 0 means lines added by hand carry no discount or tax.
            Lines.Columns.Add(Col, GetType(Double)).DefaultValue = 0
        Next
        EditMode(True)
        BindLines(Lines)
        TxtNote.Text = "" : TxtParty.Text = "" : TxtTotal.Text = "0"
        ' A new document is dated now. Validations then requires the date to lie in the financial
        ' year.
        DTInvoice.Value = Now
        CmbSource.SelectedIndex = -1 : CmbBranch.SelectedIndex = -1 : CmbSalesman.SelectedIndex = -1
    End Sub

    Private Sub CmbSource_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CmbSource.SelectionChangeCommitted
        ' SelectionChangeCommitted fires only on a user's choice, not on the programmatic clears
        ' in NewRecord, so clearing the source does not refill the lines.
        If IsNew AndAlso CmbSource.SelectedValue IsNot Nothing Then FillFrom(CmbSource.SelectedValue.ToString)
    End Sub

    ''' <summary>
    ''' A new document filled with the lines of the document Code, and the header values that its kind
    ''' takes from it: a transfer of a purchase invoice (TypeReturn 4, DeliveryID the invoice, which the
    ''' invoice looks for before a second transfer), a receipt of a transfer (ReturnInvoiceID the transfer,
    ''' QutationID its branch), an adjustment of a sales return (ReturnInvoiceID the return), a purchase
    ''' return (ReturnInvoiceID the invoice, its supplier, payment and fund, what is left to return).
    ''' </summary>
    Protected Sub FillFrom(ByVal Code As String)
        Dim Src As DataTable = ReadTable("Select InvoiceID,BranchID,PrCuID,CustomerName,PayType,CashierID From AllInvoices Where InvoiceCode=@p0", Val(Code))
        ' For an unknown code nothing changes: Head, the lines and the fields stay as they were.
        If Src.Rows.Count = 0 Then Exit Sub
        Dim S As DataRow = Src.Rows(0)
        ' Head is reset so that picking a second source replaces the values of the first.
        Head.Clear()
        Select Case FrmValueNo
            Case "5"
                ' TypeReturn 4 marks a transfer made from a purchase invoice. The invoice number
                ' travels in DeliveryID, which SaveRecord writes in a separate update.
                Head("@TypeReturn") = 4 : Head("@DeliveryID") = S("InvoiceID")
                TxtNote.Text = Clsmain.GetMsg("PurchaseInvoiceNo") & S("InvoiceID").ToString
            Case "6"
                ' The receipt points at the transfer's number and its sending branch. This is
                ' exactly the pair FillSources tests, so the transfer leaves the source list once
                ' the receipt is saved.
                Head("@ReturnInvoiceID") = S("InvoiceID") : Head("@QutationID") = S("BranchID")
                CmbBranch.SelectedValue = CInt(Val(S("BranchID").ToString))
            Case "1", "2"
                ' For kinds 1 and 2, ReturnInvoiceID is the source's InvoiceCode (Val(Code)),
                ' whereas kinds 6 and 13 store the source's InvoiceID.
                Head("@ReturnInvoiceID") = Val(Code)
            Case "13"
                ' A purchase return carries the invoice's supplier, payment type and fund into its
                ' own header.
                For Each Col As String In {"PrCuID", "CustomerName", "PayType", "CashierID"}
                    Head("@" & Col) = S(Col)
                Next
                Head("@ReturnInvoiceID") = S("InvoiceID")
                ' PayType 0 is shown as cash and any other value as credit.
                TxtParty.Text = S("CustomerName").ToString & " / " & If(Val(S("PayType").ToString) = 0, T("نقدي", "Cash"), T("آجل", "Credit"))
                TxtNote.Text = Clsmain.GetMsg("PurchaseInvoiceNo") & S("InvoiceID").ToString
        End Select
        ' Lines from any earlier source are dropped before the new ones are copied in.
        Lines.Clear()
        For Each R As DataRow In ReadTable(LinesSql().Replace("@Code", "@p0"), Val(Code)).Rows
            Dim L As DataRow = Lines.NewRow
            For Each Col As DataColumn In R.Table.Columns
                L(Col.ColumnName) = R(Col)
            Next
            ' Lines of another branch's warehouse come into this document's warehouse.
            If ReadTable("Select 1 From BaracnhAndWarehouseReleted Where BranchID=@p0 And WarehouseID=@p1", Val(BranchID), Val(R("WarehouseID").ToString)).Rows.Count = 0 Then
                ' When the source line's warehouse is not related to this branch, the line moves
                ' to the warehouse selected here. If none is selected, it gets warehouse 0, which
                ' Validations rejects.
                L("WarehouseID") = Val(If(CmbWarehouse.SelectedValue, 0).ToString) : L("Warehouse") = CmbWarehouse.Text
            End If
            ' A line copied from another document starts with no counted quantity.
            L("QuantityBouns") = 0
            If FrmValueNo = "13" Then
                ' The source line's discount and tax are split per unit so a partial return keeps
                ' their proportion. Example: 10 bought with discount 5 and tax 15 gives 0.5 and
                ' 1.5 per unit; returning 4 gives discount 2 and tax 6.
                Dim Q As Double = Val(R("Quantity").ToString)
                ' A line with zero quantity is left out, which also avoids dividing by zero.
                If Q = 0 Then Continue For
                L("DiscUnit") = Val(R("DiscountDetails").ToString) / Q
                L("TaxUnit") = Val(R("TaxDetails").ToString) / Q
                ' MaxQty is what was bought less what earlier purchase returns of this invoice
                ' already took back, for the same item, unit, warehouse and batch. Example: bought
                ' 10 and returned 3 before gives 7. With no earlier return the sum is NULL, and
                ' Val("") is 0.
                L("MaxQty") = Q - Val(ReadTable("Select Sum(d.Quantity) From AllInvoicesDetails d Inner Join AllInvoices a On a.InvoiceCode=d.InvoiceCode Where a.FrmValue=13 And a.BranchID=@p0 And a.ReturnInvoiceID=@p1 And d.ItemID=@p2 And d.UnitID=@p3 And d.WarehouseID=@p4 And d.BatchNo=@p5",
                                                Val(BranchID), Val(S("InvoiceID").ToString), R("ItemID"), R("UnitID"), R("WarehouseID"), R("BatchNo").ToString).Rows(0)(0).ToString)
                ' Lines already fully returned are not offered again.
                If Val(L("MaxQty").ToString) <= 0 Then Continue For
                ' Each return line starts at the most that may still be returned. The user may
                ' lower it in the grid.
                L("Quantity") = L("MaxQty")
            ElseIf (FrmValueNo = "1" Or FrmValueNo = "2") AndAlso Val(R("CostPrice").ToString) > 0 Then
                ' A sales return's lines are at the sale price; its adjustment is at cost.
                L("Price") = R("CostPrice")
            End If
            ' Only a purchase return keeps discount and tax. For the other kinds DiscUnit and
            ' TaxUnit stay 0, so Recalc also gives 0.
            If FrmValueNo <> "13" Then L("DiscountDetails") = 0 : L("TaxDetails") = 0
            Recalc(L)
            Lines.Rows.Add(L)
        Next
        SumTotal()
        DGVINVOICE.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
    End Sub

    ''' <summary>
    ''' Reads a cell as a number. DBNull and empty text give 0.
    ''' </summary>
    Private Shared Function N(ByVal R As DataRow, ByVal Col As String) As Double
        Return Val(R(Col).ToString)
    End Function

    ''' <summary>A line's amounts from its quantity: a count's net is its difference (counted less book) at the price.</summary>
    Private Sub Recalc(ByVal R As DataRow)
        ' Examples. A count with book 10, counted 8 and price 5 gives total 50 and net (8 − 10) ×
        ' 5 = −10. Any other kind with quantity 4, price 25, DiscUnit 0.5 and TaxUnit 1.5 gives
        ' total 100, discount 2, tax 6 and net 104.
        Dim Q As Double = N(R, "Quantity"), P As Double = N(R, "Price")
        R("TotalDetails") = Math.Round(Q * P, 4)
        R("DiscountDetails") = Math.Round(Q * N(R, "DiscUnit"), 4)
        R("TaxDetails") = Math.Round(Q * N(R, "TaxUnit"), 4)
        If FrmValueNo = "7" Then
            R("NetDetails") = Math.Round((N(R, "QuantityBouns") - Q) * P, 4)
        Else
            R("NetDetails") = Math.Round(Q * P - N(R, "DiscountDetails") + N(R, "TaxDetails"), 4)
        End If
    End Sub

    Private Function LiveLines() As List(Of DataRow)
        ' Excludes rows marked Deleted, whose values can no longer be read. Sums, validation and
        ' saving use only these rows.
        Return Lines.Rows.Cast(Of DataRow)().Where(Function(R) R.RowState <> DataRowState.Deleted).ToList()
    End Function

    Private Sub SumTotal()
        ' The total shown is the sum of the lines' nets, rounded to 2 places.
        TxtTotal.Text = Math.Round(LiveLines().Sum(Function(R) N(R, "NetDetails")), 2).ToString
    End Sub

    Private Sub DGVINVOICE_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellEndEdit
        ' Edits can only happen on a new document, and Lines exists only then.
        If Not IsNew Then Exit Sub
        ' The grid is bound to Lines, so the edited grid row maps back to its DataRow.
        Recalc(CType(DGVINVOICE.Rows(e.RowIndex).DataBoundItem, DataRowView).Row)
        SumTotal()
    End Sub

    Private Sub BtnRemoveLine_Click(sender As Object, e As EventArgs) Handles BtnRemoveLine.Click
        ' The button sits in PanelLine, which is enabled only while editing, so only lines of a
        ' new document are removed.
        If DGVINVOICE.CurrentRow Is Nothing Then Exit Sub
        CType(DGVINVOICE.CurrentRow.DataBoundItem, DataRowView).Delete()
        SumTotal()
    End Sub

    ''' <summary>The item typed: its name, its units in this branch, its batches in the warehouse and its average cost.</summary>
    Private Sub CmbItemNo_Leave(sender As Object, e As EventArgs) Handles CmbItemNo.Leave
        ' Fills the line's name, units, batches and price from the item number typed.
        Dim Item As String = CmbItemNo.Text.Trim
        TxtItemName.Text = Clsmain.GetEnter4("Items", If(currentLanguage = "ar-Sa", "ItemName", "ItemNameEng"), "ItemID", Item).ToString
        ' Units come in order of Qty, so the first one preselected below is the one with the
        ' lowest Qty.
        Bind(CmbUnit, "Select UnitID,MName,MNameEng From ViewUnits Where ItemID=@p0 And BranchID=@p1 Order By Qty", Item, Val(BranchID))
        If CmbUnit.Items.Count > 0 Then CmbUnit.SelectedIndex = 0
        ' Batches are listed for the item in the selected warehouse.
        Clsmain.GetBatchNo(Item, BranchID, CmbWarehouse.SelectedValue, CmbBatch)
        ' The batch text is cleared so the user picks one or leaves it empty (no batch).
        CmbBatch.Text = ""
        ' The proposed price is price kind 2, the same figure BtnAddItem_Click saves as the line's
        ' CostPrice.
        If CmbUnit.SelectedValue IsNot Nothing Then TxtPrice.Text = Math.Round(Val(Clsmain.PricsItems(Item, CmbUnit.SelectedValue, BranchID, 2).ToString), 4).ToString
    End Sub

    ''' <summary>
    ''' Adds the item line: the item, its unit and the document's warehouse must be given, and a
    ''' quantity above 0 (a count takes 0 when none was found). A count's line keeps the book quantity
    ''' in Quantity and the counted one in QuantityBouns.
    ''' </summary>
    Private Sub BtnAddItem_Click(sender As Object, e As EventArgs) Handles BtnAddItem.Click
        Dim Item As String = CmbItemNo.Text.Trim
        Dim Msg As String = ""
        If Item = "" OrElse TxtItemName.Text = "" Then
            Msg = "CmbItemNameNotN"
        ElseIf CmbUnit.SelectedValue Is Nothing Then
            Msg = "CmbUnitN"
        ElseIf Val(If(CmbWarehouse.SelectedValue, 0).ToString) = 0 Then
            Msg = "CmbWareN"
        ElseIf TxtQty.Text.Trim = "" OrElse Val(TxtQty.Text) < 0 OrElse (Val(TxtQty.Text) = 0 And FrmValueNo <> "7") Then
            Msg = "EnterQunatityN"
        End If
        If Msg <> "" Then
            MessageBox.Show(Clsmain.GetMsg(Msg), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        Dim Ware As Object = CmbWarehouse.SelectedValue, Batch As String = CmbBatch.Text.Trim
        ' Full is how many base units the chosen unit holds. When no row is found it is taken as
        ' 1, so quantity and stock still compare in base units.
        Dim Full As Double = Val(Clsmain.GetEnter8("UnitsItems", "Qty", "ItemID", Item, "UnitID", CmbUnit.SelectedValue, "BranchID", BranchID).ToString)
        If Full = 0 Then Full = 1
        ' Stock is in base units, for this item, warehouse and batch.
        Dim Stock As Double = Clsmain.GetQuantity(Item, Ware, BranchID, Batch)
        Dim L As DataRow = Lines.NewRow
        L("ItemID") = Item : L("ItemName") = TxtItemName.Text
        L("UnitID") = CmbUnit.SelectedValue : L("Unit") = CmbUnit.Text
        L("WarehouseID") = Ware : L("Warehouse") = CmbWarehouse.Text
        L("BatchNo") = Batch : L("QuantityFull") = Full : L("TaxPerItem") = 0
        L("Price") = Math.Round(Val(TxtPrice.Text), 4)
        L("CostPrice") = Math.Round(Val(Clsmain.PricsItems(Item, CmbUnit.SelectedValue, BranchID, 2).ToString), 4)
        If FrmValueNo = "7" Then
            ' A count's book quantity is the stock expressed in the chosen unit. Example: 120
            ' pieces in a box of 12 gives 10. Typing 8 counted gives a net of (8 − 10) × price.
            L("Quantity") = Math.Round(Stock / Full, 4) : L("QuantityBouns") = Val(TxtQty.Text)
        Else
            L("Quantity") = Val(TxtQty.Text) : L("QuantityBouns") = 0
        End If
        Recalc(L)
        Lines.Rows.Add(L)
        SumTotal()
        DGVINVOICE.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        ' The item fields are cleared for the next line. Unit and batch keep their last values
        ' until the next item is left.
        CmbItemNo.Text = "" : TxtItemName.Text = "" : TxtQty.Text = "" : TxtPrice.Text = ""
        CmbItemNo.Focus()
    End Sub

    ''' <summary>What a new document lacks before it is saved, as the message key to show; "" when none.</summary>
    Private Function Validations() As String
        ' The date is compared as yyyy/MM/dd text, which orders correctly only when the financial
        ' year's dates are stored in that same form.
        Dim Day As String = Format(DTInvoice.Value, "yyyy/MM/dd")
        If Day > Clsmain.GetEnter4("FinancialYear", "EndingFYGr", "FinancialID", FinancialID).ToString Or Day < Clsmain.GetEnter4("FinancialYear", "BeginingFYGr", "FinancialID", FinancialID).ToString Then Return "DateNotInYearN"
        ' A transfer needs its target branch. A receipt or purchase return needs a source, which
        ' only FillFrom puts into Head.
        If FrmValueNo = "5" AndAlso Val(If(CmbBranch.SelectedValue, 0).ToString) = 0 Then Return "SelectBranch"
        If FrmValueNo = "3" AndAlso Val(If(CmbSalesman.SelectedValue, 0).ToString) = 0 Then Return "SelectSalesmanN"
        If (FrmValueNo = "6" Or FrmValueNo = "13") AndAlso Not Head.ContainsKey("@ReturnInvoiceID") Then Return "SelectInvoiceReN"
        If LiveLines().Count = 0 Then Return "ENTREITEMN"
        For Each R As DataRow In LiveLines()
            ' Recalculated before checking, so edits typed into the grid are counted.
            Recalc(R)
            If N(R, "WarehouseID") = 0 Then Return "CmbWareN"
            ' A count accepts a counted quantity of 0. Every other kind needs a quantity above 0.
            If If(FrmValueNo = "7", N(R, "QuantityBouns") < 0, N(R, "Quantity") <= 0) Then Return "EnterQunatityN"
            ' A purchase return may not take back more than MaxQty.
            If FrmValueNo = "13" AndAlso N(R, "Quantity") > N(R, "MaxQty") Then Return "QrtChekSales"
        Next
        Return ""
    End Function

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        SaveRecord()
    End Sub

    ''' <summary>
    ''' Saves the new document in one transaction, as FrmSalemanIncomingStocks saves its own: the header
    ''' (Insert_AllInvoices, with the kind's values in Head) and a line for each row
    ''' (Insert_AllInvoicesDetails, which moves the stock of the line's warehouse); then posts it where
    ''' the kind is posted as it is saved (GetPostDoc).
    ''' </summary>
    Protected Sub SaveRecord()
        ' Only a new document can be saved. Browsing makes the button a no-op.
        If Not IsNew Then Exit Sub
        Dim Msg As String = Validations()
        If Msg <> "" Then
            MessageBox.Show(Clsmain.GetMsg(Msg), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        SumTotal()
        Dim Rows As List(Of DataRow) = LiveLines()
        ' What leaves the stock must be there, unless the user may issue beyond it (permission 283) and says so.
        If FrmValueNo = "2" Or FrmValueNo = "5" Or FrmValueNo = "13" Then
            ' Lines of the same item, warehouse and batch are checked together. Example: two lines
            ' of 3 boxes × 12 give 72 against a stock of 60, which warns once.
            For Each G In Rows.GroupBy(Function(R) R("ItemID").ToString & "|" & R("WarehouseID").ToString & "|" & R("BatchNo").ToString)
                Dim R0 As DataRow = G.First()
                ' Items of types 1 and 6 keep no stock.
                Dim Kind As Double = Val(Clsmain.GetEnter4("Items", "TypeItems", "ItemID", R0("ItemID")).ToString)
                If Kind = 1 Or Kind = 6 Then Continue For
                Dim Stock As Double = Clsmain.GetQuantity(R0("ItemID"), R0("WarehouseID"), BranchID, R0("BatchNo").ToString)
                ' Quantity × QuantityFull is the line in base units, the same measure as Stock.
                If G.Sum(Function(R) N(R, "Quantity") * N(R, "QuantityFull")) <= Stock Then Continue For
                Dim Warning As String = Clsmain.GetMsg("NotQtyINWarN") & vbNewLine & R0("ItemName").ToString & " : " & Clsmain.GetMsg("AtualQtyN") & Stock
                ' Without the permission the save stops. With it, the user is asked once per short
                ' group, and any "No" stops the save.
                If Not New ClsPermissions().HasPermission(PermissionString, PointOfSales.Permissions.EnableNotQty) Then
                    MessageBox.Show(Warning, Clsmain.GetMsg("HeaderRepN"))
                    Exit Sub
                ElseIf MessageBox.Show(Warning, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo) <> DialogResult.Yes Then
                    Exit Sub
                End If
            Next
        End If
        ' Net is kept to 4 places for the header and for posting. The screen shows 2.
        Dim Net As Double = Math.Round(Rows.Sum(Function(R) N(R, "NetDetails")), 4)
        ' The code is the next InvoiceCode over all documents. The number is the next InvoiceID
        ' within this kind, branch and financial year. Both are drawn before the transaction
        ' opens.
        Dim Code As String = Clsmain.MaxRecord2("AllInvoices", "InvoiceCode").ToString
        Dim No As String = Clsmain.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", FrmValueNo, "BranchID", BranchID, "FinancialID", FinancialID).ToString
        Dim Day As String = Format(DTInvoice.Value, "yyyy/MM/dd")
        ' These are defaults for every kind. The lines below override them.
        Dim Values As New Dictionary(Of String, Object) From {
            {"@InvoiceCode", Val(Code)}, {"@InvoiceID", Val(No)}, {"@CashierID", 0}, {"@BranchID", Val(BranchID)}, {"@PrCuID", 0},
            {"@UserID", Val(UserLoginID)}, {"@FinancialID", Val(FinancialID)}, {"@DateGr", Day}, {"@DateHi", ConvertDateCalendarH(DTInvoice.Value.Date)},
            {"@TotalInv", Math.Round(Rows.Sum(Function(R) N(R, "TotalDetails")), 4)}, {"@DiscountInv", Math.Round(Rows.Sum(Function(R) N(R, "DiscountDetails")), 4)},
            {"@TaxAmount", Math.Round(Rows.Sum(Function(R) N(R, "TaxDetails")), 4)}, {"@NetInv", Net}, {"@Note", TxtNote.Text}, {"@PayType", 0},
            {"@FrmValue", Val(FrmValueNo)}, {"@PriceID", 2}, {"@QutationID", 0}, {"@ReturnInvoiceID", 0}, {"@TypeReturn", 0}, {"@CostCenterID", 0},
            {"@AccID", "0"}, {"@TimeIN", Format(Now, "HH:mm")}, {"@SupplyInDate", Day},
            {"@SalesManCode", If(FrmValueNo = "3", CmbSalesman.SelectedValue, 0)}}
        ' A transfer records its target branch in QutationID.
        If FrmValueNo = "5" Then Values("@QutationID") = CmbBranch.SelectedValue
        ' Head is applied last, so the source's values replace the defaults. For example, a
        ' receipt's QutationID becomes the sending branch.
        For Each KV In Head
            Values(KV.Key) = KV.Value
        Next
        Using Sqlcon As New SqlConnection(SqlConstring)
            Sqlcon.Open()
            ' Header, DeliveryID and lines are written in one transaction. Any failure rolls all
            ' of them back, shows the error and leaves the screen in edit mode so the save can be
            ' tried again.
            Dim Tran As SqlTransaction = Sqlcon.BeginTransaction
            Try
                Using Cmd As New SqlCommand("Insert_AllInvoices", Sqlcon, Tran) With {.CommandType = CommandType.StoredProcedure}
                    For Each KV In Values
                        ' DeliveryID is not passed to the procedure. It is written by the update
                        ' that follows.
                        If KV.Key <> "@DeliveryID" Then Cmd.Parameters.AddWithValue(KV.Key, KV.Value)
                    Next
                    Cmd.ExecuteNonQuery()
                End Using
                If Values.ContainsKey("@DeliveryID") Then
                    Using Cmd As New SqlCommand("Update AllInvoices Set DeliveryID=@DeliveryID Where InvoiceCode=@InvoiceCode", Sqlcon, Tran)
                        Cmd.Parameters.AddWithValue("@DeliveryID", Values("@DeliveryID"))
                        Cmd.Parameters.AddWithValue("@InvoiceCode", Val(Code))
                        Cmd.ExecuteNonQuery()
                    End Using
                End If
                For i As Integer = 0 To Rows.Count - 1
                    Using Cmd As New SqlCommand("Insert_AllInvoicesDetails", Sqlcon, Tran) With {.CommandType = CommandType.StoredProcedure}
                        Cmd.Parameters.AddWithValue("@InvoiceCode", Val(Code))
                        For Each Col As String In {"ItemID", "UnitID", "WarehouseID", "BatchNo", "Quantity", "QuantityBouns", "QuantityFull", "Price", "TotalDetails", "DiscountDetails", "TaxDetails", "TaxPerItem", "NetDetails", "CostPrice"}
                            ' ItemID and BatchNo go as text. Every other column goes as a number
                            ' through N, so an empty cell is sent as 0.
                            Cmd.Parameters.AddWithValue("@" & Col, If(Col = "ItemID" Or Col = "BatchNo", Rows(i)(Col).ToString, CObj(N(Rows(i), Col))))
                        Next
                        Cmd.Parameters.AddWithValue("@OfferItem", "0")
                        Cmd.Parameters.AddWithValue("@ProductItem", "0")
                        ' Lines are numbered from 1 in the order they are saved.
                        Cmd.Parameters.AddWithValue("@InvoiceItemID", i + 1)
                        Cmd.ExecuteNonQuery()
                    End Using
                Next
                Tran.Commit()
            Catch ex As Exception
                Tran.Rollback()
                MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
                Exit Sub
            End Try
        End Using
        ' Posting runs after the commit and outside the transaction, only for kinds that
        ' GetPostDoc says are posted on save.
        If Clsmain.GetPostDoc(FrmValueNo) Then ClsPoAcc.ValdationPostDoc(FrmValueNo, Code, CStr(Net), BranchID)
        EditMode(False)
        ' The list is refilled and FillSources rerun so a received transfer drops out.
        ' ShowDocument is then called directly, so the saved document is shown even if the list
        ' does not select it.
        Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", FrmValueNo, LisNo, No, PermissionString)
        FillSources()
        LisNo.SelectedValue = Code
        ShowDocument(Code)
    End Sub

    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        DeleteRecord()
    End Sub

    ''' <summary>Deletes the document shown (its stock moves taken back by Delete_AllInvioces) and its lines of
    ''' the journal, as FrmSalemanIncomingStocks deletes its own.</summary>
    Protected Sub DeleteRecord()
        ' Deletes the document selected in LisNo, whatever is in the grid.
        If LisNo.SelectedValue Is Nothing Then
            MessageBox.Show(Clsmain.GetMsg("SelectDeleteDocN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        If MessageBox.Show(Clsmain.GetMsg("DeleteDocN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        ' Code is the InvoiceCode that keys the document. No is the number shown, which the
        ' journal knows it by.
        Dim Code As String = LisNo.SelectedValue.ToString, No As String = LisNo.Text
        ' The journal move of this document. It is "" when the document was never posted.
        Dim GRTIDM As String = Clsmain.GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", No, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", FrmValueNo).ToString
        ' When the count is "0", the whole move is deleted. Otherwise only this document's details
        ' are removed from the move, and the move is rebalanced after the commit.
        Dim GaidCount As String = Clsmain.GetCountGaid(GRTIDM, BranchID, FinancialID, No, FrmValueNo).ToString
        Using Sqlcon As New SqlConnection(SqlConstring)
            Sqlcon.Open()
            Dim Tran As SqlTransaction = Sqlcon.BeginTransaction
            Try
                ' The same command is reused for the journal step, with its parameters cleared
                ' first.
                Using Cmd As New SqlCommand("Delete_AllInvioces", Sqlcon, Tran) With {.CommandType = CommandType.StoredProcedure}
                    Cmd.Parameters.AddWithValue("@InvoiceCode", Val(Code))
                    Cmd.ExecuteNonQuery()
                    If GRTIDM <> "" Then
                        Cmd.Parameters.Clear()
                        Cmd.CommandText = If(GaidCount = "0", "Delete_MoveGaid", "Delete_MoveGaidDetail")
                        Cmd.Parameters.AddWithValue("@MoveID", Val(GRTIDM))
                        If GaidCount <> "0" Then
                            Cmd.Parameters.AddWithValue("@DocNo", Val(No))
                            Cmd.Parameters.AddWithValue("@GT", Val(FrmValueNo))
                        End If
                        Cmd.ExecuteNonQuery()
                    End If
                End Using
                Tran.Commit()
            Catch ex As Exception
                ' On failure everything is rolled back and the screen stays as it was, with no
                ' message.
                Tran.Rollback()
                Exit Sub
            End Try
        End Using
        ' Rebalancing applies only when details were removed from a move that stays.
        If GRTIDM <> "" AndAlso GaidCount <> "0" Then ClsPoAcc.UPDATERECORDGAIDDEBITORCREDIT(GRTIDM, BranchID)
        Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", FrmValueNo, LisNo, "", PermissionString)
        FillSources()
        ' The last remaining document is shown. With none left, the grid and totals are emptied.
        If LisNo.Items.Count > 0 Then
            LisNo.SelectedIndex = LisNo.Items.Count - 1
        Else
            DGVINVOICE.DataSource = Nothing
            TxtNote.Text = "" : TxtTotal.Text = "0"
        End If
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' Escape closes the screen. The key is still passed on to the base handling.
        If keyData = Keys.Escape Then Me.Close()
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
End Class
