' Imports employees from an Excel workbook into the database through a preview grid. Browsing
' first shows a guide dialog, which can also save a template workbook. FillDatamployees then loads
' an empty table layout into the shared DataSet Tb, and ReadExcelFile checks the twelve headers
' and adds one grid row for each usable sheet row. ImportData walks the grid: SAVERECORD checks
' each row against the file and the database, creates the account and the employee, and calls
' SAVERECORDCON for a contract, collecting a reason for every row not saved. The save button is
' enabled only after a fill and disabled again after each save.
Option Compare Text
Imports System.Data.SqlClient
Imports Classes
Public Class FrmImportEmployees
    ''' <summary>
    ''' Supplies localized message text through GetMsg, and the count, key, account and logging
    ''' calls used while saving.
    ''' </summary>
    Dim Clsmain As New ClsClasses
    ''' <summary>
    ''' Holds the one table "EmployeesDetails" that FillDatamployees creates and ReadExcelFile adds
    ''' rows to; the grid is bound to that table.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlDataAdapter
    ''' <summary>
    ''' Command builder attached to Ad. SAVERECORD and SAVERECORDCON each declare a local cmd that
    ''' hides this field inside those methods.
    ''' </summary>
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' Headers expected in the sheet's first row, in column order A to L. The template writer, the
    ''' header check and the invalid-file message all read this array, so its order and its length
    ''' of twelve define the file layout.
    ''' </summary>
    Private ReadOnly ExcelExpectedHeaders As String() = {"EmployeeCode", "AccountNo", "EmployeeNameA", "EmployeeNameE", "DateBirth", "Address", "Phone", "Mobile", "Email", "PassportNo", "ResidenceNo", "Salary"}
    Private Sub FrmImportEmployees_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    Private Sub FillDatamployees()
        Try
            ' The query only supplies the column layout the grid and NewRow need. Any stored row
            ' with EmployeeID 0 would also be loaded. Salary is not a stored column; the cast zero
            ' "as Salary" adds it as a decimal column so the file's salary has a place until the
            ' contract is written.
            Ad = New SqlClient.SqlDataAdapter("Select EmployeeCode,AccID,EmployeeNameA,EmployeeNameE,DOBGR,AddressA,Phone,Mobile,Email,PassportNo,ResidenceNo,CAST(0 AS money) as Salary  from EmployeesDetails Where EmployeeID=0", SqlConstring)
            cmd = New SqlClient.SqlCommandBuilder(Ad)
            ' Clear empties the rows of every table in Tb, so a second browse starts from an empty
            ' grid instead of adding to the previous file's rows.
            Tb.Clear()
            ' The first Fill creates the table and its columns; later Fills reuse the existing
            ' table. ReadExcelFile relies on this table existing, so it must run after this
            ' method.
            Ad.Fill(Tb, "EmployeesDetails")
            DataGridView1.DataSource = Tb.Tables("EmployeesDetails")
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Enter is turned into Tab to move between fields. F1 and F2 only act while their buttons are
    ''' enabled, and Escape closes the form. The function returns its default False, so each key
    ''' still goes on to normal processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
        If keyData = Keys.F1 Then
            If BtnBrowse.Enabled = True Then
                BrowseFile()
            End If
        End If
        If keyData = Keys.F2 Then
            If Me.BtnOkDevice.Enabled = True Then
                ImportData()
            End If
        End If
        If keyData = Keys.Escape Then
            Me.Close()
        End If

    End Function

    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        BrowseFile()
    End Sub
    ''' <summary>
    ''' Runs the whole load step: guide dialog, file choice, extension check, path check, table
    ''' layout, sheet read, then the save button state. Cancelling the guide dialog or the file
    ''' dialog leaves the current grid unchanged.
    ''' </summary>
    Public Sub BrowseFile()
        If ShowExcelImportGuideDialog() <> DialogResult.OK Then Return

        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        OpenFileDialog1.Filter = "Excel Files (*.xlsx;*.xls)|*.xlsx;*.xls"
        OpenFileDialog1.Title = Clsmain.GetMsg("ImportDataFromExcel")
        OpenFileDialog1.CheckFileExists = True
        ' DownloadDefaultExcelTemplate copies a saved .xlsx template to this path, so once a
        ' template exists the dialog opens in the program folder instead of Documents.
        Dim startupFile As String = Application.StartupPath & "\EmployeeData.xlsx"
        If System.IO.File.Exists(startupFile) Then
            OpenFileDialog1.InitialDirectory = Application.StartupPath
        End If
        If OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            TxtPath.Text = OpenFileDialog1.FileName
            ' The extension is checked again after the dialog, because the user can type any file
            ' name into the dialog box.
            Dim ext As String = IO.Path.GetExtension(TxtPath.Text).ToLowerInvariant()
            If ext <> ".xlsx" AndAlso ext <> ".xls" Then
                MessageBox.Show(If(currentLanguage = "ar-Sa", "يجب اختيار ملف إكسل فقط (xlsx أو xls).", "Please select an Excel file only (xlsx or xls)."), Clsmain.GetMsg("HeaderRepN"))
                Return
            Else
                If Validations1() Then
                    FillDatamployees()
                    ReadExcelFile()
                End If
                ' The button follows the grid's row count, not ReadExcelFile's result, so a header
                ' error still leaves it enabled if earlier rows remain in the grid.
                If DataGridView1.Rows.Count > 0 Then
                    BtnOkDevice.Enabled = True
                Else
                    BtnOkDevice.Enabled = False
                End If
                ' MoveRow puts the cursor on the AccID cell of the last row so that the last
                ' imported row is visible.
                MoveRow()
            End If
        End If
    End Sub

    Private Function GetExcelImportColumnsGuideText() As String
        ' Under Option Compare Text this equality ignores case, so "ar-SA" or "AR-sa" also select
        ' the Arabic text; the same holds for every currentLanguage test in this form.
        If currentLanguage = "ar-Sa" Then
            Return "ترتيب أعمدة ملف الإكسل (الصف الأول عناوين بالإنجليزية فقط - البيانات من الصف 2) :" & vbCrLf & vbCrLf & _
                "Column A : EmployeeCode  (كود الموظف)" & vbCrLf & _
                "Column B : AccountNo  (رقم الحساب)" & vbCrLf & _
                "Column C : EmployeeNameA  (الاسم العربي)" & vbCrLf & _
                "Column D : EmployeeNameE  (الاسم الإنجليزي)" & vbCrLf & _
                "Column E : DateBirth  (تاريخ الميلاد yyyy/MM/dd)" & vbCrLf & _
                "Column F : Address  (العنوان)" & vbCrLf & _
                "Column G : Phone  (الهاتف)" & vbCrLf & _
                "Column H : Mobile  (الجوال)" & vbCrLf & _
                "Column I : Email  (البريد الإلكتروني)" & vbCrLf & _
                "Column J : PassportNo  (رقم الجواز)" & vbCrLf & _
                "Column K : ResidenceNo  (رقم الإقامة)" & vbCrLf & _
                "Column L : Salary  (الراتب)" & vbCrLf & vbCrLf & _
                "ملاحظات :" & vbCrLf & _
                "- يجب كتابة عناوين الأعمدة بالإنجليزية كما هو موضح أعلاه ." & vbCrLf & _
                "- استخدم رابط تنزيل الملف الافتراضي أدناه ثم أدخل البيانات ."
        Else
            Return "Excel columns order (row 1 = English headers only, data starts from row 2) :" & vbCrLf & vbCrLf & _
                "Column A : EmployeeCode" & vbCrLf & _
                "Column B : AccountNo" & vbCrLf & _
                "Column C : EmployeeNameA" & vbCrLf & _
                "Column D : EmployeeNameE" & vbCrLf & _
                "Column E : DateBirth (yyyy/MM/dd)" & vbCrLf & _
                "Column F : Address" & vbCrLf & _
                "Column G : Phone" & vbCrLf & _
                "Column H : Mobile" & vbCrLf & _
                "Column I : Email" & vbCrLf & _
                "Column J : PassportNo" & vbCrLf & _
                "Column K : ResidenceNo" & vbCrLf & _
                "Column L : Salary" & vbCrLf & vbCrLf & _
                "Notes :" & vbCrLf & _
                "- Header names must be in English exactly as shown above ." & vbCrLf & _
                "- Use the download link below to get the default template, then fill your data ."
        End If
    End Function
    ''' <summary>
    ''' Builds the guide window in code and returns OK only through the select button or Enter,
    ''' because btnSelect is the AcceptButton. Escape, the cancel button and the window's close box
    ''' all return Cancel. The Using block disposes the window and its child controls after
    ''' ShowDialog returns.
    ''' </summary>
    Private Function ShowExcelImportGuideDialog() As DialogResult
        Dim result As DialogResult
        Using dlg As New Form()
            Dim isArabic As Boolean = currentLanguage = "ar-Sa"
            dlg.Text = Clsmain.GetMsg("ImportDataFromExcel")
            dlg.FormBorderStyle = FormBorderStyle.FixedDialog
            dlg.StartPosition = FormStartPosition.CenterParent
            dlg.MinimizeBox = False
            dlg.MaximizeBox = False
            dlg.ShowInTaskbar = False
            ' Layout is fixed to this client size. The label takes the width minus 12 on each
            ' side: 560 − 24 = 536. The buttons are placed from the right edge: cancel at 560 −
            ' 112 = 448, ending at 548, and select at 560 − 300 = 260, ending at 440.
            dlg.ClientSize = New Size(560, 490)
            dlg.Font = New Font("Tahoma", 9.0F)
            If isArabic Then
                dlg.RightToLeft = RightToLeft.Yes
                dlg.RightToLeftLayout = True
            End If
            Dim lblGuide As New Label()
            lblGuide.AutoSize = False
            lblGuide.Location = New Point(12, 12)
            lblGuide.Size = New Size(dlg.ClientSize.Width - 24, 370)
            lblGuide.Text = GetExcelImportColumnsGuideText()
            Dim lnkDownload As New LinkLabel()
            lnkDownload.AutoSize = True
            lnkDownload.Location = New Point(12, 390)
            lnkDownload.Text = Clsmain.GetMsg("DownloadDefaultFile") & " EmployeeData.xlsx"
            lnkDownload.LinkColor = Color.FromArgb(0, 0, 192)
            ' The link opens the template save dialog on top of the guide window; the guide stays
            ' open and its result does not depend on the download.
            AddHandler lnkDownload.LinkClicked, Sub(sender As Object, e As LinkLabelLinkClickedEventArgs)
                                                    DownloadDefaultExcelTemplate()
                                                End Sub
            Dim btnSelect As New Button()
            btnSelect.Text = Clsmain.GetMsg("SelectFileExcel")
            btnSelect.DialogResult = DialogResult.OK
            btnSelect.Size = New Size(180, 30)
            btnSelect.Location = New Point(dlg.ClientSize.Width - 300, 440)
            Dim btnCancel As New Button()
            btnCancel.Text = Clsmain.GetMsg("Cancel")
            btnCancel.DialogResult = DialogResult.Cancel
            btnCancel.Size = New Size(100, 30)
            btnCancel.Location = New Point(dlg.ClientSize.Width - 112, 440)
            dlg.Controls.Add(lblGuide)
            dlg.Controls.Add(lnkDownload)
            dlg.Controls.Add(btnSelect)
            dlg.Controls.Add(btnCancel)
            dlg.AcceptButton = btnSelect
            dlg.CancelButton = btnCancel
            result = dlg.ShowDialog(Me)
        End Using
        Return result
    End Function

    ''' <summary>
    ''' Writes a new workbook with the expected headers in row 1 and one sample row, saves it where
    ''' the user chooses, and optionally opens it. Excel is driven by late-bound COM, so this needs
    ''' Excel installed; a missing Excel or a failed save goes to the outer Catch and is shown as a
    ''' message.
    ''' </summary>
    Private Sub DownloadDefaultExcelTemplate()
        Try
            Dim sfd As New SaveFileDialog()
            sfd.Filter = "Excel Files (*.xlsx)|*.xlsx|Excel 97-2003 (*.xls)|*.xls"
            sfd.FileName = "EmployeeData.xlsx"
            sfd.Title = Clsmain.GetMsg("DownloadDefaultFile")
            sfd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            If sfd.ShowDialog(Me) <> DialogResult.OK Then Return
            Dim savePath As String = sfd.FileName
            Dim oExcel As Object = Nothing
            Dim oBook As Object = Nothing
            Dim oSheet As Object = Nothing
            Dim fileFormat As Integer
            Try
                oExcel = CreateObject("Excel.Application")
                oExcel.Visible = False
                oExcel.DisplayAlerts = False
                oBook = oExcel.Workbooks.Add
                oSheet = oBook.Worksheets(1)
                ' Cells are 1-based, so header index c goes to column c + 1: index 0 goes to A and
                ' index 11 goes to L.
                For c As Integer = 0 To ExcelExpectedHeaders.Length - 1
                    oSheet.Cells(1, c + 1).Value = ExcelExpectedHeaders(c)
                Next
                ' The sample row puts today's date in column E (5) and a zero salary in column L
                ' (12); the other columns stay empty.
                oSheet.Cells(2, 5).Value = Format(Now, "yyyy/MM/dd")
                oSheet.Cells(2, 12).Value = 0
                oSheet.Rows(1).Font.Bold = True
                oSheet.Columns.AutoFit()
                ' ".xlsx" does not end with ".xls", so only a name with the older extension gets
                ' the first format code; every other name gets the second one.
                fileFormat = If(savePath.ToLower().EndsWith(".xls"), -4143, 51)
                oBook.SaveAs(savePath, fileFormat)
            Finally
                ' Releasing in Finally closes the workbook and quits Excel even when writing or
                ' saving throws, before the outer Catch shows the error.
                ReleaseExcelCom(oSheet, oBook, oExcel)
            End Try
            Try
                ' Only an .xlsx copy is placed in the program folder, under the fixed name that
                ' BrowseFile looks for. It is skipped when the user saved to that exact path,
                ' because File.Copy onto the same file would fail.
                If savePath.ToLower().EndsWith(".xlsx") Then
                    Dim startupFile As String = Application.StartupPath & "\EmployeeData.xlsx"
                    If Not String.Equals(System.IO.Path.GetFullPath(savePath), System.IO.Path.GetFullPath(startupFile), StringComparison.OrdinalIgnoreCase) Then
                        System.IO.File.Copy(savePath, startupFile, True)
                    End If
                End If
            Catch
            End Try
            If MessageBox.Show(Clsmain.GetMsg("DefaultTemplateSavedSuccessfully") & vbCrLf & savePath & vbCrLf & vbCrLf & Clsmain.GetMsg("OpenTheFileNow"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                ' Starting a document path opens it in the program registered for its extension.
                Diagnostics.Process.Start(savePath)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Turns a sheet cell into trimmed text; Nothing and DBNull both become "". Other values go
    ''' through Convert.ToString, so a numeric cell such as 1201 becomes "1201".
    ''' </summary>
    Private Function CellToString(value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return Convert.ToString(value).Trim()
    End Function
    ''' <summary>
    ''' Gives dates as "yyyy/MM/dd" text when TryParseExcelDate recognizes the value; otherwise the
    ''' cell's own trimmed text is kept as it is.
    ''' </summary>
    Private Function CellToDateString(value As Object) As String
        Dim parsedDate As DateTime
        If TryParseExcelDate(value, parsedDate) Then
            Return Format(parsedDate, "yyyy/MM/dd")
        End If
        Return CellToString(value)
    End Function
    ''' <summary>
    ''' Tries four ways in order: a DateTime value, an OLE Automation serial number, four fixed text
    ''' formats, then a general invariant-culture parse. Value2 returns date cells as serial
    ''' numbers, which is why the numeric path exists. For example, 1.0 gives 31 Dec 1899 and 2.5
    ''' gives 1 Jan 1900 at noon.
    ''' </summary>
    Private Function TryParseExcelDate(cellValue As Object, ByRef parsedDate As DateTime) As Boolean
        parsedDate = DateTime.MinValue
        If cellValue Is Nothing OrElse IsDBNull(cellValue) Then Return False
        If TypeOf cellValue Is DateTime Then
            parsedDate = CDate(cellValue)
            Return True
        End If
        Dim numericValue As Double
        ' NumberStyles.Any also accepts thousands separators, so "1,234" parses as 1234 and is
        ' then treated as a serial day number.
        If Double.TryParse(Convert.ToString(cellValue), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, numericValue) Then
            Try
                ' FromOADate throws for values outside the supported serial range; the exception
                ' is swallowed so the text formats are still tried.
                parsedDate = DateTime.FromOADate(numericValue)
                Return True
            Catch
            End Try
        End If
        ' The formats are tried in array order, so an ambiguous "05/01/2020" matches dd/MM/yyyy
        ' first and reads as 5 January, not 1 May.
        Dim dateFormats() As String = {"yyyy/MM/dd", "yyyy-MM-dd", "dd/MM/yyyy", "MM/dd/yyyy"}
        If DateTime.TryParseExact(Convert.ToString(cellValue), dateFormats, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, parsedDate) Then Return True
        Return DateTime.TryParse(Convert.ToString(cellValue), Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, parsedDate)
    End Function
    ''' <summary>
    ''' Maps a header to its canonical name after removing spaces and ignoring case. For example,
    ''' "Employee Code" becomes "EmployeeCode" and "AccID" becomes "AccountNo". An unknown header is
    ''' returned without its spaces, so it fails the check and appears as the "found" text in the
    ''' error list.
    ''' </summary>
    Private Function NormalizeExcelHeader(header As String) As String
        ' Header cells arrive as Object and are converted implicitly; an empty cell ends up as ""
        ' through CellToString.
        Dim h As String = CellToString(header).Replace(" ", "")
        Select Case h.ToLowerInvariant()
            Case "employeecode" : Return "EmployeeCode"
            Case "accountno", "accid" : Return "AccountNo"
            Case "employeenamea", "employeename" : Return "EmployeeNameA"
            Case "employeenamee", "employeenameeng" : Return "EmployeeNameE"
            Case "datebirth", "dobgr", "dob" : Return "DateBirth"
            Case "address", "addressa" : Return "Address"
            Case "phone" : Return "Phone"
            Case "mobile" : Return "Mobile"
            Case "email" : Return "Email"
            Case "passportno" : Return "PassportNo"
            Case "residenceno" : Return "ResidenceNo"
            Case "salary" : Return "Salary"
            Case Else : Return h
        End Select
    End Function
    ''' <summary>
    ''' Reads a salary cell, returning 0 for empty or unreadable values. Invariant culture is tried
    ''' first, so "1,500.75" gives 1500.75; the second attempt uses the current culture for text
    ''' written with local separators. Text such as "abc" gives 0.
    ''' </summary>
    Private Function ParseExcelDecimal(value As Object) As Decimal
        If value Is Nothing OrElse IsDBNull(value) Then Return 0D
        Dim d As Decimal
        If Decimal.TryParse(Convert.ToString(value, Globalization.CultureInfo.InvariantCulture), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, d) Then Return d
        If Decimal.TryParse(Convert.ToString(value), d) Then Return d
        Return 0D
    End Function
    ''' <summary>
    ''' Closes the workbook without saving and quits Excel, then releases the sheet, book and
    ''' application wrappers. Each step has its own Try, so one failure does not skip the rest. The
    ''' parameters are ByRef so the caller's variables are set to Nothing as well.
    ''' </summary>
    Private Sub ReleaseExcelCom(ByRef oSheet As Object, ByRef oBook As Object, ByRef oExcel As Object)
        Try
            If oBook IsNot Nothing Then
                oBook.Close(False)
            End If
        Catch
        End Try
        Try
            If oExcel IsNot Nothing Then
                oExcel.Quit()
            End If
        Catch
        End Try
        Try
            If oSheet IsNot Nothing Then
                Runtime.InteropServices.Marshal.FinalReleaseComObject(oSheet)
            End If
        Catch
        End Try
        Try
            If oBook IsNot Nothing Then
                Runtime.InteropServices.Marshal.FinalReleaseComObject(oBook)
            End If
        Catch
        End Try

        Try
            If oExcel IsNot Nothing Then
                Runtime.InteropServices.Marshal.FinalReleaseComObject(oExcel)
            End If
        Catch
        End Try
        oSheet = Nothing
        oBook = Nothing
        oExcel = Nothing
        ' Intermediate COM objects such as Workbooks, UsedRange and Cells are never released by
        ' name. Collecting and waiting for finalizers lets their wrappers go so that the Excel
        ' process can end.
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub
    ''' <summary>
    ''' Reads the first worksheet into Tb and returns True only when at least one row was added. On
    ''' every exit path the wait form is closed and Excel is released by the Finally.
    ''' </summary>
    Private Function ReadExcelFile() As Boolean
        Dim frmWait As New FrmPleaseWait()
        frmWait.Show()
        ' DoEvents lets the wait form paint before the long COM work blocks the UI thread.
        Application.DoEvents()
        Dim oExcel As Object = Nothing
        Dim oBook As Object = Nothing
        Dim oSheet As Object = Nothing
        Dim importedCount As Integer = 0
        Try
            oExcel = CreateObject("Excel.Application")
            oExcel.Visible = False
            oExcel.DisplayAlerts = False
            oExcel.ScreenUpdating = False
            ' The workbook is opened without updating links and read-only, so a file already open
            ' elsewhere can still be read and is never changed.
            oBook = oExcel.Workbooks.Open(TxtPath.Text, False, True)
            oSheet = oBook.Worksheets(1)
            Dim usedRange As Object = oSheet.UsedRange
            ' Value2 returns the whole used range as one 1-based two-dimensional array, which is
            ' far faster than reading cells one by one. A one-cell range gives a single value
            ' instead of an array, which fails the type test below and is reported as an invalid
            ' file.
            Dim values As Object = usedRange.Value2
            If values Is Nothing Then values = usedRange.Value
            Dim dataArray As Object(,) = Nothing
            Dim rowMin As Integer = 0, rowMax As Integer = -1, colMin As Integer = 0, colMax As Integer = -1
            If TypeOf values Is Object(,) Then
                dataArray = DirectCast(values, Object(,))
                ' The bounds are taken from the array, not assumed, and they count from the start
                ' of the used range. If the sheet's data starts at B2, then rowMin is that row and
                ' the header letters in messages count from B.
                rowMin = dataArray.GetLowerBound(0)
                rowMax = dataArray.GetUpperBound(0)
                colMin = dataArray.GetLowerBound(1)
                colMax = dataArray.GetUpperBound(1)
            End If
            ' Fewer than twelve used columns means the layout cannot match, for example a sheet
            ' using only A to K (11 columns).
            If dataArray Is Nothing OrElse colMax - colMin + 1 < ExcelExpectedHeaders.Length Then
                frmWait.Close()
                MessageBox.Show(If(currentLanguage = "ar-Sa", "ملف الإكسل غير صالح. يجب أن يحتوي الصف الأول على العناوين الإنجليزية:" & vbCrLf & String.Join(", ", ExcelExpectedHeaders), "Invalid Excel file. Row 1 must contain English headers:" & vbCrLf & String.Join(", ", ExcelExpectedHeaders)), Clsmain.GetMsg("HeaderRepN"))
                Return False
            End If
            Dim headerErrors As New List(Of String)
            For i As Integer = 0 To ExcelExpectedHeaders.Length - 1
                Dim h As String = NormalizeExcelHeader(dataArray(rowMin, colMin + i))
                If Not String.Equals(h, ExcelExpectedHeaders(i), StringComparison.OrdinalIgnoreCase) Then
                    ' ChrW(65 + i) gives the column letter by position: i = 0 gives "A" and i = 11
                    ' gives "L". An empty header is shown with a word for empty instead of blank
                    ' text.
                    headerErrors.Add(ChrW(65 + i) & " = " & ExcelExpectedHeaders(i) & If(currentLanguage = "ar-Sa", " (الموجود: ", " (found: ") & If(h = "", If(currentLanguage = "ar-Sa", "فارغ", "empty"), h) & ")")
                End If
            Next
            If headerErrors.Count > 0 Then
                frmWait.Close()
                MessageBox.Show(If(currentLanguage = "ar-Sa", "يجب اعتماد عناوين الأعمدة بالإنجليزية فقط:" & vbCrLf & String.Join(" | ", ExcelExpectedHeaders) & vbCrLf & vbCrLf & String.Join(vbCrLf, headerErrors.ToArray()), "Column headers must be in English only:" & vbCrLf & String.Join(" | ", ExcelExpectedHeaders) & vbCrLf & vbCrLf & String.Join(vbCrLf, headerErrors.ToArray())), Clsmain.GetMsg("HeaderRepN"))
                Return False
            End If
            ' Data starts on the row after the header row; every column index below is an offset
            ' from colMin, matching the order of ExcelExpectedHeaders.
            For excelRow As Integer = rowMin + 1 To rowMax
                Dim colCount As Integer = colMax - colMin + 1
                Dim empCode As String = If(colCount >= 1, CellToString(dataArray(excelRow, colMin)), "")
                Dim accountId As String = If(colCount >= 2, CellToString(dataArray(excelRow, colMin + 1)), "")
                Dim nameA As String = If(colCount >= 3, CellToString(dataArray(excelRow, colMin + 2)), "")
                ' A row with empty code, account and Arabic name is treated as blank and skipped.
                ' A row without an account is also skipped silently and does not appear in
                ' importedCount.
                If String.IsNullOrEmpty(empCode) AndAlso String.IsNullOrEmpty(accountId) AndAlso String.IsNullOrEmpty(nameA) Then Continue For
                If String.IsNullOrEmpty(accountId) Then Continue For
                Dim nameE As String = If(colCount >= 4, CellToString(dataArray(excelRow, colMin + 3)), "")
                ' Missing names fall back in a chain: the Arabic name takes the account number,
                ' then the English name takes the Arabic name. For example, code "E1", account
                ' "1201" and both names empty give nameA = nameE = "1201".
                If String.IsNullOrEmpty(nameA) Then nameA = accountId
                If String.IsNullOrEmpty(nameE) Then nameE = nameA
                Dim nr As DataRow = Tb.Tables("EmployeesDetails").NewRow
                nr("EmployeeCode") = empCode
                nr("AccID") = accountId
                nr("EmployeeNameA") = nameA
                nr("EmployeeNameE") = nameE
                ' The sheet headers map to different table columns: DateBirth goes to DOBGR,
                ' Address to AddressA and AccountNo to AccID.
                nr("DOBGR") = If(colCount >= 5, CellToDateString(dataArray(excelRow, colMin + 4)), "")
                nr("AddressA") = If(colCount >= 6, CellToString(dataArray(excelRow, colMin + 5)), "")
                nr("Phone") = If(colCount >= 7, CellToString(dataArray(excelRow, colMin + 6)), "")
                nr("Mobile") = If(colCount >= 8, CellToString(dataArray(excelRow, colMin + 7)), "")
                nr("Email") = If(colCount >= 9, CellToString(dataArray(excelRow, colMin + 8)), "")
                nr("PassportNo") = If(colCount >= 10, CellToString(dataArray(excelRow, colMin + 9)), "")
                nr("ResidenceNo") = If(colCount >= 11, CellToString(dataArray(excelRow, colMin + 10)), "")
                ' Salary uses the decimal column added by the layout query; SAVERECORD later reads
                ' it back as text for the contract.
                nr("Salary") = If(colCount >= 12, ParseExcelDecimal(dataArray(excelRow, colMin + 11)), 0D)
                Tb.Tables("EmployeesDetails").Rows.Add(nr)
                importedCount += 1
            Next
            DataGridView1.DataSource = Tb.Tables("EmployeesDetails")
            Clsmain.DBOperation()
            frmWait.Close()
            ' When no row qualifies, the grid keeps only what FillDatamployees loaded, and the
            ' user is told to add a file.
            If importedCount = 0 Then
                MessageBox.Show(Clsmain.GetMsg("AddFileN"), Clsmain.GetMsg("HeaderRepN"))
                Return False
            End If
            MessageBox.Show(Clsmain.GetMsg("ImportedRecords") & " : " & importedCount, Clsmain.GetMsg("HeaderRepN"))
            Return True
        Catch ex As Exception
            Try
                frmWait.Close()
            Catch
            End Try
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            ReleaseExcelCom(oSheet, oBook, oExcel)
        End Try
    End Function
    ''' <summary>
    ''' Only checks that a path was chosen. The function name is set to True first, so any path that
    ''' is not empty passes.
    ''' </summary>
    Function Validations1() As Boolean
        Validations1 = True
        If Me.TxtPath.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("AddFileN"), Clsmain.GetMsg("HeaderRepN"))
            TxtPath.Focus()
            Validations1 = False
            Exit Function
        End If

    End Function
    ''' <summary>
    ''' Errors while setting the current cell are ignored, so a grid state that rejects the
    ''' selection does not interrupt the load.
    ''' </summary>
    Private Sub MoveRow()
        Try
            If DataGridView1.Rows.Count > 0 Then
                DataGridView1.CurrentCell = DataGridView1.Item("AccID", DataGridView1.Rows.Count - 1)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BbtCancelDevice_Click(sender As Object, e As EventArgs) Handles BbtCancelDevice.Click
        Me.Close()
    End Sub

    Private Sub BtnOkDevice_Click(sender As Object, e As EventArgs) Handles BtnOkDevice.Click
        ImportData()
    End Sub
    ''' <summary>
    ''' Saves once and then always disables the save button, so the same grid cannot be saved twice;
    ''' a new browse enables it again.
    ''' </summary>
    Public Sub ImportData()
        If DataGridView1.Rows.Count > 0 Then
            Dim skipped As New List(Of String)
            Dim savedCount As Integer
            savedCount = SAVERECORD(skipped)
            ShowImportSaveResult(savedCount, skipped)
            BtnOkDevice.Enabled = False
        Else
            BtnOkDevice.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Reads a grid cell as trimmed text, with Nothing or DBNull becoming "". The duplicate checks
    ''' in SAVERECORD depend on this trimming, so " E1" and "E1" count as the same code.
    ''' </summary>
    Private Function GridCellText(row As DataGridViewRow, columnName As String) As String
        If row.Cells(columnName).Value Is Nothing OrElse IsDBNull(row.Cells(columnName).Value) Then Return ""
        Return Convert.ToString(row.Cells(columnName).Value).Trim()
    End Function
    ''' <summary>
    ''' Labels a row by its "Sr" number, or by its position when Sr is empty: row index 4 gives "No.
    ''' 5".
    ''' </summary>
    Private Function RowNoText(row As DataGridViewRow) As String
        Dim srText As String = GridCellText(row, "Sr")
        If srText = "" Then srText = (row.Index + 1).ToString()
        If currentLanguage = "ar-Sa" Then
            Return "م " & srText
        End If
        Return "No. " & srText
    End Function
    Private Sub ShowImportSaveResult(savedCount As Integer, skipped As List(Of String))
        Dim msg As String
        If currentLanguage = "ar-Sa" Then
            msg = "تم حفظ " & savedCount & " سجل."
            If skipped.Count > 0 Then
                msg &= vbCrLf & vbCrLf & "الصفوف التي لم تُحفظ:" & vbCrLf & FormatSkippedRows(skipped)
            End If
        Else
            msg = savedCount & " record(s) saved."
            If skipped.Count > 0 Then
                msg &= vbCrLf & vbCrLf & "Rows not saved:" & vbCrLf & FormatSkippedRows(skipped)
            End If
        End If
        MessageBox.Show(msg, Clsmain.GetMsg("HeaderRepN"))
    End Sub
    ''' <summary>
    ''' Caps the list at 30 lines so the message box stays readable. With 45 skipped rows, the first
    ''' 30 are shown and a last line says 15 more rows.
    ''' </summary>
    Private Function FormatSkippedRows(skipped As List(Of String)) As String
        If skipped.Count <= 30 Then
            Return String.Join(vbCrLf, skipped.ToArray())
        End If
        Dim lines As New List(Of String)
        For i As Integer = 0 To 29
            lines.Add(skipped(i))
        Next
        If currentLanguage = "ar-Sa" Then
            lines.Add("... و " & (skipped.Count - 30) & " صفوف أخرى")
        Else
            lines.Add("... and " & (skipped.Count - 30) & " more rows")
        End If
        Return String.Join(vbCrLf, lines.ToArray())
    End Function
    ''' <summary>
    ''' Saves every grid row that passes the checks and returns how many were saved, adding a reason
    ''' for each row that was not. One connection and one command are opened for the whole loop;
    ''' they are closed in the Finally.
    ''' </summary>
    Function SAVERECORD(skipped As List(Of String)) As Integer
        Dim con As New SqlConnection
        con.ConnectionString = SqlConstring
        con.Open()
        Dim cmd As New SqlCommand
        cmd.Connection = con
        cmd.CommandType = CommandType.Text

        Try

            cmd.CommandText = "INSERT INTO dbo.EmployeesDetails " & _
           " (EmployeeCode,EmployeeNameA,EmployeenameE,GenderID,DOBHI,DOBGR,ReligionID,BloodType, Qualification,Major,Nationality, MaritalStatus,Dependents, AddressA,AddressE,	 Phone,	 Mobile,Email, SponsorName,	 SponsorPhone, SponsorAddress,ProfessionsID,BranchID,ResidenceNo,PassportNo,ChType,DepartmentID,Manager,HireDate,CategoryID,JObID,Status, BankName ,BankAccountNo,AccID,AccIDDe,AccIDE,AccIDO,AccIDL,CostCenterID,Passwords)" & _
           " VALUES (@EmployeeCode,@EmployeeNameA,@EmployeenameE,@GenderID,@DOBHI,@DOBGR,@ReligionID,@BloodType, @Qualification,@Major,@Nationality, @MaritalStatus,@Dependents, @AddressA,@AddressE,	 @Phone,	 @Mobile,@Email, @SponsorName,	 @SponsorPhone, @SponsorAddress,@ProfessionsID,@BranchID,@ResidenceNo,@PassportNo,@ChType,@DepartmentID,@Manager,@HireDate,@CategoryID,@JObID,@Status, @BankName ,@BankAccountNo,@AccID,@AccIDDe,@AccIDE,@AccIDO,@AccIDL,@CostCenterID,@Passwords)"


            ' Parameters are added once and then filled by index for each row, so the index used
            ' in the loop must match the order of these Add calls. Inserting or moving an Add
            ' shifts every later value.
            cmd.Parameters.Add("@EmployeeCode", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@EmployeeNameA", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@EmployeeNameE", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@GenderID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@DOBHI", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@DOBGR", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@ReligionID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@BloodType", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Qualification", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Major", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Nationality", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@MaritalStatus", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Dependents", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@AddressA", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@AddressE", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Phone", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Mobile", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Email", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@SponsorName", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@SponsorPhone", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@SponsorAddress", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@ProfessionsID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@BranchID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@ResidenceNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@PassportNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@ChType", SqlDbType.Bit).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@DepartmentID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Manager", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@HireDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@CategoryID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@JObID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Status", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@BankName", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@BankAccountNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@AccIDDe", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@AccIDE", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@AccIDO", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@AccIDL", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Passwords", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
            Dim i As Integer
            ' Computed once before the loop, so the same value is passed as SaveAcc's third
            ' argument for every row in this import.
            Dim nextAccountNo As String = Clsmain.MaxAccount("Select MainAccountNo from TreeAccount where AccID=(Select TOP 1 AccIDDe as Max from EmployeesDetails)")
            ' Both sets ignore case. An ID is added only after its row is saved or is found in the
            ' database, so a row skipped for another reason does not block a later row with the
            ' same ID.
            Dim seenAccIds As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim seenEmployeeCodes As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim savedCount As Integer
            savedCount = 0
            For Each row As DataGridViewRow In Me.DataGridView1.Rows
                If row.IsNewRow Then Continue For

                Dim accountId As String = GridCellText(row, "AccID")
                Dim empCode As String = GridCellText(row, "EmployeeCode")
                Dim rowNo As String = RowNoText(row)

                ' Checks run in this order: empty code, empty account, repeat within the file,
                ' then presence in the database. The first failing check gives the row's only
                ' reason.
                If empCode = "" Then
                    skipped.Add(If(currentLanguage = "ar-Sa", rowNo & " : رقم الموظف فارغ", rowNo & " : Employee Code is empty"))
                    Continue For
                End If

                If accountId = "" Then
                    skipped.Add(If(currentLanguage = "ar-Sa", rowNo & " : رقم الحساب فارغ", rowNo & " : Account No is empty"))
                    Continue For
                End If

                ' Example: rows 1 and 3 both have code "E7". After row 1 is saved, row 3 is
                ' reported as duplicated in the file. If row 1 fails with an exception, row 3 is
                ' tried again.
                If seenEmployeeCodes.Contains(empCode) Then
                    skipped.Add(If(currentLanguage = "ar-Sa", rowNo & " : رقم الموظف " & empCode & " مكرر في الملف", rowNo & " : Employee Code " & empCode & " is duplicated in the file"))
                    Continue For
                End If

                If seenAccIds.Contains(accountId) Then
                    skipped.Add(If(currentLanguage = "ar-Sa", rowNo & " : رقم الحساب " & accountId & " مكرر في الملف", rowNo & " : Account No " & accountId & " is duplicated in the file"))
                    Continue For
                End If

                If Val(Clsmain.GetCount3("EmployeesDetails", "EmployeeCode", empCode)) > 0 Then
                    ' Adding the code here makes later rows with the same code report "duplicated
                    ' in the file" instead of querying the database again.
                    seenEmployeeCodes.Add(empCode)
                    skipped.Add(If(currentLanguage = "ar-Sa", rowNo & " : رقم الموظف " & empCode & " موجود مسبقاً", rowNo & " : Employee Code " & empCode & " already exists"))
                    Continue For
                End If

                ' An account counts as taken if it exists either in TreeAccount or on any
                ' employee, since the account is created in one place and stored in the other.
                If Val(Clsmain.GetCount3("TreeAccount", "AccID", accountId)) > 0 OrElse Val(Clsmain.GetCount3("EmployeesDetails", "AccID", accountId)) > 0 Then
                    seenAccIds.Add(accountId)
                    skipped.Add(If(currentLanguage = "ar-Sa", rowNo & " : رقم الحساب " & accountId & " موجود مسبقاً", rowNo & " : Account No " & accountId & " already exists"))
                    Continue For
                End If

                ' Per row the order is: account, employee insert, log entry, contract. An
                ' exception in any step lands in this Catch, lists the row with the error text,
                ' and leaves it out of savedCount and the seen sets.
                Try
                    Clsmain.SaveAcc(Me.DataGridView1.Rows(row.Index).Cells("AccID").Value.ToString(), Me.DataGridView1.Rows(row.Index).Cells("EmployeeNameA").Value.ToString(), nextAccountNo, "True", "", Me.DataGridView1.Rows(row.Index).Cells("EmployeeNameE").Value.ToString(), 0, 0)
                    cmd.Parameters(0).Value = Me.DataGridView1.Rows(row.Index).Cells("EmployeeCode").Value.ToString()
                    cmd.Parameters(1).Value = Me.DataGridView1.Rows(row.Index).Cells("EmployeeNameA").Value.ToString()
                    cmd.Parameters(2).Value = Me.DataGridView1.Rows(row.Index).Cells("EmployeeNameE").Value.ToString()
                    cmd.Parameters(3).Value = 1
                    ' The Hijri birth date is filled only when the stored text reads as a date;
                    ' otherwise it is empty, while the Gregorian text is stored unchanged.
                    If IsDate(Me.DataGridView1.Rows(row.Index).Cells("DOBGR").Value.ToString()) Then
                        cmd.Parameters(4).Value = Clsmain.ConvertDateCalendar(CDate(Me.DataGridView1.Rows(row.Index).Cells("DOBGR").Value.ToString()), "Hijri", "ar-Sa")
                    Else
                        cmd.Parameters(4).Value = ""
                    End If
                    cmd.Parameters(5).Value = Me.DataGridView1.Rows(row.Index).Cells("DOBGR").Value.ToString()
                    cmd.Parameters(6).Value = 0
                    cmd.Parameters(7).Value = 0
                    cmd.Parameters(8).Value = 0
                    cmd.Parameters(9).Value = ""
                    cmd.Parameters(10).Value = 0
                    cmd.Parameters(11).Value = 0
                    cmd.Parameters(12).Value = 0
                    cmd.Parameters(13).Value = Me.DataGridView1.Rows(row.Index).Cells("AddressA").Value.ToString()
                    ' The English address column gets the same value as the Arabic address, since
                    ' the file has only one address column.
                    cmd.Parameters(14).Value = Me.DataGridView1.Rows(row.Index).Cells("AddressA").Value.ToString()
                    cmd.Parameters(15).Value = Me.DataGridView1.Rows(row.Index).Cells("Phone").Value.ToString()
                    cmd.Parameters(16).Value = Me.DataGridView1.Rows(row.Index).Cells("Mobile").Value.ToString()
                    cmd.Parameters(17).Value = Me.DataGridView1.Rows(row.Index).Cells("Email").Value.ToString()
                    cmd.Parameters(18).Value = 0
                    cmd.Parameters(19).Value = ""
                    cmd.Parameters(20).Value = ""
                    cmd.Parameters(21).Value = 0
                    ' BranchID is a value defined outside this form; every imported employee gets
                    ' the same branch.
                    cmd.Parameters(22).Value = BranchID
                    cmd.Parameters(23).Value = Me.DataGridView1.Rows(row.Index).Cells("ResidenceNo").Value.ToString()
                    cmd.Parameters(24).Value = Me.DataGridView1.Rows(row.Index).Cells("PassportNo").Value.ToString()
                    cmd.Parameters(25).Value = False
                    cmd.Parameters(26).Value = 0
                    cmd.Parameters(27).Value = 0
                    cmd.Parameters(28).Value = "2010/01/01"
                    cmd.Parameters(29).Value = 0
                    cmd.Parameters(30).Value = 0
                    cmd.Parameters(31).Value = 1
                    cmd.Parameters(32).Value = 0
                    cmd.Parameters(33).Value = 0
                    cmd.Parameters(34).Value = 0
                    ' The one account number from the file fills the four account columns AccIDDe,
                    ' AccIDE, AccIDO and AccIDL.
                    cmd.Parameters(35).Value = Me.DataGridView1.Rows(row.Index).Cells("AccID").Value.ToString()
                    cmd.Parameters(36).Value = Me.DataGridView1.Rows(row.Index).Cells("AccID").Value.ToString()
                    cmd.Parameters(37).Value = Me.DataGridView1.Rows(row.Index).Cells("AccID").Value.ToString()
                    cmd.Parameters(38).Value = Me.DataGridView1.Rows(row.Index).Cells("AccID").Value.ToString()
                    cmd.Parameters(39).Value = 0
                    cmd.Parameters(40).Value = ""
                    i = cmd.ExecuteNonQuery

                    Clsmain.SaveAllTransfer("إضافة موظف", 7, 0, Me.DataGridView1.Rows(row.Index).Cells("EmployeeCode").Value.ToString(), 0)
                    ' SAVERECORDCON passes its errors on, so a failed contract lists the row with
                    ' the error and the employee is not counted as saved.
                    SAVERECORDCON(Me.DataGridView1.Rows(row.Index).Cells("EmployeeCode").Value.ToString(), Me.DataGridView1.Rows(row.Index).Cells("Salary").Value.ToString())
                    seenEmployeeCodes.Add(empCode)
                    seenAccIds.Add(accountId)
                    savedCount += 1
                Catch ex As Exception
                    skipped.Add(If(currentLanguage = "ar-Sa", rowNo & " : رقم الموظف " & empCode & " لم يُحفظ - " & ex.Message, rowNo & " : Employee Code " & empCode & " was not saved - " & ex.Message))
                End Try

            Next
            Return savedCount

        Catch ex As Exception
            skipped.Add(ex.Message)
            Return 0

        Finally
            cmd.Dispose()
            con.Close()

        End Try

    End Function
    ''' <summary>
    ''' Inserts a one-year contract on its own connection and logs it only when a row was written.
    ''' ContractID is taken before the insert, and errors are passed on to the caller.
    ''' </summary>
    Public Sub SAVERECORDCON(Emp As String, Salary As String)
        ' The ID is fetched before the connection opens and is used both for the insert and for
        ' the log entry.
        Dim ContractID As String = Clsmain.MaxRecord2("Contracts", "ContractID")

        Dim con As New SqlConnection
        con.ConnectionString = SqlConstring
        con.Open()
        Dim cmd As New SqlCommand
        cmd.Connection = con
        cmd.CommandType = CommandType.Text

        Try

            cmd.Parameters.Clear()
            cmd.CommandText = "Insert into Contracts " & _
           "(ContractID,EmployeeCode,ContractType,ContractStatusID,ContractStart,ContractEnd,WorkingDays,WorkingHours,NoOfVacationDay,NoOfTicket,PayType,BasicSalary,HousingAllow,TransAllow,HealthInsurance,OtherAllow,TicketAmount,Net,SocialnsuranceAmount) Values (@ContractID,@EmployeeCode,@ContractType,@ContractStatusID,@ContractStart,	@ContractEnd,@WorkingDays,@WorkingHours,@NoOfVacationDay,@NoOfTicket,@PayType,@BasicSalary,	@HousingAllow,@TransAllow,@HealthInsurance,@OtherAllow,@TicketAmount,@Net,@SocialnsuranceAmount)"


            cmd.Parameters.Add("@ContractID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@EmployeeCode", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

            cmd.Parameters.Add("@ContractType", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@ContractStatusID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@ContractStart", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@ContractEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@WorkingDays", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@WorkingHours", SqlDbType.Float).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@NoOfVacationDay", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@NoOfTicket", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@PayType", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@BasicSalary", SqlDbType.Float).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@HousingAllow", SqlDbType.Float).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@TransAllow", SqlDbType.Float).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@HealthInsurance", SqlDbType.Float).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@OtherAllow", SqlDbType.Float).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@TicketAmount", SqlDbType.Float).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Net", SqlDbType.Float).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@SocialnsuranceAmount", SqlDbType.Float).Direction = ParameterDirection.Input


            ' Values are set by index in the same order as the Add calls above; the type and
            ' status are fixed at 1, and every allowance is 0.
            cmd.Parameters(0).Value = ContractID
            cmd.Parameters(1).Value = Emp
            cmd.Parameters(2).Value = 1
            cmd.Parameters(3).Value = 1


            cmd.Parameters(4).Value = Format(Now(), "yyyy/MM/dd")
            ' DateAdd adds twelve calendar months to today, clamping the day when the target month
            ' is shorter, and the result is written in the same "yyyy/MM/dd" form as the start
            ' date.
            cmd.Parameters(5).Value = Format(DateAdd("m", 12, Format(Now(), "yyyy/MM/dd")), "yyyy/MM/dd")
            cmd.Parameters(6).Value = 0
            cmd.Parameters(7).Value = 0
            cmd.Parameters(8).Value = 0
            cmd.Parameters(9).Value = 0
            cmd.Parameters(10).Value = 0
            ' Val reads the leading number of the text: "3000" gives 3000 and "" gives 0. With
            ' every allowance zero, BasicSalary and Net are both that amount, so a salary of 3000
            ' gives a Net of 3000.
            cmd.Parameters(11).Value = Val(Salary)
            cmd.Parameters(12).Value = 0
            cmd.Parameters(13).Value = 0
            cmd.Parameters(14).Value = 0
            cmd.Parameters(15).Value = 0
            cmd.Parameters(16).Value = 0
            cmd.Parameters(17).Value = Val(Salary)
            cmd.Parameters(18).Value = 0
            Dim iRowsAffected As Integer = cmd.ExecuteNonQuery

            If iRowsAffected > 0 Then
                Clsmain.SaveAllTransfer("إضافة عقد موظف", 104, 0, ContractID, 0)
            End If

        Catch ex As Exception
            ' Rethrowing sends the error to SAVERECORD's row Catch with its stack intact; the
            ' Finally still disposes the command and closes the connection.
            Throw
        Finally
            cmd.Dispose()
            con.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Renumbers the Sr cell of every real row from 1 whenever rows are added, skipping the grid's
    ''' new-row placeholder. Rows added one at a time renumber the whole grid each time, so n rows
    ''' make about n²/2 assignments. Any error, such as a missing "Sr" column, is ignored.
    ''' </summary>
    Private Sub DataGridView1_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        Try
            Dim iRow As Integer = 1
            For Each row As DataGridViewRow In DataGridView1.Rows
                If row.IsNewRow Then
                    Continue For
                End If
                row.Cells("Sr").Value = iRow
                iRow += 1
            Next
        Catch ex As Exception

        End Try
    End Sub
End Class
