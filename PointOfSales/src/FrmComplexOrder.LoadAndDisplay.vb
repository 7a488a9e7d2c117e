' Loads, displays and guards a form-value-25 order document on a Windows Forms screen. On load it
' fills the unit and warehouse lists in the current language, mirrors the layout for English and
' reads system settings. When shown, it loads the user's permission string and fills the document
' list, then opens the document requested through DocNoR or moves to the last record. Opening a
' document reads its header in LoadDispayInvoices, then FillGridAdju fills the detail grid and
' chains to FillGridMat and ADDTotal, after which button permissions and the closed-year lock are
' applied. TbD, TbR, Ad and cmd are form-level state shared by both grids.
Imports Classes
Imports System.Drawing
Imports System.Drawing.Imaging

Partial Public Class FrmComplexOrder
    Inherits System.Windows.Forms.Form

    Private Sub FrmComplexOrder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LblBrCode.Text = BranchCodeNo
        ' Only the exact values "ar-Sa" and "en-Us" are matched, and any other language leaves the
        ' unit and warehouse lists unfilled.
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 1, CmbWare)

        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 1, CmbWare)
            ' Only the English branch calls flipflop, so control positions are mirrored in that
            ' language alone.
            flipflop()
        End If
        'Fill Item No And Names In ComboBoxs
        Clsmain.SetAutoCompleteT(CmbItemNo, CmbItemName, "5", BranchID)
        ' Picks the first pay type so the combo is not blank before a record loads.
        CmbTypeInvoice.SelectedIndex = 0
        GetSetting()
    End Sub
    ''' <summary>
    ''' Reads just the first SettingSystem row, and if the table is empty CalnderID and ChangeUserNo
    ''' keep their earlier values; Val turns non-numeric calendar text into 0.
    ''' </summary>
    Public Sub GetSetting()
        Dim MySqlConnection As New SqlClient.SqlConnection
        MySqlConnection.ConnectionString = SqlConstring
        Dim MySqlCommand As New SqlClient.SqlCommand
        MySqlCommand.Connection = MySqlConnection
        MySqlConnection.Open()
        Try
            MySqlCommand.CommandText = "SELECT * FROM  SettingSystem"
            Dim dr As SqlClient.SqlDataReader = MySqlCommand.ExecuteReader()
            If dr.Read Then
                CalnderID = Val(dr.Item("TypeCalendarNo"))
                ChangeUserNo = dr.Item("ChangeUserDoc")
            End If
            MySqlCommand.Dispose()
            dr.Close()
        Finally
            MySqlConnection.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors positions horizontally: new X = container width − (left + width), so a 100-wide
    ''' control at left 20 on a 600-wide tab page moves to 480. Only controls on TabPages held
    ''' directly by top-level controls are moved, plus children of Panels sitting on those pages,
    ''' mirrored within the panel's width.
    ''' </summary>
    Public Sub flipflop()
        For Each c As Control In Me.Controls
            Dim s As Control = c
            s = Nothing
            For Each Ctrl As Control In c.Controls
                If TypeOf Ctrl Is TabPage Then
                    For Each subCtrl As Control In Ctrl.Controls
                        With subCtrl
                            Dim placement As Integer = Ctrl.Width - (subCtrl.Left + .Width)
                            .Location = New Point(Val(placement), .Top)
                        End With
                        If TypeOf subCtrl Is Panel Then
                            For Each p_subCtrl As Control In subCtrl.Controls
                                With p_subCtrl
                                    Dim placement As Integer = subCtrl.Width - (p_subCtrl.Left + .Width)
                                    .Location = New Point(Val(placement), .Top)
                                End With
                            Next
                        End If
                    Next
                End If
            Next
        Next
        ' The grid is set back to left-to-right after the layout is mirrored.
        DGVINVOICE.RightToLeft = RightToLeft.No
    End Sub
    ''' <summary>
    ''' The prompt appears only while BtnSave is enabled, and No is the default button; any answer
    ''' but Yes cancels the close.
    ''' </summary>
    Private Sub FrmComplexOrder_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If BtnSave.Enabled = True Then
            Dim d As String = MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
            If d = vbYes Then
            Else
                e.Cancel = True   ' this will cancel the close event
            End If
        End If
    End Sub
    Private Sub FrmComplexOrder_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The permission string must be loaded before the list is filled and before
        ' SetThisFormPermissions reads it during loading.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        BTNENABLEDTRUE()
        Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "25", LisNo, DocNoR, PermissionString)
        ' DocNoR is set beforehand through GetTypeAddj. The document opens only if selecting it
        ' gives the same text and a non-empty ID; otherwise a message is shown and the last record
        ' is loaded.
        If DocNoR.ToString <> "" Then
            LisNo.Text = DocNoR
            TxtID.Text = LisNo.SelectedValue
            If LisNo.Text.ToString = DocNoR.ToString And TxtID.Text <> "" Then
                GetInvoiceShow()
            Else
                MessageBox.Show(Clsmain.GetMsg("NotShowInvoie"), Clsmain.GetMsg("HeaderRepN"))
                BTNLASTRECORD()
            End If
        Else
            BTNLASTRECORD()
        End If
        ' Cleared so that showing the form again does not reopen the same document.
        DocNoR = ""   ' Clear DocNoR
    End Sub
    Public Sub GetInvoiceShow()
        Try
            ' Order matters: loading ends in SetThisFormPermissions, which re-enables buttons, so
            ' ArchiveFiles must come last to keep a closed year read-only. Any other exception ends
            ' the sequence without a message.
            TxtID.Text = LisNo.SelectedValue
            LoadDispayInvoices()
            RecordCount()
            ArchiveFiles()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' In a closed year the editing buttons are turned off, while Print and Find keep their
    ''' permission-based state.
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
    ''' Each button is enabled only when HasPermission grants its code in PermissionString, with 509
    ''' to 513 covering Find, New, Edit, Delete and Print.
    ''' </summary>
    Private Sub SetThisFormPermissions()

        BtnNew.Enabled = ClsPer.HasPermission(PermissionString, 510)
        BtnEdit.Enabled = ClsPer.HasPermission(PermissionString, 511)
        BtnDelete.Enabled = ClsPer.HasPermission(PermissionString, 512)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 513)
        BtnFind.Enabled = ClsPer.HasPermission(PermissionString, 509)

    End Sub
    ''' <summary>
    ''' Only DocNo is used: it is stored in DocNoR for FrmComplexOrder_Shown to open.
    ''' </summary>
    Public Function GetTypeAddj(ByVal Addj As String, ByVal DocNo As String)
        DocNoR = DocNo
    End Function
    ''' <summary>
    ''' Looks up the header by branch, financial period, form value 25 and the code in TxtID. When
    ''' no row matches, the header fields keep their old values but the grids are still refilled for
    ''' that code; any error is shown as a message.
    ''' </summary>
    Private Sub LoadDispayInvoices() 'TxtID.Text, BranchID
        Dim cnn7 As New SqlClient.SqlConnection
        Try
            Dim SqlTx As String = ""
            cnn7.ConnectionString = SqlConstring
            cnn7.Open()
            Dim Cmd7 As New SqlClient.SqlCommand
            Cmd7.Connection = cnn7
            Dim countBalance As Short = 0
            Cmd7.CommandText = "Select * from AllInvoices where BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=25 and InvoiceCode=@InvoiceCode"
            Cmd7.Parameters.AddWithValue("@BranchID", BranchID)
            Cmd7.Parameters.AddWithValue("@FinancialID", FinancialID)
            Cmd7.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
            Dim dr7 As SqlClient.SqlDataReader = Cmd7.ExecuteReader()
            If dr7.Read Then
                TxtID.Text = dr7.Item("InvoiceCode").ToString
                TxtInvoiceNo.Text = dr7.Item("InvoiceID").ToString
                ' PayType is converted to an index, so a value outside the combo's range raises an
                ' error that the Catch reports.
                CmbTypeInvoice.SelectedIndex = dr7.Item("PayType").ToString
                DTInvoice.Text = dr7.Item("DateGr").ToString
                TxtNote.Text = dr7.Item("Note").ToString
                TxtTime.Text = dr7.Item("TimeIN").ToString
                ' Val turns an empty or non-numeric order number into 0.
                TxtQutNo.Text = Val(dr7.Item("OrderPurchase").ToString)
                UserOldNo = dr7.Item("UserID").ToString
            End If
            dr7.Close()
            ' The reader is closed first; the grid loaders use their own adapters and connection
            ' string.
            FillGridAdju()
            SetThisFormPermissions()

        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        Finally
            cnn7.Close()
        End Try

    End Sub
    Private Sub FillGridAdju()
        Dim TEXTNID As String = ""
        If currentLanguage = "ar-Sa" Then
            TEXTNID = "ItemName"
        ElseIf currentLanguage = "en-Us" Then
            TEXTNID = "ItemNameEng"
        End If
        ' Ordinary lines are those with ProductItem='0'. When BatchNo is non-empty, the name gets
        ' " # " and the batch appended, so item "Bolt" with batch "B7" shows as "Bolt # B7".
        Ad = New SqlClient.SqlDataAdapter("Select ID,InvoiceCode,ItemID,Case When  BatchNo ='' then (Select " & TEXTNID & " from Items where Items.ItemID=AllInvoicesDetails.ItemID) else (select " & TEXTNID & " from Items where Items.ItemID=AllInvoicesDetails.ItemID) +' # '+ BatchNo end  as CmbItemNameD,UnitID,WarehouseID,BatchNo,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,TaxDetails,NetDetails,CostPrice,OtherPrice,OfferItem,ProductItem,SerialNo,NotesItem,TaxPerItem from AllInvoicesDetails where InvoiceCode =@InvoiceCode and ProductItem='0' Order By ID", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        ' The command builder ties update commands to this query, but FillGridMat replaces Ad and
        ' cmd, so after loading they point to the material query.
        cmd = New SqlClient.SqlCommandBuilder(Ad)
        ' Clearing first keeps rows from earlier documents from building up in TbD.
        TbD.Clear()
        Ad.Fill(TbD)
        DGVINVOICE.DataSource = TbD
        FillData()
        FillGridMat()
    End Sub
    Private Sub FillGridMat()
        Dim TEXTNID As String = ""
        Dim TEXWareID As String = ""
        Dim TEXUnitID As String = ""
        If currentLanguage = "ar-Sa" Then
            TEXTNID = "ItemName"
            TEXWareID = "Warehouse"
            TEXUnitID = "Unit"
        ElseIf currentLanguage = "en-Us" Then
            TEXTNID = "ItemNameEng"
            TEXWareID = "WarehouseEng"
            TEXUnitID = "UnitEng"
        End If
        ' Material rows are those with ProductItem<>'0'. The R-suffixed aliases keep their column
        ' names apart from the detail grid's.
        Ad = New SqlClient.SqlDataAdapter("Select ItemID as ItemIDR, Case When  BatchNo ='' then " & TEXTNID & "  else " & TEXTNID & "  +' # '+ BatchNo end  as ItemName,UnitID as UnitIDR," & TEXUnitID & " as Unit,WarehouseID as WarehouseIDR," & TEXWareID & " as Warehouse,BatchNo as BatchNoR,Quantity as QuantityR,QuantityFull as QuantityFullR,ProductItem as ProductItemR,OfferItem as OfferItemR from ViewAllInvoice_InvoiceDetails where InvoiceCode =@InvoiceCode and ProductItem<>'0'", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        cmd = New SqlClient.SqlCommandBuilder(Ad)
        TbR.Clear()
        Ad.Fill(TbR)
        DGVINVOICER.DataSource = TbR
        ' Totals are computed only after both TbD and TbR are filled.
        ADDTotal()
    End Sub
    ''' <summary>
    ''' Rebuilds TbR from the current detail grid rather than the database, calling GetMatrialsItems
    ''' with item, unit, quantity and warehouse for each row except the empty new-entry row, then
    ''' recomputes totals.
    ''' </summary>
    Private Sub FillPriceMatrila()
        TbR.Clear()
        If DGVINVOICE.Rows.Count > 0 Then
            For Each RowItem As DataGridViewRow In DGVINVOICE.Rows
                If Not RowItem.IsNewRow Then
                    GetMatrialsItems(RowItem.Cells("ItemID").Value, RowItem.Cells("UnitID").Value, RowItem.Cells("Quantity").Value, RowItem.Cells("WarehouseID").Value)
                End If
            Next
        End If
        ADDTotal()
    End Sub
End Class
