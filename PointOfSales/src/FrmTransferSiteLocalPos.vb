' Moves open orders (invoices with FrmValue 29 and Bookmark true) from one site number to another
' and records each move. The user picks a source site, whose order lines load into DGVINVOICE, and
' a target site, then marks lines in the Free column to choose what moves. Saving does one of two
' things. If every line is marked, the whole invoices are retagged to the target. Otherwise the
' marked lines are copied into a new invoice on the target and deleted from the source. Either
' way, a TransferSites row is then written and a slip is printed from it. Steps share form fields
' (Tb, IDR, TransferSaved) and globals such as TabNo, BranchID and FinancialID, so the site
' pickers must run before saving.
Imports System.Data.SqlClient
Imports Classes
Imports CrystalDecisions.CrystalReports.Engine
Public Class FrmTransferSiteLocalPos
    Dim Clsmain As New ClsClasses
    Dim ClsPer As New ClsPermissions
    ''' <summary>
    ''' Both are set by FillGridAdjuSite; the command builder is bound to the adapter that fills Tb.
    ''' </summary>
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' Holds the source site's order lines and is the grid's DataSource; it is cleared and refilled
    ''' each time a source site is picked.
    ''' </summary>
    Dim Tb As New DataTable
    ''' <summary>
    ''' One report object lives as long as the form: BTNPRINTSITE loads into it and FormClosed
    ''' closes and disposes it.
    ''' </summary>
    Dim Report As New ReportDocument
    ''' <summary>
    ''' ID of the TransferSites row written by SAVERECORD; BTNPRINTSITE reads it to fetch that row,
    ''' so it only has meaning after SAVERECORD has set it.
    ''' </summary>
    Dim IDR As String = ""
    ''' <summary>
    ''' Set False at the start of UpdateTransferSite and SaveRecordTransfer, and True only after
    ''' their database work completes; BTNSAVERECORD reads it to decide whether deletes, the log and
    ''' the slip follow.
    ''' </summary>
    Dim TransferSaved As Boolean = False
    ''' <summary>
    ''' The unit combo column gets Arabic or English unit names by language, and only en-Us mirrors
    ''' the layout; any other language value leaves the combo unfilled and the layout as designed.
    ''' </summary>
    Private Sub FrmTransferSiteLocalPos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitD)
            flipflop()
        End If
    End Sub
    ''' <summary>
    ''' Mirrors the horizontal position of each direct child of each top-level Panel inside its
    ''' panel. Controls outside panels and controls nested deeper keep their places. The grid's own
    ''' RightToLeft is turned off afterwards.
    ''' </summary>
    Public Sub flipflop()
        For Each ctrl As Control In Me.Controls
            Dim temp As Control = ctrl
            temp = Nothing
            If TypeOf ctrl Is Panel Then
                For Each item As Control In ctrl.Controls
                    Dim Item1 As Control = item
                    ' New Left = panel width − (Left + Width): in a 500-wide panel, a child at
                    ' Left 20 with Width 100 moves to Left 380.
                    Item1.Location = New System.Drawing.Point(CInt(Val(ctrl.Width - (item.Left + item.Width))), item.Top)
                    Item1 = Nothing
                Next item
            End If
        Next
        DGVINVOICE.RightToLeft = RightToLeft.No
    End Sub
    Private Sub FrmTransferSiteLocalPos_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' PermissionString is shared state that the site pickers also read for permission 628, so
        ' it must be loaded before they are used.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        SetThisFormPermissions()
    End Sub
    Private Sub FrmTransferSiteLocalPos_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Report.Close()
        Report.Dispose()
    End Sub
    Private Sub SetThisFormPermissions()
        ' Without permission 619 the save button is disabled, which also blocks F5 in
        ' ProcessCmdKey.
        BtnSave.Enabled = ClsPer.HasPermission(PermissionString, 619)
    End Sub
    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            ' Clicking the Free cell of a zero-price line sets its mark; SelectALLTrue and
            ' SelectALLFalse never touch such lines.
            If e.ColumnIndex = DGVINVOICE.Columns("Free").Index Then
                If Val(DGVINVOICE.CurrentRow.Cells("Price").Value) = "0" Then
                    DGVINVOICE.CurrentRow.Cells("Free").Value = "True"
                End If
            End If
            ' Notes are entered through the on-screen keyboard form via the shared DataKeyBordEn
            ' and DataKeyBord values; an empty result leaves the note unchanged.
            If e.ColumnIndex = DGVINVOICE.Columns("NotesItem").Index Then
                Dim frm4 As New FrmKeyBored()
                DataKeyBordEn = 1
                frm4.ShowDialog()
                If DataKeyBord <> "" Then
                    DGVINVOICE.CurrentRow.Cells("NotesItem").Value = DataKeyBord
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Grid data errors are swallowed here, so a cell value the grid cannot show or parse raises no
    ''' dialog.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch ex As Exception
            Dim msg As String = ex.ToString
        End Try
    End Sub
    ''' <summary>
    ''' Each shortcut follows its button's Enabled state: F5 saves, F7 opens the transfer report and
    ''' Escape closes. No value is assigned, so the function returns False and the key still goes on
    ''' to normal processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.F5 Then
            If BtnSave.Enabled = True Then BTNSAVERECORD()
        End If
        If keyData = Keys.F7 Then
            If BtnSearch.Enabled = True Then BTNFINDRECORD()
        End If
        If keyData = Keys.Escape Then
            If BtnExit.Enabled = True Then Close()
        End If
    End Function
    Private Sub BtnSelectAll_Click(sender As Object, e As EventArgs) Handles BtnSelectAll.Click
        SelectALLTrue()
    End Sub
    Private Sub BtnUnselected_Click(sender As Object, e As EventArgs) Handles BtnUnselected.Click
        SelectALLFalse()
    End Sub
    ''' <summary>
    ''' Lines whose price is zero or not numeric (Val gives 0) are skipped. Select All and Unselect
    ''' All therefore never change them.
    ''' </summary>
    Private Sub SelectALLTrue()
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If Val(row.Cells("Price").Value) <> 0 Then
                row.Cells("Free").Value = True
            End If
        Next
    End Sub
    Private Sub SelectALLFalse()
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If Val(row.Cells("Price").Value) <> 0 Then
                row.Cells("Free").Value = False
            End If
        Next
    End Sub
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVERECORD()
    End Sub
    ''' <summary>
    ''' Saves the transfer. When every row is marked, the whole order moves by retagging its
    ''' invoices with the target table. Otherwise the marked rows are inserted as a new order on the
    ''' target table and then deleted from the source order. The transfer log and slip follow only
    ''' when the move worked.
    ''' </summary>
    Public Sub BTNSAVERECORD()
        If ValidationsData() = True Then
            ' ValidationsData has already required at least one marked line, so this only chooses
            ' between moving everything and moving part.
            If CHECKANYCOULMES() = True Then
                UpdateTransferSite()
            Else
                ' The new order is saved first, and the deletes run only after it commits. Each
                ' delete uses its own connection and commits on its own. Both steps
                ' read the same Free flags, so the grid must not change between them.
                SaveRecordTransfer()
                If TransferSaved Then DeleteRecordTransfer()
            End If
            ' The log and slip follow only when the step above worked.
            If Not TransferSaved Then Exit Sub
            SAVERECORD()
        End If
    End Sub
    ''' <summary>
    ''' Returns True as soon as any line has Free = True. It returns False when no line is marked or
    ''' the grid is empty. ValidationsData uses it to refuse a save with nothing selected.
    ''' </summary>
    Public Function CHECKANYCOULMESFALSE() As Boolean
        Try
            CHECKANYCOULMESFALSE = False
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("Free").Value = True Then
                    CHECKANYCOULMESFALSE = True
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Returns True only when no line reads False, so an empty grid gives True. A comparison that
    ''' throws makes it False, which sends the save down the partial path.
    ''' </summary>
    Public Function CHECKANYCOULMES() As Boolean
        Try
            CHECKANYCOULMES = True
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("Free").Value = False Then
                    CHECKANYCOULMES = False
                    Exit For
                End If
            Next
        Catch ex As Exception
            CHECKANYCOULMES = False
        End Try
    End Function
    ''' <summary>
    ''' Deletes each marked line from AllInvoicesDetails by the ID column that FillGridAdjuSite
    ''' loaded. It must see the same marks SaveRecordTransfer just copied. There is no transaction,
    ''' and an exception ends the loop silently; deletes done before it remain.
    ''' </summary>
    Private Sub DeleteRecordTransfer()
        Try
            Dim con As New SqlConnection
            con.ConnectionString = SqlConstring
            con.Open()
            Dim cmd As New SqlCommand
            Dim Result As Integer
            With cmd
                .Connection = con
                .CommandType = CommandType.Text
                For Each row As DataGridViewRow In DGVINVOICE.Rows
                    If Not row.IsNewRow Then
                        If Not IsDBNull(row.Cells("Free").Value) And row.Cells("Free").Value = True Then
                            .Parameters.Clear()
                            .CommandText = "Delete from  AllInvoicesDetails  Where  ID=@ID"
                            .Parameters.AddWithValue("@ID", row.Cells("ID").Value)
                            Result = .ExecuteNonQuery
                        End If
                    End If
                Next
            End With
            cmd.Dispose()
            con.Close()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns the next order number for the current business day and also writes it to TxtOrderNo.
    ''' The business day runs from TimeClose to TimeClose. The number is the count of this branch
    ''' and period's FrmValue 29 invoices in that window, plus 1.
    ''' </summary>
    Public Function GetOrderNo() As Object
        Dim dateOne As String = ""
        Dim DateHi As String = ""
        dateOne = DateAdd("D", -1, Date.Now).ToString("yyyy/MM/dd")
        DateHi = Format(Now, "yyyy/MM/dd")
        ' The current time and TimeClose are compared as text. Example: with TimeClose "04:00" at
        ' 02:30, the window is yesterday 04:00 to today 04:00, and 7 invoices in it give order 8.
        ' At 10:00, only today's invoices with TimeIN after 04:00 are counted.
        If Format(Now, "HH:mm") <= TimeClose Then
            ' The joined DateGr and TimeIN are compared as text against "yyyy/MM/dd HH:mm" bounds,
            ' the same forms SaveRecordTransfer writes for these columns.
            GetOrderNo = Val(Clsmain.MaxAccount("SELECT count(*) from AllInvoices WHERE  BranchID=" & BranchID & "  and FinancialID=" & FinancialID & " and DateGr +' '+ TimeIN  BETWEEN '" & dateOne & " " & TimeClose & "' AND '" & DateHi & " " & TimeClose & "' and FrmValue=29")) + 1
        Else
            GetOrderNo = Val(Clsmain.MaxAccount("SELECT count(*) from AllInvoices WHERE  BranchID=" & BranchID & "  and FinancialID=" & FinancialID & " and DateGr='" & Format(Now, "yyyy/MM/dd") & "' AND TimeIN>'" & TimeClose & "' and FrmValue=29")) + 1
        End If
        TxtOrderNo.Text = GetOrderNo
    End Function
    ''' <summary>
    ''' Creates a new invoice on the target site holding copies of the marked lines, all in one
    ''' transaction on Coninv. The header goes through Insert_AllInvoices with zero totals, Bookmark
    ''' true and FrmValue 29. Each marked line then goes through Insert_AllInvoicesDetails under the
    ''' same InvCode. On any exception the transaction is rolled back, the message is shown and
    ''' TransferSaved stays False.
    ''' </summary>
    Public Sub SaveRecordTransfer()
        TransferSaved = False
        ' InvCode links the header and every detail row written below; both it and InvID are read
        ' before the transaction begins.
        Dim InvCode As String = Clsmain.MaxRecord2("AllInvoices", "InvoiceCode")
        Dim InvID As String = Clsmain.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 29, "BranchID", BranchID, "FinancialID", FinancialID)
        Dim Result As Integer
        Dim Coninv As New SqlConnection
        Coninv.ConnectionString = SqlConstring
        If Coninv.State = ConnectionState.Closed Then Coninv.Open()
        Dim Cmdinv As New SqlCommand
        Cmdinv.Connection = Coninv
        Dim Trans1 As SqlTransaction
        Trans1 = Coninv.BeginTransaction()
        Cmdinv.Transaction = Trans1
        Cmdinv.CommandType = CommandType.StoredProcedure
        Try
            ' Called for its side effect of filling TxtOrderNo, which the note and @OrderPosNo
            ' read further down.
            GetOrderNo()
            With Cmdinv
                .Parameters.Clear()
                .CommandText = "Insert_AllInvoices"
                ' Parameters are set by index, so each Add must stay in step with its
                ' Parameters(n) line; inserting one shifts all later indexes.
                .Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(0).Value = InvCode
                .Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(1).Value = InvID
                .Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(2).Value = CashierPosID
                .Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(3).Value = BranchID
                .Parameters.Add("@PrCuID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(4).Value = 0
                .Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(5).Value = UserLoginID
                .Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(6).Value = FinancialID
                .Parameters.Add("@DueDate", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
                .Parameters(7).Value = ""
                .Parameters.Add("@ProvInvNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                .Parameters(8).Value = 0
                .Parameters.Add("@ProvInvDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                .Parameters(9).Value = ""
                .Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                .Parameters(10).Value = Format(Now, "yyyy/MM/dd")
                .Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                If CalnderID = 0 Then
                    .Parameters(11).Value = Clsmain.ConvertDateCalendarH(Format(Now, "yyyy/MM/dd"))
                Else
                    .Parameters(11).Value = Clsmain.ConvertDateCalendarG(Format(Now, "yyyy/MM/dd"))
                End If
                .Parameters.Add("@TotalInv", SqlDbType.Money).Direction = ParameterDirection.Input
                .Parameters(12).Value = 0
                .Parameters.Add("@DiscountInv", SqlDbType.Money).Direction = ParameterDirection.Input
                .Parameters(13).Value = 0
                .Parameters.Add("@NetInv", SqlDbType.Money).Direction = ParameterDirection.Input
                .Parameters(14).Value = 0
                .Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
                ' The note is the order number, a "|" and the target site number, plus a
                ' department line when one is set. GetDateInvoice later splits on "|" and keeps
                ' the first part.
                Dim NoteInv As String = ""
                If currentLanguage = "ar-Sa" Then
                    NoteInv = " رقم الطلب : " & TxtOrderNo.Text & " | رقم الجلسة : " & TxtTableToNo.Text
                ElseIf currentLanguage = "en-Us" Then
                    NoteInv = " Order No : " & TxtOrderNo.Text & " | Site No : " & TxtTableToNo.Text
                End If
                If DepartmentName <> "" Then
                    NoteInv &= vbCrLf & DepartmentName
                End If
                .Parameters(15).Value = NoteInv
                .Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
                .Parameters(16).Value = "False"
                .Parameters.Add("@UpdatePrice", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(17).Value = 3
                .Parameters.Add("@PayType", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(18).Value = 0
                .Parameters.Add("@OrderPurchase", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(19).Value = 0
                .Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(20).Value = 29
                .Parameters.Add("@CustomerName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                .Parameters(21).Value = ""
                .Parameters.Add("@PriceID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(22).Value = 0
                .Parameters.Add("@QutationID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(23).Value = 0
                .Parameters.Add("@ReturnInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(24).Value = 0
                .Parameters.Add("@DateEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                .Parameters(25).Value = ""
                .Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(26).Value = SalesmanPosID
                .Parameters.Add("@Bookmark", SqlDbType.Bit).Direction = ParameterDirection.Input
                ' Bookmark True is the flag that FillGridAdjuSite, GetDateInvoice,
                ' UpdateTransferSite and the site pickers filter on, so the new invoice is found
                ' as the target site's order.
                .Parameters(27).Value = "True"
                .Parameters.Add("@PofitInvoice", SqlDbType.Money).Direction = ParameterDirection.Input
                .Parameters(28).Value = 0
                .Parameters.Add("@BonusPercent", SqlDbType.Money).Direction = ParameterDirection.Input
                .Parameters(29).Value = 0
                .Parameters.Add("@CopyNo", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(30).Value = 0
                .Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                .Parameters(31).Value = Format(Now, "HH:mm")
                .Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(32).Value = 0
                .Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                .Parameters(33).Value = 0
                .Parameters.Add("@CarID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(34).Value = 0
                .Parameters.Add("@EmployeeID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                .Parameters(35).Value = 0
                .Parameters.Add("@PostionID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(36).Value = DepartmentID
                .Parameters.Add("@DeliveryID ", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(37).Value = 0
                .Parameters.Add("@PointActive", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(38).Value = 0
                .Parameters.Add("@OrderPosNo", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(39).Value = Val(TxtOrderNo.Text)
                .Parameters.Add("@TablePosNo", SqlDbType.Int).Direction = ParameterDirection.Input
                ' The target site number here is what places the copied lines on the target site.
                .Parameters(40).Value = Val(TxtTableToNo.Text)
                .Parameters.Add("@TypeOrderPos", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(41).Value = 1
                .Parameters.Add("@TypeReturn", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(42).Value = 0
                .Parameters.Add("@DateDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                .Parameters(43).Value = Format(Now, "yyyy/MM/dd")
                .Parameters.Add("@TimeDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                .Parameters(44).Value = Format(Now, "HH:mm")
                .Parameters.Add("@BookingID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(45).Value = 0
                .Parameters.Add("@TaxAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                .Parameters(46).Value = 0
                .Parameters.Add("@PerTaxAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                .Parameters(47).Value = 0
                .Parameters.Add("@PCTaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                .Parameters(48).Value = ""
                .Parameters.Add("@CustPoint", SqlDbType.Money).Direction = ParameterDirection.Input
                .Parameters(49).Value = 0
                .Parameters.Add("@PreparationID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(50).Value = 0
                .Parameters.Add("@WaybillNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                .Parameters(51).Value = ""
                .Parameters.Add("@QrCode", SqlDbType.Image).Direction = ParameterDirection.Input
                .Parameters(52).Value = DBNull.Value
                .Parameters.Add("@SupplyInDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                ' Repeats the @DateGr value set earlier.
                .Parameters(53).Value = .Parameters(10).Value
                .Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                .Parameters(54).Value = ""
                .Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                .Parameters(55).Value = ""
                .Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(56).Value = DBNull.Value
                .Parameters.Add("@Transfer", SqlDbType.Float).Direction = ParameterDirection.Input
                .Parameters(57).Value = 0
                .Parameters.Add("@CustomerBranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(58).Value = 0
                .Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                .Parameters(59).Value = ""
                .Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                .Parameters(60).Value = ""
                .Parameters.Add("@IdentNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                .Parameters(61).Value = ""
                .Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                .Parameters(62).Value = ""
                .Parameters.Add("@CouponNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                .Parameters(63).Value = ""
                .Parameters.Add("@CarrierGoodID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(64).Value = 0
                .Parameters.Add("@TaxExempReasonID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(65).Value = 0
                .Parameters.Add("@ApprovalsID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(66).Value = 0
                .Parameters.Add("@ReferenceNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                .Parameters(67).Value = ""
                .Parameters.Add("@ContractNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                .Parameters(68).Value = ""
                .Parameters.Add("@InvoiceTypeTax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                .Parameters(69).Value = ""
                .Parameters.Add("@PaymentPolicyID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(70).Value = 0
                .Parameters.Add("@UUID", SqlDbType.UniqueIdentifier).Direction = ParameterDirection.Input
                .Parameters(71).Value = DBNull.Value
                .Parameters.Add("@ContractDetails", SqlDbType.NText).Direction = ParameterDirection.Input
                .Parameters(72).Value = ""
                .Parameters.Add("@TaxBounsQty", SqlDbType.Bit).Direction = ParameterDirection.Input
                .Parameters(73).Value = False
                .Parameters.Add("@InvoiceOptionReturnID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(74).Value = 0
                .Parameters.Add("@EmailCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                .Parameters(75).Value = ""
                .Parameters.Add("@CategoryVatID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(76).Value = 2
                .Parameters.Add("@PaidTaxProvider", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(77).Value = True
                .Parameters.Add("@InvCountType", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters(78).Value = 0
                .Parameters.Add("@InvHashXml", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                .Parameters(79).Value = ""
                .Parameters.Add("@Invoicexml", SqlDbType.NText).Direction = ParameterDirection.Input
                .Parameters(80).Value = ""
                .Parameters.Add("@InvQrCode", SqlDbType.NText).Direction = ParameterDirection.Input
                .Parameters(81).Value = ""
                .Parameters.Add("@UploadGAZT", SqlDbType.Bit).Direction = ParameterDirection.Input
                .Parameters(82).Value = False
                .Parameters.Add("@NotesGAZT", SqlDbType.NText).Direction = ParameterDirection.Input
                .Parameters(83).Value = ""
                .Parameters.Add("@ClearanceStatus", SqlDbType.Bit).Direction = ParameterDirection.Input
                .Parameters(84).Value = False
                Result = .ExecuteNonQuery
            End With
            ' Detail parameters are declared once and their values are overwritten for each marked
            ' line; Parameters(n) in the loop is the n-th Add here.
            Cmdinv.Parameters.Clear()
            Cmdinv.CommandText = "Insert_AllInvoicesDetails"
            Cmdinv.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@ItemID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@UnitID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@WarehouseID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@Quantity", SqlDbType.Float).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@QuantityBouns", SqlDbType.Float).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@QuantityFull", SqlDbType.Float).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@Price", SqlDbType.Money).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@TotalDetails", SqlDbType.Money).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@DiscountDetails", SqlDbType.Money).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@NetDetails", SqlDbType.Money).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@CostPrice", SqlDbType.Money).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@OtherPrice", SqlDbType.Money).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@OfferItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@ProductItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@SerialNo", SqlDbType.NText).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@NotesItem", SqlDbType.NText).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@TaxDetails", SqlDbType.Money).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@TaxPerItem", SqlDbType.Float).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@ItemSpID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@UnitSpID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@QuantitySpFull", SqlDbType.Float).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@EmployeeID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@ComisEmp", SqlDbType.Float).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@BatchNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@SpecialNo", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@SpeciaQty", SqlDbType.Float).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@SpeciaPrice", SqlDbType.Money).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@SpeciaState", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@ItemReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@BranchReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@TaxCode", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@SupplyItemDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            Cmdinv.Parameters.Add("@InvoiceItemID", SqlDbType.Int).Direction = ParameterDirection.Input
            ' Only non-placeholder lines with Free = True are copied, the same test
            ' DeleteRecordTransfer uses afterwards.
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If Not row.IsNewRow Then
                    If Not IsDBNull(row.Cells("Free").Value) And row.Cells("Free").Value = True Then
                        Cmdinv.Parameters(0).Value = InvCode
                        Cmdinv.Parameters(1).Value = row.Cells("ItemID").Value.ToString
                        Cmdinv.Parameters(2).Value = row.Cells("UnitID").Value.ToString
                        Cmdinv.Parameters(3).Value = row.Cells("WarehouseID").Value.ToString
                        Cmdinv.Parameters(4).Value = Val(row.Cells("Quantity").Value.ToString)
                        Cmdinv.Parameters(5).Value = Val(row.Cells("QuantityBouns").Value.ToString)
                        Cmdinv.Parameters(6).Value = Val(row.Cells("QuantityFull").Value.ToString)
                        Cmdinv.Parameters(7).Value = Val(row.Cells("Price").Value.ToString)
                        Cmdinv.Parameters(8).Value = Val(row.Cells("TotalDetails").Value.ToString)
                        Cmdinv.Parameters(9).Value = Val(row.Cells("DiscountDetails").Value.ToString)
                        Cmdinv.Parameters(10).Value = Val(row.Cells("NetDetails").Value.ToString)
                        Cmdinv.Parameters(11).Value = Val(row.Cells("CostPrice").Value.ToString)
                        Cmdinv.Parameters(12).Value = Val(row.Cells("OtherPrice").Value.ToString)
                        Cmdinv.Parameters(13).Value = 0
                        Cmdinv.Parameters(14).Value = Val(row.Cells("ProductItem").Value.ToString)
                        Cmdinv.Parameters(15).Value = ""
                        Cmdinv.Parameters(16).Value = row.Cells("NotesItem").Value.ToString
                        Cmdinv.Parameters(17).Value = Val(row.Cells("TaxDetails").Value.ToString)
                        Cmdinv.Parameters(18).Value = Val(row.Cells("TaxPerItem").Value.ToString)
                        Cmdinv.Parameters(19).Value = 0
                        Cmdinv.Parameters(20).Value = 0
                        Cmdinv.Parameters(21).Value = 0
                        Cmdinv.Parameters(22).Value = 0
                        Cmdinv.Parameters(23).Value = 0
                        Cmdinv.Parameters(24).Value = ""
                        Cmdinv.Parameters(25).Value = 0
                        Cmdinv.Parameters(26).Value = 0
                        Cmdinv.Parameters(27).Value = 0
                        Cmdinv.Parameters(28).Value = ""
                        Cmdinv.Parameters(29).Value = 0
                        Cmdinv.Parameters(30).Value = 0
                        Cmdinv.Parameters(31).Value = row.Cells("TaxCode").Value.ToString
                        Cmdinv.Parameters(32).Value = ""
                        ' Line numbers come from grid position plus one, so they keep source order
                        ' with gaps: marking grid rows 0 and 2 gives 1 and 3.
                        Cmdinv.Parameters(33).Value = row.Index + 1
                        Result = Cmdinv.ExecuteNonQuery
                    End If
                End If
            Next
            ' TransferSaved is set only after Commit returns, so a failed commit leaves it False
            ' and BTNSAVERECORD skips the deletes.
            Trans1.Commit()
            TransferSaved = True
            ' Result holds the last detail insert's count only; the SaveAllTransfer log entry is
            ' written only when that count is positive.
            If Result > 0 Then
                Clsmain.SaveAllTransfer("إضافة طلب داخلي POS", 205, 0, InvID, BranchID)
            End If
        Catch ex As Exception
            ' Rolling back removes the header and any detail lines already inserted, so the source
            ' order is left untouched.
            Trans1.Rollback()
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        Cmdinv.Dispose()
        Coninv.Close()
    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Close()
    End Sub
    ''' <summary>
    ''' Copies each line's UnitID into the CmbUnitD combo column, whose list was filled at Load, so
    ''' the unit shows by name.
    ''' </summary>
    Private Sub FillData()
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If Not row.IsNewRow Then
                row.Cells("CmbUnitD").Value = row.Cells("UnitID").Value
            End If
        Next
    End Sub
    ''' <summary>
    ''' Renumbers the S column 1, 2, 3… on every add, skipping the new-row placeholder, so numbering
    ''' stays consecutive after a rebind.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim Counter As Integer = 1
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If Not row.IsNewRow Then
                    row.Cells("S").Value = Counter
                    Counter += 1
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Loads the source site's order lines into Tb and binds the grid. Only lines of FrmValue 29,
    ''' Bookmark-true invoices on TxtTableFromNo with ProductItem '0' are included.
    ''' TablePosNo&lt;&gt;0 keeps a source of 0 from matching anything. Errors are swallowed,
    ''' leaving the grid as it was.
    ''' </summary>
    Private Sub FillGridAdjuSite()
        Try
            Dim CurrentLang As String = ""
            If currentLanguage = "ar-Sa" Then
                CurrentLang = "ItemName"
            ElseIf currentLanguage = "en-Us" Then
                CurrentLang = "ItemNameEng"
            End If
            ' The name column is picked by language, and the selected ID is the key
            ' DeleteRecordTransfer deletes by.
            Ad = New SqlDataAdapter("Select ID,ItemID, " & CurrentLang & " as CmbItemNameD,UnitID,WarehouseID,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails, DiscountDetails , TaxDetails , NetDetails, CostPrice, OtherPrice, NotesItem, TaxPerItem,  ProductItem,ItemSpID,EmployeeID,ComisEmp,SpecialNo as SNo,SpeciaQty as QuantityS,SpeciaPrice as PriceS,0 as St,SpeciaState as SGroNo,TaxCode,AmountVan from ViewAllInvoice_InvoiceDetails where  BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=29 and BookMark='True' and TablePosNo=@TablePosNo and TablePosNo<>0 and ProductItem='0'", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            Ad.SelectCommand.Parameters.AddWithValue("@FinancialID", FinancialID)
            Ad.SelectCommand.Parameters.AddWithValue("@TablePosNo", TxtTableFromNo.Text)
            cmd = New SqlCommandBuilder(Ad)
            Tb.Clear()
            Ad.Fill(Tb)
            Tb.Clear()
            Ad.Fill(Tb)
            DGVINVOICE.DataSource = Tb
            ' Must follow binding, since the unit combo values are copied from the bound UnitID
            ' cells.
            FillData()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The note typed here is stored as TransferNotes by SAVERECORD.
    ''' </summary>
    Private Sub TxtNote_Click(sender As Object, e As EventArgs) Handles TxtNote.Click
        Dim frm4 As New FrmKeyBored()
        DataKeyBordEn = 1
        frm4.ShowDialog()
        If DataKeyBord <> "" Then
            TxtNote.Text = DataKeyBord
        End If
    End Sub
    ''' <summary>
    ''' Writes the TransferSites log row for this move: source, target, note, date, time, salesman,
    ''' branch and user. Its ID is one more than MaxRecord2 returns for TransferSites.ID and is kept
    ''' in IDR. The move itself is already committed by now, so a failure here affects only the log
    ''' and slip; the catch shows nothing and the form stays open.
    ''' </summary>
    Public Sub SAVERECORD()
        IDR = Clsmain.MaxRecord2("TransferSites", "ID") + 1
        Dim con As New SqlConnection
        con.ConnectionString = SqlConstring
        con.Open()
        Dim cmd As New SqlCommand
        cmd.Connection = con
        cmd.CommandType = CommandType.Text
        Try
            With cmd
                .CommandText = ("INSERT INTO [dbo].[TransferSites]([TablePoFromNo],[TablePoToNo],[TransferNotes],[TransferDate],[TransferTime],[SalesManCode],[BranchID],[UserID],[ID]) Values (@TablePoFromNo,@TablePoToNo,@TransferNotes,@TransferDate,@TransferTime,@SalesManCode,@BranchID,@UserID,@ID)")
                .Parameters.Add("@TablePoFromNo", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters.Add("@TablePoToNo", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters.Add("@TransferNotes", SqlDbType.NText).Direction = ParameterDirection.Input
                .Parameters.Add("@TransferDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                .Parameters.Add("@TransferTime", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                .Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
                .Parameters.Add("@ID", SqlDbType.Int).Direction = ParameterDirection.Input
                ' Site numbers are passed as text into Int parameters and converted when the
                ' command runs.
                .Parameters(0).Value = TxtTableFromNo.Text
                .Parameters(1).Value = TxtTableToNo.Text
                .Parameters(2).Value = TxtNote.Text
                .Parameters(3).Value = Format(Now, "yyyy/MM/dd")
                .Parameters(4).Value = Format(Now, "HH:mm")
                .Parameters(5).Value = SalesmanPosID
                .Parameters(6).Value = BranchID
                .Parameters(7).Value = UserLoginID
                .Parameters(8).Value = IDR
                Dim Result As Integer = .ExecuteNonQuery
                If Result > 0 Then
                    ' Printing runs before Close because it needs IDR and the Report field, which
                    ' FormClosed disposes.
                    BTNPRINTSITE()
                    Me.Close()
                End If
            End With
        Catch ex As Exception
        End Try
        cmd.Dispose()
        con.Close()
    End Sub
    ''' <summary>
    ''' Builds the note for a whole-order move from the Note of the first matching invoice on the
    ''' source site. It keeps the text before the first "|" and appends the target site number. With
    ''' no matching invoice, InfoData stays Nothing, indexing it throws, and the catch leaves the
    ''' empty result.
    ''' </summary>
    Public Function GetDateInvoice() As Object
        Try
            GetDateInvoice = ""
            Dim Con1 As New SqlConnection
            Con1.ConnectionString = SqlConstring
            Dim com1 As New SqlCommand
            com1.Connection = Con1
            Con1.Open()
            Dim InfoData As Array = Nothing
            com1.CommandText = "Select Note From AllInvoices  where FinancialID= @FinancialID and BranchID=@BranchID and TablePosNo=@TablePosNo and FrmValue=29 and BookMark='True'"
            com1.Parameters.AddWithValue("@FinancialID", FinancialID)
            com1.Parameters.AddWithValue("@BranchID", BranchID)
            com1.Parameters.AddWithValue("@TablePosNo", TxtTableFromNo.Text)
            Dim com_read1 As SqlDataReader = com1.ExecuteReader
            If com_read1.Read Then
                ' English example: " Order No : 12 | Site No : 3" moved to site 7 becomes " Order
                ' No : 12  | Site No : 7"; a department line after the "|" is dropped.
                InfoData = Split(com_read1.Item("Note").ToString, "|")
            End If
            com_read1.Close()
            com1.Dispose()
            Con1.Close()
            If currentLanguage = "ar-Sa" Then
                GetDateInvoice = InfoData(0) & " | " & "رقم الجلسة : " & TxtTableToNo.Text
            ElseIf currentLanguage = "en-Us" Then
                GetDateInvoice = InfoData(0) & " | " & "Site No : " & TxtTableToNo.Text
            End If
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Moves every FrmValue 29, Bookmark-true invoice on the source site to the target with one
    ''' UPDATE of TablePosNo and Note; nothing is copied or deleted. TransferSaved becomes True even
    ''' when no row matched, so the log and slip still follow. On an exception the message is shown
    ''' and TransferSaved stays False.
    ''' </summary>
    Private Sub UpdateTransferSite()
        TransferSaved = False
        Try
            ' Read before the update, because GetDateInvoice looks for invoices that are still on
            ' the source site.
            Dim NoteInv As String = GetDateInvoice()
            Dim Result As Integer
            Dim Con1 As New SqlConnection
            Con1.ConnectionString = SqlConstring
            Con1.Open()
            Dim com1 As New SqlCommand
            com1.Connection = Con1
            com1.CommandType = CommandType.Text
            com1.Parameters.Clear()
            com1.CommandText = "Update AllInvoices set [TablePosNo]=@TablePosNoTo,Note=@Note where FinancialID= @FinancialID and BranchID=@BranchID and TablePosNo=@TablePosNoFrom and FrmValue=29 and BookMark='True'"
            com1.Parameters.AddWithValue("@TablePosNoTo", TxtTableToNo.Text)
            com1.Parameters.AddWithValue("@Note", NoteInv)
            com1.Parameters.AddWithValue("@FinancialID", FinancialID)
            com1.Parameters.AddWithValue("@BranchID", BranchID)
            com1.Parameters.AddWithValue("@TablePosNoFrom", TxtTableFromNo.Text)
            Result = com1.ExecuteNonQuery()
            TransferSaved = True
            com1.Dispose()
            Con1.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    ''' <summary>
    ''' Frm is created and given this form's MDI parent first; this form then closes and Frm is
    ''' shown.
    ''' </summary>
    Public Sub BTNFINDRECORD()
        Dim Frm = New FrmReportOfTransferSites()
        Frm.MdiParent = Me.MdiParent
        Me.Close()
        Frm.Show()
    End Sub
    Private Sub BtnSearch_Click(sender As Object, e As EventArgs) Handles BtnSearch.Click
        BTNFINDRECORD()
    End Sub
    ''' <summary>
    ''' FrmRoomsMap returns the chosen site through the shared TabNo. Mode "B" is used for the
    ''' source and "A" for the target. Picking a source reloads the grid; picking a target does not.
    ''' </summary>
    Private Sub BtnBrowseFromTable_Click(sender As Object, e As EventArgs) Handles BtnBrowseFromTable.Click
        Dim Frm = New FrmRoomsMap()
        Frm.FrmTy = "B"
        Frm.WindowState = FormWindowState.Maximized
        Frm.ShowDialog()
        TxtTableFromNo.Text = TabNo
        FillGridAdjuSite()
    End Sub
    Private Sub BtnBrowseToTable_Click(sender As Object, e As EventArgs) Handles BtnBrowseToTable.Click
        Dim Frm = New FrmRoomsMap()
        Frm.FrmTy = "A"
        Frm.WindowState = FormWindowState.Maximized
        Frm.ShowDialog()
        TxtTableToNo.Text = TabNo
    End Sub
    ''' <summary>
    ''' The number pad leaves the typed site in TabNo, which is checked before it is accepted. A
    ''' site that fails the check becomes 0, which ValidationsData rejects. The reload then finds no
    ''' lines, because its query excludes site 0.
    ''' </summary>
    Private Sub TxtTableNo_Click(sender As Object, e As EventArgs) Handles TxtTableFromNo.Click
        Dim Frm = New FrmNumbersAll()
        Frm.TritleNumber = "SiteNo"
        Frm.ShowDialog()
        Dim FilTables As String = ""
        If ClsPer.HasPermission(PermissionString, 628) = False Then
            ' Without permission 628, sites holding a Bookmark order (FrmValue 9 or 29) entered by
            ' another user are excluded. For example, typing site 5 while another user has an
            ' order there gives a count of 0.
            FilTables &= " And MName Not In (Select  DISTINCT TablePosNo from AllInvoices where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue in (9,29) and Bookmark='True' and TablePosNo=MainData.MName and UserID<>" & UserLoginID & ")"
        End If
        If CountSiteTables(FilTables) <> 0 Then
            TxtTableFromNo.Text = TabNo
        Else
            TxtTableFromNo.Text = 0
        End If
        FillGridAdjuSite()
    End Sub
    ''' <summary>
    ''' Same check as for the source site, but the grid is not reloaded.
    ''' </summary>
    Private Sub TxtTableToNo_Click(sender As Object, e As EventArgs) Handles TxtTableToNo.Click
        Dim Frm = New FrmNumbersAll()
        Frm.TritleNumber = "SiteNo"
        Frm.ShowDialog()
        Dim FilTables As String = ""
        If ClsPer.HasPermission(PermissionString, 628) = False Then
            FilTables &= " And MName Not In (Select  DISTINCT TablePosNo from AllInvoices where BranchID=" & BranchID & " and FinancialID=" & FinancialID & " and FrmValue in (9,29) and Bookmark='True' and TablePosNo=MainData.MName and UserID<>" & UserLoginID & ")"
        End If
        If CountSiteTables(FilTables) <> 0 Then
            TxtTableToNo.Text = TabNo
        Else
            TxtTableToNo.Text = 0
        End If
    End Sub
    ''' <summary>
    ''' Counts MainData rows with MFrmValue 8 in this branch whose MName equals TabNo, narrowed by
    ''' the extra FilTables clause. Any error counts as 0, so a failing query means the picked site
    ''' is rejected.
    ''' </summary>
    Private Function CountSiteTables(ByVal FilTables As String) As Integer
        Try
            Dim Sql As String = "Select Count(*) from MainData where  MFrmValue=8 and MBranchID =" & BranchID & " and MName=@MName " & FilTables
            Using Con As New SqlConnection(SqlConstring)
                Using Com As New SqlCommand(Sql, Con)
                    Com.Parameters.AddWithValue("@MName", Convert.ToString(TabNo))
                    Con.Open()
                    Return CInt(Com.ExecuteScalar())
                End Using
            End Using
        Catch ex As Exception
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Prints the slip for the TransferSites row in IDR from View_TransferOrderSite, using the
    ''' Arabic or English report file beside the executable. Per2 carries the cashier footer from
    ''' the registry. Printing happens only when the printcashier1 registry value names a printer;
    ''' otherwise the report is loaded but not printed. Errors are swallowed.
    ''' </summary>
    Public Sub BTNPRINTSITE()
        Try
            Dim FooterCashier As String = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "CashierFooter")
            Dim SQL As String = ""
            Dim Con As New SqlConnection
            Con.ConnectionString = SqlConstring
            Dim InvoicedDs As New DataSet
            SQL = "Select * from View_TransferOrderSite where ID=@ID"
            ' This local Ad hides the form's field, so the grid's adapter is left as it was.
            Dim Ad As New SqlDataAdapter(SQL, Con)
            Ad.SelectCommand.Parameters.AddWithValue("@ID", IDR)
            InvoicedDs.Clear()
            Ad.Fill(InvoicedDs, "View_TransferOrderSite")
            Dim RptPath = ""
            If currentLanguage = "ar-Sa" Then
                RptPath = Application.StartupPath & "\TransferOrderSite.rpt"
            ElseIf currentLanguage = "en-Us" Then
                RptPath = Application.StartupPath & "\TransferOrderSiteEng.rpt"
            End If
            Report.Load(RptPath)
            Report.SetDataSource(InvoicedDs)
            paramFields = Report.DataDefinition.ParameterFields
            SetParameter(paramFields, "Per", 0)
            SetParameter(paramFields, "Per1", "")
            SetParameter(paramFields, "Per2", FooterCashier)
            If Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printcashier1") <> "" Then
                Report.PrintOptions.NoPrinter = False
                Report.PrintOptions.PrinterName = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printcashier1")
                Report.PrintToPrinter(1, True, 0, 0)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' A missing or 0 source or target site is rejected, and focus moves to that box. The same site
    ''' on both sides is rejected with a message. A grid with no marked line is rejected without
    ''' one.
    ''' </summary>
    Public Function ValidationsData() As Boolean
        ValidationsData = True
        If TxtTableFromNo.Text.Trim = "0" Or TxtTableFromNo.Text.Trim = "" Then
            TxtTableFromNo.Focus()
            ValidationsData = False
            Exit Function
        ElseIf TxtTableToNo.Text.Trim = "0" Or TxtTableToNo.Text.Trim = "" Then
            TxtTableToNo.Focus()
            ValidationsData = False
            Exit Function
        ElseIf TxtTableFromNo.Text = TxtTableToNo.Text Then
            MessageBox.Show(Clsmain.GetMsg("DontTransferSameSite"), Clsmain.GetMsg("HeaderRepN"))
            TxtTableToNo.Focus()
            ValidationsData = False
            Exit Function
        End If
        If Not CHECKANYCOULMESFALSE() Then
            ValidationsData = False
            Exit Function
        End If
    End Function
    Private Sub DGVINVOICE_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        ' On every formatting call, for any column, the S cell of that row gets a fixed back
        ' color.
        Me.DGVINVOICE(Me.DGVINVOICE.Columns("S").Index, Me.DGVINVOICE.Rows.Item(e.RowIndex).Index).Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
    End Sub
End Class
