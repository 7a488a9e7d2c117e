' Imports item master data from an Excel workbook into the database. BrowseFile shows a column
' guide and lets the user pick a file. FillDataIems then gives the shared DataSet Tb an "Items"
' table with the needed columns, and ReadExcelFile copies the first worksheet's rows into it for
' DataGridView1 to show. ImportData reads the grid back in three passes: SAVERECORD inserts each
' new item through a stored procedure, creating missing groups and units on the way.
' InsertUnitDefualet and InsertWareDefualet then add a unit row and a warehouse quantity row, but
' only for the item IDs SAVERECORD actually saved. Option Compare Text makes plain string
' comparisons here case-insensitive, such as the currentLanguage checks.
Option Compare Text
Imports System.Data.SqlClient
Public Class FrmImportItems
    Dim Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' Holds the "Items" table that FillDataIems shapes, ReadExcelFile fills and DataGridView1
    ''' binds to. It lives as long as the form, so the grid and the save passes read the same rows.
    ''' </summary>
    Dim Tb As New DataSet
    ''' <summary>
    ''' The adapter and its command builder are created in FillDataIems. In this form the adapter is
    ''' used to fill Tb.
    ''' </summary>
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' Fixes the expected column order A to L. Row 1 of the downloaded template is written from it,
    ''' ReadExcelFile checks headers against it by position, and its 12 entries are the minimum
    ''' column count a workbook must have.
    ''' </summary>
    Private ReadOnly ExcelExpectedHeaders As String() = {"ItemID", "ItemName", "ItemNameEng", "PriceSales", "PriceCost", "MinPrice", "WholePrice", "Quantity", "UnitBarcode", "UnitName", "QtyFill", "GroupName"}
    ''' <summary>
    ''' Picks the Arabic or English name column for the combo lists from currentLanguage. The
    ''' warehouse list is limited to the current BranchID, and groups are the MainData rows with
    ''' MFrmValue 2. With any other language value both lists stay unfilled; the company list is
    ''' filled in either case.
    ''' </summary>
    Private Sub FrmImportItems_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX6("ViewWarwHouseRelted", "BWBrWaName", "WarehouseID", "BranchID", BranchID, CmbWarehouse)
            Clsmain.FILLCOMBOBOX6TREE("MainData", "MName", "MDCode", "MFrmValue", "2", CmbGruopName)
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX6("ViewWarwHouseRelted", "BWBrWaNameEng", "WarehouseID", "BranchID", BranchID, CmbWarehouse)
            Clsmain.FILLCOMBOBOX6TREE("MainData", "MNameEng", "MDCode", "MFrmValue", "2", CmbGruopName)
        End If
        FillComboBoxes()
    End Sub
    Sub FillComboBoxes()
        ' Companies are the MainData rows with MFrmValue 6. The chosen value is later sent to the
        ' item insert as @MDCodeGroup1.
        Dim TbCompany As New DataSet
        Dim Sql As String
        Sql = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=6"
        Clsmain.filldataset(CmbCompany, TbCompany, Sql, "1")
        ' Selects the entry whose value is 0, if there is one, so no company is chosen by default.
        CmbCompany.SelectedValue = 0
    End Sub
    ''' <summary>
    ''' Pressing Ctrl opens the search form in mode "13". A returned NOR of "0" means nothing was
    ''' picked; any other value becomes the selection. On Error Resume Next lets a value not in the
    ''' list pass without an error.
    ''' </summary>
    Private Sub CmbCompany_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbCompany.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey

                Dim SercForm As New FrmSearchData
                SercForm.Frm = "13"
                SercForm.ShowDialog()
                If SercForm.NOR <> "0" Then CmbCompany.SelectedValue = SercForm.NOR

        End Select
    End Sub
    ''' <summary>
    ''' The query's aliases give the table the column names that ReadExcelFile and the save passes
    ''' use: PriceSales, PriceCost, WholePrice, MinPrice, QuantityAv, UnitBarcode, QtyFill, UnitName
    ''' and GroupName. The four price columns take the type of AmountVan. The ID=0 filter decides
    ''' which existing Items rows, if any, come along with the schema.
    ''' </summary>
    Private Sub FillDataIems()

        Try
            Ad = New SqlDataAdapter("Select ItemID,ItemName,ItemNameEng,AmountVan as PriceSales,AmountVan as PriceCost,AmountVan as WholePrice,AmountVan as MinPrice,RequestPoint as QuantityAv,'' as UnitBarcode,1 as QtyFill,'' as UnitName,'' as GroupName  from Items Where ID=0", SqlConstring)
            cmd = New SqlCommandBuilder(Ad)
            ' Clear removes the rows of an earlier browse before Fill runs, so picking a second
            ' file replaces the grid rather than appending to it.
            Tb.Clear()
            Ad.Fill(Tb, "Items")
            ' If any step throws, the error is shown and Tb may lack the "Items" table. BrowseFile
            ' checks for that before reading the file.
            DataGridView1.DataSource = Tb.Tables("Items")
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Ctrl opens the search form in mode "14" for warehouses. A returned NOR of "0" leaves the
    ''' current selection unchanged.
    ''' </summary>
    Private Sub CmbWarehouse_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbWarehouse.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey

                Dim SercForm As New FrmSearchData
                SercForm.Frm = "14"
                SercForm.ShowDialog()
                If SercForm.NOR <> "0" Then CmbWarehouse.SelectedValue = SercForm.NOR

        End Select
    End Sub

    ''' <summary>
    ''' Ctrl opens the search form in mode "10" for item groups. A returned NOR of "0" leaves the
    ''' current selection unchanged.
    ''' </summary>
    Private Sub CmbGruopName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbGruopName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey

                Dim SercForm As New FrmSearchData
                SercForm.Frm = "10"
                SercForm.ShowDialog()
                If SercForm.NOR <> "0" Then CmbGruopName.SelectedValue = SercForm.NOR

        End Select
    End Sub

    ''' <summary>
    ''' Enter is turned into Tab so focus moves to the next control. F1 and F2 run the same paths as
    ''' the Browse and OK buttons, but only while those buttons are enabled. Escape closes the form.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        If keyData = Keys.Enter Then SendKeys.Send("{TAB}")
        If keyData = Keys.F1 Then
            If BtnBrowse.Enabled = True Then BrowseFile()
        End If
        If keyData = Keys.F2 Then
            If BtnOkDevice.Enabled = True Then ImportData()
        End If
        If keyData = Keys.Escape Then Me.Close()
    End Function

    Private Sub BtnBrowse_Click(sender As Object, e As EventArgs) Handles BtnBrowse.Click
        BrowseFile()
    End Sub
    ''' <summary>
    ''' Runs in this order: guide dialog, file dialog, extension check, path check, table shaping,
    ''' file read, button state. Cancelling either dialog leaves the grid and the OK button as they
    ''' were.
    ''' </summary>
    Public Sub BrowseFile()

        If ShowExcelImportGuideDialog() <> DialogResult.OK Then Exit Sub

        OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        OpenFileDialog1.Filter = "Excel Files (*.xlsx;*.xls)|*.xlsx;*.xls"
        OpenFileDialog1.Title = Clsmain.GetMsg("ImportDataFromExcel")
        OpenFileDialog1.CheckFileExists = True

        ' Items.xlsx in the program folder is the copy that DownloadDefaultExcelTemplate leaves
        ' there. When it exists, the dialog opens in that folder instead of Documents.
        Dim defaultFile As String = Application.StartupPath & "\Items.xlsx"
        If System.IO.File.Exists(defaultFile) Then OpenFileDialog1.InitialDirectory = Application.StartupPath
        If OpenFileDialog1.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

        TxtPath.Text = OpenFileDialog1.FileName

        ' The dialog filter only limits which files are listed, and a typed name can still carry
        ' another extension. So the extension is checked again, in lower case, before Excel is
        ' asked to open the file.
        Dim ext As String = System.IO.Path.GetExtension(TxtPath.Text).ToLowerInvariant()
        If ext <> ".xlsx" AndAlso ext <> ".xls" Then
            MessageBox.Show(If(currentLanguage = "ar-Sa", "يجب اختيار ملف إكسل فقط (xlsx أو xls).", "Please select an Excel file only (xlsx or xls)."), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        If Validations1() = True Then

            FillDataIems()
            ' If FillDataIems failed, the table is missing and the file is not read.
            If Tb.Tables.Contains("Items") Then ReadExcelFile()
        End If
        ' The OK button follows the grid's row count. A file with no valid data rows still leaves
        ' the grid bound to an empty table.
        If DataGridView1.Rows.Count > 0 Then BtnOkDevice.Enabled = True Else BtnOkDevice.Enabled = False
        MoveRow()
    End Sub

    ''' <summary>
    ''' The column letters in both texts must match the order of ExcelExpectedHeaders, because
    ''' ReadExcelFile checks headers by position and not by name.
    ''' </summary>
    Private Function GetExcelImportColumnsGuideText() As String
        If currentLanguage = "ar-Sa" Then
            Return "ترتيب أعمدة ملف الإكسل (الصف الأول عناوين بالإنجليزية فقط - البيانات من الصف 2) :" & vbCrLf & vbCrLf &
                   "Column A : ItemID  (رقم الصنف)" & vbCrLf &
                   "Column B : ItemName  (اسم الصنف)" & vbCrLf &
                   "Column C : ItemNameEng  (الاسم الإنجليزي)" & vbCrLf &
                   "Column D : PriceSales  (سعر البيع)" & vbCrLf &
                   "Column E : PriceCost  (سعر التكلفة)" & vbCrLf &
                   "Column F : MinPrice  (أقل سعر)" & vbCrLf &
                   "Column G : WholePrice  (سعر الجملة)" & vbCrLf &
                   "Column H : Quantity  (الكمية)" & vbCrLf &
                   "Column I : UnitBarcode  (باركود الوحدة)" & vbCrLf &
                   "Column J : UnitName  (اسم الوحدة)" & vbCrLf &
                   "Column K : QtyFill  (معامل التعبئة)" & vbCrLf &
                   "Column L : GroupName  (اسم المجموعة)" & vbCrLf & vbCrLf &
                   "ملاحظات :" & vbCrLf &
                   "- يجب كتابة عناوين الأعمدة بالإنجليزية كما هو موضح أعلاه ." & vbCrLf &
                   "- استخدم رابط تنزيل الملف الافتراضي أدناه ثم أدخل البيانات ."
        Else
            Return "Excel columns order (row 1 = English headers only, data starts from row 2) :" & vbCrLf & vbCrLf &
                   "Column A : ItemID" & vbCrLf &
                   "Column B : ItemName" & vbCrLf &
                   "Column C : ItemNameEng" & vbCrLf &
                   "Column D : PriceSales" & vbCrLf &
                   "Column E : PriceCost" & vbCrLf &
                   "Column F : MinPrice" & vbCrLf &
                   "Column G : WholePrice" & vbCrLf &
                   "Column H : Quantity" & vbCrLf &
                   "Column I : UnitBarcode" & vbCrLf &
                   "Column J : UnitName" & vbCrLf &
                   "Column K : QtyFill" & vbCrLf &
                   "Column L : GroupName" & vbCrLf & vbCrLf &
                   "Notes :" & vbCrLf &
                   "- Header names must be in English exactly as shown above ." & vbCrLf &
                   "- Use the download link below to get the default template, then fill your data ."
        End If
    End Function

    ''' <summary>
    ''' Builds the guide dialog in code. The "select file" button returns OK, which lets BrowseFile
    ''' continue, and Cancel or Esc stops it. The download link runs DownloadDefaultExcelTemplate
    ''' while this dialog stays open. Using disposes the form once ShowDialog returns.
    ''' </summary>
    Private Function ShowExcelImportGuideDialog() As DialogResult
        Using dlg As New Form()
            Dim arabicUi As Boolean = (currentLanguage = "ar-Sa")
            dlg.Text = Clsmain.GetMsg("ImportDataFromExcel")
            dlg.FormBorderStyle = FormBorderStyle.FixedDialog
            dlg.StartPosition = FormStartPosition.CenterParent
            dlg.MinimizeBox = False
            dlg.MaximizeBox = False
            dlg.ShowInTaskbar = False
            ' Layout is fixed to a 560 by 490 client area: the guide label fills the top 370
            ' pixels, the link sits at y 390 and both buttons at y 440.
            dlg.ClientSize = New Size(560, 490)
            dlg.Font = New Font("Tahoma", 9.0!)
            ' For Arabic, the form mirrors its layout so the text and buttons read right to left.
            If arabicUi Then
                dlg.RightToLeft = RightToLeft.Yes
                dlg.RightToLeftLayout = True
            End If

            Dim lblInfo As New Label()
            lblInfo.AutoSize = False
            lblInfo.Location = New Point(12, 12)
            lblInfo.Size = New Size(dlg.ClientSize.Width - 24, 370)
            lblInfo.Text = GetExcelImportColumnsGuideText()
            Dim lnkDownload As New LinkLabel()
            lnkDownload.AutoSize = True
            lnkDownload.Location = New Point(12, 390)
            lnkDownload.Text = Clsmain.GetMsg("DownloadDefaultFile") & " Items.xlsx"
            lnkDownload.LinkColor = Color.FromArgb(0, 0, 192)
            AddHandler lnkDownload.LinkClicked, Sub(s, ev) DownloadDefaultExcelTemplate()

            Dim btnSelect As New Button()
            btnSelect.Text = Clsmain.GetMsg("SelectFileExcel")
            btnSelect.DialogResult = DialogResult.OK
            btnSelect.Size = New Size(180, 30)
            ' Buttons are placed from the right edge. Select starts at 560 - 300 = 260 and ends at
            ' 440. Cancel starts at 560 - 112 = 448 and ends at 548, leaving the same 12 pixel
            ' margin as the label.
            btnSelect.Location = New Point(dlg.ClientSize.Width - 300, 440)

            Dim btnCancel As New Button()
            btnCancel.Text = Clsmain.GetMsg("Cancel")
            btnCancel.DialogResult = DialogResult.Cancel
            btnCancel.Size = New Size(100, 30)
            btnCancel.Location = New Point(dlg.ClientSize.Width - 112, 440)

            dlg.Controls.Add(lblInfo)
            dlg.Controls.Add(lnkDownload)
            dlg.Controls.Add(btnSelect)
            dlg.Controls.Add(btnCancel)
            ' Enter picks the file and Esc cancels, whichever control has focus.
            dlg.AcceptButton = btnSelect
            dlg.CancelButton = btnCancel

            Return dlg.ShowDialog(Me)
        End Using
    End Function

    ''' <summary>
    ''' Writes a template workbook through late-bound Excel COM, so Excel must be installed. Row 1
    ''' receives the expected headers. Row 2 gets zeros for the price and quantity columns D to H,
    ''' plus the same unit name, fill factor 1 and group name that ReadExcelFile puts in empty
    ''' cells. Columns A to C of row 2 stay blank, so importing the untouched template adds no rows,
    ''' because ReadExcelFile skips rows with an empty ItemID.
    ''' </summary>
    Private Sub DownloadDefaultExcelTemplate()
        Try
            Dim save As New SaveFileDialog()
            save.Filter = "Excel Files (*.xlsx)|*.xlsx|Excel 97-2003 (*.xls)|*.xls"
            save.FileName = "Items.xlsx"
            save.Title = Clsmain.GetMsg("DownloadDefaultFile")
            save.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
            If save.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

            Dim path As String = save.FileName
            Dim oExcel As Object = Nothing
            Dim oBook As Object = Nothing
            Dim oSheet As Object = Nothing
            Try
                oExcel = CreateObject("Excel.Application")
                ' Hidden and without prompts, so SaveAs can overwrite an existing file without
                ' asking.
                oExcel.Visible = False
                oExcel.DisplayAlerts = False
                oBook = oExcel.Workbooks.Add()
                oSheet = oBook.Worksheets(1)
                For col As Integer = 0 To ExcelExpectedHeaders.Length - 1
                    oSheet.Cells(1, col + 1).Value = ExcelExpectedHeaders(col)
                Next
                oSheet.Cells(2, 4).Value = 0
                oSheet.Cells(2, 5).Value = 0
                oSheet.Cells(2, 6).Value = 0
                oSheet.Cells(2, 7).Value = 0
                oSheet.Cells(2, 8).Value = 0
                oSheet.Cells(2, 10).Value = "حبة"
                oSheet.Cells(2, 11).Value = 1
                oSheet.Cells(2, 12).Value = "عام"
                oSheet.Rows(1).Font.Bold = True
                oSheet.Columns.AutoFit()
                ' The file format code follows the chosen extension. A path ending ".xls" gets
                ' -4143, and anything else, ".xlsx" included, gets 51.
                Dim fileFormat As Integer = If(path.ToLower().EndsWith(".xls"), -4143, 51)
                oBook.SaveAs(path, fileFormat)
            Finally
                ' Runs even when SaveAs throws, so Excel is closed before the outer handler shows
                ' the error.
                ReleaseExcelCom(oSheet, oBook, oExcel)
            End Try

            ' An .xlsx template is also copied to Items.xlsx in the program folder, which
            ' BrowseFile then opens by default. The copy is skipped when the chosen path already
            ' is that file, comparing full paths without case, since a file cannot be copied onto
            ' itself. Copy errors are ignored so the success message still appears.
            Try
                If path.ToLower().EndsWith(".xlsx") Then
                    Dim defaultFile As String = Application.StartupPath & "\Items.xlsx"
                    If Not String.Equals(System.IO.Path.GetFullPath(path), System.IO.Path.GetFullPath(defaultFile), StringComparison.OrdinalIgnoreCase) Then
                        System.IO.File.Copy(path, defaultFile, True)
                    End If
                End If
            Catch
            End Try

            If MessageBox.Show(Clsmain.GetMsg("DefaultTemplateSavedSuccessfully") & vbCrLf & path & vbCrLf & vbCrLf & Clsmain.GetMsg("OpenTheFileNow"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                ' Opens the saved workbook with the program the system links to its extension.
                Process.Start(path)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Turns any cell value into trimmed text. Nothing and DBNull become "", so an empty Excel cell
    ''' and a cell holding only spaces are treated alike.
    ''' </summary>
    Private Function CellToString(value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return Convert.ToString(value).Trim()
    End Function

    ''' <summary>
    ''' Removes all spaces and matches without case, so " Price Sales " becomes "PriceSales". Both
    ''' "Quantity" and "QuantityAv" are accepted for column H. An unknown header comes back with its
    ''' spaces removed and fails the positional check in ReadExcelFile.
    ''' </summary>
    Private Function NormalizeExcelHeader(header As String) As String
        Dim h As String = CellToString(header).Replace(" ", "")
        Select Case h.ToLowerInvariant()
            Case "itemid" : Return "ItemID"
            Case "itemname" : Return "ItemName"
            Case "itemnameeng" : Return "ItemNameEng"
            Case "pricesales" : Return "PriceSales"
            Case "pricecost" : Return "PriceCost"
            Case "minprice" : Return "MinPrice"
            Case "wholeprice" : Return "WholePrice"
            Case "quantity", "quantityav" : Return "Quantity"
            Case "unitbarcode" : Return "UnitBarcode"
            Case "unitname" : Return "UnitName"
            Case "qtyfill" : Return "QtyFill"
            Case "groupname" : Return "GroupName"
            Case Else : Return h
        End Select
    End Function

    ''' <summary>
    ''' Tries the invariant culture first with NumberStyles.Any, which also takes thousands
    ''' separators and currency signs: a cell holding 12.5 gives "12.5" and then 12.5. If that
    ''' fails, the current culture is tried. Empty cells, errors and text such as "abc" all give 0,
    ''' which the callers then treat as missing.
    ''' </summary>
    Private Function ParseExcelDecimal(value As Object) As Decimal
        If value Is Nothing OrElse IsDBNull(value) Then Return 0D
        Dim d As Decimal
        If Decimal.TryParse(Convert.ToString(value, System.Globalization.CultureInfo.InvariantCulture), System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, d) Then
            Return d
        End If
        If Decimal.TryParse(Convert.ToString(value), d) Then
            Return d
        End If
        Return 0D
    End Function

    ''' <summary>
    ''' Each step has its own Try so one failing call does not stop the rest. The workbook is closed
    ''' without saving, Excel is quit, and then each COM wrapper is released. The arguments are
    ''' ByRef so the caller's variables end up as Nothing. The two GC calls then clear any wrappers
    ''' still waiting, which lets the Excel process exit.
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
            If oSheet IsNot Nothing Then System.Runtime.InteropServices.Marshal.FinalReleaseComObject(oSheet)
        Catch
        End Try
        Try
            If oBook IsNot Nothing Then System.Runtime.InteropServices.Marshal.FinalReleaseComObject(oBook)
        Catch
        End Try
        Try
            If oExcel IsNot Nothing Then System.Runtime.InteropServices.Marshal.FinalReleaseComObject(oExcel)
        Catch
        End Try
        oSheet = Nothing
        oBook = Nothing
        oExcel = Nothing
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub
    ''' <summary>
    ''' Returns True only when at least one data row was added. Every exit, including the early
    ''' returns, passes through Finally, which releases Excel. The wait form is shown and pumped
    ''' with DoEvents so it paints before Excel starts.
    ''' </summary>
    Private Function ReadExcelFile() As Boolean
        Dim pleaseWait As New Classes.FrmPleaseWait
        pleaseWait.Show()
        Application.DoEvents()
        Dim oExcel As Object = Nothing
        Dim oBook As Object = Nothing
        Dim oSheet As Object = Nothing
        Dim addedCount As Integer = 0
        Try
            oExcel = CreateObject("Excel.Application")
            oExcel.Visible = False
            oExcel.DisplayAlerts = False
            oExcel.ScreenUpdating = False
            ' The two extra arguments open the workbook without updating links and read-only, so a
            ' file already open elsewhere can still be read.
            oBook = oExcel.Workbooks.Open(TxtPath.Text, False, True)
            oSheet = oBook.Worksheets(1)

            ' UsedRange.Value2 returns the whole block in one call as a 2D array with bounds
            ' starting at 1. Positions are counted from the top-left cell of the used range, so
            ' column A here means the first used column. For a single-cell range the result is one
            ' value, not an array.
            Dim arr As Object = oSheet.UsedRange.Value2
            If arr Is Nothing Then arr = oSheet.UsedRange.Value

            Dim cells As Object(,) = Nothing
            Dim r0 As Integer = 0, r1 As Integer = -1, c0 As Integer = 0, c1 As Integer = -1

            ' Only a 2D array is accepted. A single value or an empty sheet leaves cells as
            ' Nothing, and the file is rejected below.
            If TypeOf arr Is Object(,) Then
                cells = CType(arr, Object(,))
                r0 = cells.GetLowerBound(0)
                r1 = cells.GetUpperBound(0)
                c0 = cells.GetLowerBound(1)
                c1 = cells.GetUpperBound(1)
            End If

            ' At least 12 columns are needed, and columns to the right of L are ignored.
            If cells Is Nothing OrElse (c1 - c0 + 1) < ExcelExpectedHeaders.Length Then
                pleaseWait.Close()
                MessageBox.Show(If(currentLanguage = "ar-Sa", "ملف الإكسل غير صالح. يجب أن يحتوي الصف الأول على العناوين الإنجليزية:" & vbCrLf & String.Join(", ", ExcelExpectedHeaders), "Invalid Excel file. Row 1 must contain English headers:" & vbCrLf & String.Join(", ", ExcelExpectedHeaders)), Clsmain.GetMsg("HeaderRepN"))
                Return False
            End If

            Dim headerErrors As New List(Of String)
            ' Checks the first row position by position. Each mismatch adds a line naming the
            ' column letter: for col = 3, ChrW(AscW("A") + 3) gives "D", and the line reads "D =
            ' PriceSales (found: ...)". A blank header is shown as "empty".
            For col As Integer = 0 To ExcelExpectedHeaders.Length - 1
                Dim actual As String = NormalizeExcelHeader(cells(r0, c0 + col))
                If Not String.Equals(actual, ExcelExpectedHeaders(col), StringComparison.OrdinalIgnoreCase) Then
                    headerErrors.Add(ChrW(AscW("A"c) + col) & " = " & ExcelExpectedHeaders(col) & If(currentLanguage = "ar-Sa", " (الموجود: ", " (found: ") & If(actual = "", If(currentLanguage = "ar-Sa", "فارغ", "empty"), actual) & ")")
                End If
            Next

            If headerErrors.Count > 0 Then
                pleaseWait.Close()
                MessageBox.Show(If(currentLanguage = "ar-Sa", "يجب اعتماد عناوين الأعمدة بالإنجليزية فقط:" & vbCrLf & String.Join(" | ", ExcelExpectedHeaders) & vbCrLf & vbCrLf & String.Join(vbCrLf, headerErrors.ToArray()), "Column headers must be in English only:" & vbCrLf & String.Join(" | ", ExcelExpectedHeaders) & vbCrLf & vbCrLf & String.Join(vbCrLf, headerErrors.ToArray())), Clsmain.GetMsg("HeaderRepN"))
                Return False
            End If

            ' Data starts on the row after the headers. The column check above guarantees 12 or
            ' more columns, so every colCount guard in this loop takes its cell branch.
            For excelRow As Integer = r0 + 1 To r1
                Dim colCount As Integer = c1 - c0 + 1
                Dim strcode As String = If(colCount >= 1, CellToString(cells(excelRow, c0)), "")
                Dim strname As String = If(colCount >= 2, CellToString(cells(excelRow, c0 + 1)), "")
                Dim strnameEng As String = If(colCount >= 3, CellToString(cells(excelRow, c0 + 2)), "")
                ' Rows with an empty ItemID are skipped silently and not counted. Names fall back
                ' in a chain: a row with "A100" and two blank name cells gets "A100" as both
                ' ItemName and ItemNameEng.
                If String.IsNullOrEmpty(strcode) Then Continue For
                If String.IsNullOrEmpty(strname) Then strname = strcode
                If String.IsNullOrEmpty(strnameEng) Then strnameEng = strname
                Dim strUnitName As String = If(colCount >= 10, CellToString(cells(excelRow, c0 + 9)), "")
                If String.IsNullOrEmpty(strUnitName) Then strUnitName = "حبة"
                ' An empty or unreadable fill factor parses to 0 and is replaced by 1, so each
                ' unit row stores at least one piece per unit.
                Dim fillQty As Decimal = If(colCount >= 11, ParseExcelDecimal(cells(excelRow, c0 + 10)), 1D)
                If fillQty = 0D Then fillQty = 1D
                Dim strGroupName As String = If(colCount >= 12, CellToString(cells(excelRow, c0 + 11)), "")
                If String.IsNullOrEmpty(strGroupName) Then strGroupName = "عام"

                Dim nr As DataRow = Tb.Tables("Items").NewRow
                nr("ItemID") = strcode
                nr("ItemName") = strname
                nr("ItemNameEng") = strnameEng
                nr("PriceSales") = If(colCount >= 4, ParseExcelDecimal(cells(excelRow, c0 + 3)), 0D)
                nr("PriceCost") = If(colCount >= 5, ParseExcelDecimal(cells(excelRow, c0 + 4)), 0D)
                nr("MinPrice") = If(colCount >= 6, ParseExcelDecimal(cells(excelRow, c0 + 5)), 0D)
                nr("WholePrice") = If(colCount >= 7, ParseExcelDecimal(cells(excelRow, c0 + 6)), 0D)
                ' The Excel Quantity column goes into QuantityAv, the column name the table takes
                ' from the query. InsertWareDefualet reads it back from there.
                nr("QuantityAv") = If(colCount >= 8, ParseExcelDecimal(cells(excelRow, c0 + 7)), 0D)
                nr("UnitBarcode") = If(colCount >= 9, CellToString(cells(excelRow, c0 + 8)), "")
                nr("UnitName") = strUnitName
                nr("QtyFill") = fillQty
                nr("GroupName") = strGroupName
                Tb.Tables("Items").Rows.Add(nr)
                addedCount += 1
            Next
            DataGridView1.DataSource = Tb.Tables("Items")
            Clsmain.DBOperation()
            pleaseWait.Close()
            ' With no usable rows, the grid stays bound to the empty table and the method reports
            ' failure.
            If addedCount = 0 Then
                MessageBox.Show(Clsmain.GetMsg("AddFileN"), Clsmain.GetMsg("HeaderRepN"))
                Return False
            End If
            MessageBox.Show(Clsmain.GetMsg("ImportedRecords") & " : " & addedCount, Clsmain.GetMsg("HeaderRepN"))
            Return True
        Catch ex As Exception
            ' The wait form may already be closed when the error comes from a later step, so
            ' closing it again is wrapped.
            Try
                pleaseWait.Close()
            Catch
            End Try
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Finally
            ReleaseExcelCom(oSheet, oBook, oExcel)
        End Try
    End Function

    ''' <summary>
    ''' Only checks that a path was chosen. The function's own name holds the result, so it is True
    ''' unless the path is empty.
    ''' </summary>
    Function Validations1() As Boolean
        Validations1 = True
        If TxtPath.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("AddFileN"), Clsmain.GetMsg("HeaderRepN"))
            TxtPath.Focus()
            Validations1 = False
            Exit Function
        Else
        End If
    End Function
    ''' <summary>
    ''' Moves the current cell to the ItemID of the last row. Errors, such as a hidden column, are
    ''' ignored so they cannot block the browse.
    ''' </summary>
    Private Sub MoveRow()
        Try
            If DataGridView1.Rows.Count > 0 Then
                DataGridView1.CurrentCell = DataGridView1("ItemID", DataGridView1.Rows.Count - 1)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Both checks are needed: typed text that matches no list entry leaves SelectedValue as
    ''' Nothing, and Convert.ToString turns that into "".
    ''' </summary>
    Function Validations() As Boolean
        Validations = True
        If CmbWarehouse.Text = "" OrElse Convert.ToString(CmbWarehouse.SelectedValue) = "" Then
            MessageBox.Show(Clsmain.GetMsg("WareStockN"), Clsmain.GetMsg("HeaderRepN"))
            CmbWarehouse.Focus()
            Validations = False
            Exit Function
        Else
        End If
    End Function

    Private Sub BbtCancelDevice_Click(sender As Object, e As EventArgs) Handles BbtCancelDevice.Click
        Me.Close()
    End Sub

    Private Sub BtnOkDevice_Click(sender As Object, e As EventArgs) Handles BtnOkDevice.Click
        ImportData()
    End Sub

    ''' <summary>
    ''' SAVERECORD must run first, because it fills savedIds, and the unit and warehouse passes act
    ''' only on those IDs. They are skipped entirely when nothing was saved. The button is then
    ''' disabled, so the same grid cannot be saved twice without a new browse.
    ''' </summary>
    Public Sub ImportData()
        If DataGridView1.Rows.Count > 0 Then

            If Validations() = True Then
                Dim skipped As New List(Of String)
                Dim savedIds As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
                Dim savedCount As Integer = SAVERECORD(skipped, savedIds)
                If savedCount > 0 Then
                    InsertUnitDefualet(savedIds)
                    InsertWareDefualet(savedIds)
                End If
                ShowImportSaveResult(savedCount, skipped)
                BtnOkDevice.Enabled = False
            End If
        Else
            BtnOkDevice.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Reads a cell as trimmed text, giving "" for Nothing or DBNull, so the checks in the save
    ''' passes never see a null.
    ''' </summary>
    Private Function GridCellText(row As DataGridViewRow, columnName As String) As String
        If row.Cells(columnName).Value Is Nothing OrElse IsDBNull(row.Cells(columnName).Value) Then
            Return ""
        End If
        Return Convert.ToString(row.Cells(columnName).Value).Trim()
    End Function

    ''' <summary>
    ''' Labels a row by its Sr number from DataGridView1_RowsAdded, or by its position plus one when
    ''' Sr is empty, e.g. "No. 4".
    ''' </summary>
    Private Function RowNoText(row As DataGridViewRow) As String
        Dim srText As String = GridCellText(row, "Sr")
        If srText = "" Then srText = (row.Index + 1).ToString()
        If currentLanguage = "ar-Sa" Then
            Return "م " & srText
        End If
        Return "No. " & srText
    End Function

    ''' <summary>
    ''' Shows the saved count and, when rows were skipped, their reasons, in the current language.
    ''' </summary>
    Private Sub ShowImportSaveResult(savedCount As Integer, skipped As List(Of String))
        Dim message As String
        If currentLanguage = "ar-Sa" Then
            message = "تم حفظ " & savedCount & " سجل."
            If skipped.Count > 0 Then
                message &= vbCrLf & vbCrLf & "الصفوف التي لم تُحفظ:" & vbCrLf & FormatSkippedRows(skipped)
            End If
        Else
            message = savedCount & " record(s) saved."
            If skipped.Count > 0 Then
                message &= vbCrLf & vbCrLf & "Rows not saved:" & vbCrLf & FormatSkippedRows(skipped)
            End If
        End If
        MessageBox.Show(message, Clsmain.GetMsg("HeaderRepN"))
    End Sub

    ''' <summary>
    ''' Keeps the message readable by showing at most 30 lines. With 45 entries, the first 30 are
    ''' listed, followed by "... and 15 more rows".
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
    ''' Uses one open connection and one stored-procedure command for all rows. The 32 parameters
    ''' are filled by index below, so the order of the Add calls fixes which value each index
    ''' carries. Each row is checked, then inserted in its own Try, so a failing row adds a line to
    ''' skipped and the loop goes on. The return value counts only rows that got through every step.
    ''' </summary>
    Private Function SAVERECORD(skipped As List(Of String), savedIds As HashSet(Of String)) As Integer

        Dim cnn As New SqlConnection
        cnn.ConnectionString = SqlConstring
        cnn.Open()
        Dim InsertCmd As New SqlCommand
        With InsertCmd
            .Connection = cnn
            .CommandType = CommandType.StoredProcedure
            .Parameters.Clear()
            .CommandText = "Insert_Items"
            .Parameters.Add("@ItemID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            .Parameters.Add("@MDCodeGroup", SqlDbType.Int).Direction = ParameterDirection.Input
            .Parameters.Add("@MDCodeUnit", SqlDbType.Int).Direction = ParameterDirection.Input
            .Parameters.Add("@ItemName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            .Parameters.Add("@FactoryNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            .Parameters.Add("@OtherData", SqlDbType.NText).Direction = ParameterDirection.Input
            .Parameters.Add("@Barcode", SqlDbType.NText).Direction = ParameterDirection.Input
            .Parameters.Add("@Images", SqlDbType.Image).Direction = ParameterDirection.Input
            .Parameters.Add("@BarcodeValue", SqlDbType.Int).Direction = ParameterDirection.Input
            .Parameters.Add("@Location", SqlDbType.NText).Direction = ParameterDirection.Input
            .Parameters.Add("@RequestQuantity", SqlDbType.Float).Direction = ParameterDirection.Input
            .Parameters.Add("@RequestPoint", SqlDbType.Float).Direction = ParameterDirection.Input
            .Parameters.Add("@ProfitSales", SqlDbType.Int).Direction = ParameterDirection.Input
            .Parameters.Add("@ShowItemNoBar", SqlDbType.Bit).Direction = ParameterDirection.Input
            .Parameters.Add("@ShowItemNameBar", SqlDbType.Bit).Direction = ParameterDirection.Input
            .Parameters.Add("@NotIm", SqlDbType.Int).Direction = ParameterDirection.Input
            .Parameters.Add("@MDCodeGroup1", SqlDbType.Int).Direction = ParameterDirection.Input
            .Parameters.Add("@MDCodeGroup2", SqlDbType.Int).Direction = ParameterDirection.Input
            .Parameters.Add("@MDCodeGroup3", SqlDbType.Int).Direction = ParameterDirection.Input
            .Parameters.Add("@MDCodeGroup4", SqlDbType.Int).Direction = ParameterDirection.Input
            .Parameters.Add("@TypeItems", SqlDbType.Int).Direction = ParameterDirection.Input
            .Parameters.Add("@StatsItems", SqlDbType.Int).Direction = ParameterDirection.Input
            .Parameters.Add("@AmountVan", SqlDbType.Money).Direction = ParameterDirection.Input
            .Parameters.Add("@StatsTax", SqlDbType.Int).Direction = ParameterDirection.Input
            .Parameters.Add("@ItemNameEng", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            .Parameters.Add("@MDCodeGroup5", SqlDbType.Int).Direction = ParameterDirection.Input
            .Parameters.Add("@IteWeight", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            .Parameters.Add("@ProviderID", SqlDbType.Int).Direction = ParameterDirection.Input
            .Parameters.Add("@StatusSerialNo", SqlDbType.Bit).Direction = ParameterDirection.Input
            .Parameters.Add("@FavoritesItems", SqlDbType.Bit).Direction = ParameterDirection.Input
            .Parameters.Add("@TaxCode", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            .Parameters.Add("@ReasonCode", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
        End With

        Dim iResult As Integer
        Dim savedRowCount As Integer = 0
        Dim addedIds As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

        Try
            For Each row As DataGridViewRow In DataGridView1.Rows
                If row.IsNewRow Then Continue For

                Dim itemCode As String = GridCellText(row, "ItemID")
                Dim rowLabel As String = RowNoText(row)

                If itemCode = "" Then
                    skipped.Add(If(currentLanguage = "ar-Sa", rowLabel & " : رقم الصنف فارغ", rowLabel & " : Item ID is empty"))
                    Continue For
                End If

                ' addedIds holds the IDs already handled in this run, with case ignored. A second
                ' "a100" after "A100" is therefore reported as duplicated in the file.
                If addedIds.Contains(itemCode) Then
                    skipped.Add(If(currentLanguage = "ar-Sa", rowLabel & " : رقم الصنف " & itemCode & " مكرر في الملف", rowLabel & " : Item ID " & itemCode & " is duplicated in the file"))
                    Continue For
                End If

                ' An ID already in Items is added to addedIds as well. Later copies of it in the
                ' file are then reported as duplicates rather than checked against the database
                ' again.
                If Val(Clsmain.GetCount3("Items", "ItemID", itemCode)) > 0 Then
                    addedIds.Add(itemCode)
                    skipped.Add(If(currentLanguage = "ar-Sa", rowLabel & " : رقم الصنف " & itemCode & " موجود مسبقاً", rowLabel & " : Item ID " & itemCode & " already exists"))
                    Continue For
                End If

                Try
                    ' The group is looked up by name among the MainData rows with MFrmValue 2 and
                    ' created when not found. Units use MFrmValue 1 the same way. A GroupName or
                    ' UnitName cell holding Nothing makes ToString throw, and the row lands in
                    ' skipped with that message.
                    Dim strGroupCode As String = Clsmain.GetEnter6("MainData", "MDCode", "MName", row.Cells("GroupName").Value.ToString().Trim(), "MFrmValue", "2")
                    If strGroupCode = "" Then strGroupCode = SAVERECORDGROUPITEMS(row.Cells("GroupName").Value.ToString().Trim())
                    Dim strUnitCode As String = Clsmain.GetEnter6("MainData", "MDCode", "MName", row.Cells("UnitName").Value.ToString().Trim(), "MFrmValue", "1")
                    If strUnitCode = "" Then strUnitCode = SAVERECORDUNITITEMS(row.Cells("UnitName").Value.ToString().Trim())

                    ' The index of each value matches the order of the Add calls above: 1 and 2
                    ' take the group and unit codes, 16 the company, and 24 the English name.
                    InsertCmd.Parameters(0).Value = row.Cells("ItemID").Value.ToString()
                    InsertCmd.Parameters(1).Value = strGroupCode
                    InsertCmd.Parameters(2).Value = strUnitCode
                    InsertCmd.Parameters(3).Value = row.Cells("ItemName").Value.ToString()
                    InsertCmd.Parameters(4).Value = ""
                    InsertCmd.Parameters(5).Value = ""
                    InsertCmd.Parameters(6).Value = ""
                    InsertCmd.Parameters(7).Value = DBNull.Value
                    InsertCmd.Parameters(8).Value = 19
                    InsertCmd.Parameters(9).Value = ""
                    InsertCmd.Parameters(10).Value = 0
                    InsertCmd.Parameters(11).Value = 0
                    InsertCmd.Parameters(12).Value = 0
                    InsertCmd.Parameters(13).Value = True
                    InsertCmd.Parameters(14).Value = True
                    InsertCmd.Parameters(15).Value = 0
                    InsertCmd.Parameters(16).Value = CmbCompany.SelectedValue
                    InsertCmd.Parameters(17).Value = 0
                    InsertCmd.Parameters(18).Value = 0
                    InsertCmd.Parameters(19).Value = 0
                    InsertCmd.Parameters(20).Value = 0
                    InsertCmd.Parameters(21).Value = 0
                    InsertCmd.Parameters(22).Value = 0
                    InsertCmd.Parameters(23).Value = 0
                    InsertCmd.Parameters(24).Value = row.Cells("ItemNameEng").Value.ToString()
                    InsertCmd.Parameters(25).Value = 0
                    InsertCmd.Parameters(26).Value = ""
                    InsertCmd.Parameters(27).Value = 0
                    InsertCmd.Parameters(28).Value = False
                    InsertCmd.Parameters(29).Value = False
                    InsertCmd.Parameters(30).Value = "O"
                    InsertCmd.Parameters(31).Value = "0"
                    iResult = InsertCmd.ExecuteNonQuery()
                    ' Only rows that reach this point, after both the insert and this call
                    ' succeed, are counted and passed on to the unit and warehouse passes.
                    Clsmain.SaveAllTransfer("إضافة صنف", 5, 0, row.Cells("ItemID").Value.ToString(), BranchID)

                    addedIds.Add(itemCode)
                    savedIds.Add(itemCode)
                    savedRowCount += 1
                Catch ex As Exception
                    skipped.Add(If(currentLanguage = "ar-Sa", rowLabel & " : رقم الصنف " & itemCode & " لم يُحفظ - " & ex.Message, rowLabel & " : Item ID " & itemCode & " was not saved - " & ex.Message))
                End Try
            Next

            Return savedRowCount
        Catch ex As Exception
            skipped.Add(ex.Message)
            Return 0
        Finally
            InsertCmd.Dispose()
            cnn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Creates a group entry (MFrmValue 2) and returns its new MDCode, the same kind of code the
    ''' name lookup in SAVERECORD returns. Both codes come from Clsmain before the connection opens.
    ''' The given name is stored as both the Arabic and the English name.
    ''' </summary>
    Function SAVERECORDGROUPITEMS(ByVal NameArb As String)
        Dim strcode As String = Clsmain.MaxRecord2("MainData", "MDCode")
        Dim strcodeID As String = Clsmain.MaxRecord4("MainData", "MDCodeID", "MFrmValue", 2)
        Dim cmd As New SqlCommand
        Dim cn As New SqlConnection
        cn.ConnectionString = SqlConstring
        cn.Open()

        cmd.Connection = cn
        cmd.CommandType = CommandType.Text
        Try
            cmd.CommandText = "INSERT INTO [dbo].[MainData](" & _
                                                "[MDCode]" & _
                                                ",[MDCodeID]" & _
                                                ",[MBranchID]" & _
                                                ",[MName]" & _
                                                ",[MNotes]" & _
                                                ",[MFrmValue]" & _
                                                ",[MAccID]" & _
                                                ",[PerNo]" & _
                                                ",[MNameEng])" & _
                    " VALUES  (@MDCode, @MDCodeID,@MBranchID,@MName, @MNotes, @MFrmValue, @MAccID,@PerNo,@MNameEng)"
            cmd.Parameters.Add("@MDCode", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@MDCodeID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@MBranchID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@MName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@MNotes", SqlDbType.NText).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@MFrmValue", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@MAccID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@PerNo", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@MNameEng", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input

            cmd.Parameters(0).Value = strcode
            cmd.Parameters(1).Value = strcodeID
            cmd.Parameters(2).Value = BranchID
            cmd.Parameters(3).Value = NameArb
            cmd.Parameters(4).Value = True
            cmd.Parameters(5).Value = 2
            cmd.Parameters(6).Value = 0
            cmd.Parameters(7).Value = 0
            cmd.Parameters(8).Value = NameArb
            Dim i As Integer = cmd.ExecuteNonQuery()

            Clsmain.SaveAllTransfer("إضافة تصنيف", 2, 0, strcodeID, 0)
            SAVERECORDGROUPITEMS = strcode
        Catch ex As Exception
            cmd.Dispose()
            cn.Close()
            Throw
        End Try
        cmd.Dispose()
        cn.Close()
    End Function
    ''' <summary>
    ''' Same as SAVERECORDGROUPITEMS but for units: it writes MFrmValue 1 and empty notes, and logs
    ''' under its own code.
    ''' </summary>
    Function SAVERECORDUNITITEMS(ByVal NameArb As String)
        Dim strcode As String = Clsmain.MaxRecord2("MainData", "MDCode")
        Dim strcodeID As String = Clsmain.MaxRecord4("MainData", "MDCodeID", "MFrmValue", 1)
        Dim cmd As New SqlCommand
        Dim cn As New SqlConnection
        cn.ConnectionString = SqlConstring
        cn.Open()

        cmd.Connection = cn
        cmd.CommandType = CommandType.Text
        Try
            cmd.CommandText = "INSERT INTO [dbo].[MainData](" & _
                                                "[MDCode]" & _
                                                ",[MDCodeID]" & _
                                                ",[MBranchID]" & _
                                                ",[MName]" & _
                                                ",[MNotes]" & _
                                                ",[MFrmValue]" & _
                                                ",[MAccID]" & _
                                                ",[PerNo]" & _
                                                ",[MNameEng])" & _
                    " VALUES  (@MDCode, @MDCodeID,@MBranchID,@MName, @MNotes, @MFrmValue, @MAccID,@PerNo,@MNameEng)"
            cmd.Parameters.Add("@MDCode", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@MDCodeID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@MBranchID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@MName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@MNotes", SqlDbType.NText).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@MFrmValue", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@MAccID", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@PerNo", SqlDbType.Int).Direction = ParameterDirection.Input
            cmd.Parameters.Add("@MNameEng", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input

            cmd.Parameters(0).Value = strcode
            cmd.Parameters(1).Value = strcodeID
            cmd.Parameters(2).Value = BranchID
            cmd.Parameters(3).Value = NameArb
            cmd.Parameters(4).Value = ""
            cmd.Parameters(5).Value = 1
            cmd.Parameters(6).Value = 0
            cmd.Parameters(7).Value = 0
            cmd.Parameters(8).Value = NameArb
            Dim i As Integer = cmd.ExecuteNonQuery()

            Clsmain.SaveAllTransfer("إضافة وحده", 3, 0, strcodeID, 0)
            SAVERECORDUNITITEMS = strcode
        Catch ex As Exception
            cmd.Dispose()
            cn.Close()
            Throw
        End Try
        cmd.Dispose()
        cn.Close()
    End Function
    ''' <summary>
    ''' Adds one unit row per saved item. The unit code is looked up again by name, and SAVERECORD
    ''' has normally created it by now. The ItemID and barcode go in as parameters. The numbers are
    ''' written into the SQL text through Val, which reads the leading number with "." as the
    ''' decimal mark, so "12.5" gives 12.5. A failing row is collected, and the list is shown once
    ''' at the end.
    ''' </summary>
    Private Sub InsertUnitDefualet(savedIds As HashSet(Of String))
        Dim i As Integer
        Dim cnn As New SqlConnection
        cnn.ConnectionString = SqlConstring
        cnn.Open()
        Dim InsertCmd As New SqlCommand
        With InsertCmd
            .Connection = cnn
            .CommandType = CommandType.Text
        End With
        Dim unitErrors As New List(Of String)
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.IsNewRow Then Continue For

            Dim itemCode As String = GridCellText(row, "ItemID")
            If itemCode = "" OrElse Not savedIds.Contains(itemCode) Then Continue For

            Try
                Dim strUnitCode As String = Clsmain.GetEnter6("MainData", "MDCode", "MName", row.Cells("UnitName").Value.ToString().Trim(), "MFrmValue", "1")
                If strUnitCode = "" Then strUnitCode = SAVERECORDUNITITEMS(row.Cells("UnitName").Value.ToString().Trim())

                ' UnitPriceCost and UnitPriceAverage both take PriceCost, and UnitPriceCostOpen is
                ' 0. Errors are collected per row and shown together after the loop.
                InsertCmd.CommandText = "Insert into [UnitsItems]  ([ItemID] ,[UnitID],[Qty],[UnitSalesPrice],[UnitMinSalesPrice],[UnitWholePrice],[UnitBarcode],[UnitPriceCost],[UnitPriceAverage],[UnitPriceCostOpen],[BranchID],[UnitDefaut]) " &
                                 "VALUES (@ItemID," & strUnitCode & "," & Val(row.Cells("QtyFill").Value.ToString()) & "," & Val(row.Cells("PriceSales").Value.ToString()) & "," & Val(row.Cells("MinPrice").Value.ToString()) & "," & Val(row.Cells("WholePrice").Value.ToString()) & ",@UnitBarcode," & Val(row.Cells("PriceCost").Value.ToString()) & "," & Val(row.Cells("PriceCost").Value.ToString()) & ",0," & BranchID & ",'False') "
                ' The command is reused for every row, so the previous row's parameters are
                ' cleared first.
                InsertCmd.Parameters.Clear()
                InsertCmd.Parameters.AddWithValue("@ItemID", itemCode)
                InsertCmd.Parameters.AddWithValue("@UnitBarcode", row.Cells("UnitBarcode").Value.ToString())
                i = InsertCmd.ExecuteNonQuery()
            Catch ex As Exception
                unitErrors.Add(itemCode & " - " & ex.Message)
            End Try
        Next
        InsertCmd.Dispose()
        cnn.Close()
        If unitErrors.Count > 0 Then
            MessageBox.Show(If(currentLanguage = "ar-Sa", "وحدات الأصناف التي لم تُحفظ:", "Item units not saved:") & vbCrLf & FormatSkippedRows(unitErrors), Clsmain.GetMsg("HeaderRepN"))
        End If
    End Sub
    ''' <summary>
    ''' Adds one quantity row per saved item in the selected warehouse, using the current BranchID.
    ''' The command is reused, so its parameters are cleared on each row. A row that fails is
    ''' ignored and the loop goes on.
    ''' </summary>
    Private Sub InsertWareDefualet(savedIds As HashSet(Of String))
        Dim i As Integer
        Dim cnn As New SqlConnection
        cnn.ConnectionString = SqlConstring
        cnn.Open()
        Dim InsertCmd As New SqlCommand
        With InsertCmd
            .Connection = cnn
            .CommandType = CommandType.Text
            .Parameters.Clear()
        End With
        For Each row As DataGridViewRow In DataGridView1.Rows
            If row.IsNewRow Then Continue For

            Dim itemCode As String = GridCellText(row, "ItemID")
            If itemCode = "" OrElse Not savedIds.Contains(itemCode) Then Continue For

            Try
                ' QuantityAv and QuantityIn both take the Excel Quantity value for the chosen
                ' warehouse. Validations checks that a warehouse is selected from the list.
                InsertCmd.CommandText = "Insert into [Quantity]  ([WareHouseID] ,[ItemID],[BranchID],[QuantityAv],[QuantityIn],[Note],[ExpireDate],[RequestQuantity],[RequestPoint],[ExpireDayNo],[BatchNo],[ColorID],[SizeID],[StatusItem]) VALUES (" & Me.CmbWarehouse.SelectedValue & ",@ItemID," & BranchID & "," & Val(row.Cells("QuantityAv").Value.ToString()) & "," & Val(row.Cells("QuantityAv").Value.ToString()) & ",'','',0,0,0,'',0,0," & "'False') "
                InsertCmd.Parameters.Clear()
                InsertCmd.Parameters.AddWithValue("@ItemID", itemCode)
                i = InsertCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        Next
        InsertCmd.Dispose()
        cnn.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Renumbers the Sr column from 1 on every add, leaving out the new-row placeholder, so after
    ''' ReadExcelFile adds three rows they read 1, 2, 3. RowNoText uses these numbers in skip
    ''' messages. Errors, such as a missing Sr column, are ignored.
    ''' </summary>
    Private Sub DataGridView1_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DataGridView1.RowsAdded
        Try
            Dim Sr As Integer = 1
            For Each row As DataGridViewRow In DataGridView1.Rows
                If row.IsNewRow Then Continue For
                row.Cells("Sr").Value = Sr
                Sr += 1
            Next
        Catch ex As Exception
        End Try
    End Sub
End Class
