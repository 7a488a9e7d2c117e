' Runs bulk maintenance actions for the current branch directly against SQL Server: zeroing
' stock-in quantities, opening account balances and unit prices; deriving sales prices from a
' profit percentage; renumbering MoveGaid codes and unit barcodes; deleting MoveGaid rows; and
' converting stored invoice QR images to text. On load it fills the filter combo boxes, sets their
' "no filter" defaults, and reads the saved sales edit date, the checkbox flag and the email
' client credentials. Each action button opens its own connection, and several ask a Yes/No
' confirmation first. The renumbering and deletion paths first load their target rows into the
' shared DataSet Tb through the shared adapter Ad, then loop over that table.
Imports System.IO
Imports System.Data.SqlClient
Imports Classes

Public Class FrmUpdateSetting
    ''' <summary>
    ''' Shared helper instance used for message text lookup, combo filling, transfer logging and the
    ''' Auth call after saving credentials.
    ''' </summary>
    Dim Clsmain As New ClsClasses
    Dim ClsTlvMain As New ClsTLV
    Dim ClsCom As New ClsCompanyInfo
    ''' <summary>
    ''' Shared by FillGridSearchGaid, FillGridSearchUnitPrice and FillGridSearchDelete. Each of them
    ''' clears it and then refills the single table that the following loop reads.
    ''' </summary>
    Dim Tb As New DataSet
    ''' <summary>
    ''' Replaced with a new adapter on every fill, so it always reflects the most recent query.
    ''' </summary>
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    Private Sub FrmUpdateSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim advmove As String
        ' One DataSet is reused for all three combo fills below.
        Dim Dt As New DataSet
        advmove = "SELECT MDDValueNo,MDDName,MDDNameEng FROM MainDataDefault where MDDFrmValue=2"
        Clsmain.filldataset(CmbFininName, Dt, advmove, "10")
        ' -1 is the "no selection" value that UpdateQpenBal checks to skip the account filter.
        CmbFininName.SelectedValue = -1
        advmove = "SELECT WarehouseID,BWBrWaName,BWBrWaNameEng FROM ViewWarwHouseRelted where BranchID=" & BranchID & ""
        Clsmain.filldataset(CmbWarehouse, Dt, advmove, "1")
        ' 0 is the value UpdateQpenQty treats as "all warehouses of the branch".
        CmbWarehouse.SelectedValue = 0

        ' Lists MainData codes (MFrmValue=2) that no other row of the same kind names in PerNo.
        ' The chosen code later filters items by MDCodeGroup.
        advmove = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=2 and MDCode Not In (Select PerNo from MainData where MFrmValue=2)"
        Clsmain.filldataset(CmbGruopName, Dt, advmove, "1")
        ' 0 is the value FillGridSearchUnitPrice treats as "no group filter".
        CmbGruopName.SelectedValue = 0

        CmbPrice.SelectedIndex = 0
        CmbTypeDoc.SelectedIndex = 0
        ' Loads the sales edit date and checkbox first, then the email client credentials.
        ShowDateEdit()
        ClsCom.GetCompanyInfo(BranchID)
        SelectDataGmail()
    End Sub

    ''' <summary>
    ''' Fills the two credential boxes from the stored row, or blanks them when no row exists. Any
    ''' exception is swallowed, leaving the boxes with whatever text they already had.
    ''' </summary>
    Public Function SelectDataGmail()
        Try
            Dim Conn As New SqlConnection
            Conn.ConnectionString = SqlConstring
            Dim SelCmd As New SqlCommand
            SelCmd.Connection = Conn

            Conn.Open()
            SelCmd.CommandText = "Select * from EmailSettings Where TypeSender=0"
            Dim Dr As SqlDataReader = SelCmd.ExecuteReader()
            ' This reads the TypeSender=0 row, the same row that SAVERECORD writes.
            If Dr.Read Then
                Me.TxtClientId.Text = Dr("ClientId").ToString()
                Me.TxtClientSecret.Text = Dr("ClientSecret").ToString()
            Else
                Me.TxtClientId.Text = ""
                Me.TxtClientSecret.Text = ""
            End If
            Dr.Close()
            Conn.Close()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Reads only the first row that FinancialYear returns. If the flag column is null, converting
    ''' its empty string to Boolean throws, which is caught, so DTFrom is set but the checkbox keeps
    ''' its prior state.
    ''' </summary>
    Public Function ShowDateEdit()
        Try
            Dim Conn As New SqlConnection
            Conn.ConnectionString = SqlConstring
            Dim SelCmd As New SqlCommand
            SelCmd.Connection = Conn

            Conn.Open()
            SelCmd.CommandText = "Select * from FinancialYear"
            Dim Dr As SqlDataReader = SelCmd.ExecuteReader()
            If Dr.Read Then
                Me.DTFrom.Text = (Dr("DateEditSales").ToString())
                ' The bit column comes back as "True" or "False" through ToString, and VB converts
                ' that string back to Boolean for Checked.
                ChUploadXml.Checked = (Dr("ClearnanceZacat").ToString())
            End If
            Dr.Close()
            Conn.Close()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Applies to the whole form. Enter is turned into a Tab keystroke so it moves focus to the
    ''' next control, and Escape closes the form.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function

    Private Sub BtnRunZeroQty_Click(sender As Object, e As EventArgs) Handles BtnRunZeroQty.Click
        Dim step1 As String = ""
        step1 = MessageBox.Show(Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If step1 = vbYes Then
            UpdateQpenQty()
        End If
    End Sub
    ''' <summary>
    ''' Sets QuantityIn to 0 for every Quantity row of the branch, optionally limited to one
    ''' warehouse. It shows the affected row count only when at least one row changed.
    ''' </summary>
    Private Sub UpdateQpenQty()
        Dim fillrep As Integer

        Dim Warhousewhere As String = ""

        ' 0 is the default set on load and means no warehouse filter. For example, value 5 appends
        ' " and WareHouseID=5".
        If CmbWarehouse.SelectedValue <> 0 Then
            Warhousewhere = " and WareHouseID=" & CmbWarehouse.SelectedValue & ""
        End If


        Dim cn9000 As New SqlConnection(SqlConstring)
        cn9000.Open()
        Dim cm9000 As New SqlCommand
        cm9000.Connection = cn9000
        cm9000.CommandType = CommandType.Text
        cm9000.Parameters.Clear()
        cm9000.CommandText = "Update [Quantity]  Set QuantityIn=0 WHERE BranchID=" & BranchID & Warhousewhere & " "

        fillrep = cm9000.ExecuteNonQuery()
        If fillrep > 0 Then MessageBox.Show(Clsmain.GetMsg("FinishSave") & " | عدد السجلات = " & fillrep, Clsmain.GetMsg("HeaderRepN"))
        cm9000.Dispose()
        cn9000.Close()
    End Sub
    ''' <summary>
    ''' Zeros StartDebit and StartCredit in AccountBalance for the branch. The selected CmbFininName
    ''' value optionally limits this to accounts whose TreeAccount MainFinalAccount matches.
    ''' </summary>
    Private Sub UpdateQpenBal()
        Dim fillrep As Integer
        Dim IDAccount As String = ""


        ' -1 (the load default) leaves IDAccount empty, so every balance row of the branch is
        ' zeroed.
        If CmbFininName.SelectedValue = -1 Then
        Else

            ' Value 3 covers MainFinalAccount 0 and 1 together. Any other value, for example 2,
            ' filters on MainFinalAccount=2 only.
            If CmbFininName.SelectedValue = 3 Then
                IDAccount = IDAccount & "  And AccID In (Select AccID from TreeAccount  Where MainFinalAccount in (0,1))"
            Else
                IDAccount = IDAccount & "  And AccID In (Select AccID from TreeAccount  Where MainFinalAccount=" & CmbFininName.SelectedValue & ")"
            End If

        End If

        Dim cn9000 As New SqlConnection(SqlConstring)
        cn9000.Open()
        Dim cm9000 As New SqlCommand
        cm9000.Connection = cn9000
        cm9000.CommandType = CommandType.Text
        cm9000.Parameters.Clear()
        cm9000.CommandText = "Update [AccountBalance]  Set StartDebit=0,StartCredit=0 WHERE BranchID=" & BranchID & IDAccount & " "

        fillrep = cm9000.ExecuteNonQuery()
        If fillrep > 0 Then MessageBox.Show(Clsmain.GetMsg("FinishSave") & " | عدد السجلات = " & fillrep, Clsmain.GetMsg("HeaderRepN"))
        cm9000.Dispose()
        cn9000.Close()
    End Sub
    Private Sub BtnRunZeroBal_Click(sender As Object, e As EventArgs) Handles BtnRunZeroBal.Click
        Dim step1 As String = ""
        step1 = MessageBox.Show(Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If step1 = vbYes Then
            UpdateQpenBal()
        End If
    End Sub

    Private Sub BtnRunZeroPrice_Click(sender As Object, e As EventArgs) Handles BtnRunZeroPrice.Click
        UpdateZeroPrice()
    End Sub
    ''' <summary>
    ''' Runs without a confirmation prompt, unlike the other bulk actions. CmbPrice decides which
    ''' UnitsItems price columns are set to 0 for the branch.
    ''' </summary>
    Private Sub UpdateZeroPrice()
        Dim fillrep As Integer

        Dim cn9000 As New SqlConnection(SqlConstring)
        cn9000.Open()
        Dim cm9000 As New SqlCommand
        cm9000.Connection = cn9000
        cm9000.CommandType = CommandType.Text
        cm9000.Parameters.Clear()
        ' Index 0 zeros all six price columns at once. Indexes 1 to 6 each zero a single column:
        ' sales, cost, average, minimum sales, wholesale, and opening cost, in that order.
        If CmbPrice.SelectedIndex = 0 Then
            cm9000.CommandText = "Update [UnitsItems]  Set UnitPriceCost=0,UnitPriceCostOpen=0,UnitPriceAverage=0,UnitSalesPrice=0,UnitMinSalesPrice=0,UnitWholePrice=0 WHERE BranchID=" & BranchID & ""
        ElseIf CmbPrice.SelectedIndex = 1 Then
            cm9000.CommandText = "Update [UnitsItems]  Set UnitSalesPrice=0 WHERE BranchID=" & BranchID & ""
        ElseIf CmbPrice.SelectedIndex = 2 Then
            cm9000.CommandText = "Update [UnitsItems]  Set UnitPriceCost=0 WHERE BranchID=" & BranchID & ""
        ElseIf CmbPrice.SelectedIndex = 3 Then
            cm9000.CommandText = "Update [UnitsItems]  Set UnitPriceAverage=0 WHERE BranchID=" & BranchID & ""
        ElseIf CmbPrice.SelectedIndex = 4 Then
            cm9000.CommandText = "Update [UnitsItems]  Set UnitMinSalesPrice=0 WHERE BranchID=" & BranchID & ""
        ElseIf CmbPrice.SelectedIndex = 5 Then
            cm9000.CommandText = "Update [UnitsItems]  Set UnitWholePrice=0 WHERE BranchID=" & BranchID & ""
        ElseIf CmbPrice.SelectedIndex = 6 Then
            cm9000.CommandText = "Update [UnitsItems]  Set UnitPriceCostOpen=0 WHERE BranchID=" & BranchID & ""
        End If
        fillrep = cm9000.ExecuteNonQuery()
        If fillrep > 0 Then MessageBox.Show(Clsmain.GetMsg("FinishSave") & " | عدد السجلات = " & fillrep, Clsmain.GetMsg("HeaderRepN"))
        cm9000.Dispose()
        cn9000.Close()
    End Sub

    ''' <summary>
    ''' Lets only digits (codes 48–57), the period (46) and backspace (8) through. Every other key
    ''' is marked handled so it never reaches the box.
    ''' </summary>
    Private Sub TxtPerProfit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPerProfit.KeyPress
        If Asc(e.KeyChar) >= 48 And Asc(e.KeyChar) <= 57 Then
            ' Acceptable Key Value
        Else
            If Asc(e.KeyChar) = 46 Or Asc(e.KeyChar) = 8 Then
                Exit Sub
            End If
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub TxtPerProfit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPerProfit.TextChanged

    End Sub

    Private Sub BtnRunProfitPrice_Click(sender As Object, e As EventArgs) Handles BtnRunProfitPrice.Click
        Dim step1 As String = ""
        step1 = MessageBox.Show(Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If step1 = vbYes Then
            UpdateProfitPrice()
        End If
    End Sub
    ''' <summary>
    ''' Recomputes UnitSalesPrice for every unit of the branch as the average cost plus TxtPerProfit
    ''' percent, rounded to 3 decimals.
    ''' </summary>
    Private Sub UpdateProfitPrice()
        Dim fillrep As Integer

        Dim cn9000 As New SqlConnection(SqlConstring)
        cn9000.Open()
        Dim cm9000 As New SqlCommand
        cm9000.Connection = cn9000
        cm9000.CommandType = CommandType.Text
        cm9000.Parameters.Clear()
        ' Example: UnitPriceAverage 50 and TxtPerProfit "20" give 50 + (50*20)/100 = 60. Val
        ' returns 0 for non-numeric text, which makes the sales price equal the average cost.
        cm9000.CommandText = "Update [UnitsItems]  Set UnitSalesPrice=Round(UnitPriceAverage+((UnitPriceAverage*" & Val(TxtPerProfit.Text) & "))/100,3) WHERE BranchID=" & BranchID & ""
        fillrep = cm9000.ExecuteNonQuery()
        If fillrep > 0 Then MessageBox.Show(Clsmain.GetMsg("FinishSave") & " | عدد السجلات = " & fillrep, Clsmain.GetMsg("HeaderRepN"))
        cm9000.Dispose()
        cn9000.Close()
    End Sub

    Private Sub BtnRunGaidNo_Click(sender As Object, e As EventArgs) Handles BtnRunGaidNo.Click
        ' The start number must be positive before anything runs. Otherwise focus returns to the
        ' box.
        If Val(TxtSearilNo.Text) > 0 Then
            Dim step1 As String = ""
            step1 = MessageBox.Show(Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If step1 = vbYes Then
                UpdateSerialGaidNo()
            End If
        Else
            TxtSearilNo.Focus()
        End If

    End Sub
    ''' <summary>
    ''' Renumbers MoveCode for all MoveGaid rows of the branch consecutively from TxtSearilNo,
    ''' keeping their existing MoveCode order.
    ''' </summary>
    Private Sub UpdateSerialGaidNo()
        Dim i2016 As Integer = Val(TxtSearilNo.Text)
        FillGridSearchGaid()
        ' The table is absent only if no fill has ever succeeded. In that case there are no rows
        ' to renumber.
        If Tb.Tables("MoveGaid") Is Nothing Then Exit Sub
        Dim sqlcon As New SqlConnection(SqlConstring)

        If sqlcon.State = ConnectionState.Closed Then sqlcon.Open()
        Dim sqlcmd As New SqlCommand
        sqlcmd.Connection = sqlcon
        sqlcmd.CommandType = CommandType.Text
        For i = 0 To Tb.Tables("MoveGaid").Rows.Count - 1
            sqlcmd.Parameters.Clear()
            ' Example: start 1000 with three rows whose codes are 7, 3 and 9 gives 3→1000, 7→1001
            ' and 9→1002, because the fill orders by MoveCode.
            sqlcmd.CommandText = "Update  MoveGaid set [MoveCode]=" & i2016 & " where MoveID= " & Tb.Tables("MoveGaid").Rows(i)("MoveID").ToString & ""
            sqlcmd.ExecuteNonQuery()
            i2016 = i2016 + 1
        Next i
        MessageBox.Show(Clsmain.GetMsg("FinishSave") & " | عدد السجلات = " & Tb.Tables("MoveGaid").Rows.Count, Clsmain.GetMsg("HeaderRepN"))
        sqlcmd.Dispose()
        sqlcon.Close()
    End Sub
    ''' <summary>
    ''' Loads MoveID and MoveCode for the branch into Tb's "MoveGaid" table, ordered by MoveCode.
    ''' Load errors are shown to the user.
    ''' </summary>
    Private Sub FillGridSearchGaid()
        Try
            Ad = New SqlDataAdapter("Select MoveID,MoveCode from MoveGaid where BranchID= " & BranchID & " Order By MoveCode", SqlConstring)
            cmd = New SqlCommandBuilder(Ad)
            ' Fill appends to an existing table, so clearing first keeps rows from an earlier run
            ' from being renumbered twice.
            Tb.Clear()
            Ad.Fill(Tb, "MoveGaid")
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    ''' <summary>
    ''' Loads unit IDs of the branch into Tb's "UnitsItems" table, ordered by ItemID and optionally
    ''' limited to items of the selected group. Errors are swallowed.
    ''' </summary>
    Private Sub FillGridSearchUnitPrice()
        Try
            Dim findtwo As String = ""
            ' "0" is the load default and means every unit of the branch is included.
            If CmbGruopName.SelectedValue <> "0" Then
                findtwo = " And ItemID in (select ItemID from Items Where MDCodeGroup=" & CmbGruopName.SelectedValue & ")"
            End If

            Ad = New SqlDataAdapter("Select ID,ItemID from UnitsItems where BranchID= " & BranchID & findtwo & " Order By ItemID", SqlConstring)
            cmd = New SqlCommandBuilder(Ad)
            Tb.Clear()
            Ad.Fill(Tb, "UnitsItems")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TxtSearilNo_TextChanged(sender As Object, e As EventArgs) Handles TxtSearilNo.TextChanged

    End Sub

    ''' <summary>
    ''' Pressing Ctrl opens the search dialog with Frm "31". A returned NOR other than "0" becomes
    ''' the selected group, and On Error Resume Next skips any failure along the way.
    ''' </summary>
    Private Sub CmbGruopName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbGruopName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Find As New BasicData.FrmSearchData
                Find.Frm = "31"
                Find.ShowDialog()
                If Find.NOR <> "0" Then
                    CmbGruopName.SelectedValue = Find.NOR
                End If

        End Select
    End Sub
    ''' <summary>
    ''' Assigns consecutive numeric barcodes to the selected units in ItemID order, starting from
    ''' TxtBarcodeNo.
    ''' </summary>
    Private Sub UpdateSerialBarcodeNo()
        ' Val parses the leading number, so "00123" starts at 123. Each following unit then gets
        ' 124, 125 and so on, stored as text.
        Dim i2016 As Integer = Val(TxtBarcodeNo.Text)
        FillGridSearchUnitPrice()
        Dim sqlcon As New SqlConnection(SqlConstring)

        If sqlcon.State = ConnectionState.Closed Then sqlcon.Open()
        Dim sqlcmd As New SqlCommand
        sqlcmd.Connection = sqlcon
        sqlcmd.CommandType = CommandType.Text
        For i = 0 To Tb.Tables("UnitsItems").Rows.Count - 1
            sqlcmd.Parameters.Clear()
            sqlcmd.CommandText = "Update  UnitsItems set [UnitBarcode]=N'" & i2016 & "' where ID= " & Tb.Tables("UnitsItems").Rows(i)("ID").ToString & " "
            sqlcmd.ExecuteNonQuery()
            i2016 = i2016 + 1
        Next i
        MessageBox.Show(Clsmain.GetMsg("FinishSave") & " | عدد السجلات = " & Tb.Tables("UnitsItems").Rows.Count, Clsmain.GetMsg("HeaderRepN"))
        sqlcmd.Dispose()
        sqlcon.Close()
    End Sub
    Private Sub BtnRunBarcodeNo_Click(sender As Object, e As EventArgs) Handles BtnRunBarcodeNo.Click
        ' The barcode start must be longer than two characters. Shorter input just returns focus
        ' to the box.
        If Len(TxtBarcodeNo.Text) > 2 Then
            Dim step1 As String = ""
            step1 = MessageBox.Show(Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If step1 = vbYes Then
                UpdateSerialBarcodeNo()
            End If
        Else
            TxtBarcodeNo.Focus()
        End If

    End Sub

    Private Sub BtnDelGaid_Click(sender As Object, e As EventArgs) Handles BtnDelGaid.Click
        Dim step1 As String = ""
        step1 = MessageBox.Show(Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If step1 = vbYes Then
            DeleteRecord()
        End If
    End Sub
    ''' <summary>
    ''' Deletes each MoveGaid row chosen by CmbTypeDoc through the Delete_MoveGaid stored procedure,
    ''' one MoveID at a time.
    ''' </summary>
    Private Sub DeleteRecord()
        FillGridSearchDelete()
        Dim go As Integer
        Dim sqlcon As New SqlConnection(SqlConstring)

        If sqlcon.State = ConnectionState.Closed Then sqlcon.Open()
        Dim sqlcmd As New SqlCommand
        sqlcmd.Connection = sqlcon
        sqlcmd.CommandType = CommandType.StoredProcedure
        sqlcmd.Parameters.Clear()
        sqlcmd.CommandText = "Delete_MoveGaid"
        ' One int parameter is created once and only its value changes per row. The MoveID text is
        ' converted to int when the command runs.
        sqlcmd.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
        For i = 0 To Tb.Tables("MoveGaid").Rows.Count - 1
            sqlcmd.Parameters(0).Value = Tb.Tables("MoveGaid").Rows(i)("MoveID").ToString
            go = sqlcmd.ExecuteNonQuery()
            ' Logs each deletion with that row's MoveCode, so a row that was deleted is still
            ' recorded by its visible code.
            Call Clsmain.SaveAllTransfer("حذف سند قيد", 35, MovementTypeVariant.DeletingMoveGaid, Tb.Tables("MoveGaid").Rows(i)("MoveCode").ToString, BranchID)

        Next i
        MessageBox.Show(Clsmain.GetMsg("FinishSave") & " | عدد السجلات = " & Tb.Tables("MoveGaid").Rows.Count, Clsmain.GetMsg("HeaderRepN"))
        sqlcmd.Dispose()
        sqlcon.Close()
    End Sub
    ''' <summary>
    ''' Index 0 selects every MoveGaid row of the branch. Index 1 selects those having any detail
    ''' with GaneralType 16, and index 2 those having any detail of another type, so an entry with
    ''' both kinds appears under both 1 and 2.
    ''' </summary>
    Private Sub FillGridSearchDelete()
        Try
            If CmbTypeDoc.SelectedIndex = "0" Then
                Ad = New SqlDataAdapter("Select MoveID,MoveCode from MoveGaid where BranchID= " & BranchID & " Order By MoveCode", SqlConstring)
            ElseIf CmbTypeDoc.SelectedIndex = "1" Then
                Ad = New SqlDataAdapter("Select MoveID,MoveCode from MoveGaid where BranchID= " & BranchID & " and MoveID in (Select MovementID from MoveGaidDetails where GaneralType=16) Order By MoveCode", SqlConstring)
            ElseIf CmbTypeDoc.SelectedIndex = "2" Then
                Ad = New SqlDataAdapter("Select MoveID,MoveCode from MoveGaid where BranchID= " & BranchID & " and MoveID in (Select MovementID from MoveGaidDetails where GaneralType<>16) Order By MoveCode", SqlConstring)
            End If

            cmd = New SqlCommandBuilder(Ad)
            Tb.Clear()
            Ad.Fill(Tb, "MoveGaid")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Finds sales invoices (FrmValue 9 or 10) in the DTFrom–DTTo range whose InvQrCode is empty.
    ''' It decodes each stored QR image into text, writes that text to InvQrCode, and clears the
    ''' image column.
    ''' </summary>
    Private Sub UpdateOldInvoicesQRCodeToText()
        Try
            ' Branch is concatenated into the SQL, while the two date bounds are passed as
            ' nvarchar parameters taken from the date boxes' text.
            Dim sql As String = "SELECT InvoiceCode, QrCode, InvQrCode FROM AllInvoices WHERE BranchID= " & BranchID & " AND FrmValue IN (9,10) AND DateGr >= @DateFrom AND DateGr <= @DateTo AND (InvQrCode IS NULL OR CAST(InvQrCode AS nvarchar(max)) = '')"
            Dim dt As New System.Data.DataTable()
            Using conn As New SqlConnection(SqlConstring)
                Using da As New SqlDataAdapter(sql, conn)
                    da.SelectCommand.Parameters.Add("@DateFrom", SqlDbType.NVarChar, 50).Value = DTFrom.Text
                    da.SelectCommand.Parameters.Add("@DateTo", SqlDbType.NVarChar, 50).Value = DTTo.Text
                    ' Fill opens and closes the still-closed connection by itself. That is why it
                    ' must be opened explicitly below for the update loop.
                    da.Fill(dt)
                End Using

                conn.Open()
                Using cmd As New SqlCommand()
                    cmd.Connection = conn
                    cmd.CommandType = CommandType.Text
                    Dim updatedCount As Integer = 0

                    For Each row As DataRow In dt.Rows
                        Dim invoiceCode As Integer = Convert.ToInt32(row("InvoiceCode"))
                        Dim qrText As String = row("InvQrCode").ToString()

                        ' إذا كان كود QR موجود في QrCode وليس في InvQrCode
                        If String.IsNullOrWhiteSpace(qrText) AndAlso Not row("QrCode") Is DBNull.Value Then
                            ' Only rows that have an image are decoded. A row without one keeps an
                            ' empty qrText.
                            Dim qrImageData As Byte() = CType(row("QrCode"), Byte())

                            Using ms As New MemoryStream(qrImageData)
                                Using bmp As New Bitmap(ms)
                                    qrText = ClsTlvMain.ImageToQrText(bmp)
                                End Using
                            End Using

                            updatedCount += 1
                        End If

                        ' تحديث الحقول
                        cmd.Parameters.Clear()
                        ' Runs for every selected row, so rows without an image also get an empty
                        ' InvQrCode and a null QrCode.
                        cmd.CommandText = "UPDATE AllInvoices SET InvQrCode=@InvQrCode, QrCode=@QrCode WHERE InvoiceCode=@InvoiceCode"
                        cmd.Parameters.Add("@InvQrCode", SqlDbType.NText).Value = qrText
                        cmd.Parameters.Add("@QrCode", SqlDbType.Image).Value = DBNull.Value
                        cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Value = invoiceCode
                        cmd.ExecuteNonQuery()
                    Next

                    ' The count shown is the number of rows selected, not the number of images
                    ' decoded.
                    MessageBox.Show(Clsmain.GetMsg("FinishSave") & " | عدد الفواتير = " & dt.Rows.Count, Clsmain.GetMsg("HeaderRepN"))

                End Using
            End Using
        Catch ex As Exception
            MessageBox.Show("حدث خطأ أثناء صيانة الفواتير: " & ex.Message)
        End Try
    End Sub
    Private Sub BtnDateSave_Click(sender As Object, e As EventArgs) Handles BtnDateSave.Click
        UpdateDateEdit()
    End Sub
    ''' <summary>
    ''' Writes the edit date and the checkbox flag to every FinancialYear row, since there is no
    ''' WHERE clause. It confirms only when at least one row changed, and any error is silently
    ''' ignored.
    ''' </summary>
    Sub UpdateDateEdit()
        Dim fillrep As Integer
        Dim cn2000 As New SqlConnection(SqlConstring)
        cn2000.Open()
        Dim cm2000 As New SqlCommand
        cm2000.Connection = cn2000
        cm2000.CommandType = CommandType.Text
        Try
            cm2000.CommandText = "Update FinancialYear set DateEditSales=@DateEditSales,ClearnanceZacat=@ClearnanceZacat"
            cm2000.Parameters.Add("@DateEditSales", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            cm2000.Parameters.Add("@ClearnanceZacat", SqlDbType.Bit).Direction = ParameterDirection.Input
            cm2000.Parameters(0).Value = DTFrom.Text
            cm2000.Parameters(1).Value = ChUploadXml.Checked
            fillrep = cm2000.ExecuteNonQuery()
            If fillrep > 0 Then MessageBox.Show(Clsmain.GetMsg("SaveRecord"), Clsmain.GetMsg("HeaderRepN"))
        Catch ex As Exception

        End Try
        cm2000.Dispose()
        cn2000.Close()
    End Sub

    Private Sub BtnQrSave_Click(sender As Object, e As EventArgs) Handles BtnQrSave.Click
        Dim step1 As String = ""
        step1 = MessageBox.Show(Clsmain.GetMsg("UpdateRecord"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If step1 = vbYes Then
            UpdateOldInvoicesQRCodeToText()
        End If

    End Sub
    Private Sub BtnGmail_Click(sender As Object, e As EventArgs) Handles BtnGmail.Click
        SAVERECORD()
    End Sub
    ''' <summary>
    ''' Updates the TypeSender=0 email settings row with the entered client ID and secret, or
    ''' inserts that row when none exists.
    ''' </summary>
    Private Sub SAVERECORD()

        Dim cn2000 As New SqlConnection(SqlConstring)
        cn2000.Open()
        Dim cm2000 As New SqlCommand
        cm2000.Connection = cn2000
        cm2000.CommandType = CommandType.Text
        Try

            cm2000.Parameters.Clear()
            cm2000.CommandText = "Update EmailSettings Set ClientId=@ClientId,ClientSecret=@ClientSecret Where TypeSender=0"
            cm2000.Parameters.Add("@ClientId", SqlDbType.NVarChar).Value = TxtClientId.Text
            cm2000.Parameters.Add("@ClientSecret", SqlDbType.NVarChar).Value = TxtClientSecret.Text
            Dim fillrep = cm2000.ExecuteNonQuery()

            ' Zero updated rows means the row is missing. The insert fills SenderName, UserName
            ' and Password with empty strings.
            If fillrep = 0 Then
                cm2000.Parameters.Clear()
                cm2000.CommandText = "Insert INTO EmailSettings  (SenderName,UserName,Password,ClientId,ClientSecret,TypeSender) VALUES ('','','',@ClientId,@ClientSecret,0) "
                cm2000.Parameters.Add("@ClientId", SqlDbType.NVarChar).Value = TxtClientId.Text
                cm2000.Parameters.Add("@ClientSecret", SqlDbType.NVarChar).Value = TxtClientSecret.Text
                fillrep = cm2000.ExecuteNonQuery()
            End If


            If fillrep > 0 Then
                ' Auth is called only when both fields are filled in. The form then closes after
                ' any successful write.
                If Me.TxtClientId.Text <> "" And Me.TxtClientSecret.Text <> "" Then Clsmain.Auth(Me.TxtClientId.Text, Me.TxtClientSecret.Text)
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        cm2000.Dispose()
        cn2000.Close()
    End Sub
    ''' <summary>
    ''' Saves the same two FinancialYear values as BtnDateSave, the edit date and the checkbox flag.
    ''' </summary>
    Private Sub BtnUploadZacat_Click(sender As Object, e As EventArgs) Handles BtnUploadZacat.Click
        UpdateDateEdit()
    End Sub
    Private Sub ChUploadXml_CheckedChanged(sender As Object, e As EventArgs) Handles ChUploadXml.CheckedChanged

    End Sub
End Class
