' Loads one item into the items form and moves between items through the LisNo list, whose
' selected value is an Items row ID. Every move goes through GetAccShow: it copies the selected ID
' to TxtID, ShowItem reads that row and refills the dependent grids, and RecordCount updates the
' position label and the navigation buttons. On show, the form loads the permission string, fills
' LisNo, and opens on the last item or on an item number set earlier through GetItemNo. Other
' routines read system settings, apply permissions and archive-year locking, mask tax for
' non-taxable branches and mirror tab page layouts.
Option Compare Text
Imports System.ComponentModel
Imports System
Imports System.Math
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlClient.SqlConnection
Imports BasicData.ModBaiscData
Imports System.Data.Common

Partial Public Class FrmItems
    Inherits System.Windows.Forms.Form

#Region "Define Variables"

#End Region

    ''' <summary>
    ''' Reads only the first SettingSystem row into form and module fields, then sets the number
    ''' format of the six price columns of DataGridViewU from the decimal count derived below. If
    ''' the query or any conversion throws, the catch also skips the column formatting.
    ''' </summary>
    Public Sub GetSetting()
        Try
            Using ConDatabase As New SqlConnection With {.ConnectionString = ModBaiscData.SqlConstring}
            Dim CmdSelect As New SqlCommand
            CmdSelect.Connection = ConDatabase
            ConDatabase.Open()
            CmdSelect.CommandText = "SELECT * FROM  SettingSystem"
            Dim RdrSelect As SqlDataReader = CmdSelect.ExecuteReader
            If RdrSelect.Read Then
                ItemAuto = RdrSelect("ItemSerail")
                ItemGroupAuto = RdrSelect("ItemSerialGroup")
                TaxPer = Val(RdrSelect("PerSalesTax"))
                ShowTax = RdrSelect("ChPriceTaxAdd")
                ExDayNo = Val(RdrSelect("ExpireDate"))
                ActiveBatchNo = RdrSelect("ActiveBatchNo")
                SerialBatchNo = RdrSelect("SerialBatchNo")
                ActiveExDate = RdrSelect("ActiveExpired")
                RequstQty = RdrSelect("ChRequsetQty")
                ModBaiscData.Price3 = RdrSelect("PriceDeci")
                ' The decimal count is the length of the PriceDeci text minus 2. A five-character
                ' value gives 3, so the columns below get the format "N3".
                ModBaiscData.Price3D = Val(Len(ModBaiscData.Price3)) - 2
            End If
            CmdSelect.Dispose()
            RdrSelect.Close()
            ConDatabase.Close()
            End Using
            DataGridViewU.Columns("UnitPriceCostOpen").DefaultCellStyle.Format = "N" & ModBaiscData.Price3D
            DataGridViewU.Columns("UnitPriceCost").DefaultCellStyle.Format = "N" & ModBaiscData.Price3D
            DataGridViewU.Columns("UnitWholePrice").DefaultCellStyle.Format = "N" & ModBaiscData.Price3D
            DataGridViewU.Columns("UnitMinSalesPrice").DefaultCellStyle.Format = "N" & ModBaiscData.Price3D
            DataGridViewU.Columns("UnitPriceAverage").DefaultCellStyle.Format = "N" & ModBaiscData.Price3D
            DataGridViewU.Columns("UnitSalesPrice").DefaultCellStyle.Format = "N" & ModBaiscData.Price3D
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Stores the item number in the module so that FrmItems_Shown can open on that item instead of
    ''' the last one.
    ''' </summary>
    Function GetItemNo(ByVal ItemNoR As String)
        ModBaiscData.ItemNo = ItemNoR
    End Function

    ''' <summary>
    ''' The permission string must be loaded before FILLCOMBOBOXORDERUSER4 uses it to fill LisNo.
    ''' BTNLASTRECORD then shows the last item by default.
    ''' </summary>
    Private Sub FrmItems_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ModBaiscData.PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", ModBaiscData.UserLoginID, "BranchID", ModBaiscData.BranchID)
        BTNENABLEDTRUE()
        Clsmain.FILLCOMBOBOXORDERUSER4("Items", "ItemID", "ID", LisNo, ModBaiscData.ItemNo, ModBaiscData.PermissionString)
        BTNLASTRECORD()
        ' A preset item number overrides the default selection. It is cleared afterwards so that a
        ' later opening of the form starts at the last item again.
        If Not ModBaiscData.ItemNo = "" Then
            LisNo.Text = ModBaiscData.ItemNo
            GetAccShow()
            ModBaiscData.ItemNo = ""
        End If
        Call SettingBranchTaxable()
    End Sub
    ''' <summary>
    ''' Option Compare Text makes the "false" comparison case-insensitive, so "False" also matches.
    ''' Nothing here re-enables the tax button or unmasks the tax amount for a taxable branch.
    ''' </summary>
    Sub SettingBranchTaxable()
        BranchTaxble = Clsmain.GetEnter4("BranchsAndWarehouse", "BWTaxable", "BWCode", ModBaiscData.BranchID)
        If BranchTaxble = "false" Then
            TxtTaxAmount.PasswordChar = "*"
            LblTaxbleBranch.Visible = True
            BtnVatItems.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Central refresh for every navigation path: the selected ID drives ShowItem, and RecordCount
    ''' runs after it so the buttons match the new position.
    ''' </summary>
    Sub GetAccShow()
        Try
            TxtID.Text = LisNo.SelectedValue
            Call ShowItem()
            Call RecordCount()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BTNFIRSTRECORD()
        LisNo.SelectedIndex = 0
        Call GetAccShow()
    End Sub
    ''' <summary>
    ''' Previous and next do no bounds check of their own. RecordCount disables these buttons at
    ''' either end of the list, which keeps the index in range.
    ''' </summary>
    Private Sub BTNPREVIETRECORD()
        LisNo.SelectedIndex = LisNo.SelectedIndex - 1
        Call GetAccShow()
    End Sub
    Private Sub BTNNEXTRECORD()
        LisNo.SelectedIndex = LisNo.SelectedIndex + 1
        Call GetAccShow()
    End Sub
    Private Sub BTNLASTRECORD()
        LisNo.SelectedIndex = LisNo.Items.Count - 1
        Call GetAccShow()
    End Sub
    Private Sub BtnPrevious_Click(sender As Object, e As EventArgs) Handles BtnPrevious.Click
        Call BTNPREVIETRECORD()
    End Sub
    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        Call BTNNEXTRECORD()
    End Sub
    Private Sub BtnLast_Click(sender As Object, e As EventArgs) Handles BtnLast.Click
        Call BTNLASTRECORD()
    End Sub
    ''' <summary>
    ''' Index 4 in a list of 10 shows position 5 of 10 and enables all four buttons. Index 0
    ''' disables First and Previous. Index 9 disables Next and Last.
    ''' </summary>
    Private Sub RecordCount()
        Try
            Dim CountRec As Integer
            Dim C1 As Boolean = False
            Dim C2 As Boolean = False
            Dim CurrentRec As Integer
            CountRec = LisNo.Items.Count
            CurrentRec = LisNo.SelectedIndex + 1
            RECORDSLABEL.Text = Clsmain.GetMsg("FromN") & CurrentRec.ToString & Clsmain.GetMsg("ToN") & CountRec.ToString
            If LisNo.SelectedIndex > 0 Then
                C1 = True
            End If
            If LisNo.SelectedIndex < LisNo.Items.Count - 1 Then
                C2 = True
            End If
            BtnFirst.Enabled = C1
            BtnPrevious.Enabled = C1
            BtnNext.Enabled = C2
            BtnLast.Enabled = C2
            ' An empty list leaves nothing to show, so the item fields are cleared instead.
            If CountRec = 0 Then
                Call CLEARDATA()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BtnFirst_Click(sender As Object, e As EventArgs) Handles BtnFirst.Click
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
    ''' An enabled Save button means an edit is in progress, so closing asks for confirmation first,
    ''' and answering No cancels the close.
    ''' </summary>
    Private Sub FrmItems_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not Me.BtnSave.Enabled Then Exit Sub
        Dim Did As String = MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
        If Did = vbYes Then
        Else
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' When FYear is set, every button that changes data is disabled. Navigation and printing stay
    ''' available.
    ''' </summary>
    Public Sub ArchiveFiles()
        If ModBaiscData.FYear = True Then
            BtnUndo.Enabled = False
            BtnSave.Enabled = False
            BtnNew.Enabled = False
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
            BtnDeleteAll.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Each button is enabled from one permission code. New and repeat share a code, and so do
    ''' delete and delete-all. Lacking a code makes the related price boxes read-only or masks them,
    ''' and nothing here reverses those changes.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        BtnRepetItem.Enabled = ClsPer.HasPermission(ModBaiscData.PermissionString, 125)
        BtnNew.Enabled = ClsPer.HasPermission(ModBaiscData.PermissionString, 125)
        BtnEdit.Enabled = ClsPer.HasPermission(ModBaiscData.PermissionString, 126)
        BtnDelete.Enabled = ClsPer.HasPermission(ModBaiscData.PermissionString, 127)
        BtnDeleteAll.Enabled = ClsPer.HasPermission(ModBaiscData.PermissionString, 127)
        BtnPrint.Enabled = ClsPer.HasPermission(ModBaiscData.PermissionString, 128)
        BtnVatItems.Enabled = ClsPer.HasPermission(ModBaiscData.PermissionString, 878)
        BtnStopItems.Enabled = ClsPer.HasPermission(ModBaiscData.PermissionString, 879)
        If Not ClsPer.HasPermission(ModBaiscData.PermissionString, 286) Then
            TxtCostOpen.ReadOnly = True
            TxtUAvaragePrice.ReadOnly = True
            TxtUCostSales.ReadOnly = True
        End If
        If Not ClsPer.HasPermission(ModBaiscData.PermissionString, 899) Then
            TxtUminPriceP.ReadOnly = True
            TxtUminPrice.ReadOnly = True
        End If
        If Not ClsPer.HasPermission(ModBaiscData.PermissionString, 900) Then
            TxtUWohPriceP.ReadOnly = True
            TxtUWohPrice.ReadOnly = True
        End If
        If Not ClsPer.HasPermission(ModBaiscData.PermissionString, 344) Then
            TxtCostOpen.PasswordChar = "*"
            TxtUAvaragePrice.PasswordChar = "*"
        End If
    End Sub
    ''' <summary>
    ''' While TxtItemNo is editable, the query loads unit rows stored under the item ID '-' rather
    ''' than under the typed number. Otherwise it loads the rows of the current item, ordered by
    ''' Qty.
    ''' </summary>
    Private Sub FillGridUnit()
        Dim Mainch As String = ""
        If ModBaiscData.currentLanguage = "ar-Sa" Then
            Mainch = "MName"
        ElseIf ModBaiscData.currentLanguage = "en-Us" Then
            Mainch = "MNameEng"
        End If
        If Not Me.TxtItemNo.ReadOnly Then
            Ad1 = New SqlDataAdapter("Select UnitID," & Mainch & " as CmbUnit,Qty,UnitPriceCostOpen,UnitPriceCost,UnitPriceAverage,UnitSalesPrice," & "UnitMinSalesPrice,UnitWholePrice,UnitBarcode,UnitDefaut from ViewUnits where ItemID=N'-' and BranchID=@BranchID order by Qty", ModBaiscData.SqlConstring)
        Else
            Ad1 = New SqlDataAdapter("Select UnitID," & Mainch & " as CmbUnit,Qty,UnitPriceCostOpen,UnitPriceCost,UnitPriceAverage,UnitSalesPrice," & "UnitMinSalesPrice,UnitWholePrice,UnitBarcode,UnitDefaut from ViewUnits where ItemID=@ItemID and BranchID=@BranchID order by Qty", ModBaiscData.SqlConstring)
            Ad1.SelectCommand.Parameters.AddWithValue("@ItemID", TxtItemNo.Text)
        End If
        Ad1.SelectCommand.Parameters.AddWithValue("@BranchID", ModBaiscData.BranchID)
        ' The command builder creates insert, update and delete commands for Ad1, so edits in Tb1
        ' can later be written back through the same adapter.
        cmd1 = New SqlCommandBuilder(Ad1)
        ' Tb1 is cleared before the fill so that rows from the previously shown item do not pile
        ' up.
        Tb1.Clear()
        Ad1.Fill(Tb1)
        DataGridViewU.DataSource = Tb1
    End Sub
    ''' <summary>
    ''' Loads the items joined to the current item under its selected main unit. Item and unit names
    ''' come from subqueries in the language chosen by currentLanguage.
    ''' </summary>
    Private Sub FillGridJoin()
        Try
            Dim ItemName As String = ""
            Dim NameMain As String = ""
            If ModBaiscData.currentLanguage = "ar-Sa" Then
                ItemName = "ItemName"
                NameMain = "MName"
            ElseIf ModBaiscData.currentLanguage = "en-Us" Then
                ItemName = "ItemNameEng"
                NameMain = "MNameEng"
            End If
            AdJ = New SqlDataAdapter("Select ItemID as ItemIDJ,(select " & ItemName & " from items where items.ItemID=ItemsJoin.ItemID) as CmbItemNameD," &
                     "UnitID as UnitIDJ,(select " & NameMain & " from MainData where MainData.MDCode=ItemsJoin.UnitID) as CmbUnitD,BatchNo as BatchNoJ,Quantity,HidePriceJoin,HidePriceMain " &
                     "from ItemsJoin where JoinItem =@JoinItem And JoinUnitID=@JoinUnitID", ModBaiscData.SqlConstring)
            AdJ.SelectCommand.Parameters.AddWithValue("@JoinItem", TxtItemNo.Text)
            AdJ.SelectCommand.Parameters.AddWithValue("@JoinUnitID", CmbUnitName.SelectedValue)
            cmdJ = New SqlCommandBuilder(AdJ)
            TbJ.Clear()
            AdJ.Fill(TbJ)
            DGVINVOICEJ.DataSource = TbJ
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Loads the alternative items of the current item, with their names in the current language,
    ''' into TbA. The command builder makes TbA updatable through AdA.
    ''' </summary>
    Private Sub FillGridAlter()
        Try
            Dim ItemName As String = ""
            If ModBaiscData.currentLanguage = "ar-Sa" Then
                ItemName = "ItemName"
            ElseIf ModBaiscData.currentLanguage = "en-Us" Then
                ItemName = "ItemNameEng"
            End If
            AdA = New SqlDataAdapter("Select ItemID as ItemIDA,(select " & ItemName & " from items where items.ItemID=ItemsAlternative.ItemID) as CmbItemNameAlter," &
                   "AlterNotes from ItemsAlternative where AlterItem =@AlterItem", ModBaiscData.SqlConstring)
            AdA.SelectCommand.Parameters.AddWithValue("@AlterItem", TxtItemNo.Text)
            cmdA = New SqlCommandBuilder(AdA)
            TbA.Clear()
            AdA.Fill(TbA)
            DGVINVOICEALTER.DataSource = TbA
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Copies each row's ColorID into ColorName and its SizeID into SizeName. The new-row
    ''' placeholder is skipped because it holds no saved values.
    ''' </summary>
    Private Sub FillData()
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.IsNewRow = False Then
                row.Cells("ColorName").Value = row.Cells("ColorID").Value
                row.Cells("SizeName").Value = row.Cells("SizeID").Value
            End If
        Next
    End Sub
    ''' <summary>
    ''' Mirrors the controls horizontally on tab pages that sit directly inside the form's top-level
    ''' controls. New Left = page width − (Left + Width), so a control at Left 20 with Width 100 on
    ''' a 500-wide page moves to Left 380. Running it twice restores the layout.
    ''' </summary>
    Sub flipflop()
        For Each ctrl As Control In Me.Controls
            For Each Tabctrl As Control In ctrl.Controls
                If TypeOf Tabctrl Is TabPage Then
                    For Each tpctrl As Control In Tabctrl.Controls
                        With tpctrl
                            .Location = New Point(Val(Tabctrl.Width - (tpctrl.Left + tpctrl.Width)), tpctrl.Top)
                        End With
                    Next
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Fills the form from the Items row whose ID is in TxtID, or clears the form when no row
    ''' matches. After the connection closes, the photo, the grids, the barcode and the movement
    ''' views are refreshed. These refreshes depend on TxtItemNo and CmbUnitName having been set
    ''' first.
    ''' </summary>
    Private Sub ShowItem()
        Try
            Using ConDatabase As New SqlConnection With {.ConnectionString = ModBaiscData.SqlConstring}
            Dim CmdSelect As New SqlCommand
            CmdSelect.Connection = ConDatabase
            If ConDatabase.State = ConnectionState.Closed Then
                ConDatabase.Open()
            End If
            CmdSelect.CommandText = "Select * from Items where  ID=@ID"
            CmdSelect.Parameters.AddWithValue("@ID", TxtID.Text)
            Dim RdrSelect As SqlDataReader = CmdSelect.ExecuteReader
            If RdrSelect.Read Then
                TxtItemNo.Text = RdrSelect("ItemID").ToString
                ' Val turns an empty or non-numeric code into 0 before CInt, so a missing group or
                ' unit code selects value 0 instead of throwing.
                CmbUnitName.SelectedValue = CInt(Val(RdrSelect("MDCodeUnit").ToString))
                TxtItemNameArb.Text = RdrSelect("ItemName").ToString
                TxtItemNameEng.Text = RdrSelect("ItemNameEng").ToString
                TxtManufactureNo.Text = RdrSelect("FactoryNo").ToString
                TxtExtraDate.Text = RdrSelect("OtherData").ToString
                TXTBarcode.Text = RdrSelect("Barcode").ToString
                TxtProfit.Text = Math.Round(Val(RdrSelect("ProfitSales").ToString), 2)
                TxtLocation.Text = RdrSelect("Location").ToString
                TxtWeight.Text = RdrSelect("IteWeight").ToString
                CmbGruopName.SelectedValue = CInt(Val(RdrSelect("MDCodeGroup").ToString))
                CmbCompany.SelectedValue = CInt(Val(RdrSelect("MDCodeGroup1").ToString))
                CmbGruopNameS.SelectedValue = CInt(Val(RdrSelect("MDCodeGroup2").ToString))
                CmbModeName.SelectedValue = CInt(Val(RdrSelect("MDCodeGroup5").ToString))
                CmbType.SelectedIndex = Val(RdrSelect("TypeItems").ToString)
                CmbStats.SelectedIndex = Val(RdrSelect("StatsItems").ToString)
                TxtTaxAmount.Text = Val(RdrSelect("AmountVan").ToString)
                CmbCategoriesVat.SelectedValue = RdrSelect("TaxCode").ToString
                ' The column text, such as "True", is converted to Boolean. A true value selects
                ' the first CmbNotes entry.
                If RdrSelect("StatusSerialNo").ToString Then
                    CmbNotes.SelectedIndex = 0
                Else
                    CmbNotes.SelectedIndex = 1
                End If
                ' The VAT category list is filled for the chosen tax code before the exemption
                ' reason is assigned, so the reason code can be found among the items.
                Call FillCmbCategoryVat(CmbCategoriesVat.SelectedValue)
                CmbTaxExempReason.SelectedValue = RdrSelect("ReasonCode").ToString
                ChFav.Checked = RdrSelect("FavoritesItems").ToString
            Else
                Call CLEARDATA()
            End If
            CmdSelect.Dispose()
            RdrSelect.Close()
            ConDatabase.Close()
            End Using
            Call SHOWPHOTO()
            Call FillGridUnit()
            Call FillGridWaBranch()
            Call FillGridJoin()
            Call FillGridAlter()
            Call ShowBarCode()
            Call ShowItemsMovement()

            ' FillData runs last, after all grids have been refilled.
            Call FillData()

        Catch ex As Exception
            ' Any failure while loading clears the form and shows the exception message.
            Call CLEARDATA()
            MessageBox.Show(ex.Message)
        End Try
    End Sub


End Class
