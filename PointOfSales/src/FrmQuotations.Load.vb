' Prepares the quotation form and governs how it opens, closes and shows prices. Load fills the
' unit, customer and warehouse lists in the active language and mirrors the layout for English. It
' also reads the branch tax flag, the system settings and the local currency, and sets the grid
' formats. Shown loads the user's permissions and the document list, then opens one of three
' things: a requested document, a new record filled from a purchase, or the last record. It then
' clears the shared request values. Closing asks for confirmation while Save is enabled, and grid
' formatting masks prices whenever PriceType has masked the price box.
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports EInvoiceZatca.API
Imports EInvoiceZatca.EInvoiceModel
Imports EInvoiceZatca.Base
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports Reports.FrmPrintA4
Imports Reports.FrmPrintA5
Imports Reports.FrmPrint1

Partial Public Class FrmQuotations
    Inherits System.Windows.Forms.Form

    Private Sub FrmQuotations_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        LblBrCode.Text = BranchCodeNo

        ' Only "ar-Sa" and "en-Us" are handled, and any other language value leaves these three
        ' lists unfilled and the layout unmirrored.
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCName", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 1, CmbWare)
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCNameEng", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 1, CmbWare)
            ' Mirroring runs only for English, after the lists are filled, so the controls are
            ' moved once per load.
            flipflop()
        End If
        GetBranchTaxable()
        ' GetSetting must run before the grid is used, because it sets the decimal formats of the
        ' price columns.
        GetSetting()

        Clsmain.SetAutoComplete(CmbItemNo, CmbItemName, BranchID)
        CmbPrice.SelectedIndex = 0
        CmbTypeInvoice.SelectedIndex = 0
        FillComboBoxes()
        FillGridUnit()
        GetCyrrency()

    End Sub

    Private Sub FrmQuotations_Shown(sender As Object, e As EventArgs) Handles Me.Shown


        ClsUser.GetDataUser(UserLoginID, BranchID)
        PermissionString = ClsUser.UserPermission
        PermissionStringAcc = ClsUser.UserPermissionAcc

        BTNENABLEDTRUE()

        ' Fills LisNo with the user's documents of this form value, filtered by the permission
        ' string loaded just above, so permissions must be read first.
        Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "8", LisNo, DocNoR, PermissionString)

        If DocNoR.ToString <> "" Then
            LisNo.Text = DocNoR
            ' Assigning Text selects the matching list entry, and TxtID then takes that entry's
            ' value.
            TxtID.Text = LisNo.SelectedValue

            ' If setting the text did not select the requested code, or no value came back, the
            ' document is not shown and the last record opens instead.
            If LisNo.Text.ToString = DocNoR.ToString And TxtID.Text <> "" Then
                GetInvoiceShow()
            Else
                MessageBox.Show(Clsmain.GetMsg("NotShowInvoie"), Clsmain.GetMsg("HeaderRepN"))
                BTNLASTRECORD()
            End If
        ElseIf PurchNo.ToString <> "" Then
            ' Order matters here: the last record is loaded first, then a blank record is started,
            ' and only then is it filled from the pending purchase.
            BTNLASTRECORD() : NEWRECORD() : FillPurchase()
        Else
            BTNLASTRECORD()
        End If
        ' The request values are shared, so they are cleared to keep a later opening of the form
        ' from reloading the same document or purchase.
        DocNoR = ""
        PurchNo = ""
        ItemDocRNo = ""


    End Sub

    Private Sub FrmQuotations_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Confirmation is asked only while Save is enabled, and any exception in this handler
            ' is swallowed so that closing goes ahead.
            If BtnSave.Enabled = True Then
                If MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) <> Windows.Forms.DialogResult.Yes Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    Sub GetCyrrency()
        Using SqlConnection As New SqlClient.SqlConnection(SqlConstring)
            SqlConnection.Open()
            ' Only the first row with LocalOrForiegn=0 is read, and if there is none, CurrName and
            ' PartCurr keep their earlier values.
            Using SqlCommand As New SqlClient.SqlCommand("SELECT * FROM Currency where LocalOrForiegn=0", SqlConnection)
                Using SqlDataReader As SqlClient.SqlDataReader = SqlCommand.ExecuteReader

                    If SqlDataReader.Read Then

                        If currentLanguage = "ar-Sa" Then
                            CurrName = SqlDataReader("CurrencyName").ToString
                            PartCurr = SqlDataReader("CurrencyPart").ToString
                        ElseIf currentLanguage = "en-Us" Then
                            CurrName = SqlDataReader("CurrencyNameEng").ToString
                            PartCurr = SqlDataReader("CurrencyPartEng").ToString
                        End If
                    End If

                End Using
            End Using
        End Using
    End Sub

    Sub GetBranchTaxable()
        Try
            ' Only the exact text "false" makes the branch non-taxable; any other value, or an
            ' exception from the lookup, sets BranchProTax to 1.
            If Clsmain.GetEnter4("BranchsAndWarehouse", "BWTaxable", "BWCode", BranchID) = "false" Then
                BranchProTax = 0
            Else
                BranchProTax = 1
            End If
        Catch ex As Exception
            BranchProTax = 1
        End Try

    End Sub

    Sub GetSetting()
        Using SqlConnection As New SqlClient.SqlConnection(SqlConstring)
            SqlConnection.Open()
            Using SqlCommand As New SqlClient.SqlCommand("SELECT * FROM SettingSystem", SqlConnection)
                Using SqlDataReader As SqlClient.SqlDataReader = SqlCommand.ExecuteReader

                    ' Only the first settings row is used, and without one the globals keep their
                    ' previous values.
                    If SqlDataReader.Read Then
                        CalnderID = Val(SqlDataReader("TypeCalendarNo").ToString)
                        PriceSalesman = Val(SqlDataReader("SalesmanPrice").ToString)
                        ChangeUserNo = SqlDataReader("ChangeUserDoc").ToString
                        SelectCostCenterID = SqlDataReader("ChCostCenter").ToString
                        Price3 = SqlDataReader("PriceDeci").ToString
                        ' The decimal count is the length of PriceDeci minus two. For example,
                        ' "0.000" has length 5, which gives 3 and the format "N3" below.
                        Price3D = Val(Len(Price3)) - 2
                        PrintBala = SqlDataReader("ShowBalanceCustomer").ToString
                        PrintBranch = SqlDataReader("PrintHeaderBranch").ToString

                    End If

                End Using
            End Using
        End Using
        DGVINVOICE.Columns("Price").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns("DiscountDetails").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns("TaxDetails").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns("NetDetails").DefaultCellStyle.Format = "N" & Price3D
    End Sub

    Public Sub FillComboBoxes()

        Dim DtS As New DataSet
        Dim sqlSelectS As String
        ' BranchID is concatenated into the query, so each list shows only this branch's rows.
        sqlSelectS = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where  BranchID=" & BranchID & ""
        Clsmain.filldataset(CmbNameSalesman, DtS, sqlSelectS, "2")
        CmbNameSalesman.SelectedValue = 0

        Dim Dt As New DataSet
        Dim sqlSelect As String
        ' Leaves out every code that appears as another entry's PerNo, so only entries that are no
        ' other entry's parent are offered as cost centers.
        sqlSelect = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & " and MDCode Not In (Select PerNo from MainData where MFrmValue=5 and MBranchID=" & BranchID & " )"
        Clsmain.filldataset(CmbCostCenter, Dt, sqlSelect, "2")
        CmbCostCenter.SelectedValue = 0

        Dim DtP As New DataSet
        Dim sqlSelectP As String
        ' Each display name joins the policy name with its payment count, for example "Name ( 3 )
        ' Pay", in both Arabic and English columns.
        sqlSelectP = "SELECT PolicyNo,PolicyNameArb + ' ( ' + CAST(PolicyPayCountNo as varchar(10)) + ' ) Pay'  As PA,PolicyNameEng + ' ( ' + CAST(PolicyPayCountNo as varchar(10)) + ' ) Pay'  As PE FROM PaymentPolicy"
        Clsmain.filldataset(CmbPolicy, DtP, sqlSelectP, "2")
        CmbPolicy.SelectedValue = 0


    End Sub

    ''' <summary>
    ''' Sets each control's left to container width minus (left + width). For example, in an
    ''' 800-wide container a control at left 10 that is 100 wide moves to 690. Only tab-page
    ''' children, panels inside them, and children of top-level panels are moved, and deeper nesting
    ''' is left as it was.
    ''' </summary>
    Sub flipflop() 'Sub to Right to left   
        For Each Ctl As Control In Me.Controls
            With Ctl
                For Each chilc As Control In Ctl.Controls
                    If TypeOf chilc Is TabPage Then
                        For Each shild As Control In chilc.Controls
                            With shild
                                .Location = New Point(Val(chilc.Width - (.Left + .Width)), .Top)
                                If TypeOf shild Is Panel Then
                                    For Each c As Control In shild.Controls
                                        With c
                                            .Location = New Point(Val(shild.Width - (.Left + .Width)), .Top)
                                        End With
                                    Next
                                End If
                            End With
                        Next
                    End If

                Next

                If TypeOf Ctl Is Panel Then
                    For Each c As Control In Ctl.Controls
                        With c
                            .Location = New Point(Val(Ctl.Width - (.Left + .Width)), .Top)
                        End With
                    Next
                End If
            End With
        Next
    End Sub

    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        ' Opening the item card is allowed only while the form is not in edit mode and the user
        ' holds permission 22, and it opens the item of the current row.
        If BtnSave.Enabled = False Then
            If ClsPer.HasPermission(PermissionString, 22) Then
                Dim frm As BasicData.FrmItems = New BasicData.FrmItems
                frm.MdiParent = Me.MdiParent
                frm.GetItemNo(DGVINVOICE.CurrentRow.Cells("ItemID").Value)
                frm.Show()
            End If
        End If
    End Sub

    Private Sub DGVINVOICE_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting


        Try
            If TxtPrice.PasswordChar = "*" Then
                ' Only the displayed text of Price and NetDetails is replaced, with asterisks of
                ' the same length, so the cell values underneath stay unchanged.
                If DGVINVOICE.Columns(e.ColumnIndex).Name.Equals("Price") Or DGVINVOICE.Columns(e.ColumnIndex).Name.Equals("NetDetails") Then
                    If e.Value IsNot Nothing Then
                        e.Value = New String("*", e.Value.ToString().Length)
                    End If
                End If
            End If

            ' Colors the S column cell on every formatting call. Exceptions, such as a header row
            ' index of -1, are caught so that painting continues.
            DGVINVOICE(DGVINVOICE.Columns("S").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(11, 67, 123)
            DGVINVOICE(DGVINVOICE.Columns("S").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.ForeColor = Color.White
        Catch ex As Exception

        End Try
    End Sub

    Sub PriceType()
        ' Price types 1 and 2 mask the amounts unless the user has permission 344. With that
        ' permission nothing is changed, so an earlier mask stays. Any other type clears the mask.
        If CmbPrice.SelectedIndex = 2 Or CmbPrice.SelectedIndex = 1 Then
            If ClsPer.HasPermission(PermissionString, 344) = True Then
            Else
                TxtPrice.PasswordChar = "*"
                TxtTotals.PasswordChar = "*"
                TxtNet.PasswordChar = "*"
                TxtNetItems.PasswordChar = "*"
            End If
        Else
            TxtPrice.PasswordChar = ""
            TxtTotals.PasswordChar = ""
            TxtNet.PasswordChar = ""
            TxtNetItems.PasswordChar = ""
        End If
    End Sub

End Class
