' Loads, browses and guards the stock documents this form keeps in AllInvoices under FrmValue 4.
' Load fills the lookup combo boxes and reads SettingSystem. Shown then picks what to display from
' shared values set before the form opens: DocNoR (via GetTypeAddj), PurchNo (via GetOrderID), or
' a DtFrom/DtTo range; otherwise it shows the last document. Every navigation step moves the
' selection in LisNo and calls GetInvoiceShow, which loads the document and then refreshes the
' position label, the button states and the archive lock. When the out-stock type index is 2,
' per-line limits from a preparation document are cached in PrepMaxQty and enforced by CapPrepQty.
Imports System.Data.SqlClient
Imports Accounting
Imports BasicData
Partial Public Class FrmSalemanIncomingStocks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the exact culture strings "ar-Sa" and "en-Us" fill the unit and warehouse combos, and
    ''' only English mirrors the layout. CmbPrice must already hold items, because setting
    ''' SelectedIndex to 0 on an empty combo throws.
    ''' </summary>
    Private Sub FrmSalemanIncomingStocks_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LblBrCode.Text = BranchCodeNo
        If currentLanguage = "ar-Sa" Then
            '================================== Fill Combobox With Multi Column ==============================================================
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)

            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 1, CmbWare)
        ElseIf currentLanguage = "en-Us" Then
            '================================== Fill Combobox With Multi Column ==============================================================
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitD)

            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 1, CmbWare)
            Call flipflop()
        End If
        '======================================= For AutoComplete TextBox With ComboBox ==================================================

        Clsmain.SetAutoComplete(CmbItemNo, CmbItemName, BranchID)

        Call FillComboBoxes()
        CmbPrice.SelectedIndex = 0
        Call GetSetting()
    End Sub
    ''' <summary>
    ''' Reads only the first row of SettingSystem into shared settings. Price3D is the length of
    ''' PriceDeci minus 2, so a text value such as "0.000" gives 3 and the grid formats prices as
    ''' "N3". Any error is swallowed, so the grid keeps its previous formats.
    ''' </summary>
    Public Sub GetSetting()
        Try
            '============================================= Type Calendar ======================================================
            Using conn As New SqlConnection(SqlConstring)
                conn.Open()
                Using command As New SqlCommand("SELECT * FROM  SettingSystem", conn)
                    Using reader As SqlDataReader = command.ExecuteReader()
                        If reader.Read Then
                            CalnderID = reader("TypeCalendarNo")
                            PostDayNo = Val(reader("DayNoEditInvoice").ToString)
                            ChangeUserNo = reader("ChangeUserDoc")
                            SelectCostCenterID = reader("ChCostCenter")
                            Price3 = reader("PriceDeci")
                            Price3D = (Val(Len(Price3)) - 2)
                        End If
                    End Using
                End Using
            End Using
            DGVINVOICE.Columns("Price").DefaultCellStyle.Format = "N" & Price3D
            DGVINVOICE.Columns("NetDetails").DefaultCellStyle.Format = "N" & Price3D
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Only stores the order number in PurchNo, which Shown reads and then clears.
    ''' </summary>
    Public Function GetOrderID(ByVal IDR As String)
        PurchNo = IDR
    End Function
    Public Sub FillComboBoxes()
        Dim StrSQL As String
        Dim ds As New DataSet
        ' Cost centres for this branch, leaving out any code that another MainData row of form
        ' value 5 lists in PerNo.
        StrSQL = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & " and MDCode Not In (Select PerNo from MainData where MFrmValue=5 and MBranchID=" & BranchID & " )"
        Clsmain.filldataset(CmbCostCenter, ds, StrSQL, 2)

        CmbCostCenter.SelectedValue = 0

        StrSQL = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where HisWarhouse=1 and BranchID=" & BranchID & ""
        Clsmain.filldataset(CmbNameSalesman, ds, StrSQL, 4)

        CmbNameSalesman.SelectedValue = 0

        StrSQL = "SELECT AccID,AccName,AccNameEng FROM TreeAccount where MainOrSub=1 and AccID in (select AccID from AccountBalance  where BranchID=" & BranchID & ")"
        Clsmain.filldataset(CmbAccountName, ds, StrSQL, 4)

        CmbAccountName.SelectedValue = 0
    End Sub

    ''' <summary>
    ''' With nothing selected this returns 0, so IsSalesmanOutStock is then true.
    ''' </summary>
    Public Function GetPayType() As Integer
        If CmbTypeOutStock.SelectedIndex < 0 Then Return 0
        Return CmbTypeOutStock.SelectedIndex
    End Function

    Public Function IsSalesmanOutStock() As Boolean
        Return GetPayType() = 0
    End Function
    ''' <summary>
    ''' Val normalises the unit and warehouse ids, so "02" and "2" match, and an empty (DBNull)
    ''' warehouse becomes 0, in line with the isnull(...,0) in the SQL. For example, item A10, unit
    ''' 2, no batch and no warehouse give "A10|2||0".
    ''' </summary>
    Public Function GetPrepKey(ByVal itemId As String, ByVal unitId As String, ByVal warehouseId As String, ByVal batchNo As String) As String
        Return itemId & "|" & Val(unitId).ToString & "|" & batchNo & "|" & Val(warehouseId).ToString
    End Function
    ''' <summary>
    ''' A key that is not in the cache gives 0, which CapPrepQty treats as nothing left to issue.
    ''' </summary>
    Public Function GetPrepMaxQty(ByVal itemId As String, ByVal unitId As String, ByVal warehouseId As String, ByVal batchNo As String) As Double
        Dim key = GetPrepKey(itemId, unitId, warehouseId, batchNo)
        If PrepMaxQty.ContainsKey(key) Then Return PrepMaxQty(key)
        Return 0
    End Function
    ''' <summary>
    ''' Clamps qtyValue in place and returns whether it was forced down. Only out-stock type 2 is
    ''' checked. A missing or zero limit sets the quantity to 0 and returns True. For example, with
    ''' a limit of 5, an entry of 8 becomes 5 (True) and an entry of 3 is unchanged (False).
    ''' </summary>
    Public Function CapPrepQty(ByRef qtyValue As Double, ByVal itemId As String, ByVal unitId As String,
                               ByVal warehouseId As String, ByVal batchNo As String) As Boolean
        Dim isCapped As Boolean = False
        If GetPayType() <> 2 Then Return isCapped

        ' The cache loads lazily. If the refresh finds nothing, such as when there is no
        ' preparation number, it queries again on every call.
        If PrepMaxQty.Count = 0 Then RefreshPrepMaxQty()
        Dim maxQty = GetPrepMaxQty(itemId, unitId, warehouseId, batchNo)
        If maxQty <= 0 Then
            qtyValue = 0
            Return True
        End If
        If qtyValue > maxQty Then
            qtyValue = maxQty
            isCapped = True
        End If
        Return isCapped
    End Function
    ''' <summary>
    ''' Clearing first drops limits left over from another document or pay type. Each line of
    ''' preparation document TxtPreparationNo (FrmValue 38) counts as its quantity minus what other
    ''' type-2 documents have already issued against that preparation. The current InvoiceCode is
    ''' excluded, so editing a saved document does not count its own lines.
    ''' </summary>
    Public Sub RefreshPrepMaxQty()
        Try
            PrepMaxQty.Clear()
            If GetPayType() <> 2 Then Exit Sub
            ' Non-numeric text gives 0 and leaves the cache empty.
            Dim preparationNoValue As Integer = Val(TxtPreparationNo.Text)
            If preparationNoValue <= 0 Then Exit Sub
            Dim currentInvoiceCode = TxtID.Text
            Dim excludeSql = "isnull((Select Sum(d.Quantity) from AllInvoicesDetails d inner join AllInvoices h on h.InvoiceCode=d.InvoiceCode where h.FrmValue=4 and h.PayType=2 and h.PreparationID=ViewAllInvoice_InvoiceDetails.InvoiceID and h.BranchID=@BranchID and h.FinancialID=@FinancialID and h.InvoiceCode<>@InvoiceCode and d.ItemID=ViewAllInvoice_InvoiceDetails.ItemID and d.UnitID=ViewAllInvoice_InvoiceDetails.UnitID and isnull(d.WarehouseID,0)=isnull(ViewAllInvoice_InvoiceDetails.WarehouseID,0) and isnull(d.BatchNo,'')=isnull(ViewAllInvoice_InvoiceDetails.BatchNo,'')),0)"
            Using conn As New SqlConnection(SqlConstring)
                conn.Open()
                ' Only the integer preparation number is concatenated. The branch, year and
                ' invoice code go in as parameters.
                Using cmd As New SqlCommand("Select ItemID,UnitID,WarehouseID,BatchNo,Quantity," & excludeSql & " as IssuedQty from ViewAllInvoice_InvoiceDetails where InvoiceID=" & preparationNoValue & " and FrmValue=38 and BranchID=@BranchID and FinancialID=@FinancialID", conn)
                    cmd.Parameters.AddWithValue("@BranchID", BranchID)
                    cmd.Parameters.AddWithValue("@FinancialID", FinancialID)
                    cmd.Parameters.AddWithValue("@InvoiceCode", currentInvoiceCode)
                    Using reader As SqlDataReader = cmd.ExecuteReader()
                        While reader.Read
                            ' For example, 10 prepared and 7 already issued leaves 3. If 12 were
                            ' issued, the result is floored at 0.
                            Dim availableQty = Val(reader("Quantity")) - Val(reader("IssuedQty"))
                            If availableQty < 0 Then availableQty = 0
                            Dim key = GetPrepKey(reader("ItemID").ToString, reader("UnitID").ToString, reader("WarehouseID").ToString, reader("BatchNo").ToString)
                            ' Preparation lines that share a key are summed into one limit.
                            If PrepMaxQty.ContainsKey(key) Then
                                PrepMaxQty(key) = PrepMaxQty(key) + availableQty
                            Else
                                PrepMaxQty.Add(key, availableQty)
                            End If
                        End While
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' On failure the cache may be only partly filled.
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors horizontally only the direct children of top-level panels: the new Left is the panel
    ''' width minus the child's right edge. For example, in a panel 500 wide, a child at Left 20
    ''' with Width 100 moves to 380. Controls placed directly on the form or nested deeper stay
    ''' where they are.
    ''' </summary>
    Public Sub flipflop()
        For Each i As Control In Me.Controls
            Dim k As Control = i
            k = Nothing
            If TypeOf i Is Panel Then
                For Each j As Control In i.Controls
                    Dim l As Control = j
                    l.Location = New Point(Val(i.Width - (j.Left + j.Width)), j.Top)
                    l = Nothing
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Asks for confirmation only while BtnSave is enabled. Any answer but Yes cancels the close.
    ''' Errors are swallowed, so the close then goes ahead.
    ''' </summary>
    Private Sub FrmSalemanIncomingStocks_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If BtnSave.Enabled = True Then
                If MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) <> System.Windows.Forms.DialogResult.Yes Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Price types 1 and 2 mask the price, total and net boxes unless permission 344 is held. Any
    ''' other price type unmasks them.
    ''' </summary>
    Public Sub PriceType()
        If CmbPrice.SelectedIndex = 2 Or CmbPrice.SelectedIndex = 1 Then
            If ClsPer.HasPermission(PermissionString, 344) = True Then : Else
                TxtPrice.PasswordChar = "*"
                TxtTotal.PasswordChar = "*"
                TxtNetItems.PasswordChar = "*"
            End If
        Else
            TxtPrice.PasswordChar = ""
            TxtTotal.PasswordChar = ""
            TxtNetItems.PasswordChar = ""
        End If
    End Sub

    ''' <summary>
    ''' Follows the masking state PriceType set on TxtPrice. Each Price or NetDetails cell shows one
    ''' asterisk per character of its raw value, so 12.5 shows as "****".
    ''' </summary>
    Private Sub DGVINVOICE_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        Try
            If TxtPrice.PasswordChar = "*" Then
                If DGVINVOICE.Columns(e.ColumnIndex).Name.Equals("Price") Or DGVINVOICE.Columns(e.ColumnIndex).Name.Equals("NetDetails") Then
                    If e.Value IsNot Nothing Then
                        e.Value = New String("*", e.Value.ToString.Length)
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The permission string is loaded before the document list, which receives it.
    ''' </summary>
    Private Sub FrmSalemanIncomingStocks_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        Call BTNENABLEDTRUE()
        Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "4", LisNo, DocNoR, PermissionString)
        If DocNoR.ToString <> "" Then
            LisNo.Text = DocNoR
            ' LisNo.Text matches DocNoR only if that document is in the list. Otherwise a message
            ' appears and the last document is shown instead.
            TxtID.Text = LisNo.SelectedValue
            If LisNo.Text.ToString = DocNoR.ToString And TxtID.Text <> "" Then
                Call GetInvoiceShow()
            Else
                MessageBox.Show(Clsmain.GetMsg("NotShowInvoie"), Clsmain.GetMsg("HeaderRepN"))
                Call BTNLASTRECORD()
            End If
        ElseIf PurchNo.ToString <> "" Then
            ' The last document is shown first, so navigation state is set before a new record is
            ' started from the order.
            Call BTNLASTRECORD()
            Call NEWRECORD()
            Call FillPurchase()
        ElseIf DtFrom.ToString <> "" Then
            Call BTNLASTRECORD()
            Call NEWRECORD()
            ' For a date-range issue the price type, date and out-stock type are fixed and then
            ' locked against change.
            CmbPrice.SelectedIndex = 2
            CmbTypeOutStock.SelectedIndex = 1
            TxtNote.Text = "صرف الاصناف الخامة والمجمعة من تاريخ : " & DtFrom & " إلى تاريخ : " & DtTo
            DTInvoice.Text = DtFrom
            TxtDtTo.Text = DtTo
            TxtType.Text = TypID

            CmbPrice.Enabled = False
            DTInvoice.Enabled = False
            CmbTypeOutStock.Enabled = False
            ' Takes the account from an AllInvoices row of form value 4 with TypeReturn 1. If that
            ' account is not in the combo, the text stays empty and the selection resets to 0.
            CmbAccountName.SelectedValue = Clsmain.GetEnter8("AllInvoices", "AccID", "FrmValue", "4", "BranchID", BranchID, "TypeReturn", "1")
            If CmbAccountName.Text = "" Then
                CmbAccountName.SelectedValue = 0
            End If
            Call FillCollectingItems()
        Else
            Call BTNLASTRECORD()

        End If
        ' Clears the hand-off values so a later opening does not reuse them. DtFrom is not cleared
        ' here.
        DocNoR = ""
        PurchNo = ""
        ItemDocRNo = ""
    End Sub

    ''' <summary>
    ''' Finally makes the position label, navigation buttons and archive lock update even when
    ''' loading the document fails.
    ''' </summary>
    Public Sub GetInvoiceShow()
        Try
            TxtID.Text = LisNo.SelectedValue
            Call LoadDispayInvoices()

        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        Finally
            Call RECORDCOUNT()
            Call ArchiveFiles()
        End Try
    End Sub

    Private Sub BtnPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrevious.Click
        Call BTNPREVIETRECORD()
    End Sub

    Private Sub BtnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNext.Click
        Call BTNNEXTRECORD()
    End Sub

    Private Sub BtnLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLast.Click
        Call BTNLASTRECORD()
    End Sub
    ''' <summary>
    ''' On an empty list, index 0 is out of range and throws.
    ''' </summary>
    Private Sub BTNFIRSTRECORD()
        LisNo.SelectedIndex = 0
        Call GetInvoiceShow()
    End Sub

    Private Sub BTNPREVIETRECORD()
        ' From index 0 this sets -1, which clears the selection. RecordCount disables this button
        ' at the first document.
        LisNo.SelectedIndex = LisNo.SelectedIndex - 1
        Call GetInvoiceShow()
    End Sub

    Private Sub BTNNEXTRECORD()
        ' Going past the last item would throw. RecordCount disables Next and Last there.
        LisNo.SelectedIndex = LisNo.SelectedIndex + 1
        Call GetInvoiceShow()
    End Sub
    Private Sub BTNLASTRECORD()
        ' On an empty list this sets -1. RecordCount then shows 0 of 0 and clears the form.
        LisNo.SelectedIndex = LisNo.Items.Count - 1
        Call GetInvoiceShow()
    End Sub
    ''' <summary>
    ''' For example, the third of ten documents shows position 3 and total 10, with all four buttons
    ''' on. At index 0 First and Previous turn off, and at index 9 Next and Last turn off.
    ''' </summary>
    Private Sub RecordCount()
        Try
            Dim Tc, Ca As Integer
            Dim Pre, Nex As Boolean
            Pre = False
            Nex = False
            Tc = LisNo.Items.Count   '== Tc For counting All Rows Table 
            Ca = LisNo.SelectedIndex + 1   '== Ca For Index Current Row
            RECORDSLABEL.Text = Clsmain.GetMsg("FromN") + Ca.ToString + Clsmain.GetMsg("ToN") + Tc.ToString
            If LisNo.SelectedIndex > 0 Then
                Pre = True
            End If
            If LisNo.SelectedIndex < LisNo.Items.Count - 1 Then
                Nex = True
            End If
            BtnFirst.Enabled = Pre
            BtnPrevious.Enabled = Pre
            BtnNext.Enabled = Nex
            BtnLast.Enabled = Nex
            If Tc = 0 Then
                Call CLEARDATA()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFirst.Click
        Call BTNFIRSTRECORD()
    End Sub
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
    ''' Disables every editing button when FYear is true. Nothing here turns them back on.
    ''' </summary>
    Public Sub ArchiveFiles()
        If FYear = True Then
            BtnUndo.Enabled = False
            BtnSave.Enabled = False
            BtnNew.Enabled = False
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Stores the item document and document number for Shown, which opens that document and then
    ''' clears both.
    ''' </summary>
    Public Function GetTypeAddj(ByVal ItemDocNo As String, ByVal DocNo As String)
        ItemDocRNo = ItemDocNo
        DocNoR = DocNo
    End Function

End Class
