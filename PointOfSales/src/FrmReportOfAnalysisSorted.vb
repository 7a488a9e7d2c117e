' Loads invoice detail lines from the view ViewAllInvoice_InvoiceDetails for the current financial
' year and branch, limited to FrmValue 28 and to the filters on the form, shows them in a grid and
' can print them as a report. On Shown and on BtnShow/F7, FillGridSearch fills the form-level
' DataSet Tb, binds it to DGVINVOICE, appends a separator row and a totals row through ADDTotal
' and SumTotal, then selects the last row. The grid's RowsAdded handler colours and numbers the
' rows as they arrive. BTNPRINTED hands the same Tb to the report, so a print shows whatever the
' last search loaded, including the two appended rows. Ctrl in the item and provider boxes opens
' FrmSearchData to pick a value.
Imports BasicData
Imports Classes

Public Class FrmReportOfAnalysisSorted
    Dim Clsmain As New ClsClasses
    ''' <summary>
    ''' Holds the single table "ViewAllInvoice_InvoiceDetails"; it is bound to the grid, summed by
    ''' SumTotal and passed to the report, and it is cleared before each fill.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlClient.SqlDataAdapter
    Dim cmd As SqlClient.SqlCommandBuilder
    Private Sub FrmReportOfAnalysisSorted_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The start date is taken from the setting keyed "D"; DTTo keeps its designer value.
        DTFrom.Text = Clsmain.GetSetting("D")
        FillComboBoxes()
    End Sub
    ''' <summary>
    ''' Ctrl opens lookup mode "5" and copies the chosen number and name into both item boxes;
    ''' because of On Error Resume Next, a failing step is skipped and the next one still runs.
    ''' </summary>
    Private Sub CmbItemNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Find As New FrmSearchData
                Find.Frm = "5"
                Find.ShowDialog()
                CmbItemNo.Text = Find.NOR
                CmbItemName.Text = Find.NAMER
        End Select
    End Sub
    ''' <summary>
    ''' Gives the item name box the same lookup as the item number box, so either box can start it.
    ''' </summary>
    Private Sub CmbItemName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Find As New FrmSearchData
                Find.Frm = "5"
                Find.ShowDialog()
                CmbItemNo.Text = Find.NOR
                CmbItemName.Text = Find.NAMER
        End Select
    End Sub
    Public Sub FillComboBoxes()
        Clsmain.SetAutoComplete(CmbItemNo, CmbItemName, "")
        Dim S As String
        Dim D2 As New DataSet

        ' Lists only providers/customers of the current branch that have FrmValueCust = 1.
        S = "SELECT ProviderCustomerID,PCName,PCNameEng FROM ProviderCustomers where BranchID=" & BranchID & " and FrmValueCust=1"
        Clsmain.filldataset(CmbNameProvider, D2, S, "1")
        ' Selected value 0 means no provider; FillGridSearch then adds no provider condition.
        CmbNameProvider.SelectedValue = 0
    End Sub
    Private Sub SetThisFormPermissions()
    End Sub
    ''' <summary>
    ''' T is a column name placed directly into the Compute expression, so it must match a column of
    ''' the loaded table.
    ''' </summary>
    Public Function SumTotal(ByVal T As String)
        Try
            ' Only rows with ProductItem '0' are summed, so product lines, the separator row and
            ' the totals row never count. With no matching rows Compute gives DBNull, which Val
            ' turns into 0; any other error also returns 0.
            Dim x = Math.Round(Val(Tb.Tables("ViewAllInvoice_InvoiceDetails").Compute("Sum(" + T + ")", "ProductItem='0'").ToString()), 2)
            Return x
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' The separator row is added first; its ProductItem is empty, so SumTotal skips it. All sums
    ''' are computed before the totals row is added. Example: item lines with Quantity 5 and 3 plus
    ''' a product line with 2 give a total of 8; NotesItem values 10 and 5 show as "15 % ".
    ''' </summary>
    Private Sub ADDTotal()
        Try
            Dim Row As DataRow = Tb.Tables("ViewAllInvoice_InvoiceDetails").NewRow
            Row("ItemName") = "========"
            Row("DateGr") = "========"
            Tb.Tables("ViewAllInvoice_InvoiceDetails").Rows.Add(Row)

            Row = Tb.Tables("ViewAllInvoice_InvoiceDetails").NewRow
            Row("ItemName") = Clsmain.GetMsg("TotalN")
            Row("Quantity") = SumTotal("Quantity")
            Row("QuantityBouns") = SumTotal("QuantityBouns")
            Row("TotalDetails") = SumTotal("TotalDetails")
            Row("DiscountDetails") = SumTotal("DiscountDetails")
            Row("NetDetails") = SumTotal("NetDetails")
            Row("OtherPrice") = SumTotal("OtherPrice")
            Row("NotesItem") = SumTotal("NotesItem") & " % "
            Row("Price") = SumTotal("Price")
            Tb.Tables("ViewAllInvoice_InvoiceDetails").Rows.Add(Row)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub CmbItemNo_GotFocus(sender As Object, e As EventArgs) Handles CmbItemNo.GotFocus
        Try
            Clsmain.SetKeyboardLanguage("EN")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Looks up the item name for the typed number, using ItemName or ItemNameEng by UI language;
    ''' with any other language the name box is left unchanged.
    ''' </summary>
    Private Sub CmbItemNo_Leave(sender As Object, e As EventArgs) Handles CmbItemNo.Leave
        If currentLanguage = "ar-Sa" Then
            Me.CmbItemName.Text = Clsmain.GetEnter4("Items", "ItemName", "ItemID", Me.CmbItemNo.Text)
        ElseIf currentLanguage = "en-Us" Then
            Me.CmbItemName.Text = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", Me.CmbItemNo.Text)
        End If
    End Sub
    ''' <summary>
    ''' Reverse of CmbItemNo_Leave: resolves the number from the typed name in the language's name
    ''' column.
    ''' </summary>
    Private Sub CmbItemName_Leave(sender As Object, e As EventArgs) Handles CmbItemName.Leave
        If currentLanguage = "ar-Sa" Then
            Me.CmbItemNo.Text = Clsmain.GetEnter4("Items", "ItemID", "ItemName", Me.CmbItemName.Text)
        ElseIf currentLanguage = "en-Us" Then
            Me.CmbItemNo.Text = Clsmain.GetEnter4("Items", "ItemID", "ItemNameEng", Me.CmbItemName.Text)
        End If
    End Sub

    ''' <summary>
    ''' Builds the extra WHERE text from the filled fields. Both numbers give a BETWEEN; only From
    ''' gives an equality; only To adds nothing. Dates apply only when neither masked box shows the
    ''' empty "/  /".
    ''' </summary>
    Private Sub FillGridSearch()
        Dim FPL As New FrmPleaseWait
        FPL.Show()
        Application.DoEvents()
        Try
            Dim SEARCHVALUE As String = ""
            If Me.TxtFromNo.Text <> "" And Me.TxtToNo.Text <> "" Then
                SEARCHVALUE = " And InvoiceID  BETWEEN @FromNo AND @ToNo"
            ElseIf Me.TxtFromNo.Text <> "" Then
                SEARCHVALUE = " And InvoiceID  =@FromNo"
            End If
            If Me.DTFrom.Text.Trim <> "/  /" And Me.DTTo.Text.Trim <> "/  /" Then
                SEARCHVALUE = SEARCHVALUE & " And DateGr  BETWEEN @DateFrom AND @DateTo"
            End If
            SEARCHVALUE = SEARCHVALUE & "  And FrmValue=28"
            ' Provider filter by priority: "0" adds nothing, a selected value matches PrCuID, and
            ' otherwise typed text is matched with LIKE against both the Arabic and English names.
            If Me.CmbNameProvider.SelectedValue = "0" Then
            ElseIf Me.CmbNameProvider.SelectedValue IsNot Nothing AndAlso Me.CmbNameProvider.SelectedValue.ToString() <> "" Then
                SEARCHVALUE = SEARCHVALUE & "  And PrCuID=" & Me.CmbNameProvider.SelectedValue & ""
            Else
                If CmbNameProvider.Text.Trim <> "" Then
                    SEARCHVALUE = SEARCHVALUE & "  And (PCName like N'%' + @ProviderName + N'%' Or PCNameEng like N'%' + @ProviderName + N'%')"
                End If
            End If
            If Me.TxtTimeProd.Text.Trim <> "" Then
                SEARCHVALUE = SEARCHVALUE & " And BonusPercent  =@BonusPercent"
            End If
            If Me.CmbItemName.Text.Trim = "" Then
            Else
                ' The chosen item number matches either the item line itself (ItemID with ProductItem
                ' '0') or lines whose ProductItem equals it.
                SEARCHVALUE = SEARCHVALUE & "  And ((ItemID=@ItemName and ProductItem='0') or (ProductItem=@ItemName))"
            End If
            Dim ItemName As String = ""
            Dim Unit As String = ""
            ' Picks the name and unit columns for the UI language; they are aliased to ItemName
            ' and Unit so grid and report columns stay the same in both languages.
            If currentLanguage = "ar-Sa" Then
                ItemName = "ItemName"
                Unit = "Unit"
            ElseIf currentLanguage = "en-Us" Then
                ItemName = "ItemNameEng"
                Unit = "UnitEng"
            End If
            Ad = New SqlClient.SqlDataAdapter("Select InvoiceCode,InvNo as InvoiceID,DateGr,ItemID," & ItemName & " as ItemName," & Unit & " as Unit,Quantity" & _
                ",TotalDetails,OtherPrice,NotesItem,DiscountDetails,ProductItem,NetDetails,SerialNo,QuantityBouns,Price" & _
                " from dbo.ViewAllInvoice_InvoiceDetails where  FinancialID= " & FinancialID & " and BranchID=" & BranchID & " " & SEARCHVALUE & " Order By Cast(InvoiceID as int),OfferItem,ProductItem ", SqlConstring)
            ' All seven parameters are added on every run, including ones the built SQL does not
            ' reference.
            Ad.SelectCommand.Parameters.AddWithValue("@FromNo", Me.TxtFromNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@ToNo", Me.TxtToNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@DateFrom", Me.DTFrom.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@DateTo", Me.DTTo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@ProviderName", Me.CmbNameProvider.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@BonusPercent", Me.TxtTimeProd.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@ItemName", Me.CmbItemNo.Text)
            cmd = New SqlClient.SqlCommandBuilder(Ad)
            ' Clearing first drops the previous rows, including the old separator and totals rows,
            ' so they never pile up across searches.
            Tb.Clear()
            Ad.Fill(Tb, "ViewAllInvoice_InvoiceDetails")
            Me.DGVINVOICE.DataSource = Tb.Tables("ViewAllInvoice_InvoiceDetails")
            ' Runs after binding, so the two extra rows show in the grid and fire RowsAdded like
            ' data rows.
            ADDTotal()

            Call MoveRow()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Clsmain.DBOperation()
        ' The wait form is closed even when the query fails, because the error is caught above.
        FPL.Close()
    End Sub
    Private Sub MoveRow()
        Try
            If Me.DGVINVOICE.Rows.Count > 0 Then
                ' After ADDTotal the last grid row is the totals row, so this selects it and
                ' scrolls to it.
                Me.DGVINVOICE.CurrentCell = Me.DGVINVOICE.Item("InvoiceID", Me.DGVINVOICE.Rows.Count - 1)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' F7 and F4 do the same as Show and Print, but only while those buttons are enabled; Escape
    ''' closes the form.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Windows.Forms.Keys.F7 Then
            If Me.BtnShow.Enabled = True Then
                Call FillGridSearch()
            Else

            End If
        End If
        If keyData = Windows.Forms.Keys.F4 Then
            If Me.BtnPrint.Enabled = True Then
                Call BTNPRINTED()
            Else

            End If
        End If
        If keyData = Windows.Forms.Keys.Escape Then
            'Close Form
            Me.Close()

        End If
    End Function
    Private Sub DGVINVOICE_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub
    Private Sub BtnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShow.Click
        Call FillGridSearch()
    End Sub
    Private Sub DGVINVOICE_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        Call BTNPRINTED()
    End Sub
    ''' <summary>
    ''' Chooses the Arabic or English .rpt file in the startup folder and a caption built from both
    ''' date boxes as text; errors while preparing or opening the report are swallowed.
    ''' </summary>
    Function BTNPRINTED()
        Try
            Dim RptFileName As String = ""
            Dim DocumentCaption As String = ""
            If currentLanguage = "ar-Sa" Then
                RptFileName = Application.StartupPath.ToString & "\ReportProductionAnlySorted.rpt"
                DocumentCaption = " كشف أوامر فرز الاصناف تفصيلي من تاريخ : " & Me.DTFrom.Text & " إلى تاريخ : " & Me.DTTo.Text & ""
            ElseIf currentLanguage = "en-Us" Then
                RptFileName = Application.StartupPath.ToString & "\ReportProductionAnlySortedEng.rpt"
                DocumentCaption = " Report Of Sorted Items Details From Date : " & Me.DTFrom.Text & " To Date : " & Me.DTTo.Text & ""
            End If

            Dim Rpt As New Reports.ClsReport
            ' The report receives the whole Tb, so the separator and totals rows are printed as
            ' rows too.
            Rpt.SetvaluesForReport("", Tb, RptFileName, "ViewAllInvoice_InvoiceDetails")
            Dim frm As New Reports.FrmMainReport
            frm.GetValue(2, DocumentCaption, "", "", "")
            frm.Show()

        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Allows digits, Enter (13), Backspace (8) and code 0, and blocks every other key; typing "a"
    ''' or "-" is dropped.
    ''' </summary>
    Private Sub TxtFromNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtFromNo.KeyPress, TxtToNo.KeyPress
        If (Asc(e.KeyChar) <> 13) AndAlso (Asc(e.KeyChar) <> 0) AndAlso (Asc(e.KeyChar) <> 8) AndAlso Not (IsNumeric(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub
    Private Sub TxtFromNo_TextChanged(sender As Object, e As EventArgs) Handles TxtFromNo.TextChanged
    End Sub

    Private Sub DGVINVOICE_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        Try
            ' Each formatted cell paints the serial column S of its row in a fixed dark blue.
            DGVINVOICE.Item(Me.DGVINVOICE.Columns("S").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(11, 67, 123)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Walks every grid row on each add. Lines with ProductItem "0" turn red and all others,
    ''' including the separator and totals rows, turn green.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim number As Integer = 1
            For Each row As DataGridViewRow In Me.DGVINVOICE.Rows
                If Not row.IsNewRow Then
                    If Convert.ToString(row.Cells("ProductItem").Value) = "0" Then
                        row.DefaultCellStyle.BackColor = Color.FromArgb(255, 129, 129)
                    Else

                        row.DefaultCellStyle.BackColor = Color.FromArgb(192, 255, 192)
                    End If

                    ' The separator row gets no serial number, but the totals row does. Example:
                    ' three data rows give S = 1, 2, 3, the separator is skipped, and the totals
                    ' row gets 4.
                    If row.Cells("ItemName").Value <> "========" Then
                        row.Cells("S").Value = number
                        number = number + 1
                    End If

                End If
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Ctrl opens lookup mode "21"; a returned "0" leaves the current provider selected.
    ''' </summary>
    Private Sub CmbNameProvider_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameProvider.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Find As New FrmSearchData
                Find.Frm = "21"
                Find.ShowDialog()
                If Find.NOR <> "0" Then
                    CmbNameProvider.SelectedValue = Find.NOR
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Sets the keyboard to match the UI language for name typing, while the number box always
    ''' switches to English.
    ''' </summary>
    Private Sub CmbItemName_GotFocus(sender As Object, e As EventArgs) Handles CmbItemName.GotFocus
        If currentLanguage = "ar-Sa" Then
            Clsmain.SetKeyboardLanguage("AR")
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.SetKeyboardLanguage("EN")
        End If
    End Sub

    ''' <summary>
    ''' Searches at once with the default filters, then loads the permission string for the
    ''' logged-in user and branch before applying permissions.
    ''' </summary>
    Private Sub FrmReportOfAnalysisSorted_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Call FillGridSearch()
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        SetThisFormPermissions()
    End Sub
End Class
