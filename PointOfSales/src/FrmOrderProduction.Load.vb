Imports System.Data.SqlClient
Partial Public Class FrmOrderProduction
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs the form setup in a fixed order. Combo sources are bound before the settings are read,
    ''' and the branch combo is set to the current branch only after its list has been filled.
    ''' </summary>
    Private Sub FrmOrderProduction_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '------------------
        Call BGCOLOR()
        LblBrCode.Text = BranchCodeNo
        ' The language code picks the Arabic or English name column for each lookup. Only the
        ' English branch mirrors the layout with flipflop.
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 1, CmbWare)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 0, CmbBranchName)
            ' Customers are loaded for the current BranchID only.
            Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCName", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 1, CmbWare)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 0, CmbBranchName)
            Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCNameEng", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
            Call flipflop()
        End If
        'Item Name & ItNo
        Clsmain.SetAutoCompleteT(CmbItemNo, CmbItemName, "4", BranchID) 'set item name autocomplate
        Clsmain.SetAutoComplete(CmbItemNoMr, CmbItemNameMr, BranchID) 'set item name autocomplate
        '--------------------
        FillComboBoxes()
        FillSubCost()
        GetSetting()
        Me.CmbTypeInvoice.SelectedIndex = 0
        CmbBranchName.SelectedValue = CInt(BranchID)

    End Sub
    ''' <summary>
    ''' Copies the first row of SettingSystem into shared globals. If the table has no rows, those
    ''' globals keep whatever values they already had.
    ''' </summary>
    Sub GetSetting()
        Dim SQLFORMS As New SqlConnection
        SQLFORMS.ConnectionString = SqlConString 'Server Connection
        Dim COMSETING As New SqlCommand
        COMSETING.Connection = SQLFORMS
        SQLFORMS.Open()
        COMSETING.CommandText = "SELECT * FROM  SettingSystem"
        Dim SETDATA2 As SqlDataReader
        SETDATA2 = COMSETING.ExecuteReader
        ' Only the first row is read, even if the table returns more.
        If SETDATA2.Read = True Then
            CalnderID = Val(SETDATA2("TypeCalendarNo"))
            PostDayNo = Val(SETDATA2("DayNoEditInvoice").ToString)
            ChangeUserNo = SETDATA2("ChangeUserDoc")
            SelectCostCenterID = SETDATA2("ChCostCenter") ''SelectCostCenterID Cost Center ID
            Price3 = SETDATA2("PriceDeci")
            ' Decimal places are taken from the length of the price pattern minus two. For
            ' example, a pattern of "0.00" has length 4, giving 2 and the grid format "N2".
            Price3D = Val(Len(Price3)) - 2
        End If
        COMSETING.Dispose()
        SETDATA2.Close()
        SQLFORMS.Close()
        ' These formats use Price3D, so they must be set after the reader has updated it.
        DGVINVOICEC.Columns("TotalDetailsC").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICEC.Columns("DiscountDetailsC").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICEC.Columns("NetDetailsC").DefaultCellStyle.Format = "N" & Price3D
    End Sub
    ''' <summary>
    ''' Sets the form colour from the colour name stored in SettingColor row 9. Any lookup or
    ''' conversion failure is ignored and leaves the default colour.
    ''' </summary>
    Sub BGCOLOR()
        Try
            Dim CONVERTER As New System.Drawing.ColorConverter
            Me.BackColor = CONVERTER.ConvertFromString(Clsmain.GetEnter4("SettingColor", "NameColor", "ID", "9"))
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The same DataSet is reused for all three combos. Each combo is bound to its own query, and
    ''' its selected value is then set to 0.
    ''' </summary>
    Sub FillComboBoxes()
        Dim ds As New DataSet
        Dim sql As String
        '---------------------Production Line status-------------------
        sql = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=12"
        Clsmain.filldataset(CmbStats, ds, sql, CStr("2"))
        CmbStats.SelectedValue = 0
        '--------------------------------------------------------------
        sql = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & ""
        Clsmain.filldataset(CmbCostCenter, ds, sql, CStr("2"))
        CmbCostCenter.SelectedValue = 0
        '------------------Main  Account ------------------------------
        sql = "SELECT DISTINCT CostValue,CostName,CostNameEng FROM CostProduction"
        Clsmain.filldataset(CmbMainAcc, ds, sql, CStr("2"))
        CmbMainAcc.SelectedValue = 0
        '---------------------------------
    End Sub
    ''' <summary>
    ''' Mirrors control positions for the left-to-right layout. Only controls directly inside a
    ''' TabPage, and controls inside a Panel on such a page, are moved. Controls nested any deeper
    ''' keep their positions.
    ''' </summary>
    Sub flipflop()

        Dim NEW4 As Control
        For Each NEW4 In Me.Controls
            Dim con As Control = NEW4
            con = Nothing
            For Each az As Control In NEW4.Controls
                If TypeOf az Is TabPage Then
                    For Each zc As Control In az.Controls
                        Dim dc As Control = zc
                        ' The new Left is the container width minus the control's right edge. For
                        ' example, a tab 800 wide holding a control at Left 100 with Width 200
                        ' moves it to Left 500.
                        dc.Location = New Point((Val(az.Width - (zc.Left + zc.Width))), zc.Top)
                        dc = Nothing
                        If TypeOf zc Is Panel Then
                            For Each xc As Control In zc.Controls
                                Dim nc As Control = xc
                                nc.Location = New Point((Val(zc.Width - (xc.Left + xc.Width))), xc.Top)
                                nc = Nothing
                            Next
                        End If
                    Next
                End If
            Next az
        Next
        ' The invoice grid is explicitly switched back to left-to-right.
        DGVINVOICE.RightToLeft = System.Windows.Forms.RightToLeft.No
    End Sub
    Private Sub FrmReturnSalesInvoices_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The close prompt appears only while the Save button is enabled. Its default button is
        ' No, so closing is cancelled unless the user picks Yes.
        If BtnSave.Enabled = True Then
            Dim X As String
            X = MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo,
                                MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
            If X = DialogResult.Yes Then
                '-------------------
            Else
                e.Cancel = True
            End If

        End If
    End Sub

    Private Sub FrmOrderProduction_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The permission string is loaded first because the invoice list below is filled with it.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        BTNENABLEDTRUE()
        ' Fills the document list with type 23 invoices for this branch.
        Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "23", LisNo, DocNoR, PermissionString)
        ' DocNoR names a document to open directly. If it is empty, the form opens on the last
        ' record instead.
        If DocNoR.ToString <> "" Then
            LisNo.Text = DocNoR
            TxtID.Text = LisNo.SelectedValue
            ' The document is shown only if the list accepted the requested number and it resolved
            ' to an ID. Otherwise the user is warned and the last record is shown.
            If LisNo.Text.ToString = DocNoR.ToString And TxtID.Text <> "" Then
                Call GetInvoiceShow()
            Else
                MessageBox.Show(Clsmain.GetMsg("NotShowInvoie"), Clsmain.GetMsg("HeaderRepN"))
                BTNLASTRECORD()
            End If
        Else
            Call BTNLASTRECORD()
        End If
        ' The request is cleared so a later opening of the form does not reopen the same document.
        DocNoR = ""

    End Sub
    ''' <summary>
    ''' Any error while loading is reported, and saving and editing are turned off for the partly filled form.
    ''' </summary>
    Sub GetInvoiceShow()
        Try
            TxtID.Text = LisNo.SelectedValue
            LoadDispayInvoices()
            RecordCount()
            ArchiveFiles()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
            BtnSave.Enabled = False
            BtnEdit.Enabled = False
        End Try
    End Sub
    ''' <summary>
    ''' When FYear is set, every editing and navigation-to-new button is disabled. Because it runs
    ''' after loading, it overrides any buttons enabled earlier.
    ''' </summary>
    Sub ArchiveFiles()
        If FYear = True Then
            BtnUndo.Enabled = False
            BtnSave.Enabled = False
            BtnNew.Enabled = False
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
        End If
    End Sub
End Class
