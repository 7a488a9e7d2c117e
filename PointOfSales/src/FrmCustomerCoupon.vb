' Edits customer coupon offers: one header row in CustomerCoupon (code, date and time window,
' type, count, QR image) plus tier rows in CustomerCouponDetails (invoice amount, coupon amount,
' notes). Browsing works through the LisNo combo, which holds every InvoiceID. Setting its index
' and calling GetInvoiceShow loads the header, refills the shared TbD table bound to DGVINVOICE,
' then updates the record counter and navigation buttons. The X flag separates a new document
' (False) from an edit (True). BtnEnableFalse and BTNENABLEDTRUE switch between edit and browse
' state, and BtnSave.Enabled serves throughout as the test for "editing". SaveRecord rewrites the
' document in a single transaction.
Imports System.Data.SqlClient
Imports Classes
Imports Reports
Public Class FrmCustomerCoupon
    Dim Clsmain As New ClsClasses
    Dim ClsPer As New ClsPermissions
    ''' <summary>
    ''' Replaced on every FillGridAdju call. The rows it loads land in TbD, and saving goes through
    ''' explicit INSERT statements in SaveRecord instead.
    ''' </summary>
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' Data source of DGVINVOICE. FillGridAdju clears and refills it for each document, and
    ''' FillRecordGrid pads it with blank rows for entry.
    ''' </summary>
    Dim TbD As New DataTable
    ''' <summary>
    ''' Mode flag. False means a new document, True means editing an existing one. SaveRecord uses
    ''' it to choose between delete-then-insert and a fresh number, to pick the saved UserID, and to
    ''' pick which log entry to write.
    ''' </summary>
    Dim X As Boolean = True
    ''' <summary>
    ''' Holds the index of the last grid row clicked while editing, as a string. It is reset to
    ''' empty whenever the form returns to browse state.
    ''' </summary>
    Dim DeleteROW As String = ""
    Private Sub FrmCustomerCoupon_Load(sender As Object, e As EventArgs) Handles _
        MyBase.Load
        ' Index 0 is the percentage type: FillGridAdju shows it as '%', and
        ' DGVINVOICE_CellValueChanged caps its coupon amounts at 100.
        CmbType.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Mirrors every direct child of each top-level Panel horizontally: new left = panel width −
    ''' (left + width). Example: panel width 500, child left 20 and width 100 gives a new left of
    ''' 380. Controls sitting directly on the form, or nested more than one level down, are not
    ''' moved.
    ''' </summary>
    Public Sub flipflop()

        For Each cont As Control In Me.Controls
            Dim contl As Control = cont
            contl = Nothing
            If TypeOf cont Is Panel Then
                For Each conrl As Control In cont.Controls
                    With conrl
                        .Location = New System.Drawing.Point(Val(cont.Width - (conrl.Left + conrl.Width)), conrl.Top)
                    End With
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' While the form is in edit state (Save enabled), closing asks for confirmation, and answering
    ''' No cancels the close. In browse state the form closes without asking. Any exception is
    ''' swallowed, so the close goes ahead.
    ''' </summary>
    Private Sub FrmCustomerCoupon_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try

            If BtnSave.Enabled = True Then
                If MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"),
    MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1 _
        , MessageBoxOptions.RightAlign) = DialogResult.Yes Then

                Else
                    e.Cancel = True
                End If
            End If


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs once the form is visible. It loads the user's permission string for the current branch,
    ''' puts the form in browse state and fills LisNo with all document numbers. It then opens
    ''' either the number left in DocNoR by GetTypeAddj or, when none is set, the last record.
    ''' </summary>
    Private Sub FrmCustomerCoupon_Shown(sender As Object, e As EventArgs) Handles MyBase. _
        Shown
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)

        BTNENABLEDTRUE()
        Clsmain.FILLCOMBOBOX4("CustomerCoupon", "InvoiceID", "InvoiceID", LisNo)
        If DocNoR.ToString <> "" Then
            LisNo.Text = DocNoR
            TxtInvoiceNo.Text = LisNo.SelectedValue
            GetInvoiceShow()
        Else
            BTNLASTRECORD()
        End If
        ' Cleared so that a later showing does not reopen the same preselected document.
        DocNoR = ""
    End Sub
    ''' <summary>
    ''' Meant to be called before the form is shown, to preselect a document for FormShown. It only
    ''' stores the number and always returns Nothing.
    ''' </summary>
    Public Function GetTypeAddj(DocNo As String)
        DocNoR = DocNo
        Return Nothing
    End Function
    ''' <summary>
    ''' The order matters. The selected number is copied into TxtInvoiceNo first, because
    ''' LoadDispayInvoices queries by that text. ArchiveFiles runs last so that its lock overrides
    ''' the buttons enabled earlier. Errors are swallowed.
    ''' </summary>
    Public Sub GetInvoiceShow()
        Try
            TxtInvoiceNo.Text = LisNo.SelectedValue
            LoadDispayInvoices()
            RecordCount()
            ArchiveFiles()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' When FYear is True, every editing button is disabled. Navigation and printing stay as they
    ''' were, so archived documents can be viewed but not changed.
    ''' </summary>
    Sub ArchiveFiles()
        If FYear = True Then
            BtnUndo.Enabled = False
            BtnSave.Enabled = False
            BtnNew.Enabled = False
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False

        End If
    End Sub
    ''' <summary>
    ''' Each numeric permission code gates the button it is assigned to. This runs at the end of
    ''' BTNENABLEDTRUE, so it can switch off buttons that method had just enabled.
    ''' </summary>
    Private Sub SetThisFormPermissions()
        Me.BtnNew.Enabled =
        ClsPer.HasPermission(PermissionString, 837)
        Me.BtnEdit.Enabled = ClsPer.HasPermission(PermissionString, 838)

        Me.BtnDelete.Enabled =
        ClsPer.HasPermission(PermissionString, 839)
        Me.BtnPrintC.Enabled = ClsPer.HasPermission(PermissionString, 840)
        Me.BtnFind.Enabled = ClsPer.HasPermission(PermissionString, 937)
    End Sub
    'Populate Form Controls with Data from Table
    Private Sub LoadDispayInvoices()
        Try
            ' Only the first matching row is read. If the number has no row, the header fields
            ' keep their previous values, although the grid is still refilled.
            Using Con As New SqlConnection(SqlConstring)
                Con.Open()
                Using SqlCmd As New SqlCommand("Select * from CustomerCoupon where InvoiceID=@InvoiceID", Con)
                    SqlCmd.Parameters.AddWithValue("@InvoiceID", TxtInvoiceNo.Text)
                    Using Reader As SqlDataReader = SqlCmd.ExecuteReader
                        If Reader.Read Then
                            TxtInvoiceNo.Text = Reader("InvoiceID").ToString
                            TxtCoupNo.Text = Reader("CouponCode").ToString
                            DTFromInvoice.Text = Reader("DateFromGr").ToString
                            DTToInvoice.Text = Reader("DateToGr").ToString
                            TxtTime.Text = Reader("FromTime").ToString
                            TxtToTime.Text = Reader("ToTime").ToString
                            TxtNotes.Text = Reader("Note").ToString
                            ' TypeCoupon stores the combo index saved by SaveRecord. It is set
                            ' before FillGridAdju because that query builds the Ty column from the
                            ' index.
                            CmbType.SelectedIndex = Reader("TypeCoupon").ToString
                            TxtNoCount.Text = Val(Reader("CouponCountNo").ToString)
                            ' Keeps the original creator so that SaveRecord can write it back on
                            ' an edit when ChangeUserNo is "True".
                            UserOldNo = Reader("UserID").ToString
                            PostGaid(Reader("UserID").ToString)
                            ' The stored QR bytes are decoded into a bitmap for the picture box
                            ' through a memory stream.
                            Dim Img As Byte() = DirectCast(Reader("CouponQR"), Byte())
                            If Not Img Is Nothing Then
                                If Img.Length > 0 Then
                                    Dim ms As New IO.MemoryStream(Img, True)
                                    ms.Write(Img, 0, Img.Length)
                                    PCItems.Image = New Bitmap(ms)
                                    ms.Close()
                                    ms.Dispose()
                                End If
                            End If
                        End If
                    End Using
                End Using
            End Using
            ' Runs after the connection has closed, and runs even when no header row was found.
            FillGridAdju()
        Catch ex As Exception

        End Try
    End Sub
    Public Sub PostGaid(UserIDR As String)

        Try

            If TxtInvoiceNo.Text <> "" Then
                Me.Text = Clsmain.GetMsg("SpecialCustomerCoupones") & " | " & Clsmain.GetMsg("UserName") & " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub FillGridAdju()
        Try

            ' The Ty column is computed from the current CmbType index rather than from stored
            ' data: index 0 gives '%' and anything else gives '*'.
            Ad = New SqlDataAdapter("Select ID,InvoiceAmount,CouponAmount,Case When " & CmbType.SelectedIndex & "=0 Then N'%' Else N'*' End as Ty,CouponNotes,CouponUser from View_CustomerCoupon where InvoiceID =@InvoiceID", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@InvoiceID", TxtInvoiceNo.Text)
            cmd = New SqlCommandBuilder(Ad)
            ' TbD is cleared before Fill so the bound grid shows only this document's tiers, not
            ' rows accumulated from earlier documents.
            TbD.Clear()
            Ad.Fill(TbD)
            DGVINVOICE.DataSource = TbD

        Catch ex As Exception

        End Try
    End Sub
    Public Sub FillRecordGrid()
        Dim I As Integer
        I = 7 - TbD.Rows.Count
        For j As Integer = 0 To I
            Dim drF As DataRow = TbD.NewRow()
            ' New rows get CouponUser 0, since that column is read-only in edit state and is saved
            ' as an integer.
            drF("CouponUser") = 0
            TbD.Rows.Add(drF)
        Next
    End Sub
    Private Sub BtnPrevious_Click(sender As Object, e As EventArgs) Handles BtnPrevious.Click
        BTNPREVIETRECORD()
    End Sub

    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        BTNNEXTRECORD()
    End Sub

    Private Sub BtnLast_Click(sender As Object, e As EventArgs) Handles BtnLast.Click
        BTNLASTRECORD()
    End Sub
    ''' <summary>
    ''' Each navigation step sets LisNo's index and then reloads through GetInvoiceShow, which reads
    ''' LisNo.SelectedValue. RecordCount disables the buttons at either end of the list.
    ''' </summary>
    Private Sub BTNFIRSTRECORD()
        LisNo.SelectedIndex = 0
        GetInvoiceShow()
    End Sub
    Private Sub BTNPREVIETRECORD()
        LisNo.SelectedIndex = LisNo.SelectedIndex - 1
        GetInvoiceShow()
    End Sub
    Private Sub BTNNEXTRECORD()
        LisNo.SelectedIndex = LisNo.SelectedIndex + 1
        GetInvoiceShow()
    End Sub
    Private Sub BTNLASTRECORD()
        ' With an empty list this sets the index to -1, and RecordCount then clears the fields.
        LisNo.SelectedIndex = LisNo.Items.Count - 1
        GetInvoiceShow()
    End Sub
    ''' <summary>
    ''' Builds the "position of total" label and enables navigation by position. Example: with 3
    ''' items and index 0 the label reads 1 of 3, First and Previous are disabled, and Next and Last
    ''' are enabled.
    ''' </summary>
    Private Sub RecordCount()
        Try
            Dim NumRecords As Integer
            Dim CurRecordNumber As Integer
            Dim CanMoveNext As Boolean = False
            Dim CanMovePrevious As Boolean = False
            NumRecords = LisNo.Items.Count
            CurRecordNumber = LisNo.SelectedIndex + 1
            RECORDSLABEL.Text = Clsmain.GetMsg("FromN") & CurRecordNumber.ToString() & Clsmain.GetMsg("ToN") & NumRecords.ToString()
            If LisNo.SelectedIndex > 0 Then
                CanMovePrevious = True
            End If
            If LisNo.SelectedIndex < (LisNo.Items.Count - 1) Then
                CanMoveNext = True
            End If
            BtnFirst.Enabled = CanMovePrevious
            BtnPrevious.Enabled = CanMovePrevious
            BtnNext.Enabled = CanMoveNext
            BtnLast.Enabled = CanMoveNext
            If NumRecords = 0 Then
                CLEARDATA()
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub BtnFirst_Click(sender As Object, e As EventArgs) Handles BtnFirst.Click
        BTNFIRSTRECORD()
    End Sub
    ''' <summary>
    ''' Disables all four navigation buttons, which is used while editing so the user cannot leave
    ''' an unsaved document.
    ''' </summary>
    Private Sub BTNCONTRALFALSE()
        BtnNext.Enabled = False
        BtnLast.Enabled = False
        BtnPrevious.Enabled = False
        BtnFirst.Enabled = False
    End Sub
    Private Sub BTNCONTRALTRUE()
        BtnNext.Enabled = True
        BtnLast.Enabled = True
        BtnPrevious.Enabled = True
        BtnFirst.Enabled = True
    End Sub
    ''' <summary>
    ''' In edit state, a click on the Delete column blanks the row's amounts and notes instead of
    ''' removing the row; SaveRecord then skips it because the amounts are no longer above zero. In
    ''' browse state, a click on the BtnPrint column prints only that tier, selected by its ID.
    ''' </summary>
    Private Sub DGVINVOICE_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            If BtnSave.Enabled = True Then

                DeleteROW = ""
                DeleteROW = e.RowIndex.ToString
                If e.ColumnIndex = DGVINVOICE.Columns("Delete").Index Then
                    DGVINVOICE.CurrentRow.Cells("InvoiceAmount").Value = DBNull.Value
                    DGVINVOICE.CurrentRow.Cells("CouponAmount").Value = DBNull.Value
                    DGVINVOICE.CurrentRow.Cells("CouponNotes").Value = ""

                End If
            Else
                If e.ColumnIndex = DGVINVOICE.Columns("BtnPrint").Index Then
                    BTNPRINTED(TxtInvoiceNo.Text, DGVINVOICE.CurrentRow.Cells("ID").Value.ToString)
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Handling this event at all stops the grid's default error dialog, so invalid cell input is
    ''' silently rejected.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub
    ''' <summary>
    ''' &amp;H100 and &amp;H104 are the Windows key-down and system-key-down messages. Each function
    ''' key fires its button's action only when that button is enabled, but the key is always
    ''' consumed (True). F7 and unlisted keys fall through to the base handler.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If msg.Msg = &H100 OrElse msg.Msg = &H104 Then
            Select Case keyData
                Case Keys.F2
                    If BtnNew.Enabled = True Then
                        NEWRECORD()
                    End If
                    Return True
                Case Keys.F3
                    If BtnEdit.Enabled = True Then
                        BTNEDITRECORD()
                    End If
                    Return True
                Case Keys.F4
                    If BtnPrintC.Enabled = True Then
                        BTNPRINTED(TxtInvoiceNo.Text, 0)
                    End If
                    Return True
                Case Keys.F5
                    If BtnSave.Enabled = True Then
                        BTNSAVEANDUPDATERECORD()
                    End If
                    Return True
                Case Keys.F6
                    If BtnUndo.Enabled = True Then
                        BTNUNDORECORD()
                    End If
                    Return True
                Case Keys.F8
                    If BtnDelete.Enabled = True Then
                        DELETERECORDmESSGE()
                    End If
                    Return True
                ' Escape closes in either state; in edit state FormClosing still asks for
                ' confirmation.
                Case Keys.Escape
                    If BtnSave.Enabled = True OrElse BtnExit.Enabled = True Then
                        Me.Close()
                    End If
                    Return True
                Case Keys.F7
            End Select
        End If
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    ''' <summary>
    ''' Browse state: navigation and document buttons are on, Save and Undo are off, and inputs and
    ''' the grid are locked. Permissions are applied after the blanket enable so they have the final
    ''' say.
    ''' </summary>
    Private Sub BTNENABLEDTRUE()
        BtnBrows.Enabled = True
        PCItems.Visible = True
        BtnUndo.Enabled = False
        BtnSave.Enabled = False
        BtnNew.Enabled = True
        BtnPrintC.Enabled = True
        BtnEdit.Enabled = True
        BtnExit.Enabled = True
        BtnDelete.Enabled = True
        BTNCONTRALTRUE()
        EnableFalseTextBox(Me)
        SetThisFormPermissions()
        DeleteROW = ""
        TxtInvoiceNo.ReadOnly = True
        DGVINVOICE.ReadOnly = True
    End Sub
    ''' <summary>
    ''' Edit state: Save and Undo are on, navigation, print, exit and the other document buttons are
    ''' off, and inputs and the grid are unlocked.
    ''' </summary>
    Private Sub BtnEnableFalse()
        BtnBrows.Enabled = False
        BtnSave.Enabled = True
        BtnUndo.Enabled = True

        BtnNew.Enabled = False
        BtnPrintC.Enabled = False
        BtnEdit.Enabled = False
        BtnExit.Enabled = False
        BtnDelete.Enabled = False

        EnableTrueTextBox(Me)
        BTNCONTRALFALSE()
        DGVINVOICE.ReadOnly = False
        ' The designer marks each column read-only as well; Mono keeps those marks (unlike .NET, where the read-only
        ' grid ignored them), so they are cleared here for the tiers to be typed.
        For Each Col As DataGridViewColumn In DGVINVOICE.Columns
            Col.ReadOnly = False
        Next
        ' Without permission 733 the document number stays locked. SaveRecord then assigns the
        ' number itself.
        If ClsPer.HasPermission(PermissionString, 733) = "False" Then
            TxtInvoiceNo.ReadOnly = True
        End If
        DTFromInvoice.Enabled = ClsPer.HasPermission(PermissionString, 734)
        ' Padding rows are added before the computed columns S, Ty and CouponUser are locked
        ' again, so those three cannot be typed into.
        FillRecordGrid()
        DGVINVOICE.Columns("S").ReadOnly = True
        DGVINVOICE.Columns("Ty").ReadOnly = True
        DGVINVOICE.Columns("CouponUser").ReadOnly = True
        PCItems.Visible = False
    End Sub

    ''' <summary>
    ''' Keeps coupon amounts within range while editing. For the percentage type, 150 becomes 100.
    ''' For other types the coupon amount cannot exceed the invoice amount: 80 on an invoice of 50
    ''' becomes 50. Lowering the invoice amount below the coupon amount resets the coupon amount to
    ''' 0. The second change event caused by the correction finds nothing to fix, so it does not
    ''' loop.
    ''' </summary>
    Private Sub DGVINVOICE_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles _
        DGVINVOICE.CellValueChanged
        Try
            If BtnSave.Enabled = True Then
                If DGVINVOICE IsNot Nothing AndAlso DGVINVOICE.CurrentRow IsNot Nothing Then

                    If CmbType.SelectedIndex = 0 Then
                        If e.ColumnIndex = DGVINVOICE.Columns("CouponAmount").Index Then

                            If Val(DGVINVOICE.CurrentRow.Cells("CouponAmount").Value) > 100 Then
                                DGVINVOICE.CurrentRow.Cells("CouponAmount").Value = 100
                            End If
                        End If
                    Else
                        If e.ColumnIndex = DGVINVOICE.Columns("CouponAmount").Index Then

                            If Val(DGVINVOICE.CurrentRow.Cells("CouponAmount").Value) > Val(DGVINVOICE.CurrentRow.Cells("InvoiceAmount").Value) Then
                                DGVINVOICE.CurrentRow.Cells("CouponAmount").Value =
                                    Val(DGVINVOICE.CurrentRow.Cells("InvoiceAmount").Value)
                            End If
                        ElseIf e.ColumnIndex = DGVINVOICE.Columns("InvoiceAmount").Index Then

                            If Val(DGVINVOICE.CurrentRow.Cells("CouponAmount").Value) > Val(DGVINVOICE.CurrentRow.Cells("InvoiceAmount").Value) Then
                                DGVINVOICE.CurrentRow.Cells("CouponAmount").Value =
                                    0
                            End If
                        End If

                    End If
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Depth-first walk over every nested container. It disables each TextBox and ComboBox at any
    ''' depth.
    ''' </summary>
    Sub EnableFalseTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableFalseTextBox(ctrl)

            If TypeOf ctrl Is TextBox Then
                DirectCast(ctrl, TextBox).Enabled = False
            End If
            If TypeOf ctrl Is ComboBox Then
                DirectCast(ctrl, ComboBox).Enabled = False
            End If
        Next
    End Sub
    Sub EnableTrueTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableTrueTextBox(ctrl)

            If TypeOf ctrl Is TextBox Then
                DirectCast(ctrl, TextBox).Enabled = True
            End If
            If TypeOf ctrl Is ComboBox Then
                DirectCast(ctrl, ComboBox).Enabled = True
            End If
        Next

    End Sub
    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        NEWRECORD()
    End Sub
    ''' <summary>
    ''' X is set to False first so that SaveRecord treats the document as new. The next number comes
    ''' from MaxRecord2, the dates use yyyy/MM/dd and the times use HH:mm. BtnEnableFalse runs after
    ''' the number is unlocked, so it can lock the number again when permission 733 is missing.
    ''' </summary>
    Private Sub NEWRECORD()
        Try
            X = False
            CLEARDATA()
            TbD.Clear()
            TxtInvoiceNo.Text = Clsmain.MaxRecord2("CustomerCoupon", "InvoiceID")
            DTFromInvoice.Text = Format(Now, "yyyy/MM/dd")
            TxtTime.Text = Format(Now, "HH:mm")
            DTToInvoice.Text = Format(Now, "yyyy/MM/dd")
            TxtToTime.Text = Format(Now, "HH:mm")
            TxtInvoiceNo.ReadOnly = False
            BtnEnableFalse()
            TxtInvoiceNo.Focus()
            TxtInvoiceNo.SelectAll()
            ' Reset after BtnEnableFalse so the new document starts as the percentage type.
            CmbType.SelectedIndex = 0
            PostGaid(UserLoginID)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Clears only TextBox and ComboBox controls placed directly on the form; controls inside
    ''' panels keep their text.
    ''' </summary>
    Private Sub CLEARDATA()
        For Each cont As Control In Me.Controls
            If TypeOf cont Is TextBox Or TypeOf cont Is ComboBox Then
                cont.Text = ""
            End If
        Next
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    ''' <summary>
    ''' Nothing is written unless every check in Validations passes.
    ''' </summary>
    Private Sub BTNSAVEANDUPDATERECORD()
        If Validations() = True Then
            SaveRecord()

        End If
    End Sub
    ''' <summary>
    ''' Asks for confirmation first. Without permission 581, the PIN dialog must also succeed: P = 0
    ''' from that dialog aborts the delete.
    ''' </summary>
    Private Sub DELETERECORDmESSGE()
        If TxtInvoiceNo.Text <> "" Then

            If MessageBox.Show(Clsmain.GetMsg("DeleteDocN"), Clsmain.GetMsg("HeaderRepN"),
        MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1 _
        , MessageBoxOptions.RightAlign) = DialogResult.Yes Then

                If (ClsPer.HasPermission(PermissionString, 581) = "False") Then
                    Dim n As New Classes.FrmConfimPasswordPIN
                    n.ShowDialog()
                    If n.P = 0 Then
                        Exit Sub
                    End If
                End If
                DeleteRecord()
            Else
                Exit Sub
            End If
        Else
            MessageBox.Show(Clsmain.GetMsg("SelectDeleteDocN"), Clsmain.GetMsg("HeaderRepN"))

        End If
    End Sub
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        DELETERECORDmESSGE()

    End Sub
    ''' <summary>
    ''' Deletes the CustomerCoupon row for the number, logs the action with the grid row count and
    ''' the from-date, refills LisNo and moves to the last record. A failure is shown in a message
    ''' box and leaves the form as it was.
    ''' </summary>
    Private Sub DeleteRecord()
        Dim RowsAffected As Integer
        Using Con As New SqlConnection(SqlConstring)
            Con.Open()
            Using SqlCmd As New SqlCommand()
                With SqlCmd
                    .Connection = Con
                    .CommandType = CommandType.Text
                    Try
                        SqlCmd.Parameters.Clear()

                        SqlCmd.CommandText = "Delete from CustomerCoupon Where InvoiceID=@InvoiceID"
                        SqlCmd.Parameters.AddWithValue("@InvoiceID", TxtInvoiceNo.Text)

                        RowsAffected = SqlCmd.ExecuteNonQuery()
                        Clsmain.SaveAllTransferDoc("حذف عرض قسيمة خصم", 229, 2, TxtInvoiceNo.Text, 0, 0, 0, DGVINVOICE.Rows.Count, 0, DTFromInvoice.Text, "")

                        Clsmain.FILLCOMBOBOX4("CustomerCoupon", "InvoiceID", "InvoiceID", LisNo)
                        BTNLASTRECORD()
                        Beep()

                    Catch ex As Exception
                        MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))

                    End Try
                End With
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' One transaction covers the delete, the header insert and every tier insert. Any exception
    ''' rolls back all of them and shows the message, leaving the form in edit state.
    ''' </summary>
    Sub SaveRecord()
        Dim RowsAffected As Integer
        Using Con As New SqlConnection(SqlConstring)
            Con.Open()
            Dim Tran As SqlTransaction = Con.BeginTransaction()
            Using SqlCmd As New SqlCommand()

                With SqlCmd
                    .Connection = Con
                    .Transaction = Tran
                    .CommandType = CommandType.Text
                    Try
                        ' When editing, the existing header row is deleted so it can be
                        ' re-inserted under the same number.
                        If X = True Then
                            .CommandText = "Delete from CustomerCoupon Where InvoiceID=@InvoiceID"
                            .Parameters.AddWithValue("@InvoiceID", TxtInvoiceNo.Text)
                            RowsAffected = SqlCmd.ExecuteNonQuery()

                        ElseIf X = False Then
                            ' For a new document whose number is locked, the number is fetched
                            ' again at save time rather than reusing the one shown when New was
                            ' pressed.
                            If TxtInvoiceNo.ReadOnly = True Then
                                TxtInvoiceNo.Text = Clsmain.MaxRecord2("CustomerCoupon", "InvoiceID")
                            End If
                        End If

                        SqlCmd.Parameters.Clear()
                        .CommandText = "INSERT INTO [CustomerCoupon](InvoiceID,CouponCode,DateFromGr,DateToGr,CouponCountNo,UserID,Note,Done,TypeCoupon,CouponQR,FromTime,ToTime,BranchID) VALUES (@InvoiceID,@CouponCode,@DateFromGr,@DateToGr,@CouponCountNo,@UserID,@Note,@Done,@TypeCoupon,@CouponQR,@FromTime,@ToTime,@BranchID)"
                        ' Values are assigned by position. The Add calls must stay in the same
                        ' order as the indexes 0 to 12 used below.
                        .Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(0).Value = TxtInvoiceNo.Text

                        .Parameters.Add("@CouponCode", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(1).Value = TxtCoupNo.Text

                        .Parameters.Add("@DateFromGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(2).Value = DTFromInvoice.Text
                        .Parameters.Add("@DateToGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(3).Value = DTToInvoice.Text
                        .Parameters.Add("@CouponCountNo", SqlDbType.Float).Direction = ParameterDirection.Input
                        .Parameters(4).Value = Val(TxtNoCount.Text)
                        .Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input

                        ' A new document records the current user. An edit keeps the original
                        ' creator from UserOldNo when ChangeUserNo is "True", and otherwise
                        ' records the current user.
                        If X = False Then
                            .Parameters(5).Value = UserLoginID
                        Else
                            If ChangeUserNo = "True" Then
                                .Parameters(5).Value = UserOldNo
                            Else
                                .Parameters(5).Value = UserLoginID
                            End If
                        End If

                        .Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
                        ' Note is written as an empty string and Done as False on every save.
                        .Parameters(6).Value = ""
                        .Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
                        .Parameters(7).Value = False
                        .Parameters.Add("@TypeCoupon", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(8).Value = CmbType.SelectedIndex
                        .Parameters.Add("@CouponQR", SqlDbType.Image).Direction = ParameterDirection.Input
                        ' The QR image is regenerated from the coupon code on every save, so it
                        ' always matches the stored code.
                        .Parameters(9).Value = Clsmain.CreateQrCode(TxtCoupNo.Text, "CodeCoupon")
                        .Parameters.Add("@FromTime", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(10).Value = TxtTime.Text
                        .Parameters.Add("@ToTime", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        .Parameters(11).Value = TxtToTime.Text
                        .Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters(12).Value = BranchID
                        RowsAffected = SqlCmd.ExecuteNonQuery()

                        'Details
                        SqlCmd.Parameters.Clear()
                        .CommandText = "INSERT INTO [CustomerCouponDetails](InvoiceID,InvoiceAmount,CouponAmount,CouponUser,CouponNotes) VALUES (@InvoiceID,@InvoiceAmount,@CouponAmount,@CouponUser,@CouponNotes)"
                        ' The detail parameters are created once; only their values change for
                        ' each row.
                        .Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters.Add("@InvoiceAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                        .Parameters.Add("@CouponAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                        .Parameters.Add("@CouponUser", SqlDbType.Int).Direction = ParameterDirection.Input
                        .Parameters.Add("@CouponNotes", SqlDbType.NText).Direction = ParameterDirection.Input


                        For Each row As DataGridViewRow In DGVINVOICE.Rows

                            If Not row.IsNewRow Then

                                ' Only rows with both amounts above zero are stored. Padding rows
                                ' and rows cleared through the Delete column are skipped.
                                If Val(row.Cells("InvoiceAmount").Value.ToString) > 0 And Val(row.Cells("CouponAmount").Value.ToString) > 0 Then
                                    .Parameters(0).Value = TxtInvoiceNo.Text
                                    .Parameters(1).Value = Val(row.Cells("InvoiceAmount").Value.ToString)
                                    .Parameters(2).Value = Val(row.Cells("CouponAmount").Value.ToString)
                                    .Parameters(3).Value = Val(row.Cells("CouponUser").Value.ToString)
                                    .Parameters(4).Value = row.Cells("CouponNotes").Value.ToString
                                    RowsAffected = SqlCmd.ExecuteNonQuery()
                                End If

                            End If
                        Next
                        Tran.Commit()


                        ' RowsAffected holds the count from the last statement executed: the last
                        ' tier insert, or the header insert if no tier qualified.
                        If RowsAffected > 0 Then
                            TxtInvoiceNo.ReadOnly = True
                            BTNENABLEDTRUE()

                            ' A new document is logged as an addition, LisNo is refilled so the
                            ' new number appears, and the view moves to the last record. An edit
                            ' is logged with the row count and date captured in BTNEDITRECORD,
                            ' then reselected by its number.
                            If X = False Then
                                Clsmain.SaveAllTransfer("إضافة عرض قسيمة خصم", 229, 0, TxtInvoiceNo.Text, 0)

                                Clsmain.FILLCOMBOBOX4("CustomerCoupon", "InvoiceID", "InvoiceID", LisNo)
                                BTNLASTRECORD()
                                Beep()
                            Else
                                Clsmain.SaveAllTransferDoc("تعديل عرض قسيمة خصم", 229, 1, TxtInvoiceNo.Text, 0, 0, 0, RecordBefer, DGVINVOICE.Rows.Count, DateBefer, DTFromInvoice.Text)

                                LisNo.Text = TxtInvoiceNo.Text
                                ListNoShow()
                            End If
                            BtnNew.Focus()
                            Undo = ""
                        End If
                    Catch ex As Exception
                        Tran.Rollback()
                        MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))

                    End Try

                End With
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Reloads the current number without copying LisNo's value first, because TxtInvoiceNo already
    ''' holds it.
    ''' </summary>
    Sub ListNoShow()
        LoadDispayInvoices()
        RecordCount()
    End Sub
    ''' <summary>
    ''' Requires a loaded number and, without permission 581, a successful PIN dialog. The snapshot
    ''' for the edit log is taken after BtnEnableFalse, so RecordBefer includes the padding rows
    ''' added by FillRecordGrid.
    ''' </summary>
    Private Sub BTNEDITRECORD()
        If TxtInvoiceNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectEditDocN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        If (ClsPer.HasPermission(PermissionString, 581) = "False") Then
            Dim n As New Classes.FrmConfimPasswordPIN
            n.ShowDialog()
            If n.P = 0 Then
                Exit Sub
            End If
        End If
        X = True

        BtnEnableFalse()

        DateBefer = DTFromInvoice.Text
        RecordBefer = DGVINVOICE.Rows.Count
    End Sub
    ''' <summary>
    ''' Checks run in order: numeric number, valid from-date, coupon code of at least 3 characters
    ''' after trimming, coupon code not already present, number not already used when it was typed
    ''' in, and at least one tier. The first failure focuses the offending control and returns
    ''' False. The date check fails without showing a message.
    ''' </summary>
    Function Validations() As Boolean
        Dim RetVal As Boolean = True
        If Not IsNumeric(TxtInvoiceNo.Text) Then
            MessageBox.Show(Clsmain.GetMsg("SelectDocNoN"), Clsmain.GetMsg("HeaderRepN"))
            Me.TxtInvoiceNo.Focus()
            RetVal = False
            Exit Function
        ElseIf Not IsDate(DTFromInvoice.Text) Then

            Me.DTFromInvoice.Focus()
            RetVal = False
            Exit Function
        ElseIf Len(TxtCoupNo.Text.Trim) < 3 Then
            MessageBox.Show(Clsmain.GetMsg("SelectCouponeGift"), Clsmain.GetMsg("HeaderRepN"))
            Me.TxtCoupNo.Focus()
            RetVal = False
            Exit Function
        ElseIf Clsmain.GetCountNot5("CustomerCoupon", "CouponCode", TxtCoupNo.Text, "InvoiceID",
                                  TxtInvoiceNo.Text) = "0" Then
        Else

            MessageBox.Show(Clsmain.GetMsg("CouponeGiftFound"), Clsmain.GetMsg("HeaderRepN"))
            Me.TxtCoupNo.Focus()
            RetVal = False
            Exit Function
        End If

        ' The existence check only applies when the number could be typed in; a locked number
        ' comes from MaxRecord2 or from the loaded record.
        If TxtInvoiceNo.ReadOnly = False Then

            If Clsmain.GetCount3("CustomerCoupon", "InvoiceID", TxtInvoiceNo.Text) = "0" Then
            Else
                MessageBox.Show(Clsmain.GetMsg("NoFoundDocN"), Clsmain.GetMsg("HeaderRepN"))
                Me.TxtInvoiceNo.Focus()
                RetVal = False
                Exit Function
            End If
        End If

        If ChechEnterData() = "False" Then


            MessageBox.Show(Clsmain.GetMsg("CouponeOnlyone"), Clsmain.GetMsg("HeaderRepN"))
            DGVINVOICE.Focus()
            RetVal = False
            ' Puts the cursor in the grid's second column of the first row so the user can enter a
            ' tier straight away.
            DGVINVOICE.CurrentCell = DGVINVOICE.Item(1, 0)
            Exit Function
        Else

        End If

        Return RetVal
    End Function
    ''' <summary>
    ''' Returns the strings "True" or "False", not a Boolean, and Validations compares against the
    ''' string. "True" means at least one row has both amounts above zero, which is the same rule
    ''' SaveRecord uses to store a row.
    ''' </summary>
    Public Function ChechEnterData()

        For Each row As DataGridViewRow In DGVINVOICE.Rows

            If Not row.IsNewRow Then

                If Val(row.Cells("InvoiceAmount").Value.ToString) > 0 And Val(row.Cells("CouponAmount").Value.ToString) > 0 Then
                    Return "True"
                End If

            End If
        Next
        Return "False"

    End Function

    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        BTNEDITRECORD()

    End Sub
    ''' <summary>
    ''' After confirmation, drops all edits by returning to browse state and reloading the last
    ''' record from the database.
    ''' </summary>
    Private Sub BTNUNDORECORD()
        If MessageBox.Show(Clsmain.GetMsg("UndoDocNo"), Clsmain.GetMsg("HeaderRepN"),
MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1 _
        , MessageBoxOptions.RightAlign) = DialogResult.Yes Then
            X = False
            BTNENABLEDTRUE()
            BTNLASTRECORD()
        End If
    End Sub
    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()

    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The argument is ignored. It always moves the current cell to the first column of the grid's
    ''' last row.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        Try
            If DGVINVOICE.Rows.Count > 0 Then
                Dim lastRowIndex As Integer = DGVINVOICE.Rows.Count - 1
                DGVINVOICE.CurrentCell = DGVINVOICE.Item(0, lastRowIndex)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Renumbers the S column from 1 for every row except the new-row placeholder each time rows
    ''' are added, so padding rows are numbered too.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles _
        DGVINVOICE.RowsAdded
        Try

            Dim j As Integer = 1
            For Each row As DataGridViewRow In DGVINVOICE.Rows

                If Not row.IsNewRow Then
                    row.Cells("S").Value = j
                    j = j + 1
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Saves as an edit of the current number. It calls SaveRecord directly, without running
    ''' Validations.
    ''' </summary>
    Sub BTNDONEECORD()
        If TxtInvoiceNo.Text <> "" Then
            X = True

            SaveRecord()
        End If
    End Sub
    ''' <summary>
    ''' Swallows Enter in the number box so it produces no character or beep; the KeyUp handler
    ''' moves focus instead.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtInvoiceNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' Lets through only Enter (13), NUL (0), Backspace (8) and digits, so these boxes accept whole
    ''' numbers only. Decimal points and minus signs are rejected.
    ''' </summary>
    Private Sub TxtAdjuNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles _
TxtInvoiceNo.KeyPress, TxtNoCount.KeyPress
        If Not (Asc(e.KeyChar) = 13) AndAlso Not (Asc(e.KeyChar) = 0) AndAlso Not (Asc(e.KeyChar) = 8) AndAlso Not (IsNumeric(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The Enter-key handlers form a focus chain: number, then type, then count, then from-date.
    ''' Notes also jump to count.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtInvoiceNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                CmbType.Focus()

        End Select
    End Sub

    Private Sub BtnNew_KeyUp(sender As Object, e As KeyEventArgs) Handles BtnNew.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtInvoiceNo.Focus()

        End Select
    End Sub

    Private Sub TxtNote_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtNotes.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtNoCount.Focus()

        End Select
    End Sub

    Private Sub DGVINVOICE_CellDoubleClick(ByVal sender As System.Object, ByVal e As _
System.Windows _
                                                .Forms _
                                                .DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick


    End Sub
    Private Sub TxtNoCount_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtNoCount.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                DTFromInvoice.Focus()

        End Select
    End Sub

    Private Sub TxtCoupNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtCoupNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                ' Enter leaves the coupon code box for the grid only when a code has been typed.
                If TxtCoupNo.Text = "" Then
                    TxtCoupNo.Focus()
                Else
                    DGVINVOICE.Focus()
                End If
        End Select
    End Sub

    Private Sub CmbType_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbType.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtNoCount.Focus()

        End Select
    End Sub

    ''' <summary>
    ''' The coupon code is entered with the keyboard layout switched to English.
    ''' </summary>
    Private Sub TxtCoupNo_GotFocus(sender As Object, e As EventArgs) Handles TxtCoupNo.GotFocus
        Clsmain.SetKeyboardLanguage("EN")
    End Sub

    Private Sub BtnPrintC_Click(sender As Object, e As EventArgs) Handles BtnPrintC.Click
        BTNPRINTED(TxtInvoiceNo.Text, 0)
    End Sub
    ''' <summary>
    ''' An ID of 0 prints every tier of the document; any other ID prints only that tier. Quotes in
    ''' the number are doubled before it is placed in the query. The report file is loaded from the
    ''' application's startup folder, and the viewer is opened without waiting.
    ''' </summary>
    Public Function BTNPRINTED(InvoiceNo As String, ID As String)
        Try

            Dim SqlCommand As String = ""
            Dim DS As New DsMainReport
            If ID = 0 Then
                SqlCommand = "Select *,(Select CIImage from CompanyInformation ) AS Logo from View_CustomerCoupon where InvoiceID='" & Replace(InvoiceNo, "'", "''") & "'"
            Else
                SqlCommand = "Select *,(Select CIImage from CompanyInformation ) AS Logo from View_CustomerCoupon where InvoiceID='" & Replace(InvoiceNo, "'", "''") & "' and ID=" & ID & ""
            End If
            Dim RName As String = ""
            RName = Application.StartupPath & "\" & "CustomerCoupon.rpt"
            Dim Rep As New ClsReport
            Rep.SetvaluesForReport(SqlCommand, DS, RName, "View_CustomerCoupon")
            Dim Fr As New FrmMainReport
            Fr.Show()
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Reuses the picture click handler, so Browse saves the QR image as a PNG named after the
    ''' coupon code.
    ''' </summary>
    Private Sub BtnBrows_Click(sender As Object, e As EventArgs) Handles BtnBrows.Click
        PCItems_Click(sender, e)
    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick
    End Sub

    Private Sub PCItems_Click(sender As Object, e As EventArgs) Handles PCItems.Click
        Dim sfd As New SaveFileDialog
        sfd.Title = "Save File"
        sfd.FileName = TxtCoupNo.Text
        sfd.Filter = "PNG Image |*.png"
        ' Nothing is written when the dialog is cancelled or when no QR image is loaded.
        If sfd.ShowDialog = DialogResult.OK AndAlso PCItems.Image IsNot Nothing Then
            PCItems.Image.Save(sfd.FileName, Imaging.ImageFormat.Png)
        End If
    End Sub

    ''' <summary>
    ''' Opens the coupon report form inside the same MDI parent, closing this form first.
    ''' </summary>
    Public Sub BTNFINDRECORD()
        Dim F As New FrmReportOfCustomerCoupon
        F.MdiParent = Me.MdiParent
        Me.Close()
        F.Show()
    End Sub


    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        BTNFINDRECORD()
    End Sub
End Class
