' Imports journal lines from the first worksheet of an Excel workbook into the entry grid's table,
' and toggles an entry's posted state. The import checks permission, shows a column guide, opens
' the chosen file through Excel automation, checks the six English headers, then turns each data
' row into a tuple after looking up its account among the branch's sub accounts. Excel is released
' in a Finally before any result is shown. Only when every account exists and at least one row
' remains are the tuples written into Tb, replacing its lines, and the totals and grid refreshed.
Imports System.IO
Imports System.Globalization
Imports System.Data.SqlClient
Imports Accounting.ModAccounting
Partial Public Class FrmMovementsEntry
    Inherits System.Windows.Forms.Form

    Private Sub ReleaseExcelCom(ByRef oSheet As Object, ByRef oBook As Object, ByRef oExcel As Object)
        ' Errors are ignored so that one failed Close or Quit still lets the remaining COM
        ' references be released. The workbook is closed without saving and Excel is quit before
        ' the references are dropped. The ByRef arguments are then set to Nothing so the caller
        ' holds no stale proxies.
        On Error Resume Next
        If oBook IsNot Nothing Then oBook.Close(False)
        If oExcel IsNot Nothing Then oExcel.Quit()
        If oSheet IsNot Nothing Then System.Runtime.InteropServices.Marshal.FinalReleaseComObject(oSheet)
        If oBook IsNot Nothing Then System.Runtime.InteropServices.Marshal.FinalReleaseComObject(oBook)
        If oExcel IsNot Nothing Then System.Runtime.InteropServices.Marshal.FinalReleaseComObject(oExcel)
        oSheet = Nothing : oBook = Nothing : oExcel = Nothing
        On Error GoTo 0
    End Sub

    Private Sub ImportJournalFromExcel()
        Dim __prevCursor As Cursor = Me.Cursor
        Try
            ' HasPermission returns a string, so the check compares it with the text "False"; any
            ' other value lets the import go on.
            If ClsPer.HasPermission(PermissionString, 203) = "False" Then Exit Sub
            If ShowExcelImportGuideDialog() <> DialogResult.OK Then Exit Sub

            Dim ofd As New OpenFileDialog()
            ofd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            ofd.Filter = "Excel Files (*.xlsx;*.xls)|*.xlsx;*.xls|All Files (*.*)|*.*"
            ofd.Title = Clsmain.GetMsg("ImportDataFromExcel")
            ofd.CheckFileExists = True
            Dim templatePath As String = Application.StartupPath & "\JournalEntry.xlsx"
            ' When the template workbook sits beside the executable, the dialog starts in that
            ' folder instead of Documents.
            If File.Exists(templatePath) Then ofd.InitialDirectory = Application.StartupPath
            If ofd.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            If String.IsNullOrWhiteSpace(ofd.FileName) Then
                MessageBox.Show(Clsmain.GetMsg("AddFileN"), Clsmain.GetMsg("HeaderRepN"))
                Exit Sub
            End If

            Cursor = Cursors.WaitCursor
            Application.DoEvents()
            ' When Save is disabled, NEWRECORD runs first so the imported lines go into a new
            ' entry.
            If Not BtnSave.Enabled Then NEWRECORD()

            Dim rows As New List(Of Object())
            Dim missingAccounts As New List(Of String)
            ' Loaded once, before Excel opens, so each row's lookup is an in-memory ordinal
            ' (case-sensitive) match against trimmed ids.
            Dim existingAccounts As HashSet(Of String) = LoadSubAccountIds()

            Dim oExcel As Object = Nothing
            Dim oBook As Object = Nothing
            Dim oSheet As Object = Nothing
            Dim oRange As Object = Nothing
            Dim values As Object = Nothing
            Try
                oExcel = CreateObject("Excel.Application")
                oExcel.Visible = False
                oExcel.DisplayAlerts = False
                oExcel.ScreenUpdating = False
                ' The two arguments after the file name turn off link updating and open the
                ' workbook read-only, so the source file is not modified.
                oBook = oExcel.Workbooks.Open(ofd.FileName, False, True)
                oSheet = oBook.Worksheets(1)
                ' UsedRange starts at the first used cell, so the headers are expected in its
                ' first row and first six columns, which need not be A1.
                oRange = oSheet.UsedRange
                values = oRange.Value2
                ' Value2 gives raw values, with dates as serial numbers; Value is read only when
                ' Value2 returns nothing.
                If values Is Nothing Then values = oRange.Value

                Dim data As Object(,) = Nothing
                Dim rowLB As Integer = 0, rowUB As Integer = -1
                Dim colLB As Integer = 0, colUB As Integer = -1
                ' A range of several cells yields a 1-based two-dimensional array. A single used
                ' cell yields a scalar, which leaves data as Nothing, so the file is rejected
                ' below.
                If TypeOf values Is Object(,) Then
                    data = CType(values, Object(,))
                    rowLB = data.GetLowerBound(0) : rowUB = data.GetUpperBound(0)
                    colLB = data.GetLowerBound(1) : colUB = data.GetUpperBound(1)
                End If

                If data Is Nothing OrElse (colUB - colLB + 1) < 6 Then
                    Cursor = __prevCursor
                    MessageBox.Show(If(currentLanguage = "ar-Sa", "ملف الإكسل غير صالح. يجب أن يحتوي الصف الأول على العناوين الإنجليزية:" & vbCrLf & "AccountNo, DocNo, Date, Details, Debit, Credit", "Invalid Excel file. Row 1 must contain English headers:" & vbCrLf & "AccountNo, DocNo, Date, Details, Debit, Credit"), Clsmain.GetMsg("HeaderRepN"))
                    Exit Sub
                End If

                Dim expectedEn() As String = {"AccountNo", "DocNo", "Date", "Details", "Debit", "Credit"}
                Dim wrongHeader As New List(Of String)
                For h = 0 To expectedEn.Length - 1
                    ' Spaces are removed and case is ignored, so "account no" matches AccountNo. A
                    ' mismatch is reported by a letter A to F, counted from the first used column.
                    Dim cell2 As String = CellToString(data(rowLB, colLB + h)).Replace(" ", "")
                    If Not String.Equals(cell2, expectedEn(h), StringComparison.OrdinalIgnoreCase) Then
                        wrongHeader.Add(ChrW(Asc("A") + h) & " = " & expectedEn(h) & If(currentLanguage = "ar-Sa", " (الموجود: ", " (found: ") & If(cell2 = "", If(currentLanguage = "ar-Sa", "فارغ", "empty"), cell2) & ")")
                    End If
                Next
                If wrongHeader.Count > 0 Then
                    Cursor = __prevCursor
                    MessageBox.Show(If(currentLanguage = "ar-Sa", "يجب اعتماد عناوين الأعمدة بالإنجليزية فقط:" & vbCrLf & "AccountNo | DocNo | Date | Details | Debit | Credit" & vbCrLf & vbCrLf & String.Join(vbCrLf, wrongHeader.ToArray()), "Column headers must be in English only:" & vbCrLf & "AccountNo | DocNo | Date | Details | Debit | Credit" & vbCrLf & vbCrLf & String.Join(vbCrLf, wrongHeader.ToArray())), Clsmain.GetMsg("HeaderRepN"))
                    Exit Sub
                End If

                ' Data starts on the row after the headers. Rows with a blank account, or with
                ' both amounts zero, are skipped silently, whereas an unknown account is collected
                ' and stops the whole file from importing.
                For r = rowLB + 1 To rowUB
                    Dim colCount As Integer = colUB - colLB + 1
                    Dim accRaw As String = ""
                    If colCount >= 1 Then accRaw = CellToString(data(r, colLB))
                    If String.IsNullOrEmpty(accRaw) Then Continue For

                    Dim debitAmt As Decimal = 0
                    Dim creditAmt As Decimal = 0
                    If colCount >= 5 Then debitAmt = ParseExcelDecimal(data(r, colLB + 4))
                    If colCount >= 6 Then creditAmt = ParseExcelDecimal(data(r, colLB + 5))
                    If debitAmt = 0 AndAlso creditAmt = 0 Then Continue For
                    ' When both sides are positive the debit wins: debit 100 with credit 40
                    ' becomes debit 100, credit 0. Negative amounts are kept as parsed.
                    If debitAmt > 0 AndAlso creditAmt > 0 Then creditAmt = 0

                    Dim accKey As String = accRaw
                    If Not existingAccounts.Contains(accKey) Then
                        ' r is the array index, which equals the sheet row when the used range
                        ' begins at row 1, giving entries such as "1201 (row 5)".
                        missingAccounts.Add(accKey & " (row " & r & ")")
                        Continue For
                    End If

                    ' A missing or unreadable date falls back to today. Every date is stored as
                    ' yyyy/MM/dd text, which is also the key used for the calendar cache.
                    Dim docDate As String = Format(Now, "yyyy/MM/dd")
                    Dim parsedDt As Date
                    If colCount >= 3 AndAlso TryParseExcelDate(data(r, colLB + 2), parsedDt) Then docDate = Format(parsedDt, "yyyy/MM/dd")

                    Dim docNumber As String = If(colCount >= 2, CellToString(data(r, colLB + 1)), "")
                    Dim detailsText As String = If(colCount >= 4, CellToString(data(r, colLB + 3)), "")
                    rows.Add(New Object() {accKey, docNumber, docDate, detailsText, debitAmt, creditAmt})
                Next
            Finally
                ' This runs even on the Exit Sub paths above, so no hidden Excel instance is left
                ' running. The range is released here because ReleaseExcelCom handles only the
                ' sheet, the book and the application.
                If oRange IsNot Nothing Then System.Runtime.InteropServices.Marshal.FinalReleaseComObject(oRange)
                oRange = Nothing
                ReleaseExcelCom(oSheet, oBook, oExcel)
            End Try

            ' Missing accounts are checked before the empty check. So a file whose rows all fail
            ' the account lookup shows the account list rather than the no-data message.
            If missingAccounts.Count > 0 Then
                Cursor = __prevCursor
                MessageBox.Show(Clsmain.GetMsg("NotAccNoN") & vbCrLf & String.Join(vbCrLf, missingAccounts.ToArray()), Clsmain.GetMsg("HeaderRepN"))
                Exit Sub
            End If
            If rows.Count = 0 Then
                Cursor = __prevCursor
                MessageBox.Show(Clsmain.GetMsg("AddFileN"), Clsmain.GetMsg("HeaderRepN"))
                Exit Sub
            End If

            Dim __costCenter As Integer = 0
            Try
                If CmbCostCenter.SelectedValue IsNot Nothing Then
                    ' Val reads the leading number of the selected value. Any conversion error
                    ' leaves the cost center at 0, and every imported line gets this one value.
                    __costCenter = CInt(Val(CmbCostCenter.SelectedValue.ToString()))
                End If
            Catch
                __costCenter = 0
            End Try

            ' Lives only for this import, so each distinct date is converted once across all rows.
            Dim dateHiCache As New Dictionary(Of String, String)(StringComparer.Ordinal)
            DGVINVOICE.SuspendLayout()
            Try
                ' Clearing Tb replaces any lines already in the grid; the import never appends to
                ' them.
                Tb.Clear()
                For Each row In rows
                    Dim newRow As DataRow = Tb.NewRow()
                    Dim gDate As String = row(2).ToString()
                    newRow("ID") = 0
                    ' Val turns an empty or non-numeric TxtID into 0; ID is 0 on every imported
                    ' line.
                    newRow("MovementID") = Val(TxtID.Text)
                    newRow("AccID") = row(0).ToString()
                    newRow("DocNo") = row(1).ToString()
                    newRow("DateGr") = gDate
                    newRow("Details") = row(3).ToString()
                    newRow("DebitLocal") = Convert.ToDecimal(row(4))
                    newRow("CreditLocal") = Convert.ToDecimal(row(5))
                    ' Every imported line gets the fixed GaneralType 16.
                    newRow("GaneralType") = 16
                    newRow("DateHi") = GetDateHiCached(gDate, dateHiCache)
                    newRow("CostCenterID") = __costCenter
                    Tb.Rows.Add(newRow)
                Next

                ' After rebinding, the form's own helpers clear the edit fields, recompute totals,
                ' refill dependent data and move to the first row; DeleteROW is reset to empty
                ' between these steps.
                DGVINVOICE.DataSource = Tb
                ClearText()
                SUMTotal()
                FillData()
                DeleteROW = ""
                MoveRow(1)
            Finally
                ' Resuming in Finally re-enables layout even when filling the table throws.
                DGVINVOICE.ResumeLayout()
            End Try

            Application.DoEvents()
            Cursor = __prevCursor
            Dim n As Integer = rows.Count
            MessageBox.Show(Clsmain.GetMsg("ImportGaid") & vbCrLf & Clsmain.GetMsg("ImportedRecords") & " : " & n, Clsmain.GetMsg("HeaderRepN"))
        Catch ex As Exception
            ' Any failure, including CreateObject throwing when Excel is not registered, restores
            ' the cursor and shows the exception text.
            Cursor = __prevCursor
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try

    End Sub

    Private Function ParseExcelDecimal(ByVal value As Object) As Decimal
        ' Empty cells give 0, which the caller treats as no amount on that side.
        If value Is Nothing OrElse IsDBNull(value) Then Return 0D
        Dim result As Decimal
        ' The invariant culture with NumberStyles.Any is tried first, so "1,250.50" reads as
        ' 1250.50. Only text it rejects is retried with the current culture, and text that neither
        ' accepts gives 0.
        If Decimal.TryParse(Convert.ToString(value), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, result) Then Return result
        If Decimal.TryParse(Convert.ToString(value), result) Then Return result
        Return 0D
    End Function

    Private Function TryParseExcelDate(ByVal cellValue As Object, ByRef parsedDate As Date) As Boolean
        ' Set first so the output is Date.MinValue on every False return.
        parsedDate = Date.MinValue

        If cellValue Is Nothing OrElse IsDBNull(cellValue) Then Return False

        If TypeOf cellValue Is Date Then
            parsedDate = CDate(cellValue)
            Return True
        End If

        Dim serialValue As Double
        ' Numbers, including the date serials that Value2 returns, are read as OLE Automation
        ' dates. FromOADate throws for values outside its range, and those fall through to text
        ' parsing.
        If Double.TryParse(Convert.ToString(cellValue), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, serialValue) Then
            Try
                parsedDate = Date.FromOADate(serialValue)
                Return True
            Catch
                ' Not an Excel serial; continue to string parsing.
            End Try
        End If

        ' Day-first comes before month-first, so in an ambiguous text such as 03/04/yyyy the first
        ' number is read as the day.
        Dim formats As String() = {"yyyy/MM/dd", "yyyy-MM-dd", "dd/MM/yyyy", "MM/dd/yyyy"}
        If Date.TryParseExact(Convert.ToString(cellValue), formats, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, parsedDate) Then
            Return True
        End If

        ' As a last attempt, any form the invariant culture accepts is parsed; False here means
        ' the caller uses today's date.
        Return Date.TryParse(Convert.ToString(cellValue), Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, parsedDate)
    End Function

    Private Sub BtnArchive_Click(sender As System.Object, e As System.EventArgs) Handles BtnArchive.Click
        BTNARCHIVERECORED()
    End Sub
    Public Sub BTNARCHIVERECORED()
        ' Opens only for a saved entry number, passing it with FrmR "1" to the scanner form, shown
        ' modally.
        If TxtEntryNo.Text <> "" Then
            Dim Frm As New BasicData.FrmScanerDoc()
            Frm.DocNoR = TxtEntryNo.Text
            Frm.FrmR = "1"
            Frm.ShowDialog()
        End If
    End Sub

    Private Sub BtnPost_Click(sender As System.Object, e As System.EventArgs) Handles BtnPost.Click
        UpdateDoneGaid()
    End Sub
    Private Sub UpdateDoneGaid()
        Try
            If String.IsNullOrWhiteSpace(TxtID.Text) Then Exit Sub
            ' ChPost reflects the current state: when it is checked the prompt asks to unpost,
            ' otherwise it asks to post.
            Dim IsDone As Boolean = ChPost.Checked
            Dim msgKey As String = If(IsDone, "NoPostGaidEntry", "PostGaidEntry")
            Dim res As DialogResult = MessageBox.Show(Clsmain.GetMsg(msgKey), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
            If res <> DialogResult.Yes Then Exit Sub
            ' Quotes in the entry number are doubled before the number is placed in the SQL text.
            Dim doneStr As String = CStr(Clsmain.MaxAccount("SELECT Done FROM MoveGaid WHERE MoveCode='" & TxtEntryNo.Text.Replace("'", "''") & "' AND BranchID=" & BranchID))
            ' Boolean.ToString gives "True" or "False". So the posting form opens only when the
            ' stored Done value has that same text, meaning the database still agrees with the
            ' checkbox. The form is given the opposite state to apply.
            If IsDone.ToString() = doneStr Then
                Using FrmPA = New FrmPostingGaid()
                    FrmPA.GaidNo = TxtID.Text
                    FrmPA.Done = (Not IsDone).ToString()
                    FrmPA.ShowDialog()
                End Using
            End If
            ' After a Yes, the list and the edit/delete state are refreshed even if the posting
            ' form was not opened.
            ListNoShow()
            GetDeleteOREdit()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    Private Sub FrmImportExcel_Click(sender As Object, e As EventArgs) Handles FrmImportExcel.Click
        ImportJournalFromExcel()
    End Sub

    ''' <summary>
    ''' Tells the user which columns the workbook needs (row 1: AccountNo, DocNo, Date, Details,
    ''' Debit, Credit); OK goes on to choose the file.
    ''' </summary>
    Private Function ShowExcelImportGuideDialog() As DialogResult
        ' Using disposes the dialog and its controls once ShowDialog returns.
        Using frm As New Form()
            frm.Text = Clsmain.GetMsg("ImportDataFromExcel")
            frm.FormBorderStyle = FormBorderStyle.FixedDialog
            frm.StartPosition = FormStartPosition.CenterParent
            frm.MinimizeBox = False
            frm.MaximizeBox = False
            frm.ShowInTaskbar = False
            frm.ClientSize = New Size(460, 230)
            ' Arabic mirrors the whole layout, button positions included.
            If currentLanguage = "ar-Sa" Then
                frm.RightToLeft = RightToLeft.Yes
                frm.RightToLeftLayout = True
            End If
            Dim lbl As New Label()
            lbl.AutoSize = False
            lbl.Location = New Point(12, 12)
            lbl.Size = New Size(frm.ClientSize.Width - 24, 160)
            lbl.Text = "Column A : AccountNo" & vbCrLf & "Column B : DocNo" & vbCrLf & "Column C : Date" & vbCrLf &
                       "Column D : Details" & vbCrLf & "Column E : Debit" & vbCrLf & "Column F : Credit" & vbCrLf & vbCrLf &
                       "- Header names must be in English exactly as shown above ."
            Dim btnOk As New Button()
            btnOk.Text = Clsmain.GetMsg("SelectFileExcel")
            btnOk.DialogResult = DialogResult.OK
            btnOk.Size = New Size(180, 30)
            ' Buttons are placed from the right edge of the 460-wide client area: OK spans 160 to
            ' 340 and Cancel spans 348 to 448, leaving a 12-pixel margin.
            btnOk.Location = New Point(frm.ClientSize.Width - 300, 185)
            Dim btnCancel As New Button()
            btnCancel.Text = Clsmain.GetMsg("Cancel")
            btnCancel.DialogResult = DialogResult.Cancel
            btnCancel.Size = New Size(100, 30)
            btnCancel.Location = New Point(frm.ClientSize.Width - 112, 185)
            frm.Controls.AddRange(New Control() {lbl, btnOk, btnCancel})
            ' Enter and Escape press these buttons, and their DialogResult is what ShowDialog
            ' returns to the caller.
            frm.AcceptButton = btnOk
            frm.CancelButton = btnCancel
            Return frm.ShowDialog(Me)
        End Using
    End Function

    ''' <summary>
    ''' Null and DBNull become "", other values are trimmed.
    ''' </summary>
    Private Function CellToString(value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return Convert.ToString(value).Trim()
    End Function

    ''' <summary>
    ''' The accounts a line may use: the sub accounts (MainOrSub 1) of this branch and financial
    ''' year, the same list the account combos show (FillAccount).
    ''' </summary>
    Private Function LoadSubAccountIds() As HashSet(Of String)
        Dim ids As New HashSet(Of String)(StringComparer.Ordinal)
        Using cn As New SqlConnection(SqlConstring)
            cn.Open()
            ' BranchID and FinancialID are bound as parameters rather than concatenated into the
            ' query.
            Using cmd As New SqlCommand("Select AccID from ViewChartOfAccount where MainOrSub=1 and BranchID=@BranchID and FinancialID=@FinancialID", cn)
                cmd.Parameters.AddWithValue("@BranchID", BranchID)
                cmd.Parameters.AddWithValue("@FinancialID", FinancialID)
                Using dr As SqlDataReader = cmd.ExecuteReader
                    While dr.Read
                        ' Trimmed, to match the trimming CellToString applies to the Excel cells.
                        ids.Add(dr("AccID").ToString.Trim)
                    End While
                End Using
            End Using
        End Using
        Return ids
    End Function

    ''' <summary>
    ''' The other calendar's date of a line, converted as SaveRecord does (by CalnderID), once per
    ''' date.
    ''' </summary>
    Private Function GetDateHiCached(ByVal dateGr As String, ByVal cache As Dictionary(Of String, String)) As String
        Dim result As String = ""
        ' A hit returns at once; keys are compared ordinally on the yyyy/MM/dd text.
        If cache.TryGetValue(dateGr, result) Then Return result
        If CalnderID = 0 Then
            result = ConvertDateCalendarH(dateGr)
        Else
            result = ConvertDateCalendarG(dateGr)
        End If
        cache(dateGr) = result
        Return result
    End Function

End Class
