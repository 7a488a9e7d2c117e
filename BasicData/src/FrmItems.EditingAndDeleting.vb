' Handles editing, deleting, printing and image handling for item records on this form, along with
' its keyboard shortcuts. BTNUPDATERECORD (Edit button or F3) checks the item number and
' permission, stores the number in ITE, disables the buttons and reloads the grids; UPDATERECORD
' then sends the form's fields to the Update_Items stored procedure and, only on success,
' refreshes the related tables and views. OpenFileDialog1.FileName is shared state: empty means no
' new image, "-1" means the image was removed, and any other value is a path whose bytes are sent.
' DELETEDRECORD confirms, checks permission and stock, then deletes the item. Option Compare Text
' makes string comparisons case-insensitive, so "ar-SA" matches "ar-Sa".
Option Compare Text

Imports System.Data.SqlClient
Imports Classes.ClsMain
Imports Classes.ClsMain.ClsFire
Imports System.Data
Imports System.Drawing.Printing
Imports System.Math
Imports Classes.ClsMain.clsMessages
Imports System.IO

Imports Classes

Partial Public Class FrmItems
    Inherits System.Windows.Forms.Form

    'Updated Data
    Private Sub UPDATERECORD()
        ' The connection is opened before the Try, so a failure to open reaches the caller rather
        ' than the message box below.
        Dim MyConn As SqlConnection = New SqlConnection   'Assign connection
        MyConn.ConnectionString = SqlConstring   'Apply connection String
        MyConn.Open()   'Open connection
        Dim MyCommand As SqlCommand = New SqlCommand  'Assign MyCommand as new Instruction
        MyCommand.Connection = MyConn
        MyCommand.CommandType = CommandType.StoredProcedure
        Try
            MyCommand.Parameters.Clear()
            MyCommand.CommandText = "Update_Items"  'Stored Procedure Name
            ' Parameters are added in a fixed order and filled below by position 0 to 31, so this
            ' Add order and the index assignments must stay in step; inserting a parameter here
            ' shifts every later index.
            MyCommand.Parameters.Add("@ItemID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@MDCodeGroup", SqlDbType.Int).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@MDCodeUnit", SqlDbType.Int).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@ItemName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@FactoryNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@OtherData", SqlDbType.NText).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@Barcode", SqlDbType.NText).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@Images", SqlDbType.Image).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@BarcodeValue", SqlDbType.Int).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@Location", SqlDbType.NText).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@RequestQuantity", SqlDbType.Float).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@RequestPoint", SqlDbType.Float).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@ProfitSales", SqlDbType.Int).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@ShowItemNoBar", SqlDbType.Bit).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@ShowItemNameBar", SqlDbType.Bit).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@NotIm", SqlDbType.Int).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@MDCodeGroup1", SqlDbType.Int).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@MDCodeGroup2", SqlDbType.Int).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@MDCodeGroup3", SqlDbType.Int).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@MDCodeGroup4", SqlDbType.Int).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@TypeItems", SqlDbType.Int).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@StatsItems", SqlDbType.Int).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@AmountVan", SqlDbType.Money).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@StatsTax", SqlDbType.Int).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@ItemNameEng", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@MDCodeGroup5", SqlDbType.Int).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@IteWeight", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@ProviderID", SqlDbType.Int).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@StatusSerialNo", SqlDbType.Bit).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@FavoritesItems", SqlDbType.Bit).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@TaxCode", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            MyCommand.Parameters.Add("@ReasonCode", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

            MyCommand.Parameters(0).Value = TxtItemNo.Text
            MyCommand.Parameters(1).Value = CmbGruopName.SelectedValue
            MyCommand.Parameters(2).Value = CmbUnitName.SelectedValue
            MyCommand.Parameters(3).Value = TxtItemNameArb.Text
            MyCommand.Parameters(4).Value = TxtManufactureNo.Text
            MyCommand.Parameters(5).Value = TxtExtraDate.Text
            MyCommand.Parameters(6).Value = txtEncoded.Text

            ' Three cases decide @Images. An empty FileName sends DBNull. "-1", set by
            ' BtnDeleteImage_Click, also sends DBNull. Any other value is read as a file path and
            ' its bytes are sent.
            If OpenFileDialog1.FileName <> "" Then
                If OpenFileDialog1.FileName <> "-1" Then
                    Using fs As FileStream = New FileStream(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
                    Dim br As BinaryReader = New BinaryReader(fs)
                    ' A VB array bound is the upper index, so Length - 1 gives exactly Length
                    ' bytes. A zero-byte file gives bound -1, which is an empty array.
                    Dim imgbin(fs.Length - 1) As Byte
                    br.Read(imgbin, 0, fs.Length)
                    MyCommand.Parameters(7).Value = imgbin
                    End Using
                Else
                    MyCommand.Parameters(7).Value = DBNull.Value
                End If
            Else
                MyCommand.Parameters(7).Value = DBNull.Value
            End If


            ' Several parameters get constants rather than form values: @BarcodeValue,
            ' @RequestQuantity, @RequestPoint, both show flags, @MDCodeGroup3, @MDCodeGroup4 and
            ' @ProviderID.
            MyCommand.Parameters(8).Value = 19
            MyCommand.Parameters(9).Value = TxtLocation.Text
            MyCommand.Parameters(10).Value = 0
            MyCommand.Parameters(11).Value = 0
            ' Val parses only the leading number, so "12abc" gives 12 and an empty box gives 0.
            MyCommand.Parameters(12).Value = Val(TxtProfit.Text)
            MyCommand.Parameters(13).Value = True
            MyCommand.Parameters(14).Value = True
            ' @NotIm is 0 whenever FileName is non-empty, including "-1", and 1 only when no image
            ' action was taken.
            If OpenFileDialog1.FileName <> "" Then
                MyCommand.Parameters(15).Value = 0
            Else
                MyCommand.Parameters(15).Value = 1
            End If
            MyCommand.Parameters(16).Value = CmbCompany.SelectedValue
            MyCommand.Parameters(17).Value = CmbGruopNameS.SelectedValue
            MyCommand.Parameters(18).Value = 0
            MyCommand.Parameters(19).Value = 0
            ' The stored value is the position in the list, so reordering the items in CmbType or
            ' CmbStats changes what is saved; no selection sends -1.
            MyCommand.Parameters(20).Value = CmbType.SelectedIndex
            MyCommand.Parameters(21).Value = CmbStats.SelectedIndex
            MyCommand.Parameters(22).Value = Val(TxtTaxAmount.Text)
            ' Because of Option Compare Text, a selected value of "s" also counts as "S" here.
            If CmbCategoriesVat.SelectedValue = "S" Then
                MyCommand.Parameters(23).Value = 1
            Else
                MyCommand.Parameters(23).Value = 0
            End If
            MyCommand.Parameters(24).Value = TxtItemNameEng.Text
            MyCommand.Parameters(25).Value = CmbModeName.SelectedValue
            MyCommand.Parameters(26).Value = TxtWeight.Text
            MyCommand.Parameters(27).Value = 0
            ' Only the first entry of CmbNotes sends True.
            If CmbNotes.SelectedIndex = 0 Then
                MyCommand.Parameters(28).Value = True
            Else
                MyCommand.Parameters(28).Value = False
            End If
            MyCommand.Parameters(29).Value = ChFav.Checked
            MyCommand.Parameters(30).Value = CmbCategoriesVat.SelectedValue
            MyCommand.Parameters(31).Value = CmbTaxExempReason.SelectedValue
            Dim RES As Integer
            ' RES is the row count reported for the procedure; if the procedure reports no count,
            ' ExecuteNonQuery returns -1 and the follow-up block below is skipped.
            RES = MyCommand.ExecuteNonQuery
            ' The change is logged before RES is checked, so it is written even when no row was
            ' affected. ITE holds the item number captured by BTNUPDATERECORD when editing began.
            Clsmain.SaveAllTransferItems("تعديل صنف", 5, 1, TxtItemNo.Text, 0, ITE)
            ' This block runs only on success. FileName is cleared so the same image is not resent
            ' on the next save, and the grids and fields are reloaded after the unit and quantity
            ' inserts.
            If RES > 0 Then
                BtnNew.Focus()
                TxtItemNo.ReadOnly = True
                InsertUnitInBracnhes()
                InsertItemWareQuantity()
                InsertItemWareQuantityBranches()
                BTNENABLEDTRUE()
                DataGridViewU.AllowUserToAddRows = False
                OpenFileDialog1.FileName = ""
                EditQtyStock()
                RecordCount()
                FillGridUnit()
                FillData()
            End If

        Catch ex As Exception
            ' Any failure while building parameters, reading the image file or executing the
            ' procedure ends here. Control then falls through to the cleanup below.
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        ' The Catch swallows the error, so this cleanup runs on both the success and failure
        ' paths.
        MyCommand.Dispose()
        MyConn.Close()
    End Sub
    ' Take Old Data Image 
    Private Sub SHOWPHOTO()
        Try
            ' Reads the stored Images column for the item in TxtItemNo and shows it in
            ' PBImageItem.
            Using selectconn As SqlConnection = New SqlConnection
            selectconn.ConnectionString = SqlConstring   'Apply connection String
            Dim selectCommand As String = "SELECT Images FROM dbo.Items WHERE ItemID = @ItemID"
            If selectconn.State = 1 Then selectconn.Close()
            selectconn.Open()
            Using CMD As SqlCommand = New SqlCommand(selectCommand, selectconn)
            CMD.Parameters.AddWithValue("@ItemID", TxtItemNo.Text)
            Dim rawImage As Byte()
            ' With no matching row, rawImage is Nothing and the picture box keeps its current
            ' image. A NULL column returns DBNull, which fails the cast to Byte(), so the Catch
            ' clears the image.
            rawImage = CMD.ExecuteScalar
            If rawImage Is Nothing = False Then
                If rawImage.Length > 0 Then
                    Dim ms As New IO.MemoryStream(rawImage, True)
                    ms.Write(rawImage, 0, rawImage.Length)
                    PBImageItem.Image = New Bitmap(ms)
                    ms.Close()
                Else
                    ' A stored zero-length array clears the picture.
                    PBImageItem.Image = Nothing
                End If
            End If
            selectconn.Close()
            CMD.Dispose()
            End Using
            End Using
        Catch ex As Exception
            PBImageItem.Image = Nothing
        End Try
    End Sub
    Private Sub BtnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEdit.Click
        BTNUPDATERECORD()
    End Sub
    Public Sub BTNUPDATERECORD()
        ' Clears any earlier path so no image is sent unless one is loaded during this edit.
        OpenFileDialog1.FileName = ""
        If TxtItemNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectEditN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If

        ' Without permission 581, the PIN form must report a non-zero P or the edit is abandoned.
        If ClsPer.HasPermission(PermissionString, 581) = False Then
            Dim FR As FrmConfimPasswordPIN = New FrmConfimPasswordPIN
            FR.ShowDialog()
            If FR.P = 0 Then
                Exit Sub
            End If
        End If

        ' ITE keeps the item number as it was before editing; UPDATERECORD logs against it.
        ITE = TxtItemNo.Text
        X = True
        BtnEnableFalse()
        ClearText()
        ' FillGridWaBranch runs before the ReadOnly state is set below. Its query is therefore
        ' chosen by the item number's previous ReadOnly state, which is True after an undo or a
        ' successful save.
        FillGridUnit()
        FillGridWaBranch()
        FillData()
        ' Permission 366 decides whether the item number itself can be changed during this edit.
        If ClsPer.HasPermission(PermissionString, 366) = True Then
            TxtItemNo.ReadOnly = False
        Else
            TxtItemNo.ReadOnly = True
        End If
        TxtItemNameArb.Focus()
    End Sub
    Private Sub FillGridWaBranch()
        Dim S1 As String = ""
        ' S1 selects which name column of BranchsAndWarehouse fills CmbWarehouse, matched to the
        ' UI language.
        If currentLanguage = "ar-Sa" Then
            S1 = "BWBrWaName"
        ElseIf currentLanguage = "en-Us" Then
            S1 = "BWBrWaNameEng"
        End If
        ' While the item number is editable, the query filters on the literal item number '-'
        ' instead of the text box. Otherwise the grid loads the stock rows for the current item in
        ' this branch.
        If TxtItemNo.ReadOnly = False Then
            AdWB = New SqlDataAdapter("Select WareHouseID,(SELECT " & S1 & " FROM  BranchsAndWarehouse WHERE  BWCode=Quantity.WareHouseID) AS CmbWarehouse,QuantityIn as QuantityInW ,QuantityAv as QuantityAvW,RequestPoint,RequestQuantity ,'' as SizeName,'' as ColorName,BatchNo,ExpireDate,ExpireDayNo,ColorID,SizeID,StatusItem from Quantity where ItemID=N'-' and BranchID=" & BranchID & "", SqlConstring)
        Else
            AdWB = New SqlDataAdapter("Select WareHouseID,(SELECT " & S1 & " FROM  BranchsAndWarehouse WHERE  BWCode=Quantity.WareHouseID) AS CmbWarehouse,QuantityIn as QuantityInW ,QuantityAv as QuantityAvW,RequestPoint,RequestQuantity ,'' as SizeName,'' as ColorName,BatchNo,ExpireDate,ExpireDayNo,ColorID,SizeID,StatusItem from Quantity where ItemID=@ItemID and BranchID=" & BranchID & "", SqlConstring)
            AdWB.SelectCommand.Parameters.AddWithValue("@ItemID", TxtItemNo.Text)
        End If
        ' The command builder lets AdWB generate insert, update and delete commands from the
        ' select, so edits to TbWB can be written back.
        cmdWB = New SqlCommandBuilder(AdWB)
        ' Fill appends rows, so the table is cleared first to avoid duplicating the previous
        ' item's rows.
        TbWB.Clear()
        AdWB.Fill(TbWB)
        DataGridView1.DataSource = TbWB
    End Sub
    Public Function GetWarehouseQty()
        Dim HAS As Object
        Try
            ' Returns 1 when the summed available quantity for the item in this branch is above
            ' zero, otherwise 0. Errors leave it at 0.
            HAS = 0
            Using SqlconB As New SqlConnection
            SqlconB.ConnectionString = SqlConstring   'Apply connection String
            Using SqlComB As New SqlCommand
            SqlComB.Connection = SqlconB
            SqlconB.Open()
            SqlComB.CommandText = "SELECT sum(QuantityAv) as QuantityAv" & _
                   "  FROM Quantity" & _
                   " WHERE ItemID =@ItemID And  BranchID='" & BranchID & "' "
            SqlComB.Parameters.AddWithValue("@ItemID", TxtItemNo.Text)
            Dim dr As SqlDataReader
            dr = SqlComB.ExecuteReader()
            If dr.Read() Then
                ' The string is converted to a number for the comparison: a sum of 5 gives 1, and
                ' 0 or a negative sum gives 0. With no rows, SUM returns NULL, so ToString is
                ' empty; converting that throws, and the Catch leaves HAS at 0.
                If dr.Item("QuantityAv").ToString > 0 Then
                    HAS = 1
                End If
            End If
            SqlComB.Dispose()

            dr.Close()
            SqlconB.Close()
            End Using
            End Using
        Catch

        End Try
        Return HAS
    End Function
    Private Sub BtnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()
    End Sub
    Public Sub BTNUNDORECORD()
        ' Dropping the image selection, relocking the item number and disabling new unit rows
        ' restores browse mode. BTNLASTRECORD is then called to repopulate the form, leaving
        ' unsaved edits unsaved.
        OpenFileDialog1.FileName = ""
        BTNENABLEDTRUE()
        TxtItemNo.ReadOnly = True
        DataGridViewU.AllowUserToAddRows = False
        BTNLASTRECORD()
    End Sub
    Private Sub BtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    Private Sub BtnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDelete.Click
        DELETEDRECORD()
    End Sub
    ''' <summary>
    ''' Each shortcut runs only when its button is enabled, so keys follow the same availability as
    ''' the toolbar. F2 maps to the add routine through BtnNew.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ''Delete Record 
        If keyData = (Keys.F8) Then
            If (BtnDelete.Enabled = True) Then
                DELETEDRECORD()
            End If
        End If

        ''Print Record 
        If keyData = (Keys.F4) Then
            If (BtnPrint.Enabled = True) Then
                BTNPRINTED()
            End If
        End If

        ''Save Record 
        If keyData = (Keys.F2) Then
            If (BtnNew.Enabled = True) Then
                BTNADDRECORD()
            End If
        End If
        ''Find Record
        If keyData = (Keys.F7) Then
            If (BtnFind.Enabled = True) Then
                FindRecord()
            End If
        End If
        'BtnUndo_Click 
        If keyData = (Keys.F6) Then
            If (BtnUndo.Enabled = True) Then
                BTNUNDORECORD()
            End If
        End If
        ''BtnEdit Record
        If keyData = (Keys.F3) Then
            If (BtnEdit.Enabled = True) Then
                BTNUPDATERECORD()
            End If
        End If

        ''Save and Update Record 
        If keyData = (Keys.F5) Then
            If (BtnSave.Enabled = True) Then
                BTNSAVEANDUPDATERECORD()
            End If
        End If
        ''Exit Form
        If keyData = (Keys.Escape) Then
            If (BtnExit.Enabled = True) Then
                Me.Close()
            End If
        End If

    End Function
    Public Sub DELETEDRECORD()
        Dim result As String = MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
        If result = DialogResult.Yes Then

            ' Deleting uses the same permission-or-PIN check as editing.
            If ClsPer.HasPermission(PermissionString, 581) = False Then
                Dim FR As FrmConfimPasswordPIN = New FrmConfimPasswordPIN
                FR.ShowDialog()
                If FR.P = 0 Then
                    Exit Sub
                End If
            End If

            ' The stock check sums QuantityIn over every branch, not only the current one. The
            ' item number is quote-escaped because it is spliced into the SQL text.
            If Clsmain.MaxAccount("Select Sum(QuantityIn) from Quantity Where ItemID =N'" & QuoteSqlText(TxtItemNo.Text) & "'") > "0" Then
                MessageBox.Show(Clsmain.GetMsg("ItemsDeleteQty"), Clsmain.GetMsg("HeaderRepN"))
                Exit Sub
            End If

            Dim MyConn As SqlConnection = New SqlConnection   'Assign connection
            MyConn.ConnectionString = SqlConstring   'Apply connection String
            MyConn.Open()  'Open connection 
            Dim MyCommand As SqlCommand = New SqlCommand  'Assign MyCommand as new Instruction 
            MyCommand.Connection = MyConn
            MyCommand.CommandType = CommandType.Text
            Try
                ' One @ItemID parameter serves both statements: the Items row is removed first,
                ' then the ItemsJoin rows whose JoinItem is this item.
                MyCommand.Parameters.AddWithValue("@ItemID", TxtItemNo.Text)
                MyCommand.CommandText = "Delete from Items  where  ItemID =@ItemID"
                MyCommand.ExecuteNonQuery()
                MyCommand.CommandText = "Delete ItemsJoin where JoinItem=@ItemID"
                MyCommand.ExecuteNonQuery()

                ' Logging, refreshing the LisNo list and moving to another record happen only
                ' after both deletes succeed.
                Clsmain.SaveAllTransfer("حذف صنف", 5, 2, TxtItemNo.Text, 0)

                Clsmain.FILLCOMBOBOXORDERUSER4("Items", "ItemID", "ID", LisNo, "", PermissionString)
                BTNLASTRECORD()
            Catch ex As Exception
                MessageBox.Show(Clsmain.GetMsg("NotDeleteN"), Clsmain.GetMsg("HeaderRepN"))
            End Try
            MyCommand.Dispose()
            MyConn.Close()
            Exit Sub
        Else

        End If
    End Sub
    Private Sub BtnDeleteImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDeleteImage.Click
        ' "-1" tells UPDATERECORD to store NULL for the image and send @NotIm as 0. The picture is
        ' cleared immediately.
        OpenFileDialog1.FileName = "-1"
        PBImageItem.Image = Nothing
    End Sub
    ''' <summary>
    ''' One handler serves both the item number and the unit barcode boxes. A failure to switch the
    ''' keyboard layout is ignored.
    ''' </summary>
    Private Sub TxtItemNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtItemNo.GotFocus, TxtUBarcode.GotFocus
        Try
            Call Clsmain.SetKeyboardLanguage("EN")
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Despite its name, this handler is wired to the item number box's TextAlignChanged event.
    ''' </summary>
    Private Sub cbEncodeType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtItemNo.TextAlignChanged
        ShowBarCode()
    End Sub
    Private Sub TxtItemNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtItemNo.Leave
        ' An item number containing an apostrophe splits into more than one part ("AB'1" gives 2),
        ' so focus is sent back and the barcode is not refreshed.
        Dim Arr() As String = TxtItemNo.Text.Split("'")
        If Arr.Length > 1 Then
            TxtItemNo.Focus()
            Exit Sub
        End If
        ShowBarCode()
    End Sub
    Private Sub TxtCostSales_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtUCostSales.GotFocus
        Try
            Call Clsmain.SetKeyboardLanguage("EN")
        Catch
        End Try
    End Sub
    Private Sub TxtFillQty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFillQty.GotFocus
        Try
            Call Clsmain.SetKeyboardLanguage("EN")
        Catch
        End Try
    End Sub
    Private Sub TxtRequestPoint_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtUCostSales.KeyPress, TxtUAvaragePrice.KeyPress, TxtProfit.KeyPress, TxtFillQty.KeyPress, TxtQtyAv.KeyPress, TxtQtyOpen.KeyPress, TxtUWohPrice.KeyPress, TxtUminPrice.KeyPress, TxtUPrice.KeyPress, TxtUWohPriceP.KeyPress, TxtUminPriceP.KeyPress, TxtUPriceP.KeyPress, TxtCostOpen.KeyPress, TxtTaxAmount.KeyPress, Txtrequset.KeyPress, Txtpoint.KeyPress
        ' Accepts the digits 0 to 9 (codes 48 to 57), the period (46) and Backspace (8); every
        ' other key is suppressed. A minus sign is rejected, and more than one period can still be
        ' typed.
        If (Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57) Then

        ElseIf Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
            Exit Sub
        Else
            e.Handled = True
        End If
    End Sub
    Private Sub BtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrint.Click
        BTNPRINTED()

    End Sub
    Public Function BTNPRINTED()
        Try
            Dim S As String = ""
            Dim Ds As New Reports.DSReport
            ' With no item number, the report lists every item in the branch. Otherwise it uses a
            ' prefix match, so "A1" also matches "A10".
            If TxtItemNo.Text = "" Then
                S = "Select * from ViewItems where BranchID=" & BranchID & ""
            Else
                S = "Select * from ViewItems where BranchID=" & BranchID & " and ItemID  like N'" & QuoteSqlText(TxtItemNo.Text) & "%'"
            End If
            Dim FPath As String = ""
            ' The report file is chosen by UI language; both files are expected in the startup
            ' folder.
            If currentLanguage = "ar-Sa" Then
                FPath = System.Windows.Forms.Application.StartupPath & "\Items.rpt"
            ElseIf currentLanguage = "en-Us" Then
                FPath = System.Windows.Forms.Application.StartupPath & "\ItemsEng.rpt"
            End If
            Dim Rpt As New Reports.ClsReport
            Rpt.SetvaluesForReport(S, Ds, FPath, "ViewItems")
            Dim FrmV As New Reports.FrmMainReport
            FrmV.Show()
            ' Any failure while preparing or showing the report is swallowed silently.
            Exit Function
        Catch ex As Exception

        End Try
    End Function
    Private Sub BtnLoadImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLoadImage.Click
        Try
            Dim S As String = ""
            ' The JPEG filter is selected first, and an all-files option is still offered.
            OpenFileDialog1.Filter = "JPEGFILES(*.jpg)|*.jpg |ALLFILES(*.*)|*.*"
            With OpenFileDialog1
                .FilterIndex = 1
                .Title = "SelectIamge"
                .ShowDialog()
                If Len(.FileName) > 0 Then
                    PBImageItem.Image = LoadImageCopy(OpenFileDialog1.FileName)
                    TxtImageLog.Text = OpenFileDialog1.FileName
                End If
                If Not System.IO.Directory.Exists(System.Windows.Forms.Application.StartupPath & "\Images") Then
                    System.IO.Directory.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\Images")
                End If
                Dim FileName As String
                FileName = System.Windows.Forms.Application.StartupPath & "\Images\"
                ' Ending the destination in a backslash makes CopyFile put the file inside Images
                ' under its own name. True overwrites an existing copy.
                Dim fs As New Scripting.FileSystemObject
                fs.CopyFile(TxtImageLog.Text, FileName, True)
                fs = Nothing
                ' After the loop, TName holds the last path segment, so "C:\a\b.jpg" gives
                ' "b.jpg".
                Dim Arr() As String = TxtImageLog.Text.Split("\")
                Dim I As Integer
                Dim TName As String = ""
                For I = 0 To Arr.Length - 1
                    TName = Arr(I)
                Next
                TxtImageLog.Text = TName
                S = "\Images\" & TName
                ' The preview is reloaded from the copy in Images when that copy exists.
                If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\Images\" & TxtImageLog.Text) Then
                    PBImageItem.Image = LoadImageCopy(FileName & TxtImageLog.Text)
                End If
                ' The size check reads the file the dialog chose. The copy into Images has already
                ' happened, so an oversized file stays there; with FileName cleared, UPDATERECORD
                ' sends no image bytes and sets @NotIm to 1.
                Dim FI As New System.IO.FileInfo(.FileName)
                Dim FS3 As Long
                FS3 = (FI.Length)
                ' The limit is 150 × 1024 = 153,600 bytes. The preview and
                ' OpenFileDialog1.FileName are both cleared.
                If FS3 > (1024 * 150) Then
                    PBImageItem.Image = Nothing
                    OpenFileDialog1.FileName = ""
                    MessageBox.Show(Clsmain.GetMsg("SelectImageSize"), Clsmain.GetMsg("HeaderRep"))
                End If
                TName = FileName & TName
                ' TxtImageLog ends up holding the path relative to the startup folder, such as
                ' "\Images\b.jpg".
                TxtImageLog.Text = S
            End With
        Catch ex As Exception
        End Try
    End Sub
    Private Sub DataGridView2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridViewU.CellClick
        Try
            ' Grid clicks act only while Save is enabled, that is, during add or edit.
            If Me.BtnSave.Enabled = True Then
                ' A click in the DeleteU column deletes the row through its bound DataRowView. RU
                ' is reset so no row stays selected for update.
                If e.ColumnIndex = DataGridViewU.CurrentRow.Cells("DeleteU").ColumnIndex Then
                    Me.DeleteROW = e.RowIndex.ToString
                    ' The grid is bound to Tb1: the line goes from Tb1 (Mono's RemoveAt drops only the grid's row).
                    CType(Me.DataGridViewU.Rows(Me.DeleteROW).DataBoundItem, DataRowView).Delete()
                    Me.DeleteROW = ""
                    CmbUnitItems.Focus()
                    RU = ""
                    Exit Sub
                End If
                ' RU records which row is being edited. The unit fields are then copied from the
                ' row.
                RU = e.RowIndex.ToString
                Me.CmbUnitItems.SelectedValue = DataGridViewU.CurrentRow.Cells("UnitID").Value
                Me.TxtFillQty.Text = DataGridViewU.CurrentRow.Cells("Qty").Value
                ' Prices are shown rounded to four decimals: 12.345678 becomes 12.3457.
                Me.TxtCostOpen.Text = Math.Round(Val(DataGridViewU.CurrentRow.Cells("UnitPriceCostOpen").Value), 4)
                Me.TxtUPrice.Text = Math.Round(Val(DataGridViewU.CurrentRow.Cells("UnitSalesPrice").Value), 4)
                Me.TxtUminPrice.Text = Math.Round(Val(DataGridViewU.CurrentRow.Cells("UnitMinSalesPrice").Value), 4)
                Me.TxtUWohPrice.Text = Math.Round(Val(DataGridViewU.CurrentRow.Cells("UnitWholePrice").Value), 4)
                Me.TxtUAvaragePrice.Text = Math.Round(Val(DataGridViewU.CurrentRow.Cells("UnitPriceAverage").Value), 4)
                Me.TxtUCostSales.Text = Math.Round(Val(DataGridViewU.CurrentRow.Cells("UnitPriceCost").Value), 4)
                Me.TxtUBarcode.Text = DataGridViewU.CurrentRow.Cells("UnitBarcode").Value
                Me.ChKDefu.Checked = DataGridViewU.CurrentRow.Cells("UnitDefaut").Value
                ' The markup percentages are recalculated from the prices just loaded.
                GetPercentUnit()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Public Function GetPercentUnit()
        ' Each percentage is the markup over the average price: price 15 with average 12 gives (15
        ' - 12) × 100 / 12 = 25. An average of 0 sets 0 instead of dividing by zero.
        If Val(TxtUAvaragePrice.Text) = 0 Then
            TxtUPriceP.Text = 0
        Else
            TxtUPriceP.Text = Math.Round(((Val(TxtUPrice.Text) - Val(TxtUAvaragePrice.Text)) * 100) / Val(TxtUAvaragePrice.Text), 2)
        End If
        If Val(TxtUAvaragePrice.Text) = 0 Then
            TxtUminPriceP.Text = 0
        Else
            TxtUminPriceP.Text = Math.Round(((Val(TxtUminPrice.Text) - Val(TxtUAvaragePrice.Text)) * 100) / Val(TxtUAvaragePrice.Text), 2)
        End If
        If Val(TxtUAvaragePrice.Text) = 0 Then
            TxtUWohPriceP.Text = 0
        Else
            TxtUWohPriceP.Text = Math.Round(((Val(TxtUWohPrice.Text) - Val(TxtUAvaragePrice.Text)) * 100) / Val(TxtUAvaragePrice.Text), 2)
        End If
    End Function
    ' Loads an in-memory copy of the image so the file is not kept open
    Private Shared Function LoadImageCopy(ByVal path As String) As Image
        ' The Bitmap copy is made before the Using disposes the file-backed image, so the returned
        ' bitmap stays valid. The caller owns it.
        Using img As Image = Image.FromFile(path)
            Return New Bitmap(img)
        End Using
    End Function
    ' Doubles single quotes so the value stays inside an N'...' literal
    Private Shared Function QuoteSqlText(ByVal value As String) As String
        ' Nothing gives an empty string; "AB'C" becomes "AB''C".
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function
End Class
