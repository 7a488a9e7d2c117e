' Shows the detail lines of every invoice with FrmValue 29 and BookMark 'True' for the POS table
' number in LblSiteNo, within the current branch and financial year. The user enters a serial
' number per line through an on-screen keyboard, saves the serial numbers back, and prints the
' lines through a Crystal report. On Shown, FillGridAdjuSite loads the shared table Tb and binds
' it to the grid, then FillData adds unit and group values. Saving writes each row's SerialNo and
' reloads the grid. Printing queries the database again and uses NameCompany, which is built once
' on Load.
Imports Classes
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Public Class FrmGuestsSalesInvoicesLocalPos
    Private Clsmain As New ClsClasses
    Private Ad As SqlDataAdapter
    Private cmd As SqlCommandBuilder
    ''' <summary>
    ''' Tb is cleared and refilled on each reload, so the grid stays bound to the same DataTable
    ''' object.
    ''' </summary>
    Private Tb As New DataTable
    Private NameCompany As String = "", Report As ReportDocument = New ReportDocument
    Private Sub FrmGuestsSalesInvoicesLocalPos_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Arabic keeps the designed right-to-left layout; only English mirrors the panels.
        If currentLanguage = "ar-Sa" Then
        ElseIf currentLanguage = "en-Us" Then
            Call flipflop()
        End If
        Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
        ' NameCompany is the company's Arabic name, a line break, then the name of the branch
        ' whose code is BranchID; printing passes it as report parameter Per1.
        NameCompany = Clsmain.GetEnter2("CompanyInformation", "CINameArb") & vbCrLf & Clsmain.GetEnter4("BranchsAndWarehouse", "BWBrWaName", "BWCode", BranchID)
    End Sub
    ''' <summary>
    ''' Mirrors each direct child of each form-level Panel horizontally: the new Left is panel width
    ''' minus (old Left plus width). For example, in a 500-wide panel a 100-wide child at Left 20
    ''' moves to Left 380.
    ''' </summary>
    Public Sub flipflop()
        For Each ctrl As Control In Controls
            Dim rltv As Control
            rltv = ctrl
            rltv = Nothing
            If TypeOf ctrl Is Panel Then
                For Each child As Control In ctrl.Controls
                    With child
                        .Location = New Point(CInt(Val(ctrl.Width - (child.Left + child.Width))), child.Top)
                    End With
                Next
            End If
        Next
        DGVINVOICE.RightToLeft = RightToLeft.No
    End Sub

    Private Sub FrmGuestsSalesInvoicesLocalPos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The grid query filters on LblSiteNo.Text, so the label must hold the table number before
        ' the form is shown.
        Call FillGridAdjuSite()
    End Sub

    Private Sub DGVINVOICE_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            ' Only SerialNo cells open the keyboard dialog. DataKeyBordEn is set before the dialog
            ' opens, and the typed text comes back through DataKeyBord. An empty result leaves the
            ' cell unchanged.
            If e.ColumnIndex = DGVINVOICE.Columns("SerialNo").Index Then
                Dim frmtextbox As New FrmKeyBored
                DataKeyBordEn = 1
                frmtextbox.ShowDialog()
                If DataKeyBord <> "" Then
                    DGVINVOICE.CurrentRow.Cells("SerialNo").Value = DataKeyBord
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Handling this event stops the grid from showing its default data-error dialog.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch ex As Exception
            ex.ToString()
        End Try

    End Sub
    ''' <summary>
    ''' F5 saves, F4 prints and Escape closes, each only while its button is enabled. The function
    ''' returns False, so the keys also go on to normal processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.F5 Then
            If BtnSave.Enabled Then Call BTNSAVEANDUPDATERECORD()
        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled Then Call BTNPRINTSITE()
        End If
        If keyData = Keys.Escape Then
            If BtnExit.Enabled Then Me.Close()
        End If
    End Function

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        Call BTNSAVEANDUPDATERECORD()
    End Sub
    ''' <summary>
    ''' Uses one connection and one command for all rows, clearing the parameters per row. Each grid
    ''' row updates only the SerialNo of the detail record with the same ID. A null serial is
    ''' written as an empty string because of the &amp; "".
    ''' </summary>
    Private Sub BTNSAVEANDUPDATERECORD()
        Dim ret As Integer
        Dim conne As New System.Data.SqlClient.SqlConnection
        conne.ConnectionString = SqlConstring
        conne.Open()
        Dim cmde As New System.Data.SqlClient.SqlCommand
        cmde.Connection = conne
        cmde.CommandType = CommandType.Text
        For Each Dgv As DataGridViewRow In DGVINVOICE.Rows
            If Not Dgv.IsNewRow Then
                cmde.Parameters.Clear()
                cmde.CommandText = "Update AllInvoicesDetails set SerialNo=@SerialNo Where  ID=@ID"
                cmde.Parameters.AddWithValue("@SerialNo", CStr(Dgv.Cells("SerialNo").Value & ""))
                cmde.Parameters.AddWithValue("@ID", Dgv.Cells("ID").Value)
                ret = cmde.ExecuteNonQuery()
            End If
        Next
        cmde.Dispose()
        conne.Close()
        ' Reloading re-sorts the grid by the new serials and recomputes the group labels.
        FillGridAdjuSite()
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Copies UnitID into the unit combo column. It also numbers runs of rows that share a
    ''' SerialNo. With serials A, A, B, the rows get G:1, blank, G:2. Rows with empty serials before
    ''' the first non-empty one get no label, because PRODUCTID starts empty.
    ''' </summary>
    Private Sub FillData()
        Dim COUNTP As Integer = 0
        Dim PRODUCTID As String = ""
        For Each Dgv As DataGridViewRow In DGVINVOICE.Rows
            If Not Dgv.IsNewRow Then
                Dgv.Cells("CmbUnitD").Value = Dgv.Cells("UnitID").Value
            End If
            If PRODUCTID <> CStr(Dgv.Cells("SerialNo").Value & "") Then
                COUNTP = COUNTP + 1
                Dgv.Cells("GNo").Value = "G:" + CStr(COUNTP)
            End If
            PRODUCTID = CStr(Dgv.Cells("SerialNo").Value & "")
        Next
    End Sub

    ''' <summary>
    ''' Renumbers column S from 1 over all non-new rows on every add, so the numbers stay
    ''' contiguous.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim xJ As Integer = 1
            For Each Dgv As DataGridViewRow In DGVINVOICE.Rows
                If Not Dgv.IsNewRow Then
                    Dgv.Cells("S").Value = xJ
                    xJ = xJ + 1
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FillGridAdjuSite()
        ' The item name comes from a subquery aliased to the grid column name CmbItemNameD. GNo is
        ' an empty placeholder that FillData fills. Serials sort as text, so "10" comes before
        ' "9", and FillData relies on equal serials being adjacent.
        Ad = New SqlDataAdapter("Select ID,ItemID, (select ItemName from Items where Items.ItemID=AllInvoicesDetails.ItemID) as CmbItemNameD,UnitID,WarehouseID,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails, DiscountDetails , TaxDetails , NetDetails, CostPrice, OtherPrice,'' as GNo, SerialNo, TaxPerItem,  ProductItem from AllInvoicesDetails where  InvoiceCode in (Select InvoiceCode from AllInvoices where BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=29 and BookMark='True' and TablePosNo=@TablePosNo and TablePosNo<>0 and ProductItem='0') Order By CAST([SerialNo] as NVARCHAR(max))", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
        Ad.SelectCommand.Parameters.AddWithValue("@FinancialID", FinancialID)
        Ad.SelectCommand.Parameters.AddWithValue("@TablePosNo", LblSiteNo.Text)
        cmd = New SqlCommandBuilder(Ad)
        Tb.Clear()
        Ad.Fill(Tb)
        Tb.Clear()
        Ad.Fill(Tb)
        DGVINVOICE.DataSource = Tb
        Call FillData()
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        Call BTNPRINTSITE()
    End Sub
    Public Sub BTNPRINTSITE()
        Try
            ' With no table number, nothing is printed.
            If LblSiteNo.Text = "" Then Exit Sub
            Dim CashierFooterD As String = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "CashierFooter")
            Dim stSQL As String = ""
            Dim cnNwId As SqlConnection = New SqlConnection()
            cnNwId.ConnectionString = SqlConstring
            Dim dsInvoices As Reports.DSReport = New Reports.DSReport()
            ' Uses the same filters and ordering as the grid query, but reads through the combined
            ' invoice view.
            stSQL = "Select * from ViewAllInvoice_InvoiceDetails where ProductItem='0' and  BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=29 and BookMark='True' and TablePosNo=@TablePosNo and TablePosNo<>0 Order By CAST([SerialNo] as NVARCHAR(max))"
            Dim sqlAdInvoices As SqlDataAdapter = New SqlDataAdapter(stSQL, cnNwId)
            sqlAdInvoices.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            sqlAdInvoices.SelectCommand.Parameters.AddWithValue("@FinancialID", FinancialID)
            sqlAdInvoices.SelectCommand.Parameters.AddWithValue("@TablePosNo", LblSiteNo.Text)
            dsInvoices.Clear()
            sqlAdInvoices.Fill(dsInvoices, "ViewAllInvoice_InvoiceDetails")
            ' Fetches one company row. Branch phone and fax are appended to the company's, the
            ' branch image replaces the company image when it is not null, and the branch VAT
            ' number is used unless it is an empty string.
            stSQL = "SELECT CompanyCode,CountryID,CityID,Phone +' - '+ (Select BWPhone from BranchsAndWarehouse where BWCode=@BranchID) as Phone,Fax +' - ' +(Select BWFax from BranchsAndWarehouse where BWCode=@BranchID) as Fax,Emails,PBox,Case when (Select BWImage from BranchsAndWarehouse where BWCode=@BranchID) IS NOT Null then (Select BWImage from BranchsAndWarehouse where BWCode=@BranchID) else CIImage End  as CIImage,CityNameArb,CityNameEng,CINameArb,CINameEng as CINameEng,CIAddressEng,CConNameEng,CConNameArb,CIAddressArb,Case When (Select BWVatNo from BranchsAndWarehouse where BWCode=@BranchID)='' then CIVATNo else (Select BWVatNo from BranchsAndWarehouse where BWCode=@BranchID) End as CIVATNo FROM ViewCompanyData"
            Dim sqlAdViewCompany As SqlDataAdapter
            sqlAdViewCompany = New SqlDataAdapter(stSQL, cnNwId)
            sqlAdViewCompany.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            sqlAdViewCompany.Fill(dsInvoices, "ViewCompanyData")
            Dim ReportNamePath As String = ""
            ' Picks the report file by language. Any other language leaves the path empty, so Load
            ' fails and the error is shown in a message box.
            If currentLanguage = "ar-Sa" Then
                ReportNamePath = Application.StartupPath + "\SalesInvoicesCashDetialsTemp.rpt"
            ElseIf currentLanguage = "en-Us" Then
                ReportNamePath = Application.StartupPath + "\SalesInvoicesCashDetialsTempEng.rpt"
            End If
            Report.Load(ReportNamePath)
            Report.SetDataSource(dsInvoices)
            ' Per is set to 0, Per1 to the company and branch text, and Per2 to the cashier footer
            ' read from the registry.
            paramFields = Report.DataDefinition.ParameterFields
            SetParameter(paramFields, "Per", 0)
            SetParameter(paramFields, "Per1", NameCompany)
            SetParameter(paramFields, "Per2", CashierFooterD)
            ' Prints only when a cashier printer name is stored in the registry: one collated
            ' copy, with 0, 0 meaning all pages. Otherwise nothing is printed or previewed.
            If Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printcashier") <> "" Then
                Report.PrintOptions.PrinterName = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printcashier")
                Report.PrintToPrinter(1, True, 0, 0)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
