' Writes customer rows through stored procedures, deletes them with a direct SQL statement, loads
' one row back into the controls, and maps function keys to the toolbar actions. SAVERECORD and
' UPDATERECORD send the same 36 positional parameters built from the controls, and ShowBranches
' reads those columns back. Price type, customer type, special offers and status are stored by
' combo position or by a flag, and the load maps them back the same way. The delete and the load
' filter on FrmValueCust = 0, which is the value that insert and update always send. Each
' successful insert, update or delete writes an entry through Clsmain.SaveAllTransfer and reloads
' the list with FillCom; Option Compare Text makes the file's string comparisons case-insensitive.
Option Compare Text
Imports System.Data.SqlClient


Partial Public Class FrmCustomers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clsmain supplies the localized message texts through GetMsg, the audit call and the account
    ''' removal used below; ClsPer answers the permission checks.
    ''' </summary>
    Dim Clsmain As New Classes.ClsClasses
    Dim ClsPer As New Classes.ClsPermissions
    ''' <summary>
    ''' Set to True by BTNUPDATERECORD once editing is allowed; as a form field it keeps that value
    ''' across calls until it is reassigned.
    ''' </summary>
    Dim X As Boolean

    ''' <summary>
    ''' Inserts the current control values as a new customer through Insert_Customers. The
    ''' connection is opened before the Try, so a failure to connect goes to the caller instead of
    ''' the message box. Errors after that are shown with ex.Message, and the command and connection
    ''' are still released afterwards.
    ''' </summary>
    Sub SAVERECORD()
        Dim CN As New SqlConnection
        CN.ConnectionString = SqlConstring
        CN.Open()
        Dim CMD As New SqlCommand
        CMD.Connection = CN
        CMD.CommandType = CommandType.StoredProcedure
        Try


            CMD.CommandText = "Insert_Customers"
            ' Parameters are filled by position below, so this Add order must match the Value
            ' indexes; for example, index 9 is @CityID and index 35 is @SpecialOffersID. Adding a
            ' parameter in the middle shifts every later index.
            CMD.Parameters.Add("@ProviderCustomerID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@ProviderCustomerCode", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PCName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PCPerson", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input

            CMD.Parameters.Add("@Phone", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@Fax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@Mobile", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PCAddress", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@CityID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PBox", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@Zip", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@EMail", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@DiscountPriceType", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@DiscountPriceValue", SqlDbType.Float).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@FrmValueCust", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@CountryID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@SalemanID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@GroupNo", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@Notes1", SqlDbType.NText).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@Notes2", SqlDbType.NText).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@BarcodeNo", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@TaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PCType", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@Taxable", SqlDbType.Bit).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PCNameEng", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@IdnitityNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@TypeIdnitityNo", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PcStatus", SqlDbType.Bit).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PeriodID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PCBulidNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PCExtraNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PCGroupVATNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PCIDistrict", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@SpecialOffersID", SqlDbType.Int).Direction = ParameterDirection.Input
            ' Text goes into Int parameters as strings and is converted only at execution, so a
            ' non-numeric ID or customer number fails in ExecuteNonQuery and lands in the Catch.
            CMD.Parameters(0).Value = TxtCustomerID.Text
            CMD.Parameters(1).Value = TxtCustomerNo.Text
            CMD.Parameters(2).Value = ModBaiscData.BranchID
            CMD.Parameters(3).Value = TxtCustomerNameArb.Text
            CMD.Parameters(4).Value = TxtCustomerContactArb.Text
            CMD.Parameters(5).Value = TxtPhone.Text
            CMD.Parameters(6).Value = TxtFax.Text
            CMD.Parameters(7).Value = TxtMobile.Text
            CMD.Parameters(8).Value = TxtCustomerAddressArb.Text
            ' An empty city or country sends NULL, while an empty salesman below sends 0, so the
            ' two kinds of unchosen lookup are stored differently.
            If CmbCity.Text = "" Then
                CMD.Parameters(9).Value = DBNull.Value
            Else
                CMD.Parameters(9).Value = CmbCity.SelectedValue
            End If
            CMD.Parameters(10).Value = TxtPOBox.Text
            CMD.Parameters(11).Value = TxtZip.Text
            CMD.Parameters(12).Value = TxtEmail.Text
            CMD.Parameters(13).Value = TxtAccountNo.Text
            ' Price type is stored as the combo position rather than a value; with nothing
            ' selected SelectedIndex is -1, and that is what gets saved. ShowBranches restores it
            ' by setting SelectedIndex from the same column.
            CMD.Parameters(14).Value = CmbPrice.SelectedIndex
            ' Val reads the leading number and stops at the first non-numeric character, so
            ' "12.5%" becomes 12.5 and an empty box becomes 0 instead of raising an error.
            CMD.Parameters(15).Value = Val(TxtDiscountCash.Text)
            ' FrmValueCust is always 0 here, which is the value the delete and the load filter on.
            CMD.Parameters(16).Value = 0
            If CmbCountry.Text = "" Then
                CMD.Parameters(17).Value = DBNull.Value
            Else
                CMD.Parameters(17).Value = CmbCountry.SelectedValue
            End If
            If CmbNameSalesman.Text.Trim <> "" Then
                CMD.Parameters(18).Value = CmbNameSalesman.SelectedValue
            Else
                CMD.Parameters(18).Value = 0
            End If
            CMD.Parameters(19).Value = CmbCustomerGroup.SelectedValue
            CMD.Parameters(20).Value = TxtNotes.Text
            ' Notes2 is always sent empty; only the first notes field comes from the form.
            CMD.Parameters(21).Value = ""
            CMD.Parameters(22).Value = Val(TxtBarcodeNo.Text)
            CMD.Parameters(23).Value = TxtTaxNo.Text
            CMD.Parameters(24).Value = CmbType.SelectedIndex
            CMD.Parameters(25).Value = ChAddTax.Checked
            CMD.Parameters(26).Value = TxtCustomerNameEng.Text
            CMD.Parameters(27).Value = TxtIdnitityNo.Text
            CMD.Parameters(28).Value = CmbTypeDif.SelectedValue
            ' Status index 0 maps to True, and any other index, including -1, maps to False;
            ' ShowBranches applies the reverse mapping.
            If CmbStats.SelectedIndex = 0 Then
                CMD.Parameters(29).Value = True
            Else
                CMD.Parameters(29).Value = False
            End If
            ' PeriodID is always sent as 0.
            CMD.Parameters(30).Value = 0
            CMD.Parameters(31).Value = TxtBulidNo.Text
            CMD.Parameters(32).Value = TxtSubNo.Text
            CMD.Parameters(33).Value = TxtGroupVatNo.Text
            CMD.Parameters(34).Value = TxtDist.Text
            ' Special offers is saved by list position like the price type, so reordering this
            ' combo's items changes which offer a stored number selects on reload.
            CMD.Parameters(35).Value = Me.CmbSpecialOffers.SelectedIndex
            ' Ro is the affected-row count reported by SQL Server; if the procedure turns row
            ' counting off it is -1, and the refresh below is skipped even though the insert ran.
            Dim Ro As Integer = CMD.ExecuteNonQuery()
            ' The audit entry is written as soon as ExecuteNonQuery returns, before Ro is checked;
            ' the third argument is 0 here, 1 for update and 2 for delete.
            Clsmain.SaveAllTransfer("إضافة عميل", 12, 0, TxtCustomerNo.Text, ModBaiscData.BranchID)
            If Ro > 0 Then
                ' After a counted insert, the customer number is locked, the buttons are reset and
                ' the list is reloaded.
                TxtCustomerNo.ReadOnly = True
                BTNENABLEDTRUE()
                FillCom()

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        CMD.Dispose()
        CN.Close()
    End Sub
    ''' <summary>
    ''' Uses the same parameter list, order and control mapping as SAVERECORD but calls
    ''' Update_Customers; any change to one parameter block must be mirrored in the other, or the
    ''' positional Value assignments go out of step.
    ''' </summary>
    Sub UPDATERECORD()
        Dim CN As New SqlConnection
        CN.ConnectionString = SqlConstring
        CN.Open()
        Dim CMD As New SqlCommand
        CMD.Connection = CN
        CMD.CommandType = CommandType.StoredProcedure
        Try


            CMD.CommandText = "Update_Customers"
            CMD.Parameters.Add("@ProviderCustomerID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@ProviderCustomerCode", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PCName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PCPerson", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input

            CMD.Parameters.Add("@Phone", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@Fax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@Mobile", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PCAddress", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@CityID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PBox", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@Zip", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@EMail", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@DiscountPriceType", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@DiscountPriceValue", SqlDbType.Float).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@FrmValueCust", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@CountryID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@SalemanID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@GroupNo", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@Notes1", SqlDbType.NText).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@Notes2", SqlDbType.NText).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@BarcodeNo", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@TaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PCType", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@Taxable", SqlDbType.Bit).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PCNameEng", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@IdnitityNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@TypeIdnitityNo", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PcStatus", SqlDbType.Bit).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PeriodID", SqlDbType.Int).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PCBulidNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PCExtraNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PCGroupVATNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@PCIDistrict", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            CMD.Parameters.Add("@SpecialOffersID", SqlDbType.Int).Direction = ParameterDirection.Input
            ' The row to update is identified by TxtCustomerID, so that box must still hold the
            ' loaded customer's ID when saving.
            CMD.Parameters(0).Value = TxtCustomerID.Text
            CMD.Parameters(1).Value = TxtCustomerNo.Text
            CMD.Parameters(2).Value = ModBaiscData.BranchID
            CMD.Parameters(3).Value = TxtCustomerNameArb.Text
            CMD.Parameters(4).Value = TxtCustomerContactArb.Text
            CMD.Parameters(5).Value = TxtPhone.Text
            CMD.Parameters(6).Value = TxtFax.Text
            CMD.Parameters(7).Value = TxtMobile.Text
            CMD.Parameters(8).Value = TxtCustomerAddressArb.Text
            If CmbCity.Text = "" Then
                CMD.Parameters(9).Value = DBNull.Value
            Else
                CMD.Parameters(9).Value = CmbCity.SelectedValue
            End If
            CMD.Parameters(10).Value = TxtPOBox.Text
            CMD.Parameters(11).Value = TxtZip.Text
            CMD.Parameters(12).Value = TxtEmail.Text
            CMD.Parameters(13).Value = TxtAccountNo.Text
            CMD.Parameters(14).Value = CmbPrice.SelectedIndex
            CMD.Parameters(15).Value = Val(TxtDiscountCash.Text)
            CMD.Parameters(16).Value = 0
            If CmbCountry.Text = "" Then
                CMD.Parameters(17).Value = DBNull.Value
            Else
                CMD.Parameters(17).Value = CmbCountry.SelectedValue
            End If
            If CmbNameSalesman.Text.Trim <> "" Then
                CMD.Parameters(18).Value = CmbNameSalesman.SelectedValue
            Else
                CMD.Parameters(18).Value = 0
            End If
            CMD.Parameters(19).Value = CmbCustomerGroup.SelectedValue
            CMD.Parameters(20).Value = TxtNotes.Text
            CMD.Parameters(21).Value = ""
            CMD.Parameters(22).Value = Val(TxtBarcodeNo.Text)
            CMD.Parameters(23).Value = TxtTaxNo.Text
            CMD.Parameters(24).Value = CmbType.SelectedIndex
            CMD.Parameters(25).Value = ChAddTax.Checked
            CMD.Parameters(26).Value = TxtCustomerNameEng.Text
            CMD.Parameters(27).Value = TxtIdnitityNo.Text
            CMD.Parameters(28).Value = CmbTypeDif.SelectedValue
            If CmbStats.SelectedIndex = 0 Then
                CMD.Parameters(29).Value = True
            Else
                CMD.Parameters(29).Value = False
            End If
            CMD.Parameters(30).Value = 0
            CMD.Parameters(31).Value = TxtBulidNo.Text
            CMD.Parameters(32).Value = TxtSubNo.Text
            CMD.Parameters(33).Value = TxtGroupVatNo.Text
            CMD.Parameters(34).Value = TxtDist.Text
            CMD.Parameters(35).Value = Me.CmbSpecialOffers.SelectedIndex
            Dim Ro As Integer = CMD.ExecuteNonQuery()
            Clsmain.SaveAllTransfer("تعديل عميل", 12, 1, TxtCustomerNo.Text, ModBaiscData.BranchID)

            If Ro > 0 Then
                TxtCustomerNo.ReadOnly = True
                BTNENABLEDTRUE()
                ' FillCom reloads the list, so the selected position is saved first and restored
                ' afterwards. Setting it back raises SelectedIndexChanged when the index changes,
                ' which reloads the customer through ShowBranches; the same customer ends up
                ' selected only if its position in the list did not move.
                Dim D As Integer = LisBSearch.SelectedIndex
                FillCom()
                LisBSearch.SelectedIndex = D
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        CMD.Dispose()
        CN.Close()
    End Sub

    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        BTNUPDATERECORD()
    End Sub
    ''' <summary>
    ''' Editing needs a loaded customer number. Without permission 581 the user must pass
    ''' FrmConfimPasswordPIN, and a P of 0 from that dialog cancels; only after that are X set and
    ''' the buttons switched.
    ''' </summary>
    Sub BTNUPDATERECORD()
        If TxtCustomerNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectEditN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        If Not ClsPer.HasPermission(PermissionString, 581) Then
            Dim n As New Classes.FrmConfimPasswordPIN
            n.ShowDialog()
            If n.P = 0 Then
                Exit Sub
            End If
        End If

        X = True
        BtnEnableFalse()
    End Sub

    Private Sub BtnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()
    End Sub
    ''' <summary>
    ''' Discards unsaved edits by re-reading the customer currently selected in the list from the
    ''' database.
    ''' </summary>
    Sub BTNUNDORECORD()
        BTNENABLEDTRUE()
        TxtCustomerNo.ReadOnly = True
        ShowBranches(LisBSearch.SelectedValue)

    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Close()
    End Sub

    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        DELETEDRECORD()
    End Sub
    ''' <summary>
    ''' Each shortcut runs its action only when the matching toolbar button is enabled, so the
    ''' keyboard follows the same state as the buttons. Enter is turned into Tab to move between
    ''' fields. No path assigns a return value, so the function returns False and the key is never
    ''' reported as handled.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
        If keyData = Keys.F8 Then
            If Me.BtnDelete.Enabled Then
                DELETEDRECORD()
            Else
                Exit Function
            End If
        End If
        '================ Print ============================
        If keyData = Keys.F4 Then
            If Me.BtnPrint.Enabled Then
                BTNPRINTED()
            Else
                Exit Function
            End If
        End If
        ' ================ New ICON =============================
        If keyData = Keys.F2 Then
            If Me.BtnNew.Enabled Then
                BTNADDRECORD()
            Else
                Exit Function
            End If
        End If
        ' ============ Undo ICON =============================
        If keyData = (Keys.F6) Then
            If Me.BtnUndo.Enabled Then
                BTNUNDORECORD()
            Else
                Exit Function
            End If
        End If
        ' ================= Edit ICON  ============================
        If (keyData = Keys.F3) Then
            If Me.BtnEdit.Enabled Then
                BTNUPDATERECORD()
            Else
                Exit Function
            End If
        End If
        ' ========== Save ICON =============================
        If keyData = (Keys.F5) Then
            If Me.BtnSave.Enabled Then
                BTNSAVEANDUPDATERECORD()
            Else
                Exit Function
            End If
        End If
        ' ========== Archive =============================
        If keyData = Keys.F11 Then
            If Me.BtnArchive.Enabled Then
                BTNARCHIVERECORED()
            Else
                Exit Function
            End If
        End If
        If keyData = Keys.Escape Then
            If Me.BtnExit.Enabled Then
                Me.Close()
            Else
                Exit Function
            End If
        End If
    End Function
    ''' <summary>
    ''' Deletion asks for confirmation first and checks permission 581, or the PIN dialog, only
    ''' after Yes. R receives the dialog result converted to text and is compared with vbYes, whose
    ''' value matches DialogResult.Yes.
    ''' </summary>
    Sub DELETEDRECORD()
        If TxtCustomerNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectDeleteN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        Dim R As String
        R = MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
        If R = vbYes Then
            If Not ClsPer.HasPermission(PermissionString, 581) Then
                Dim n As New Classes.FrmConfimPasswordPIN
                n.ShowDialog()
                If n.P = 0 Then
                    Exit Sub
                End If
            End If
            Dim CN As New SqlConnection()
            CN.ConnectionString = SqlConstring
            CN.Open()
            Dim CMD As New SqlCommand()
            CMD.Connection = CN
            CMD.CommandType = CommandType.Text
            Try

                ' Only rows with FrmValueCust = 0 are deleted; for any other row th is 0, and
                ' nothing further happens and no message is shown.
                CMD.CommandText = "Delete from dbo.ProviderCustomers   where  ProviderCustomerID =@ProviderCustomerID And FrmValueCust=0"
                CMD.Parameters.AddWithValue("@ProviderCustomerID", TxtCustomerID.Text)
                Dim th As Integer = CMD.ExecuteNonQuery
                If th > 0 Then
                    ' Only after a row is actually removed are the audit entry written, the linked
                    ' account number deleted, the form cleared and the list reloaded. Any
                    ' exception shows the generic NotDeleteN text rather than the error message.
                    Clsmain.SaveAllTransfer("حذف عميل", 12, 2, TxtCustomerNo.Text, ModBaiscData.BranchID)
                    Clsmain.DeleteAccountNo(TxtAccountNo.Text)
                    CLEARDATA()
                    FillCom()
                End If
            Catch ex As Exception
                MessageBox.Show(Clsmain.GetMsg("NotDeleteN"), Clsmain.GetMsg("HeaderRepN"))
            End Try
            CMD.Dispose()
            CN.Close()
        End If
    End Sub

    ''' <summary>
    ''' Any error while loading the selected customer is ignored, so changing the selection never
    ''' shows a message.
    ''' </summary>
    Private Sub LisBSearch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LisBSearch.SelectedIndexChanged
        Try
            ShowBranches(LisBSearch.SelectedValue)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads one customer by ID into the controls. It is declared as a Function with no return type
    ''' or value, so it returns Nothing and is used only for its effects.
    ''' </summary>
    Function ShowBranches(ByVal ValueID As String)



        Dim ConnectionSel As New SqlConnection
        Try
            ConnectionSel.ConnectionString = SqlConstring
            Dim CMDSel As New SqlCommand
            CMDSel.Connection = ConnectionSel
            ConnectionSel.Open()

            ' Uses the same FrmValueCust = 0 filter as the delete; if no row matches, the controls
            ' keep their previous values, but the balance and branch refresh below still run.
            CMDSel.CommandText = "Select * from ProviderCustomers where ProviderCustomerID =@ProviderCustomerID And FrmValueCust=0"
            CMDSel.Parameters.AddWithValue("@ProviderCustomerID", ValueID)
            Dim Red As SqlDataReader = CMDSel.ExecuteReader

            If Red.Read Then
                TxtCustomerID.Text = Red("ProviderCustomerID").ToString
                TxtCustomerNo.Text = Red("ProviderCustomerCode").ToString
                TxtCustomerNameArb.Text = Red("PCName").ToString
                TxtCustomerNameEng.Text = Red("PCNameEng").ToString
                TxtCustomerContactArb.Text = Red("PCPerson").ToString
                TxtCustomerAddressArb.Text = Red("PCAddress").ToString
                TxtFax.Text = Red("Fax").ToString
                TxtAccountNo.Text = Red("AccID").ToString
                TxtMobile.Text = Red("Mobile").ToString
                TxtEmail.Text = Red("EMail").ToString
                TxtZip.Text = Red("Zip").ToString
                TxtPOBox.Text = Red("PBox").ToString
                TxtPhone.Text = Red("Phone").ToString
                ' Val turns a NULL or empty discount into 0; for example, "" becomes 0 and "7.5"
                ' becomes 7.5.
                TxtDiscountCash.Text = Val(Red("DiscountPriceValue").ToString)
                TxtNotes.Text = Red("Notes1").ToString
                TxtBarcodeNo.Text = Red("BarcodeNo").ToString
                ' Country is selected before FillCity runs, and the city only after it; keep that
                ' order when changing how cities are filled.
                CmbCountry.SelectedValue = Red("CountryID").ToString
                FillCity()
                CmbCity.SelectedValue = Red("CityID").ToString
                CmbNameSalesman.SelectedValue = Val(Red("SalemanID").ToString)
                CmbCustomerGroup.SelectedValue = Val(Red("GroupNo").ToString)
                ' Val turns a NULL DiscountPriceType into 0, so loading continues with the first
                ' price type selected.
                CmbPrice.SelectedIndex = Val(Red("DiscountPriceType").ToString)
                TxtTaxNo.Text = Red("TaxNo").ToString
                ' The Taxable text is converted implicitly to Boolean. A NULL column gives "",
                ' which cannot be converted, so the exception skips all remaining fields as well
                ' as ShowDataBalance and FillBranchCustomer.
                ChAddTax.Checked = Red("Taxable").ToString
                CmbType.SelectedIndex = Val(Red("PCType").ToString)
                TxtIdnitityNo.Text = Red("IdnitityNo").ToString
                CmbTypeDif.SelectedValue = Val(Red("TypeIdnitityNo").ToString)
                TxtBulidNo.Text = Red("PCBulidNo").ToString
                TxtSubNo.Text = Red("PCExtraNo").ToString
                TxtGroupVatNo.Text = Red("PCGroupVATNo").ToString
                TxtDist.Text = Red("PCIDistrict").ToString
                CmbSpecialOffers.SelectedIndex = Val(Red("SpecialOffersID").ToString)
                ' CBool of "True" or "False" picks status index 0 for True and 1 for False, the
                ' reverse of the mapping used when saving; empty text throws and ends the load as
                ' above.
                If Not CBool(Red("PcStatus").ToString) Then
                    CmbStats.SelectedIndex = 1
                Else
                    CmbStats.SelectedIndex = 0

                End If
            End If

            ' The Finally closes the connection again when an exception skips this line; closing
            ' an already closed SqlConnection has no effect.
            Red.Close()
            ConnectionSel.Close()
            ShowDataBalance()
            FillBranchCustomer()
        Catch ex As Exception

        Finally
            ConnectionSel.Close()
        End Try
    End Function

End Class
