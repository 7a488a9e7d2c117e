' A Windows form that imports customers from an Excel workbook and saves them to the database.
' BrowseFile shows a column guide, lets the user pick a file, and then calls FillDataCustomer to
' reset the shared DataSet Tb. It then calls ReadExcelFile, which reads the sheet through Excel
' automation into Tb's ProviderCustomers table and the grid bound to it. ImportData then calls
' SAVERECORD, which walks the grid rows, creates an account through Clsmain.SaveAcc and runs the
' Insert_Customers stored procedure for each new account number, and then shows which rows were
' skipped and why. Because of Option Compare Text, every = comparison of strings ignores case, so
' the currentLanguage checks against "ar-Sa" also match "ar-SA".
Option Compare Text

Public Class FrmImportCustomer
    Dim Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' Holds the ProviderCustomers table that FillDataCustomer fills, ReadExcelFile appends to and
    ''' the grid shows, so SAVERECORD reads back exactly what these two methods put in.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' The command builder is attached to Ad, so the adapter can derive insert, update and delete
    ''' commands from its select. SAVERECORD declares its own local cmd, which hides this field
    ''' there.
    ''' </summary>
    Dim cmd As SqlClient.SqlCommandBuilder

    ''' <summary>
    ''' Order matters: entry 0 is column A and entry 10 is column K. The template writer, the header
    ''' check and the error messages all use this one list.
    ''' </summary>
    Private ReadOnly ExcelExpectedHeaders() As String = {
        "AccountNo", "CustomerName", "CustomerNameEng", "Person", "Phone",
        "Fax", "Mobile", "Address", "Email", "TaxNo", "OpenBalance"
    }


    Private Sub FrmImportCustomer_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Clears every table in Tb and then loads the ProviderCustomers columns, so each new browse
    ''' starts from a fresh table. Any rows loaded earlier and not yet saved are dropped.
    ''' </summary>
    Private Sub FillDataCustomer()
        Try
            ' The OpenBalance alias gives the column the name that ReadExcelFile writes to and
            ' SAVERECORD reads from the grid.
            Ad = New SqlClient.SqlDataAdapter("Select AccID,PCName,PCNameEng,PCPerson,Phone,Fax,Mobile,PCAddress,Email,TaxNo,DiscountPriceValue as OpenBalance  from ProviderCustomers Where PCID=0", SqlConstring)
            cmd = New SqlClient.SqlCommandBuilder(Ad)
            Tb.Clear()
            Ad.Fill(Tb, "ProviderCustomers")
            DataGridView1.DataSource = Tb.Tables("ProviderCustomers")

        Catch ex As Exception
            ' On failure only a message is shown, and Tb may then have no ProviderCustomers table,
            ' which BrowseFile checks before it reads the file.
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Keyboard shortcuts for the form: F1 browses and F2 imports, but only while the matching
    ''' button is enabled, so keys cannot run an action the button would block. Escape closes the
    ''' form.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Enter Then
            ' Enter is turned into a Tab keystroke, so pressing Enter moves focus to the next
            ' control.
            SendKeys.Send("{TAB}")
        End If

        If keyData = (Keys.F1) Then
            If BtnBrowse.Enabled = True Then
                Call BrowseFile()
            End If
        End If
        If keyData = (Keys.F2) Then
            If BtnOkDevice.Enabled = True Then
                Call ImportData()
            End If
        End If
        If keyData = (Keys.Escape) Then
            Call Me.Close()
        End If
    End Function
    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        Call BrowseFile()
    End Sub
    ''' <summary>
    ''' The whole pick-and-load flow: guide dialog, file dialog, extension check, table reset, sheet
    ''' read, then button state and grid position. Cancelling either dialog leaves the form as it
    ''' was.
    ''' </summary>
    Sub BrowseFile()
        If ShowExcelImportGuideDialog() <> DialogResult.OK Then
            Return
        End If

        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        OpenFileDialog1.Filter = "Excel Files (*.xlsx;*.xls)|*.xlsx;*.xls"
        OpenFileDialog1.Title = Clsmain.GetMsg("ImportDataFromExcel")
        OpenFileDialog1.CheckFileExists = True

        ' If the template was copied next to the program, which
        ' DownloadDefaultCustomerExcelTemplate does for .xlsx saves, the dialog opens there
        ' instead of in Documents.
        Dim defaultWb As String = Application.StartupPath & "\CustomersData.xlsx"
        If IO.File.Exists(defaultWb) Then
            OpenFileDialog1.InitialDirectory = Application.StartupPath
        End If

        If OpenFileDialog1.ShowDialog(Me) <> DialogResult.OK Then
            Return
        End If

        TxtPath.Text = OpenFileDialog1.FileName

        ' The filter alone still lets a typed name through, so the extension is checked again. For
        ' example "data.CSV" becomes ".csv" and is refused before any table is touched.
        Dim fileExt As String = IO.Path.GetExtension(TxtPath.Text).ToLowerInvariant()
        If fileExt <> ".xlsx" AndAlso fileExt <> ".xls" Then
            MessageBox.Show(
                If(currentLanguage = "ar-Sa",
                   "يجب اختيار ملف إكسل فقط (xlsx أو xls).",
                   "Please select an Excel file only (xlsx or xls)."),
                Clsmain.GetMsg("HeaderRepN"))
            Return
        End If

        If Validations1() = True Then
            FillDataCustomer()
            ' ReadExcelFile returns True or False, but that result is not used here. The import
            ' button is enabled from the grid's row count instead.
            If Tb.Tables("ProviderCustomers") IsNot Nothing Then Call ReadExcelFile()
        End If
        ' Counting grid rows rather than rows read from the file means the button state follows
        ' whatever the table holds after the read.
        If DataGridView1.Rows.Count > 0 Then
            BtnOkDevice.Enabled = True
        Else
            BtnOkDevice.Enabled = False
        End If
        Call MoveRow()
    End Sub

    ''' <summary>
    ''' The column letters and names in both texts must stay in step with ExcelExpectedHeaders,
    ''' since the header check in ReadExcelFile compares by position.
    ''' </summary>
    Private Function GetExcelImportColumnsGuideText() As String
        If currentLanguage = "ar-Sa" Then
            Return "ترتيب أعمدة ملف الإكسل (الصف الأول عناوين بالإنجليزية فقط - البيانات من الصف 2) :" & vbCrLf & vbCrLf &
                   "Column A : AccountNo  (رقم الحساب)" & vbCrLf &
                   "Column B : CustomerName  (اسم العميل)" & vbCrLf &
                   "Column C : CustomerNameEng  (الاسم الإنجليزي)" & vbCrLf &
                   "Column D : Person  (الشخص المسؤول)" & vbCrLf &
                   "Column E : Phone  (الهاتف)" & vbCrLf &
                   "Column F : Fax  (الفاكس)" & vbCrLf &
                   "Column G : Mobile  (الجوال)" & vbCrLf &
                   "Column H : Address  (العنوان)" & vbCrLf &
                   "Column I : Email  (البريد الإلكتروني)" & vbCrLf &
                   "Column J : TaxNo  (الرقم الضريبي)" & vbCrLf &
                   "Column K : OpenBalance  (الرصيد الافتتاحي)" & vbCrLf & vbCrLf &
                   "ملاحظات :" & vbCrLf &
                   "- يجب كتابة عناوين الأعمدة بالإنجليزية كما هو موضح أعلاه ." & vbCrLf &
                   "- استخدم رابط تنزيل الملف الافتراضي أدناه ثم أدخل البيانات ."
        End If

        Return "Excel columns order (row 1 = English headers only, data starts from row 2) :" & vbCrLf & vbCrLf &
               "Column A : AccountNo" & vbCrLf &
               "Column B : CustomerName" & vbCrLf &
               "Column C : CustomerNameEng" & vbCrLf &
               "Column D : Person" & vbCrLf &
               "Column E : Phone" & vbCrLf &
               "Column F : Fax" & vbCrLf &
               "Column G : Mobile" & vbCrLf &
               "Column H : Address" & vbCrLf &
               "Column I : Email" & vbCrLf &
               "Column J : TaxNo" & vbCrLf &
               "Column K : OpenBalance" & vbCrLf & vbCrLf &
               "Notes :" & vbCrLf &
               "- Header names must be in English exactly as shown above ." & vbCrLf &
               "- Use the download link below to get the default template, then fill your data ."
    End Function

    ''' <summary>
    ''' Builds a modal guide form in code and returns the button the user pressed. Using disposes
    ''' the form once ShowDialog returns.
    ''' </summary>
    Private Function ShowExcelImportGuideDialog() As DialogResult
        Using frm As New Form()
            Dim isAr = (currentLanguage = "ar-Sa")
            frm.Text = Clsmain.GetMsg("ImportDataFromExcel")
            frm.FormBorderStyle = FormBorderStyle.FixedDialog
            frm.StartPosition = FormStartPosition.CenterParent
            frm.MinimizeBox = False
            frm.MaximizeBox = False
            frm.ShowInTaskbar = False
            ' The layout is fixed to this 560 by 460 client size. For example, the label is 560 -
            ' 24 = 536 wide, and the Cancel button starts at 448 and ends at 548, leaving a
            ' 12-pixel margin.
            frm.ClientSize = New Size(560, 460)
            frm.Font = New Font("Tahoma", 9)
            If isAr Then
                frm.RightToLeft = RightToLeft.Yes
                frm.RightToLeftLayout = True
            End If

            Dim lbl As New Label()
            lbl.AutoSize = False
            lbl.Location = New Point(12, 12)
            lbl.Size = New Size(frm.ClientSize.Width - 24, 350)
            lbl.Text = GetExcelImportColumnsGuideText()

            Dim lnk As New LinkLabel()
            lnk.AutoSize = True
            lnk.Location = New Point(12, 370)
            lnk.Text = Clsmain.GetMsg("DownloadDefaultFile") & " CustomersData.xlsx"
            lnk.LinkColor = Color.FromArgb(0, 0, 192)
            ' The link saves the template while the guide stays open, so the user can create the
            ' file and then continue straight to selecting it.
            AddHandler lnk.LinkClicked, Sub() DownloadDefaultCustomerExcelTemplate()

            Dim btnOk As New Button()
            btnOk.Text = Clsmain.GetMsg("SelectFileExcel")
            ' Setting DialogResult on each button closes the dialog with that result. AcceptButton
            ' and CancelButton below map Enter and Escape to the same two buttons.
            btnOk.DialogResult = DialogResult.OK
            btnOk.Size = New Size(180, 30)
            btnOk.Location = New Point(frm.ClientSize.Width - 300, 410)

            Dim btnCancel As New Button()
            btnCancel.Text = Clsmain.GetMsg("Cancel")
            btnCancel.DialogResult = DialogResult.Cancel
            btnCancel.Size = New Size(100, 30)
            btnCancel.Location = New Point(frm.ClientSize.Width - 112, 410)

            frm.Controls.Add(lbl)
            frm.Controls.Add(lnk)
            frm.Controls.Add(btnOk)
            frm.Controls.Add(btnCancel)
            frm.AcceptButton = btnOk
            frm.CancelButton = btnCancel

            Return frm.ShowDialog(Me)
        End Using
    End Function

    ''' <summary>
    ''' Writes a blank template workbook through Excel automation: headers in row 1 and an empty
    ''' sample row in row 2. It then offers to open the saved file.
    ''' </summary>
    Private Sub DownloadDefaultCustomerExcelTemplate()
        Try
            Dim dlg As New SaveFileDialog With {
                .Filter = "Excel Files (*.xlsx)|*.xlsx|Excel 97-2003 (*.xls)|*.xls",
                .FileName = "CustomersData.xlsx",
                .Title = Clsmain.GetMsg("DownloadDefaultFile"),
                .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            }

            If dlg.ShowDialog(Me) <> DialogResult.OK Then
                Return
            End If

            Dim savePath = dlg.FileName
            Dim oExcel As Object = Nothing
            Dim oBook As Object = Nothing
            Dim oSheet As Object = Nothing

            Try
                ' Late-bound COM automation needs Excel installed. Any failure here goes to the
                ' outer Catch, and the Finally still releases whatever was created.
                oExcel = CreateObject("Excel.Application")
                oExcel.Visible = False
                oExcel.DisplayAlerts = False
                oBook = oExcel.Workbooks.Add()
                oSheet = oBook.Worksheets(1)

                ' Cells are 1-based, so header index c goes to column c + 1. For example, index 10
                ' ("OpenBalance") lands in column K.
                For c As Integer = 0 To ExcelExpectedHeaders.Length - 1
                    oSheet.Cells(1, c + 1).Value = ExcelExpectedHeaders(c)
                Next

                ' Row 2 is a placeholder row, with a 0 under OpenBalance to show that this column
                ' takes a number.
                oSheet.Cells(2, 1).Value = ""
                oSheet.Cells(2, 2).Value = ""
                oSheet.Cells(2, 3).Value = ""
                oSheet.Cells(2, 4).Value = ""
                oSheet.Cells(2, 5).Value = ""
                oSheet.Cells(2, 6).Value = ""
                oSheet.Cells(2, 7).Value = ""
                oSheet.Cells(2, 8).Value = ""
                oSheet.Cells(2, 9).Value = ""
                oSheet.Cells(2, 10).Value = ""
                oSheet.Cells(2, 11).Value = 0

                oSheet.Rows(1).Font.Bold = True
                oSheet.Columns.AutoFit()

                ' The format code is chosen only by extension: a name ending in ".xls" gets the
                ' first code, and every other name gets the second.
                Dim fileFormat As Integer = If(savePath.ToLower().EndsWith(".xls"), -4143, 51)
                oBook.SaveAs(savePath, fileFormat)
            Finally
                ' Release runs even if SaveAs throws. The workbook is closed without saving only
                ' after SaveAs has written the file.
                ReleaseExcelCom(oSheet, oBook, oExcel)
            End Try

            ' Only .xlsx saves are copied into the program folder, where BrowseFile looks for the
            ' default workbook. Copying a file onto itself is skipped by comparing full paths, and
            ' any copy failure is swallowed so the save still counts as done.
            Try
                If savePath.ToLower().EndsWith(".xlsx") Then
                    Dim defaultPath = Application.StartupPath & "\CustomersData.xlsx"
                    If Not String.Equals(IO.Path.GetFullPath(savePath), IO.Path.GetFullPath(defaultPath), StringComparison.OrdinalIgnoreCase) Then
                        IO.File.Copy(savePath, defaultPath, True)
                    End If
                End If
            Catch
            End Try

            If MessageBox.Show(
                    Clsmain.GetMsg("DefaultTemplateSavedSuccessfully") & vbCrLf & savePath & vbCrLf & vbCrLf &
                    Clsmain.GetMsg("OpenTheFileNow"),
                    Clsmain.GetMsg("HeaderRepN"),
                    MessageBoxButtons.YesNo,
                    MessageBoxIcon.Information) = DialogResult.Yes Then
                ' Opens the saved workbook with the program the system associates with its
                ' extension.
                Process.Start(savePath)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Turns a cell value into trimmed text. Nothing and DBNull both give "", so an empty cell and
    ''' a blank cell count the same.
    ''' </summary>
    Private Function CellToString(value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then
            Return ""
        End If
        Return Convert.ToString(value).Trim()
    End Function

    ''' <summary>
    ''' Maps a header to its template name. Case and spaces are ignored, and database column names
    ''' are also accepted. For example, "Account No" and "ACCID" both give "AccountNo", and
    ''' "PCAddress" gives "Address".
    ''' </summary>
    Private Function NormalizeExcelHeader(header As String) As String
        Dim normalized = CellToString(header).Replace(" ", "")
        Select Case normalized.ToLowerInvariant()
            Case "accountno", "accid"
                Return "AccountNo"
            Case "customername", "pcname"
                Return "CustomerName"
            Case "customernameeng", "pcnameeng"
                Return "CustomerNameEng"
            Case "person", "pcperson"
                Return "Person"
            Case "phone"
                Return "Phone"
            Case "fax"
                Return "Fax"
            Case "mobile"
                Return "Mobile"
            Case "address", "pcaddress"
                Return "Address"
            Case "email"
                Return "Email"
            Case "taxno"
                Return "TaxNo"
            Case "openbalance", "discountpricevalue"
                Return "OpenBalance"
            Case Else
                ' An unknown header comes back with its spaces removed, for example "Cust Name"
                ' becomes "CustName", and that is the text shown in the error list.
                Return normalized
        End Select
    End Function

    ''' <summary>
    ''' Reads a cell as Decimal for OpenBalance. Empty, DBNull and unparsable values all give 0, so
    ''' a bad balance never stops a row from loading.
    ''' </summary>
    Private Function ParseExcelDecimal(value As Object) As Decimal
        If value Is Nothing OrElse IsDBNull(value) Then
            Return 0
        End If
        Dim decimalValue As Decimal
        ' The invariant culture is tried first, with NumberStyles.Any, which accepts thousands
        ' separators, signs, currency symbols and exponents. For example, the Double 1234.5
        ' becomes the text "1234.5" and parses to 1234.5, and "1,250.75" parses to 1250.75.
        If Decimal.TryParse(Convert.ToString(value, Globalization.CultureInfo.InvariantCulture), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, decimalValue) Then
            Return decimalValue
        End If
        ' Reached only when the invariant parse fails. The current culture gets a second try, for
        ' text written in local number format.
        If Decimal.TryParse(Convert.ToString(value), decimalValue) Then
            Return decimalValue
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Shuts Excel down in a fixed order: close the workbook without saving, quit the application,
    ''' then release the sheet, book and application wrappers. Each step has its own Try so that one
    ''' failure does not skip the rest.
    ''' </summary>
    Private Sub ReleaseExcelCom(ByRef oSheet As Object, ByRef oBook As Object, ByRef oExcel As Object)
        Try
            If oBook IsNot Nothing Then oBook.Close(False)
        Catch
        End Try
        Try
            If oExcel IsNot Nothing Then oExcel.Quit()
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
        ' The parameters are ByRef, so the caller's variables are cleared as well.
        oSheet = Nothing
        oBook = Nothing
        oExcel = Nothing
        ' Forcing a collection and waiting for finalizers lets wrappers that were never released
        ' one by one, such as the UsedRange object in ReadExcelFile, be freed so the Excel process
        ' can exit.
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    ''' <summary>
    ''' Reads the first worksheet, checks the 11 headers in its first used row, and appends one
    ''' table row per data row that has an account number. It returns True only when at least one
    ''' row was added.
    ''' </summary>
    Private Function ReadExcelFile() As Boolean
        Dim frm As New Classes.FrmPleaseWait
        frm.Show()
        ' DoEvents lets the wait form paint before the blocking Excel work starts.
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

            ' The extra arguments open the file without updating links and read-only, so the
            ' user's workbook is not changed.
            oBook = oExcel.Workbooks.Open(TxtPath.Text, False, True)
            oSheet = oBook.Worksheets(1)

            Dim usedRange = oSheet.UsedRange
            ' For a range of more than one cell, Value2 gives a 2-D array holding raw values, with
            ' dates as numbers. A range of a single cell gives a scalar instead, which fails the
            ' array test below and is reported as an invalid file.
            Dim raw = usedRange.Value2
            If raw Is Nothing Then
                raw = usedRange.Value
            End If

            Dim values As Object(,) = Nothing
            Dim minRow As Integer = 0
            Dim maxRow As Integer = -1
            Dim minCol As Integer = 0
            Dim maxCol As Integer = -1

            ' The bounds are read from the array instead of being assumed, so the indexing below
            ' works from whatever base Excel returns.
            If TypeOf raw Is Object(,) Then
                values = DirectCast(raw, Object(,))
                minRow = values.GetLowerBound(0)
                maxRow = values.GetUpperBound(0)
                minCol = values.GetLowerBound(1)
                maxCol = values.GetUpperBound(1)
            End If

            ' The used area must be at least 11 columns wide. A sheet filled only up to column J
            ' has 10 columns and is rejected before any header is read.
            If values Is Nothing OrElse (maxCol - minCol + 1) < ExcelExpectedHeaders.Length Then
                frm.Close()
                MessageBox.Show(
                    If(currentLanguage = "ar-Sa",
                       "ملف الإكسل غير صالح. يجب أن يحتوي الصف الأول على العناوين الإنجليزية:" & vbCrLf & String.Join(", ", ExcelExpectedHeaders),
                       "Invalid Excel file. Row 1 must contain English headers:" & vbCrLf & String.Join(", ", ExcelExpectedHeaders)),
                    Clsmain.GetMsg("HeaderRepN"))
                Return False
            End If

            Dim invalidHeaders As New List(Of String)
            For expectedIndex As Integer = 0 To ExcelExpectedHeaders.Length - 1
                ' Headers are matched by position, not searched for. Index i is compared with
                ' ExcelExpectedHeaders(i) and reported under letter ChrW(65 + i), so index 0 is
                ' "A" and index 10 is "K".
                Dim normalizedHeader = NormalizeExcelHeader(values(minRow, minCol + expectedIndex))
                If Not String.Equals(normalizedHeader, ExcelExpectedHeaders(expectedIndex), StringComparison.OrdinalIgnoreCase) Then
                    ' Each mismatch becomes a line such as "C = CustomerNameEng (found: NameEng)".
                    ' An empty header shows "empty" in place of the found text.
                    invalidHeaders.Add(ChrW(65 + expectedIndex) & " = " & ExcelExpectedHeaders(expectedIndex) &
                                      If(currentLanguage = "ar-Sa", " (الموجود: ", " (found: ") &
                                      If(normalizedHeader = "", If(currentLanguage = "ar-Sa", "فارغ", "empty"), normalizedHeader) & ")")
                End If
            Next

            If invalidHeaders.Count > 0 Then
                frm.Close()
                MessageBox.Show(
                    If(currentLanguage = "ar-Sa",
                       "يجب اعتماد عناوين الأعمدة بالإنجليزية فقط:" & vbCrLf & String.Join(" | ", ExcelExpectedHeaders) & vbCrLf & vbCrLf & String.Join(vbCrLf, invalidHeaders.ToArray()),
                       "Column headers must be in English only:" & vbCrLf & String.Join(" | ", ExcelExpectedHeaders) & vbCrLf & vbCrLf & String.Join(vbCrLf, invalidHeaders.ToArray())),
                    Clsmain.GetMsg("HeaderRepN"))
                Return False
            End If

            ' Data starts one row below the header row. Beyond the checks above colCount is at
            ' least 11, so each colCount guard below takes its cell branch.
            For excelRow As Integer = minRow + 1 To maxRow
                Dim colCount = maxCol - minCol + 1
                Dim accNo As String = If(colCount >= 1, CellToString(values(excelRow, minCol)), "")
                Dim custName As String = If(colCount >= 2, CellToString(values(excelRow, minCol + 1)), "")
                ' Rows with no account number are skipped silently and do not count toward
                ' importedCount.
                If String.IsNullOrEmpty(accNo) Then
                    Continue For
                End If

                Dim custNameEng As String = If(colCount >= 3, CellToString(values(excelRow, minCol + 2)), "")
                ' Missing names fall back in a chain. For example, the row "1001", "", "" gets
                ' PCName "1001" and PCNameEng "1001".
                If String.IsNullOrEmpty(custName) Then
                    custName = accNo
                End If
                If String.IsNullOrEmpty(custNameEng) Then
                    custNameEng = custName
                End If

                Dim NewRow As DataRow = Tb.Tables("ProviderCustomers").NewRow()
                NewRow("AccID") = accNo
                NewRow("PCName") = custName
                NewRow("PCNameEng") = custNameEng
                NewRow("PCPerson") = If(colCount >= 4, CellToString(values(excelRow, minCol + 3)), "")
                NewRow("Phone") = If(colCount >= 5, CellToString(values(excelRow, minCol + 4)), "")
                NewRow("Fax") = If(colCount >= 6, CellToString(values(excelRow, minCol + 5)), "")
                NewRow("Mobile") = If(colCount >= 7, CellToString(values(excelRow, minCol + 6)), "")
                NewRow("PCAddress") = If(colCount >= 8, CellToString(values(excelRow, minCol + 7)), "")
                NewRow("Email") = If(colCount >= 9, CellToString(values(excelRow, minCol + 8)), "")
                NewRow("TaxNo") = If(colCount >= 10, CellToString(values(excelRow, minCol + 9)), "")
                ' OpenBalance always holds a number here (ParseExcelDecimal gives 0 for bad text),
                ' and SAVERECORD relies on that when it converts it with CDbl.
                NewRow("OpenBalance") = If(colCount >= 11, ParseExcelDecimal(values(excelRow, minCol + 10)), 0D)
                Tb.Tables("ProviderCustomers").Rows.Add(NewRow)
                importedCount += 1
            Next

            ' The table is bound again so the grid shows the new rows, and each added row fires
            ' the RowsAdded numbering handler.
            DataGridView1.DataSource = Tb.Tables("ProviderCustomers")
            Call Clsmain.DBOperation()
            frm.Close()

            ' AddFileN is used both for an empty path in Validations1 and for a file that gave no
            ' rows.
            If importedCount = 0 Then
                MessageBox.Show(Clsmain.GetMsg("AddFileN"), Clsmain.GetMsg("HeaderRepN"))
                Return False
            End If

            MessageBox.Show(Clsmain.GetMsg("ImportedRecords") & " : " & CStr(importedCount), Clsmain.GetMsg("HeaderRepN"))
            Return True

        Catch ex As Exception
            Try
                frm.Close()
            Catch
            End Try
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            ' Runs on every exit, including the early Returns and the error path, so Excel is shut
            ' down whatever happened.
            ReleaseExcelCom(oSheet, oBook, oExcel)
        End Try
    End Function
    ''' <summary>
    ''' Returns False and focuses the path box only when the path is empty. Any other text passes.
    ''' </summary>
    Function Validations1() As Boolean
        Validations1 = True
        If TxtPath.Text = "" Then
            MessageBox.Show((Clsmain.GetMsg("AddFileN")), Clsmain.GetMsg("HeaderRepN"))
            TxtPath.Focus()
            Validations1 = False
            Exit Function
        Else

            Exit Function
        End If
    End Function
    ''' <summary>
    ''' Moves the current cell to the AccID cell of the last row, which scrolls the grid to the
    ''' newest import. Failures are ignored.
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
        Call ImportData()
    End Sub

    ''' <summary>
    ''' Saves the grid and reports the result. The button is then disabled on both branches, so the
    ''' same rows cannot be saved twice without a new browse.
    ''' </summary>
    Sub ImportData()
        If DataGridView1.Rows.Count > 0 Then
            Dim skipped As New List(Of String)
            Dim savedCount As Integer = SAVERECORD(skipped)
            ShowImportSaveResult(savedCount, skipped)
            BtnOkDevice.Enabled = False
        Else
            BtnOkDevice.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The grid version of CellToString: a missing or DBNull value gives "" and text is trimmed.
    ''' columnName must exist in the grid, or Cells throws.
    ''' </summary>
    Private Function GridCellText(row As DataGridViewRow, columnName As String) As String
        If row.Cells(columnName).Value Is Nothing OrElse IsDBNull(row.Cells(columnName).Value) Then
            Return ""
        End If
        Return Convert.ToString(row.Cells(columnName).Value).Trim()
    End Function

    ''' <summary>
    ''' Labels a row for the skip list with its Sr number, or with its index + 1 when Sr is empty.
    ''' For example, index 4 with no Sr gives "No. 5", or "م 5" in Arabic.
    ''' </summary>
    Private Function RowNoText(row As DataGridViewRow) As String
        Dim no As String = GridCellText(row, "Sr")
        If no = "" Then
            no = (row.Index + 1).ToString()
        End If
        If currentLanguage = "ar-Sa" Then
            Return "م " & no
        End If
        Return "No. " & no
    End Function

    ''' <summary>
    ''' Always reports the saved count, and lists the skipped rows only when there are any.
    ''' </summary>
    Private Sub ShowImportSaveResult(savedCount As Integer, skipped As List(Of String))
        Dim msg As String
        If currentLanguage = "ar-Sa" Then
            msg = "تم حفظ " & CStr(savedCount) & " سجل."
            If skipped.Count > 0 Then
                msg &= vbCrLf & vbCrLf & "الصفوف التي لم تُحفظ:" & vbCrLf & FormatSkippedRows(skipped)
            End If
        Else
            msg = CStr(savedCount) & " record(s) saved."
            If skipped.Count > 0 Then
                msg &= vbCrLf & vbCrLf & "Rows not saved:" & vbCrLf & FormatSkippedRows(skipped)
            End If
        End If
        MessageBox.Show(msg, Clsmain.GetMsg("HeaderRepN"))
    End Sub

    ''' <summary>
    ''' Caps the list at 30 lines to keep the message box a usable size. For 45 skipped rows it
    ''' shows the first 30 and then "... and 15 more rows".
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
            lines.Add("... و " & CStr(skipped.Count - 30) & " صفوف أخرى")
        Else
            lines.Add("... and " & CStr(skipped.Count - 30) & " more rows")
        End If
        Return String.Join(vbCrLf, lines.ToArray())
    End Function

    ''' <summary>
    ''' Saves each grid row in turn and returns how many were saved. A reason for every row not
    ''' saved is added to skipped, in grid order. A failed row is reported and does not stop the
    ''' loop.
    ''' </summary>
    Function SAVERECORD(skipped As List(Of String)) As Integer
        Dim AN As Integer
        Dim con As New SqlClient.SqlConnection
        con.ConnectionString = SqlConstring
        con.Open()
        Dim cmd = New SqlClient.SqlCommand
        cmd.Connection = con
        cmd.CommandType = CommandType.StoredProcedure
        Try
            cmd.CommandText = "Insert_Customers"
            ' The 36 parameters are filled by index (0 to 35) below, so the order of these Add
            ' calls must match those indexes.
            cmd.Parameters.Add("@ProviderCustomerID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@ProviderCustomerCode", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@PCName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@PCPerson", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Phone", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Fax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Mobile", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@PCAddress", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@CityID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@PBox", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Zip", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@EMail", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@DiscountPriceType", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@DiscountPriceValue", SqlDbType.Float).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@FrmValueCust", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@CountryID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@SalemanID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@GroupNo", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Notes1", SqlDbType.NText).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Notes2", SqlDbType.NText).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@BarcodeNo", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@TaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@PCType", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@Taxable", SqlDbType.Bit).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@PCNameEng", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@IdnitityNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@TypeIdnitityNo", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@PcStatus", SqlDbType.Bit).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@PeriodID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@PCBulidNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@PCExtraNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@PCGroupVATNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@PCIDistrict", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@SpecialOffersID", SqlDbType.Int).Direction = ParameterDirection.Input

            Dim MainAcc As String
            ' Looked up once, before the loop. Every SaveAcc call in this run gets the same value
            ' as its third argument.
            MainAcc = Clsmain.MaxAccount("Select MainAccountNo from TreeAccount where AccID=(select TOP 1 AccID as Max from ProviderCustomers where FrmValueCust =0 and BranchID=" & BranchID & ")")

            ' Holds the account numbers already saved or found in the database during this run,
            ' compared without case. A later row with one of them is reported as duplicated in the
            ' file.
            Dim importedAccIds As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim savedCount As Integer = 0

            For Each row As DataGridViewRow In DataGridView1.Rows
                ' A grid that allows adding rows has a blank new row at the end, and that row is
                ' not data.
                If row.IsNewRow Then Continue For

                Dim accNo As String = GridCellText(row, "AccID")
                Dim rowNo As String = RowNoText(row)

                If accNo = "" Then
                    skipped.Add(If(currentLanguage = "ar-Sa", rowNo & " : رقم الحساب فارغ", rowNo & " : Account No is empty"))
                    Continue For
                End If

                ' Example: if "A1" is already in the database and appears twice, the first row is
                ' reported as already existing and the second as duplicated in the file.
                If importedAccIds.Contains(accNo) Then
                    skipped.Add(If(currentLanguage = "ar-Sa", rowNo & " : رقم الحساب " & accNo & " مكرر في الملف", rowNo & " : Account No " & accNo & " is duplicated in the file"))
                    Continue For
                End If

                ' An account number is refused if it is in either the account tree or the customer
                ' table. Val gives 0 for a non-numeric count.
                If Val(Clsmain.GetCount3("TreeAccount", "AccID", accNo)) > 0 OrElse Val(Clsmain.GetCount3("ProviderCustomers", "AccID", accNo)) > 0 Then
                    importedAccIds.Add(accNo)
                    skipped.Add(If(currentLanguage = "ar-Sa", rowNo & " : رقم الحساب " & accNo & " موجود مسبقاً", rowNo & " : Account No " & accNo & " already exists"))
                    Continue For
                End If

                Try
                    ' The sign decides which SaveAcc argument gets the balance. For example, "250"
                    ' goes as the seventh argument with 0 as the eighth, while "-250" gives 0 as
                    ' the seventh and "-250" as the eighth.
                    If CDbl(row.Cells("OpenBalance").Value.ToString) >= 0 Then
                        Call Clsmain.SaveAcc(row.Cells("AccID").Value.ToString, row.Cells("PCName").Value.ToString, MainAcc, "True", row.Cells("TaxNo").Value.ToString, row.Cells("PCNameEng").Value.ToString, row.Cells("OpenBalance").Value.ToString, 0)
                    Else
                        Call Clsmain.SaveAcc(row.Cells("AccID").Value.ToString, row.Cells("PCName").Value.ToString, MainAcc, "True", row.Cells("TaxNo").Value.ToString, row.Cells("PCNameEng").Value.ToString, 0, row.Cells("OpenBalance").Value.ToString)
                    End If
                    ' The ID and code are worked out for each row, after the previous row's
                    ' insert, so each insert is given the next values for this branch.
                    cmd.Parameters(0).Value = Clsmain.MaxRecord2("ProviderCustomers", "ProviderCustomerID")
                    cmd.Parameters(1).Value = Clsmain.MaxRecord6("ProviderCustomers", "ProviderCustomerCode", "FrmValueCust", 0, "BranchID", BranchID)
                    cmd.Parameters(2).Value = BranchID
                    cmd.Parameters(3).Value = row.Cells("PCName").Value.ToString
                    cmd.Parameters(4).Value = row.Cells("PCPerson").Value.ToString
                    cmd.Parameters(5).Value = row.Cells("Phone").Value.ToString
                    cmd.Parameters(6).Value = row.Cells("Fax").Value.ToString
                    cmd.Parameters(7).Value = row.Cells("Mobile").Value.ToString
                    cmd.Parameters(8).Value = row.Cells("PCAddress").Value.ToString
                    cmd.Parameters(9).Value = 2
                    cmd.Parameters(10).Value = ""
                    cmd.Parameters(11).Value = ""
                    cmd.Parameters(12).Value = row.Cells("EMail").Value.ToString
                    cmd.Parameters(13).Value = row.Cells("AccID").Value.ToString
                    cmd.Parameters(14).Value = 0
                    ' The opening balance is not sent in DiscountPriceValue. It reaches the
                    ' database only through the SaveAcc call above.
                    cmd.Parameters(15).Value = 0
                    cmd.Parameters(16).Value = 0
                    cmd.Parameters(17).Value = 1
                    cmd.Parameters(18).Value = 0
                    cmd.Parameters(19).Value = 0
                    cmd.Parameters(20).Value = ""
                    cmd.Parameters(21).Value = ""
                    cmd.Parameters(22).Value = 0
                    cmd.Parameters(23).Value = row.Cells("TaxNo").Value.ToString
                    cmd.Parameters(24).Value = 0
                    cmd.Parameters(25).Value = True
                    cmd.Parameters(26).Value = row.Cells("PCNameEng").Value.ToString
                    cmd.Parameters(27).Value = ""
                    cmd.Parameters(28).Value = 0
                    cmd.Parameters(29).Value = True
                    cmd.Parameters(30).Value = 0
                    cmd.Parameters(31).Value = ""
                    cmd.Parameters(32).Value = ""
                    cmd.Parameters(33).Value = ""
                    cmd.Parameters(34).Value = ""
                    cmd.Parameters(35).Value = 0
                    ' The account number is recorded only after the insert succeeds, so a row that
                    ' failed is tried again if the same number comes up later.
                    AN = cmd.ExecuteNonQuery
                    importedAccIds.Add(accNo)
                    savedCount += 1
                Catch ex As Exception
                    ' The account SaveAcc made for this row goes again, so no account is left
                    ' without its customer and the row can be imported later.
                    Clsmain.DeleteAccountNo(accNo)
                    ' The failure text from the exception is kept in the report, and the loop goes
                    ' on with the next row.
                    skipped.Add(If(currentLanguage = "ar-Sa", rowNo & " : رقم الحساب " & accNo & " لم يُحفظ - " & ex.Message, rowNo & " : Account No " & accNo & " was not saved - " & ex.Message))
                End Try
            Next

            Return savedCount

        Catch ex As Exception
            ' A failure outside the per-row handling, such as during parameter set-up or the
            ' main-account lookup, leaves only its message and a count of 0.
            skipped.Add(ex.Message)
            Return 0
        Finally
            ' Runs on every exit, so the command is disposed and the connection closed even when
            ' the outer Catch returns.
            cmd.Dispose()
            con.Close()
        End Try
    End Function

    ''' <summary>
    ''' Renumbers the whole grid each time rows are added, so Sr stays 1..n in display order. For
    ''' example, three data rows get 1, 2 and 3, and the new row is left blank.
    ''' </summary>
    Private Sub DataGridView1_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        Try
            Dim k As Integer = 1
            For Each row As DataGridViewRow In DataGridView1.Rows
                If Not row.IsNewRow Then
                    ' Cells("Sr") throws if the grid has no Sr column. Such failures are
                    ' swallowed, and RowNoText then falls back to the row index.
                    row.Cells("Sr").Value = k
                    k += 1
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

End Class
