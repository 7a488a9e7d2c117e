' Builds a report of incoming or outgoing stock documents from ViewAllInvoice for the current
' BranchID and FinancialID. The user can filter by document number range, date range, direction,
' pay type, reference number and salesman. On load the filter combos are filled; on Shown the
' first search runs, then the user's permission string is read and the Show and Print buttons are
' enabled from it. FillGridSearch fills the shared DataSet Tb, binds it to DGVINVOICE and appends
' a separator row and a total row. BTNPRINTED hands that same Tb to the report classes. The
' CmbTypeEdit index steers the pay-type list, the FrmValue filter, the reference column and which
' detail form a double-click opens.
Imports System.Data.SqlClient
Imports Classes

Public Class FrmReportOutStocks
    Dim Clsmain As New ClsClasses
    ''' <summary>
    ''' Shared result set: FillGridSearch fills it, SumTotal and ADDTotal read and extend it, and
    ''' BTNPRINTED prints it, so a print always reflects the last search.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    Dim adjuR As String = ""
    Private Sub FrmReportEditAdjustment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The start date comes from the stored setting "D"; the end date keeps whatever the
        ' designer gave it.
        DTFrom.Text = Clsmain.GetSetting("D")
        FillComboBoxes()
        ' With no direction chosen, index 1 is the default, which filters on FrmValue=4 and uses
        ' the outgoing captions.
        If CmbTypeEdit.Text = "" Then
            CmbTypeEdit.SelectedIndex = 1
        End If
        FillPayTypeCombo()
    End Sub
    Public Sub FillPayTypeCombo()
        ' The previous pay-type position is kept so switching direction keeps the same kind of
        ' filter; both lists have four entries, so an index of 2 stays 2, while the initial -1
        ' falls back to 0 (all).
        Dim prevIndex As Integer = CmbPayType.SelectedIndex
        CmbPayType.Items.Clear()
        ' Item order is significant: FillGridSearch turns index n into PayType n-1, so index 1 is
        ' PayType 0, index 2 is PayType 1 and index 3 is PayType 2.
        CmbPayType.Items.Add(Clsmain.GetMsg("AllN"))
        If CmbTypeEdit.SelectedIndex = 0 Then
            CmbPayType.Items.Add(Clsmain.GetMsg("IncomSalesman"))
            CmbPayType.Items.Add(Clsmain.GetMsg("IncomeNormal"))
            CmbPayType.Items.Add(Clsmain.GetMsg("FromPurchaseOrder"))
            LabelPayType.Text = Clsmain.GetMsg("InComingType")
        Else
            CmbPayType.Items.Add(Clsmain.GetMsg("OutComSalesman"))
            CmbPayType.Items.Add(Clsmain.GetMsg("OutComNormal"))
            CmbPayType.Items.Add(Clsmain.GetMsg("FromPreparationOrder"))
            LabelPayType.Text = Clsmain.GetMsg("OutComingType")
        End If
        If prevIndex >= 0 And prevIndex < CmbPayType.Items.Count Then
            CmbPayType.SelectedIndex = prevIndex
        Else
            CmbPayType.SelectedIndex = 0
        End If
    End Sub
    ''' <summary>
    ''' Gives the caption that the SQL CASE shows for a PayType value: 0 is the salesman caption, 2
    ''' depends on direction (purchase order for index 0, preparation order otherwise), and every
    ''' other value gets the normal caption.
    ''' </summary>
    Public Function GetPayTypeDisplayName(ByVal payType As Integer) As String
        If payType = 0 Then
            Return Clsmain.GetMsg("OrderSaleman")
        ElseIf payType = 2 Then
            If CmbTypeEdit.SelectedIndex = 0 Then
                Return Clsmain.GetMsg("OrderPurchase")
            Else
                Return Clsmain.GetMsg("PreparationOrder")
            End If
        Else
            Return Clsmain.GetMsg("OrderNormal")
        End If
    End Function
    Public Sub FillComboBoxes()
        Dim str As String
        Dim Tbi As New DataSet
        ' Lists only the salesmen of the current branch; SelectedValue is then set to 0, which
        ' FillGridSearch reads as "no salesman filter".
        str = "SELECT SalesManCode,SalName,SalNameEng FROM SalesManInfo where BranchID=" & BranchID & ""
        Clsmain.filldataset(CmbNameSalesman, Tbi, str, "1")
        CmbNameSalesman.SelectedValue = 0
    End Sub
    ''' <summary>
    ''' Permission 228 governs showing and 229 printing; it runs from Shown after PermissionString
    ''' is loaded, and the F7 and F4 shortcuts check the same Enabled flags.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        Dim clsp As New ClsPermissions
        BtnShow.Enabled = clsp.HasPermission(PermissionString, 228)
        BtnPrint.Enabled = clsp.HasPermission(PermissionString, 229)
    End Sub
    ' ============================================
    ' DGVINVOICE_CellFormatting
    ' ============================================
    Private Sub DGVINVOICE_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        ' Tints the NetInv cell of each formatted row lavender; header cells arrive with RowIndex
        ' -1, the Rows lookup then throws, and the empty catch ignores it.
        Try
            If DGVINVOICE IsNot Nothing Then
                If DGVINVOICE.CurrentRow IsNot Nothing Then
                    DGVINVOICE(DGVINVOICE.Columns("NetInv").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.BackColor = Color.Lavender
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ' ============================================
    ' SumTotal
    ' ============================================
    Function SumTotal(ByVal T As String) As Object
        Try
            ' DataTable.Compute sums the named column; on an empty table it yields DBNull, whose
            ' empty text Val turns into 0, and the result is rounded to two places, e.g. 10.125+5
            ' gives 15.13.
            SumTotal = Math.Round(Val(Tb.Tables("ViewAllInvoice").Compute("Sum(" & T & ")", String.Empty).ToString), 2)
        Catch ex As Exception
            SumTotal = 0
        End Try

    End Function

    ' ============================================
    ' DGVINVOICE_RowsAdded
    ' ============================================
    ' حدث إضافة الصفوف في DataGridView
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        ' Numbers the SR column 1, 2, 3… over the data rows and stops at the separator row (DateGr
        ' "========"), so the separator and total rows get no serial.
        Try
            Dim x As Integer = 1

            For Each vLine As DataGridViewRow In DGVINVOICE.Rows
                If Not vLine.IsNewRow Then
                    If vLine.Cells("DateGr").Value = "========" Then
                        Exit For
                    Else
                        vLine.Cells("SR").Value = x
                    End If
                    x += 1
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub

    ' ============================================
    ' ADDTotal
    ' ============================================
    ' إضافة صف إجمالي
    Private Sub ADDTotal()
        Try
            ' Adds a separator row and then a total row to the bound table; the separator's NetInv
            ' is 0, so summing after it is added does not change the total.
            Dim Rowi As DataRow = Tb.Tables("ViewAllInvoice").NewRow

            Rowi("SalName") = "========"
            Rowi("DateGr") = "========"
            Rowi("NetInv") = 0

            Tb.Tables("ViewAllInvoice").Rows.Add(Rowi)

            Rowi = Tb.Tables("ViewAllInvoice").NewRow
            Rowi("SalName") = Clsmain.GetMsg("TotalN")
            Rowi("NetInv") = SumTotal("NetInv")

            Tb.Tables("ViewAllInvoice").Rows.Add(Rowi)
        Catch ex As Exception
        End Try
    End Sub

    ' ============================================
    ' GetTypeAddjR
    ' ============================================
    Public Function GetTypeAddjR(ByVal Addj As String)
        adjuR = Addj
    End Function

    ' ============================================
    ' FillGridSearch
    ' ============================================
    Private Sub FillGridSearch()
        Dim M As String
        Dim name As String
        Dim FrmewPre As New FrmPleaseWait
        ' DoEvents lets the wait form paint before the blocking query starts.
        FrmewPre.Show()
        Application.DoEvents()

        Try
            name = ""
            ' Picks the Arabic or English salesman name column for the SalName alias, depending on
            ' the current language.
            If currentLanguage = "ar-Sa" Then
                name = "SalName"
            ElseIf currentLanguage = "en-Us" Then
                name = "SalNameEng"
            End If
            M = ""
            ' Both numbers give a range; only From gives an exact match; a To number alone adds no
            ' number filter.
            If TxtFromNo.Text <> "" And TxtToNo.Text <> "" Then
                M = "And InvoiceID  BETWEEN @FromNo AND @ToNo "

            ElseIf TxtFromNo.Text <> "" Then
                M = "And InvoiceID  = @FromNo "
            End If

            ' "/  /" is the text of an empty masked date box, so the date range applies only when
            ' both dates are filled.
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                M = M & "And DateGr  BETWEEN @DateFrom AND @DateTo "
            End If

            ' Direction index 0 selects FrmValue 3 and index 1 selects FrmValue 4.
            If (CmbTypeEdit.SelectedIndex = 0) Then
                M = M & "  And FrmValue=3"
            ElseIf (CmbTypeEdit.SelectedIndex = 1) Then
                M = M & "  And FrmValue=4"
            End If

            ' فلتر بنوع الدفع
            If CmbPayType.SelectedIndex > 0 Then
                M = M & "  And PayType=" & (CmbPayType.SelectedIndex - 1)
            End If

            ' A positive reference number is matched against OrderPurchase for incoming documents
            ' and PreparationID for outgoing ones.
            If Val(TxtRefNo.Text) > 0 Then
                If (CmbTypeEdit.SelectedIndex = 0) Then
                    M = M & "  And OrderPurchase=" & Val(TxtRefNo.Text)
                Else
                    M = M & "  And PreparationID=" & Val(TxtRefNo.Text)
                End If
            End If

            If CmbNameSalesman.SelectedValue = "0" Then
            Else
                M = M & "  And SalesManCode=" & CmbNameSalesman.SelectedValue & ""
            End If

            Dim typeSalesman As String = GetPayTypeDisplayName(0)
            Dim typeNormal As String = GetPayTypeDisplayName(1)
            Dim typePurchase As String = GetPayTypeDisplayName(2)
            ' CustomerName carries the pay-type caption built from GetPayTypeDisplayName, and the
            ' cast orders documents numerically, so 10 sorts after 9.
            Ad = New SqlDataAdapter("Select InvoiceCode,InvNo as InvoiceID,DateGr," & name & " as SalName,Case when PayType=0 then N'" & typeSalesman & "' when PayType=2 then N'" & typePurchase & "' else N'" & typeNormal & "' end as CustomerName, NetInv,FrmValue,Note from dbo.ViewAllInvoice where BranchID =" & BranchID & " And FinancialID= " & FinancialID & " " & M & " Order By Cast(InvoiceID as int) ", SqlConstring)
            ' Parameters are added under the same conditions that put their placeholders into M,
            ' so every placeholder in the query has a value.
            If TxtFromNo.Text <> "" Then
                Ad.SelectCommand.Parameters.AddWithValue("@FromNo", TxtFromNo.Text)
            End If
            If TxtFromNo.Text <> "" And TxtToNo.Text <> "" Then
                Ad.SelectCommand.Parameters.AddWithValue("@ToNo", TxtToNo.Text)
            End If
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                Ad.SelectCommand.Parameters.AddWithValue("@DateFrom", DTFrom.Text)
                Ad.SelectCommand.Parameters.AddWithValue("@DateTo", DTTo.Text)
            End If
            cmd = New SqlCommandBuilder(Ad)
            ' Clearing first drops the previous rows, including the old separator and total rows,
            ' before the new fill.
            Tb.Clear()
            Ad.Fill(Tb, "ViewAllInvoice")
            DGVINVOICE.DataSource = Tb.Tables("ViewAllInvoice")
            ADDTotal()
            MoveRow()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        ' Runs whether or not the query failed, and the wait form is closed after it.
        Clsmain.DBOperation()

        FrmewPre.Close()
    End Sub

    ' ============================================
    ' MoveRow
    ' ============================================
    Private Sub MoveRow()
        Try
            ' Moves the current cell to the last row, which after ADDTotal is the total row, so
            ' the grid scrolls to the bottom.
            If DGVINVOICE.Rows.Count > 0 Then
                DGVINVOICE.CurrentCell = DGVINVOICE.Item("InvoiceID", DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ' ============================================
    ' BtnExit_Click
    ' ============================================
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' F7 searches and F4 prints, but only when the matching button is enabled by permissions;
        ' Escape closes the form.
        If keyData = Keys.F7 Then
            If BtnShow.Enabled Then FillGridSearch()
        End If
        ' تنفيذ أمر السند بالضغط على F4.
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled Then BTNPRINTED()
        End If
        If keyData = Keys.Escape Then Me.Close()
    End Function
    ' ============================================
    ' DGVINVOICE_CellDoubleClick
    ' ============================================
    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        Try
            ' The separator and total rows have no InvoiceID, so double-clicking them opens
            ' nothing.
            If DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString = "" Then Exit Sub

            ' Direction 0 opens FrmSalemanOutStocks and any other direction opens
            ' FrmSalemanIncomingStocks, sized from the "TrRe" width unless that is "0", loaded by
            ' the reference Clsmain.GetInvoiceRef returns for the number, and shown in the same
            ' MDI parent.
            If (CmbTypeEdit.SelectedIndex = 0) Then
                Dim frmadjaTaueed As New FrmSalemanOutStocks
                If Clsmain.GetSizeWForm("TrRe") <> "0" Then frmadjaTaueed.Width = Clsmain.GetSizeWForm("TrRe")
                frmadjaTaueed.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString))
                frmadjaTaueed.MdiParent = Me.MdiParent
                frmadjaTaueed.Show()
            Else
                Dim frmadja As New FrmSalemanIncomingStocks
                If Clsmain.GetSizeWForm("TrRe") <> "0" Then frmadja.Width = Clsmain.GetSizeWForm("TrRe")
                frmadja.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString))
                frmadja.MdiParent = Me.MdiParent
                frmadja.Show()
            End If
        Catch ex As Exception

        End Try
    End Sub


    ' ============================================
    ' DGVINVOICE_DataError
    ' ============================================
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        ' Handling DataError keeps the grid from showing its default error dialog for bad cell
        ' values.
        Try

        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub

    ' ============================================
    ' BtnShow_Click
    ' ============================================
    Private Sub BtnShow_Click(sender As System.Object, e As System.EventArgs) Handles BtnShow.Click
        FillGridSearch()
    End Sub
    ' ============================================
    ' BtnPrint_Click
    ' ============================================
    Private Sub BtnPrint_Click(sender As System.Object, e As System.EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub
    ' ============================================
    ' BTNPRINTED
    ' ============================================
    ' طباعة التقرير
    Public Function BTNPRINTED()
        Try
            ' Part stays empty; the report file is looked up beside the executable and chosen by
            ' language, and index 1 gets the outgoing title while any other index gets the
            ' incoming one.
            Dim Part As String = ""
            Dim ReportName As String = ""
            Dim mainSTR As String = ""

            If currentLanguage = "ar-Sa" Then
                ReportName = Application.StartupPath & "\ReportOutItemsSalesman.rpt"
                If CmbTypeEdit.SelectedIndex = 1 Then
                    mainSTR = " تقرير أمر صرف مخزني من تاريخ : " & DTFrom.Text & " إلى تاريخ : " & DTTo.Text & ""
                Else
                    mainSTR = " تقرير أمر توريد مخزني من تاريخ : " & DTFrom.Text & " إلى تاريخ : " & DTTo.Text & ""
                End If

            ElseIf currentLanguage = "en-Us" Then
                ReportName = Application.StartupPath & "\ReportOutItemsSalesmanEng.rpt"
                If CmbTypeEdit.SelectedIndex = 1 Then
                    mainSTR = " Report Of Outcoming Stock From Date : " & DTFrom.Text & " To Date : " & DTTo.Text & ""
                Else
                    mainSTR = " Report Of Incoming Stock From Date : " & DTFrom.Text & " To Date : " & DTTo.Text & ""
                End If

            End If
            Dim cls As New Reports.ClsReport
            ' Passes the grid's own DataSet, so the printed report includes the separator and
            ' total rows.
            cls.SetvaluesForReport(Part, Tb, ReportName, "ViewAllInvoice")
            Dim frm As New Reports.FrmMainReport
            frm.GetValue(2, mainSTR, "", "", "")
            frm.Show()
        Catch ex As Exception

        End Try
    End Function

    ' ============================================
    ' TxtFromNo_KeyPress
    ' ============================================
    Private Sub TxtFromNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtFromNo.KeyPress, TxtToNo.KeyPress, TxtRefNo.KeyPress
        ' Allows Enter (13), code 0, Backspace (8) and digits; every other key is dropped, in all
        ' three number boxes.
        If (Asc(e.KeyChar) <> 13) AndAlso (Asc(e.KeyChar) <> 0) AndAlso (Asc(e.KeyChar) <> 8) AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub FrmReportEditAdjustment_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The first search runs before permissions are read, so the grid fills even if the user
        ' may not press Show afterwards.
        FillGridSearch()
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        SetThisFormPermissions()
    End Sub

    Private Sub CmbTypeEdit_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTypeEdit.SelectedIndexChanged
        ' Only the pay-type list is rebuilt here; the grid keeps the previous results until the
        ' next search.
        FillPayTypeCombo()
    End Sub

    Private Sub CmbNameSalesman_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameSalesman.KeyUp
        ' Pressing Ctrl opens the search dialog in mode "26"; a NOR of "0" means nothing was
        ' chosen, otherwise the salesman is selected, and any error is skipped.
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim myform As New BasicData.FrmSearchData
                myform.Frm = "26"
                myform.ShowDialog()
                If myform.NOR <> "0" Then CmbNameSalesman.SelectedValue = myform.NOR
        End Select
    End Sub

End Class
