' Sets up and drives a form for job-order return invoices: on Load it applies the stored
' background colour, fills lookup combo boxes in the language held in currentLanguage (mirroring
' panel layouts for English), and reads the branch tax flag, system settings and local currency
' into shared module variables. On Shown it loads the user's permissions, fills the invoice list
' with documents of FrmValue 31, and opens either the invoice named in DocNoR or the last record,
' then clears DocNoR and ItemDocRNo. Closing needs confirmation while BtnSave is enabled. State is
' shared through module-level variables such as BranchID, SqlConstring, Price3D and BranchProTax.
Imports System.Data.SqlClient
Imports System.Resources
Imports BasicData.ModBasicData
Imports Classes.ModClasses
Imports EInvoiceZatca.BillInvoice
Imports PointOfSales.ModPointOfSales
Imports Reports
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class FrmReturnInvoiceJobOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks only while BtnSave is enabled, and any answer but Yes cancels the close; if anything
    ''' throws, the exception is swallowed and the form closes.
    ''' </summary>
    Private Sub FrmReturnInvoiceJobOrder_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            If BtnSave.Enabled Then
                Dim Stra As DialogResult = MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
                If Stra <> Windows.Forms.DialogResult.Yes Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors each control inside a Panel placed directly on the form, setting new Left = panel
    ''' width - (Left + Width). For example, a panel 800 wide holding a control at Left 10 and Width
    ''' 100 moves it to Left 690. Only one level is moved, so children of nested panels keep their
    ''' positions.
    ''' </summary>
    Sub flipflop()
        For Each ctrl As Control In Me.Controls
            With ctrl
                If TypeOf ctrl Is Panel Then
                    Dim contract As Panel = ctrl
                    For Each ctrl2 As Control In ctrl.Controls
                        With ctrl2
                            ctrl2.Location = New Point(CInt(Val(contract.Width - (ctrl2.Left + ctrl2.Width))), ctrl2.Top)
                        End With
                    Next
                End If
            End With
        Next
    End Sub
    Private Sub FrmReturnInvoiceJobOrder_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        BGCOLOR()
        LblBrCode.Text = BranchCodeNo
        LblBrCode1.Text = BranchCodeNo
        ' Only the exact strings "ar-Sa" and "en-Us" are matched; any other value leaves these
        ' four combo boxes unfilled and skips the mirroring.
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 1, CmbWare)
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCName", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
            Clsmain.FILLCOMBOBOX8("MainData", "MName", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 1, CmbWare)
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCNameEng", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
            Clsmain.FILLCOMBOBOX8("MainData", "MNameEng", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)
            flipflop()
        End If
        ' GetSetting must succeed before the grid is used, because it sets the decimal formats of
        ' the price columns; CmbTypeInvoice must already hold at least one item for index 0.
        GetBranchTaxable()
        GetSetting()
        Clsmain.SetAutoComplete(CmbItemNo, CmbItemName, BranchID)
        Call ClsCom.GetCompanyInfo(BranchID)
        FillComboBoxes()
        FillGridUnit()
        CmbTypeInvoice.SelectedIndex = 0
        GetCyrrency()
    End Sub
    Sub GetBranchTaxable()
        Try
            ' BranchProTax becomes 0 only when BWTaxable reads exactly "false"; any other text, or
            ' a failed lookup, gives 1.
            If Clsmain.GetEnter4("BranchsAndWarehouse", "BWTaxable", "BWCode", BranchID) = "false" Then
                BranchProTax = 0
            Else
                BranchProTax = 1
            End If
        Catch ex As Exception
            BranchProTax = 1
        End Try
    End Sub
    ''' <summary>
    ''' Only the first SettingSystem row is read; if the table is empty the globals keep their
    ''' earlier values, yet the column formats below are still applied from the current Price3D.
    ''' </summary>
    Sub GetSetting()
        Using con As New SqlClient.SqlConnection(SqlConstring)
            con.Open()
            Using CmdHo As New SqlCommand("SELECT * FROM SettingSystem", con)
                Using asmro As SqlDataReader = CmdHo.ExecuteReader
                    If asmro.Read Then
                        CalnderID = Val(asmro("TypeCalendarNo").ToString())
                        PriceSalesman = Val(asmro("SalesmanPrice").ToString())
                        PostDayNo = Val(asmro("DayNoEditInvoice").ToString())
                        ChangeUserNo = asmro("ChangeUserDoc").ToString
                        SelectCostCenterID = asmro("ChCostCenter").ToString
                        Price3 = asmro("PriceDeci").ToString
                        ' The decimal count is the length of the PriceDeci text minus 2, so a
                        ' five-character value gives 3 and the price columns use format "N3".
                        Price3D = Val(Len(Price3)) - 2
                    End If
                End Using
            End Using
        End Using
        DGVINVOICE.Columns("Price").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns("TaxDetails").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns("NetDetails").DefaultCellStyle.Format = "N" & Price3D
    End Sub
    ''' <summary>
    ''' Takes the first currency row with LocalOrForiegn = 0; with no such row, CurrName and
    ''' PartCurr stay unchanged.
    ''' </summary>
    Sub GetCyrrency()
        Using con As New SqlClient.SqlConnection(SqlConstring)
            con.Open()
            Using cmd23 As New SqlCommand("SELECT * FROM Currency where LocalOrForiegn=0", con)
                Using reader23 As SqlDataReader = cmd23.ExecuteReader
                    If reader23.Read Then
                        If currentLanguage = "ar-Sa" Then
                            CurrName = reader23("CurrencyName").ToString
                            PartCurr = reader23("CurrencyPart").ToString
                        ElseIf currentLanguage = "en-Us" Then
                            CurrName = reader23("CurrencyNameEng").ToString
                            PartCurr = reader23("CurrencyPartEng").ToString
                        End If
                    End If
                End Using
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Runs on every formatting pass, painting the "S" cell of the formatted row dark blue with
    ''' white text; any failure is ignored.
    ''' </summary>
    Private Sub DGVINVOICE_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        Try
            DGVINVOICE.Item(DGVINVOICE.Columns("S").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(11, 67, 123)
            DGVINVOICE.Item(DGVINVOICE.Columns("S").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.ForeColor = Color.White
        Catch ex As Exception
        End Try
    End Sub
    Sub BGCOLOR()
        Try
            Dim converter As New ColorConverter
            ' The colour text comes from SettingColor row ID 2; if it can't be converted, the form
            ' keeps its current BackColor.
            Me.BackColor = CType(converter.ConvertFromString(CStr(Clsmain.GetEnter4("SettingColor", "NameColor", "ID", "2"))), Color)
        Catch ex As Exception
        End Try
    End Sub
    Sub FillComboBoxes()
        Dim DT As New DataSet
        Dim sqo As String = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where  BranchID=" & BranchID & ""
        Clsmain.filldataset(CmbNameSalesman, DT, sqo, "2")
        CmbNameSalesman.SelectedValue = 0
        Dim DTR As New DataSet
        ' Cost centres are the branch's MainData rows with MFrmValue 5, minus any code that
        ' another such row lists as its PerNo, so only entries that no other cost centre points to
        ' are offered.
        sqo = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & " and MDCode Not In (Select PerNo from MainData where MFrmValue=5 and MBranchID=" & BranchID & " )"
        Clsmain.filldataset(CmbCostCenter, DTR, sqo, "2")
        CmbCostCenter.SelectedValue = 0
    End Sub
    Private Sub CmbCostCenter_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles CmbCostCenter.KeyUp
        ' Errors are skipped statement by statement, so a failing dialog or assignment never stops
        ' the key handling.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtNote.Focus()
            Case Keys.ControlKey
                Dim brh As New BasicData.FrmSearchData
                brh.Frm = "1"
                brh.ShowDialog()
                ' NOR "0" means nothing was chosen, so the current selection is kept; the dialog
                ' is disposed explicitly because ShowDialog leaves it alive.
                If brh.NOR <> "0" Then
                    CmbCostCenter.SelectedValue = brh.NOR
                End If
                brh.Dispose()
        End Select
    End Sub
    ''' <summary>
    ''' With an empty invoice number nothing changes. Otherwise DocmentPost is asked for the posting
    ''' number of this invoice under document type 31: a nonzero result puts that number in the
    ''' caption and enables BtnBrowseGaid, while zero shows "not posted" and disables it.
    ''' </summary>
    Sub PostGaid(ByVal UserIDR As String)
        Try
            If Not TxtInvoiceNo.Text = "" Then
                Dim Genral As String = Clsmain.DocmentPost(BranchID, FinancialID, TxtInvoiceNo.Text, 31)
                ' Genral is a string compared with the number 0, so VB converts it; non-numeric
                ' text throws and is swallowed by the Catch.
                If Not Genral = 0 Then
                    Text = Clsmain.GetMsg("RBookinInvoice") & " | " & Clsmain.GetMsg("PostInvoice") & " : " & Genral & " | " & Clsmain.GetMsg("UserName") & " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                    BtnBrowseGaid.Enabled = True
                Else
                    Text = Clsmain.GetMsg("RBookinInvoice") & " | " & Clsmain.GetMsg("NotPostInvoice") & " | " & Clsmain.GetMsg("UserName") & " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)
                    BtnBrowseGaid.Enabled = False
                End If
                LblGaidNo.Text = Genral
                LblUserNo.Text = UserIDR
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub FrmReturnInvoiceJobOrder_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Call ClsUser.GetDataUser(UserLoginID, BranchID)
        PermissionString = ClsUser.UserPermission
        PermissionStringAcc = ClsUser.UserPermissionAcc
        Call BTNENABLEDTRUE()
        Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "31", LisNo, DocNoR, PermissionString)
        ' A non-empty DocNoR asks for a specific invoice to be opened instead of the last one.
        If Not DocNoR.ToString() = "" Then
            LisNo.Text = DocNoR
            TxtID.Text = LisNo.SelectedValue
            ' Setting LisNo.Text selects an entry only if that code is in the list the user may
            ' see, so the match check and a non-empty ID confirm the invoice was found before
            ' loading it.
            If LisNo.Text.ToString() = DocNoR.ToString And Not TxtID.Text = "" Then
                GetInvoiceShow()
            Else
                MessageBox.Show(Clsmain.GetMsg("NotShowInvoie"), Clsmain.GetMsg("HeaderRepN"))
                Call BTNLASTRECORD()
            End If
        Else
            Call BTNLASTRECORD()
        End If
        ' Cleared so that a later opening of the form doesn't reopen the same document.
        DocNoR = ""
        ItemDocRNo = ""
        CmbNameCustomers.Enabled = False
    End Sub
    ''' <summary>
    ''' Steps run in order (ID, invoice data, record count, archived files); an exception in any
    ''' step silently skips the ones after it.
    ''' </summary>
    Sub GetInvoiceShow()
        Try
            TxtID.Text = LisNo.SelectedValue
            Call LoadDispayInvoices()
            Call Me.RecordCount()
            Call ArchiveFiles()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Moves to the previous record through the shared navigation routine.
    ''' </summary>
    Private Sub BtnPrevious_Click(sender As Object, e As EventArgs) Handles BtnPrevious.Click
        Call BTNPREVIETRECORD()
    End Sub
    ''' <summary>
    ''' Moves to the next record through the shared navigation routine.
    ''' </summary>
    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        Call BTNNEXTRECORD()
    End Sub
End Class
