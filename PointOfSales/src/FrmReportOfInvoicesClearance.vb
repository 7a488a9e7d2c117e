' Lists invoice rows (FrmValue 9 and 10) and discount voucher rows for the current financial year
' and branch, filtered by number range, date range, tax invoice type, document type, clearance
' status and upload status. From the list the user can open a document, export its stored XML or
' launch the clearance sender. FillGridSearch1 clears the shared DataSet Tb and loads invoices
' into its ViewAllInvoice table. FillGridSearch2 then appends voucher rows under the same column
' aliases and binds the grid, so the two must run in that order. Both read their filters straight
' from the form's controls.
Imports Classes
Imports System.Data.SqlClient
Public Class FrmReportOfInvoicesClearance
    Dim Clsmain As New Classes.ClsClasses
    Dim ClsCom As New Classes.ClsCompanyInfo
    ''' <summary>
    ''' Holds the single ViewAllInvoice table that both searches fill and the grid shows. Tb.Clear
    ''' empties its rows but keeps the table object, so a grid bound earlier keeps showing refilled
    ''' rows.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder

    Private Sub FrmReportOfInvoicesClearance_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' PermissionString is read here and used later by SetThisFormPermissions when the form is
        ' shown.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        CmbTypeApproved.SelectedIndex = 0
        FillComboBoxes()
        CmbTypeDoc.SelectedIndex = 0
        ' The defaults are: document type index 0 (both invoice kinds plus vouchers), and index 2
        ' on the approval and send boxes, which restricts the list to rows not yet cleared and not
        ' yet uploaded.
        CmbTypeApproved.SelectedIndex = 2
        CmbTypeSend.SelectedIndex = 2
        ' If the financial year start cannot be read or converted to a date, the error is ignored
        ' and DTFrom keeps its previous value.
        Try
            Dim bgeint As Date = Clsmain.GetEnter4("FinancialYear", "BeginingFYGr", "FinancialID", FinancialID)
            DTFrom.Text = bgeint
        Catch ex As Exception
        End Try

    End Sub
    Sub FillComboBoxes()
        Dim ds As New DataSet
        Dim sql As String
        sql = "SELECT TypeInvoiceCode,TypeInvoiceVatArb,TypeInvoiceVatEng FROM InvoiceSubType"
        Clsmain.filldataset(CmbTypeInvoice, ds, sql, "1")
        ' A SelectedValue of 0 means no tax type filter; both searches test for 0 before adding
        ' the InvoiceTypeTax condition.
        CmbTypeInvoice.SelectedValue = "0"
    End Sub
    ''' <summary>
    ''' Adds all five parameters on every call, even when the built WHERE text does not use some of
    ''' them. Values go in as text; the number bounds are converted by CAST in the SQL.
    ''' </summary>
    Private Sub AddSearchParameters(ByVal selectCommand As SqlCommand)
        selectCommand.Parameters.AddWithValue("@FromNo", TxtFromNo.Text)
        selectCommand.Parameters.AddWithValue("@ToNo", TxtToNo.Text)
        selectCommand.Parameters.AddWithValue("@DateFrom", DTFrom.Text)
        selectCommand.Parameters.AddWithValue("@DateTo", DTTo.Text)
        selectCommand.Parameters.AddWithValue("@TypeInv", Convert.ToString(CmbTypeInvoice.SelectedValue))
    End Sub
    Private Sub FillGridSearch1()
        Dim DlgWait As New FrmPleaseWait
        ' DoEvents lets the wait dialog paint before the query blocks the UI thread.
        DlgWait.Show()
        Application.DoEvents()
        Try
            Dim searchstr As String = " And BranchID in (" & BranchID + ")"
            ' With both numbers given, the range is inclusive; for example From 100 and To 150
            ' match InvoiceID 100 through 150. From alone means an exact match, and To alone is
            ' ignored.
            If TxtFromNo.Text <> "" And TxtToNo.Text <> "" Then
                searchstr = searchstr & " And InvoiceID  BETWEEN CAST(@FromNo AS bigint) AND CAST(@ToNo AS bigint)"
            ElseIf TxtFromNo.Text <> "" Then
                searchstr = searchstr & " And InvoiceID  = CAST(@FromNo AS bigint)"
            End If

            ' The date range is applied only when neither date box reads just its "/  /"
            ' separators.
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                searchstr = searchstr & " And DateGr  BETWEEN @DateFrom AND @DateTo"
            End If

            If CmbTypeInvoice.SelectedValue = 0 Then
            Else
                searchstr = searchstr & " And InvoiceTypeTax = @TypeInv"
            End If
            ' Index 0 takes both invoice kinds (9 and 10), 1 only 9 and 2 only 10. Any higher
            ' index filters on FrmValue -1 instead of 9 or 10.
            If CmbTypeDoc.SelectedIndex = 0 Then
                searchstr = searchstr & "  And FrmValue in (9,10)"
            ElseIf CmbTypeDoc.SelectedIndex = 1 Then
                searchstr = searchstr & "  And FrmValue=9"
            ElseIf CmbTypeDoc.SelectedIndex = 2 Then
                searchstr = searchstr & "  And FrmValue=10"
            Else
                searchstr = searchstr & "  And FrmValue=-1"
            End If
            ' On the approval and send boxes, index 0 adds no condition, 1 keeps 'True' rows and 2
            ' keeps 'False' rows.
            If CmbTypeApproved.SelectedIndex = 1 Then
                searchstr = searchstr & "  And ClearanceStatus='True'"
            ElseIf CmbTypeApproved.SelectedIndex = 2 Then
                searchstr = searchstr & "  And ClearanceStatus='False'"
            End If

            If CmbTypeSend.SelectedIndex = 1 Then
                searchstr = searchstr & "  And UploadGAZT='True'"
            ElseIf CmbTypeSend.SelectedIndex = 2 Then
                searchstr = searchstr & "  And UploadGAZT='False'"
            End If
            ' The localized captions from GetMsg are embedded as N'' literals. PayType 0 shows as
            ' cash and any other value as credit. FrmValue 9 gets the sales caption and every
            ' other value the return caption.
            Ad = New SqlDataAdapter("Select InvoiceCode,InvNo as InvoiceID,DateGr,TimeIN,Case when PayType =0 then N'" & Clsmain.GetMsg("Cash") & "'else N'" & Clsmain.GetMsg("Credit") & "' End as Type,NetInv,Case when FrmValue =9 then N'" & Clsmain.GetMsg("SalesInvoiceRecord") & "' else N'" & Clsmain.GetMsg("ReturnSalesInvoiceRecord") & "' End as Note,NotesGAZT,Case When ClearanceStatus='True' Then N'" & Clsmain.GetMsg("Done") & "' Else N'" & Clsmain.GetMsg("NotDone") & "' End as TypeAprov,FrmValue,PayType,ClearanceStatus,InvoiceTypeTax,UUID,InvHashXml,BranchCode,BranchID As BranID from dbo.ViewAllInvoice where FinancialID= " & FinancialID + " " & searchstr & " Order By BranchID,FrmValue,Cast(InvoiceID as int)", SqlConstring)
            AddSearchParameters(Ad.SelectCommand)
            cmd = New SqlCommandBuilder(Ad)
            ' Rows from the previous search are dropped here and only here; FillGridSearch2
            ' appends to whatever this leaves.
            Tb.Clear()
            Ad.Fill(Tb, "ViewAllInvoice")
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        Clsmain.DBOperation()
        DlgWait.Close()
    End Sub
    Private Sub FillGridSearch2()
        Try
            ' Voucher rows are added only for document type index 0 or 3, so indexes 1 and 2 show
            ' invoices alone.
            If CmbTypeDoc.SelectedIndex = 0 Or CmbTypeDoc.SelectedIndex = 3 Then
                Dim searchstr As String = " And BranchID in (" & BranchID + ")"
                If TxtFromNo.Text <> "" And TxtToNo.Text <> "" Then
                    searchstr = searchstr & " And VoucherCode  BETWEEN CAST(@FromNo AS bigint) AND CAST(@ToNo AS bigint)"
                ElseIf TxtFromNo.Text <> "" Then
                    searchstr = searchstr & " And VoucherCode  = CAST(@FromNo AS bigint)"
                End If
                If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                    searchstr = searchstr & " And DateGr  BETWEEN @DateFrom AND @DateTo"
                End If
                If CmbTypeInvoice.SelectedValue = 0 Then
                Else
                    searchstr = searchstr & " And InvoiceTypeTax = @TypeInv"
                End If

                If CmbTypeApproved.SelectedIndex = 1 Then
                    searchstr = searchstr & "  And ClearanceStatus='True'"
                ElseIf CmbTypeApproved.SelectedIndex = 2 Then
                    searchstr = searchstr & "  And ClearanceStatus='False'"
                End If
                If CmbTypeSend.SelectedIndex = 1 Then
                    searchstr = searchstr & "  And UploadGAZT='True'"
                ElseIf CmbTypeSend.SelectedIndex = 2 Then
                    searchstr = searchstr & "  And UploadGAZT='False'"
                End If
                ' Voucher columns are aliased to the invoice column names, and PayType is set to
                ' the constant 0, so the rows merge into the same DataTable and grid columns. Only
                ' rows with FrmValueVoucher 2 and TypeDoc 1 are taken.
                Ad = New SqlDataAdapter("Select VoucherID as InvoiceCode,VouNo as InvoiceID,DateGr as DateGr,DateVoucher as TimeIN,N'" & Clsmain.GetMsg("Discount") & "' as Type,VoucherTotal as NetInv,N'" & Clsmain.GetMsg("CustomerDiscountVouchers") & "' as Note,NotesGAZT,Case When ClearanceStatus='True' Then N'" & Clsmain.GetMsg("Done") & "' Else N'" & Clsmain.GetMsg("NotDone") & "' End as TypeAprov,FrmValue,0 as PayType,ClearanceStatus,InvoiceTypeTax,UUID,InvHashXml,BranchCode,BranchID As BranID from dbo.ViewAllVouchers_VouchersDetails where FinancialID= " & FinancialID + " and FrmValueVoucher=2 and TypeDoc=1 " & searchstr & " Order By BranchID,Cast(VoucherCode as int)", SqlConstring)
                AddSearchParameters(Ad.SelectCommand)
                cmd = New SqlCommandBuilder(Ad)
                Ad.Fill(Tb, "ViewAllInvoice")
                ' This is the only place the grid gets its DataSource. A refresh that skips this
                ' branch still updates the grid through the table object it is already bound to.
                DGVINVOICE.DataSource = Tb.Tables("ViewAllInvoice")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' Renumbers every non-new row from 1 on each add, so the Sr column stays 1..n after any fill
    ''' or append.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim sr As Integer = 1
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If Not row.IsNewRow Then
                    row.Cells("Sr").Value = sr
                    sr += 1
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub
    Private Sub MoveRow()
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                DGVINVOICE.CurrentCell = DGVINVOICE.Item("InvoiceID", DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Close()
    End Sub
    Private Sub BtnClearance_Click(sender As Object, e As EventArgs) Handles BtnClearance.Click
        CleananceInvoice()
    End Sub
    ''' <summary>
    ''' Proceeds only when ConnectToInternet returns True. If a form named FrmSendInvoicesClearance
    ''' is already open, that form is brought forward and nothing new is created.
    ''' </summary>
    Sub CleananceInvoice()
        If Clsmain.ConnectToInternet() = True Then
            For Each form As Form In Application.OpenForms
                If form.Name.Equals("FrmSendInvoicesClearance") Then
                    form.BringToFront() ''this will bring the form to the top of all forms.
                    Exit Sub
                End If
            Next
            Dim Frm As FrmSendInvoicesClearance = New FrmSendInvoicesClearance
            Frm.TypeBranID = BranchID
            Frm.TypeInv = CmbTypeInvoice.SelectedValue
            ' Index 1 maps to 9, 2 to 10 and 3 to 11. Index 0 leaves TypeDoc as the new form sets
            ' it.
            If CmbTypeDoc.SelectedIndex = 1 Then
                Frm.TypeDoc = 9
            ElseIf CmbTypeDoc.SelectedIndex = 2 Then
                Frm.TypeDoc = 10
            ElseIf CmbTypeDoc.SelectedIndex = 3 Then
                Frm.TypeDoc = 11
            End If
            ' ShowDialog is modal, so the list is refreshed only after the sender form closes.
            Frm.ShowDialog()
            FillGridSearch1()
            FillGridSearch2()
        Else
            MessageBox.Show("There is no internet connection", Clsmain.GetMsg("HeaderRepN"))
        End If
    End Sub
    ''' <summary>
    ''' Matches this form's MDI children by type name, ignoring case. The first match is activated
    ''' and restored if minimized, and the function returns True when a match is found.
    ''' </summary>
    Private Function ISMDIChiled(ByVal MDIChildFromName As String) As Boolean
        Dim RetValue As Boolean = False
        For Each f As Form In Me.MdiChildren
            If TypeName(f).ToUpper = MDIChildFromName.ToUpper Then
                RetValue = True
                f.Activate()
                If f.WindowState = FormWindowState.Minimized Then
                    f.WindowState = FormWindowState.Normal
                End If
                Exit For
            End If
        Next
        Return RetValue
    End Function

    ''' <summary>
    ''' Matches MDI children by Name, ignoring case. It shows and raises the first match and returns
    ''' True when one is found.
    ''' </summary>
    Private Function NOtOpen(ByVal frm As String) As Boolean
        NOtOpen = False
        For Each c As Form In Me.MdiChildren
            If UCase(c.Name) = UCase(frm) Then
                NOtOpen = True
                c.Show()
                c.BringToFront()
                Exit For
            End If
        Next
    End Function
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.F7 Then
            ' In a single-line If, both calls after Then depend on BtnShow.Enabled, so F7
            ' refreshes only when the Show button is usable.
            If BtnShow.Enabled Then FillGridSearch1() : FillGridSearch2()
        End If
        If keyData = Keys.F4 Then
            If BtnExportXml.Enabled Then ExportXml()
        End If
        If keyData = Keys.F5 Then
            If BtnClearance.Enabled Then CleananceInvoice()
        End If
        ' No Return is reached, so the function yields False and every key still goes on to normal
        ' handling.
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function

    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        Try
            If DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString <> "" Then
                ' Documents open only for rows whose BranchCode equals BranchCodeNo. Rows from
                ' other branches do nothing on double-click.
                If DGVINVOICE.CurrentRow.Cells("BranchCode").Value.ToString = BranchCodeNo Then
                    If Val(DGVINVOICE.CurrentRow.Cells("FrmValue").Value.ToString) = 9 Then
                        Dim newMDIChild9 As New FrmSalesInvoices
                        ' The width from GetSizeWForm is applied only when it is not "0".
                        If Clsmain.GetSizeWForm("Sales") <> "0" Then
                            newMDIChild9.Width = Clsmain.GetSizeWForm("Sales")
                        End If
                        newMDIChild9.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString))
                        newMDIChild9.MdiParent = Me.MdiParent
                        newMDIChild9.Show()
                    ElseIf Val(DGVINVOICE.CurrentRow.Cells("FrmValue").Value.ToString) = 10 Then
                        Dim newMDIChild11 As New FrmReturnSalesInvoices
                        If Clsmain.GetSizeWForm("Sales") <> "0" Then
                            newMDIChild11.Width = Clsmain.GetSizeWForm("Sales")
                        End If
                        newMDIChild11.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString))
                        newMDIChild11.MdiParent = Me.MdiParent
                        newMDIChild11.Show()
                    ElseIf Val(DGVINVOICE.CurrentRow.Cells("FrmValue").Value.ToString) = 17 Then
                        Dim newMDIChild11 As New Accounting.FrmDiscountVouchers
                        If Clsmain.GetSizeWForm("Vou") <> "0" Then
                            newMDIChild11.Width = Clsmain.GetSizeWForm("Vou")
                        End If
                        newMDIChild11.GetTypeAddj(0, Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString))
                        newMDIChild11.MdiParent = Me.MdiParent
                        newMDIChild11.Show()
                    End If
                End If

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Handling DataError keeps the grid from showing its default error dialog for bad cell values.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        FillGridSearch1()
        FillGridSearch2()
    End Sub

    Private Sub TxtFromNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtToNo.KeyPress, TxtFromNo.KeyPress
        ' Allows Enter (13), NUL (0), Backspace (8) and digits, and blocks every other key in both
        ' number boxes.
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub FrmReportOfInvoicesClearance_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        FillGridSearch1()
        FillGridSearch2()
        ' Permissions are applied before the year and device checks, so Clearance ends up enabled
        ' only if permission, year flag and device name all allow it.
        SetThisFormPermissions()
        ' The year flag is compared with the text "False". Any other value leaves the button as
        ' the permission check set it.
        If Clsmain.GetEnter2("FinancialYear", "ClearnanceZacat") = "False" Then
            BtnClearance.Enabled = False
        Else
            ' Clearance stays enabled only on the machine whose name matches the branch's
            ' DeviceName setting (saved by FrmCreateCSR), whatever the letters' case.
            If UCase(Clsmain.GetEnter4("SettingZacat", "DeviceName", "BranchID", BranchID)) <> My.Computer.Name.ToUpper Then
                BtnClearance.Enabled = False
            End If
        End If
    End Sub
    Private Sub SetThisFormPermissions()
        Dim Perm As New Classes.ClsPermissions
        BtnShow.Enabled = Perm.HasPermission(PermissionString, 864)
        BtnClearance.Enabled = Perm.HasPermission(PermissionString, 865)
    End Sub

    ''' <summary>
    ''' Colours the TypeAprov cell by comparing it with the same GetMsg("Done") text the queries
    ''' wrote. Green means done and every other value red. Errors such as a missing row are
    ''' swallowed.
    ''' </summary>
    Private Sub DGVINVOICE_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        Try
            If DGVINVOICE.Rows(e.RowIndex).Cells("TypeAprov").Value = Clsmain.GetMsg("Done") Then
                DGVINVOICE(DGVINVOICE.Columns("TypeAprov").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.BackColor = Color.Green
            Else
                DGVINVOICE(DGVINVOICE.Columns("TypeAprov").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.BackColor = Color.Red
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnExportXml_Click(sender As Object, e As EventArgs) Handles BtnExportXml.Click
        ExportXml()
    End Sub
    Sub ExportXml()
        Try
            Dim TypeInvS As String = ""
            Dim encodedString As String = ""
            ' The row's FrmValue selects the stored XML source and the file name tag: 9 gives
            ' "In", 10 gives "Re", and 17 reads AllVouchers by VoucherID and gives "Cr". Any other
            ' value leaves encodedString empty, so nothing is exported.
            If DGVINVOICE.CurrentRow.Cells("FrmValue").Value.ToString = "9" Then
                TypeInvS = "In"
                encodedString = Clsmain.GetEnter6("AllInvoices", "Invoicexml", "InvoiceCode", DGVINVOICE.CurrentRow.Cells("InvoiceCode").Value, "FrmValue", "9")
            ElseIf DGVINVOICE.CurrentRow.Cells("FrmValue").Value.ToString = "10" Then
                TypeInvS = "Re"
                encodedString = Clsmain.GetEnter6("AllInvoices", "Invoicexml", "InvoiceCode", DGVINVOICE.CurrentRow.Cells("InvoiceCode").Value, "FrmValue", "10")

            ElseIf DGVINVOICE.CurrentRow.Cells("FrmValue").Value.ToString = "17" Then
                TypeInvS = "Cr"
                encodedString = Clsmain.GetEnter6("AllVouchers", "Invoicexml", "VoucherID", DGVINVOICE.CurrentRow.Cells("InvoiceCode").Value, "FrmValueVoucher", "2")
            End If
            If encodedString <> "" Then
                ' Loads company data for the row's branch so that CompVatNo can start the file
                ' name.
                ClsCom.GetCompanyInfo(DGVINVOICE.CurrentRow.Cells("BranID").Value.ToString)
                ' The stored XML is Base64 text; it is decoded to bytes and then read as UTF-8.
                Dim decodedBytes() As Byte = Convert.FromBase64String(encodedString)
                Dim decodedString As String = System.Text.Encoding.UTF8.GetString(decodedBytes)
                Dim TimeSplit = Split(DGVINVOICE.CurrentRow.Cells("DateGr").Value.ToString, "/")
                Dim TimeSplit2 = Split(DGVINVOICE.CurrentRow.Cells("TimeIN").Value.ToString, ":")
                Dim InvoiceTypeTax As String = DGVINVOICE.CurrentRow.Cells("InvoiceTypeTax").Value.ToString
                ' The name joins the VAT number, the DateGr parts split on "/" and run together,
                ' then "T" with hour and minute and a fixed "00" for seconds. A TimeIN of 14:30
                ' gives T143000. After that come the type tag and InvoiceTypeTax, the branch code
                ' and the invoice number.
                Dim TimeInvText As String = "C:\InvoiceXml\" & ClsCom.CompVatNo & "_" & TimeSplit(0) & TimeSplit(1) & TimeSplit(2) & "T" & TimeSplit2(0) & TimeSplit2(1) & "00_" & TypeInvS & "-" & InvoiceTypeTax & "_" & DGVINVOICE.CurrentRow.Cells("BranchCode").Value.ToString & "_" & DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString & ".Xml"
                Dim fileStarted As System.IO.StreamWriter
                Dim FileSys As System.IO.FileStream = Nothing

                Dim filename As String = "C:\InvoiceXml"
                If Not System.IO.Directory.Exists(filename) Then
                    System.IO.Directory.CreateDirectory(filename)
                End If
                ' A missing file is created empty, and an existing one is deleted. Either way,
                ' AppendText then writes the decoded XML into a fresh file.
                If Not System.IO.File.Exists(TimeInvText) Then
                    Try
                        FileSys = System.IO.File.Create(TimeInvText)
                        FileSys.Dispose()
                    Catch ex As Exception

                    End Try
                Else
                    Try
                        My.Computer.FileSystem.DeleteFile(TimeInvText)
                    Catch ex As Exception

                    End Try
                End If
                fileStarted = System.IO.File.AppendText(TimeInvText)
                ' WriteLine adds a line break after the XML text.
                fileStarted.WriteLine(decodedString)
                fileStarted.Dispose()
                fileStarted.Close()
                ' Shows the saved path, then opens a fixed web address in the default browser.
                MessageBox.Show(TimeInvText, Clsmain.GetMsg("HeaderRepN"))
                Dim url As String = "https://sandbox.zatca.gov.sa/Compliance"
                System.Diagnostics.Process.Start(url)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub
End Class
