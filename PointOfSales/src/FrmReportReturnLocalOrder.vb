' Lets the user filter the current branch's invoice detail rows (FrmValue 29) and list them in a
' grid with a running number and a totals row, then send the same rows to a report. Load fills the
' filter combos and sets defaults. Shown loads the permission string, enables or disables the Show
' and Print buttons, and runs the first query. LoadDispaySearchAddItem builds the WHERE and ORDER
' BY text from the filters, fills the form-level dataset Tb, colours booking groups and appends
' total rows. BTNPRINTED hands that same Tb to the report, so a printout always reflects the last
' query shown, total rows included.
Imports System.Resources
Imports BasicData
Imports Classes
Imports Reports

Public Class FrmReportReturnLocalOrder
    ''' <summary>
    ''' Helper that fills combos, reads settings and messages, and expands group trees.
    ''' </summary>
    Dim Clsmain As New ClsClasses
    ''' <summary>
    ''' Holds the last query result. It is shared by the grid, SumTotal, ADDTotal and BTNPRINTED.
    ''' </summary>
    Dim Tb As New DataSet
    ''' <summary>
    ''' Recreated on every query so the SQL text matches the current filters.
    ''' </summary>
    Dim Ad As System.Data.SqlClient.SqlDataAdapter
    Dim cmd As SqlClient.SqlCommandBuilder

    Private Sub FrmReportReturnLocalOrder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillComboBoxes()
        ' Index 5 sorts by BookingID, the only ordering for which FillDataColor shades rows.
        DUOrder.SelectedIndex = 5
        ' Index 0 adds no type condition to the query.
        CmbType.SelectedIndex = 0
    End Sub

    Private Sub CmbItemNo_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Frm As New FrmSearchData
                ' Lookup mode "4" returns the chosen item's number in NOR and its name in NAMER,
                ' and both boxes are filled from them. With On Error Resume Next, any failure
                ' leaves the boxes unchanged.
                Frm.Frm = "4"
                Frm.ShowDialog()
                CmbItemNo.Text = Frm.NOR
                CmbItemName.Text = Frm.NAMER
        End Select
    End Sub
    Private Sub CmbItemName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbItemName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Frm As New FrmSearchData
                ' Same lookup as the item-number box, so either box fills both fields.
                Frm.Frm = "4"
                Frm.ShowDialog()
                CmbItemNo.Text = Frm.NOR
                CmbItemName.Text = Frm.NAMER
        End Select
    End Sub
    Function GetItem(ByVal ItemR As String)
        ' Stores the value in a shared variable. Shown later resets it to empty.
        ItemsNo = ItemR
    End Function
    Function Account(ByVal AccR As String)
        ' Stores the value in a shared variable. Shown resets it after the first query.
        CuID = AccR
    End Function
    Sub FillComboBoxes()
        ' This local Tb hides the form-level one, so combo data never mixes with the report rows.
        Dim Tb As New DataSet
        Dim SQl As String

        ' Sets up the item number and name boxes for this branch before any filter lists load.
        Clsmain.SetAutoComplete(CmbItemNo, CmbItemName, BranchID)

        SQl = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=2"
        Clsmain.filldataset(CmbGroups, Tb, SQl, "1")
        ' A selected value of 0 is the "no filter" choice. LoadDispaySearchAddItem tests for it in
        ' every combo.
        CmbGroups.SelectedValue = 0

        SQl = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=1"
        Clsmain.filldataset(CmbUnit, Tb, SQl, "1")
        CmbUnit.SelectedValue = 0
        SQl = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=14"
        Clsmain.filldataset(CmbDepName, Tb, SQl, "1")
        CmbDepName.SelectedValue = 0
        SQl = "SELECT EmployeeCode,EmployeeNameA,EmployeeNameE FROM ViewEmployessStatus "
        Clsmain.filldataset(CmbEmpName, Tb, SQl, "1")
        CmbEmpName.SelectedIndex = 0
        SQl = "SELECT UserID,UserName,UserName FROM UsersData"
        Clsmain.filldataset(CmbNameUser, Tb, SQl, "1")
        CmbNameUser.SelectedValue = 0
        ' When a salesman is set, the user filter is locked to that user and can't be cleared.
        If SalesmanPosID <> "0" Then
            CmbNameUser.Enabled = False
            CmbNameUser.SelectedValue = SalesmanPosID
        End If
    End Sub
    Private Sub SetThisFormPermissions()
        Dim _userPermissions As New ClsPermissions()
        ' Show and Print each have their own permission number. ProcessCmdKey checks Enabled, so
        ' F7 and F4 obey the same rights.
        BtnShow.Enabled = _userPermissions.HasPermission(PermissionString, 624)
        BtnPrint.Enabled = _userPermissions.HasPermission(PermissionString, 625)
    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        'define the actions that should be taken when the button is pressed
        If keyData = Keys.Enter Then
            ' Enter moves focus like Tab. Returning True stops the form from also handling Enter
            ' itself.
            SendKeys.Send("{TAB}")
            Return True
        End If
        If keyData = Keys.F7 Then
            If BtnShow.Enabled Then
                LoadDispaySearchAddItem()
            End If

        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled Then
                BTNPRINTED()
            End If
        End If
        If keyData = Keys.Escape Then
            Me.Close()
        End If
        ' Every key other than Enter, including F7, F4 and Escape, still reaches the base handler
        ' afterwards.
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    Private Sub DGVINVOICE_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        Try
            ' Gives the row-number column S a fixed background in every formatted row. Any error
            ' while formatting is ignored.
            DGVINVOICE.Item(DGVINVOICE.Columns("S").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(11, 67, 123)

        Catch ex As Exception

        End Try
    End Sub
    Private Sub LoadDispaySearchAddItem()
        ' The button is disabled while the query runs. Its earlier state is restored on both
        ' success and failure, so a button disabled by permissions stays disabled.
        Dim CanShow As Boolean = BtnShow.Enabled
        Try
            BtnShow.Enabled = False
            Dim SQL = ""
            Dim dd = ""
            Dim SqlOrderBy = ""
            Dim DateFromGr = ""
            Dim DateTOGr = ""
            DateFromGr = DTFrom.Text & " " & FromTime.Text
            DateTOGr = DTTo.Text & " " & ToTime.Text

            ' The date-time range is skipped when either date box holds only its mask separators.
            If DTFrom.Text.Trim <> "/  /" And DTTo.Text.Trim <> "/  /" Then
                dd = dd + " And DateGr +' '+ TimeIN  BETWEEN '" & DateFromGr & "' AND '" & DateTOGr & "'"
            End If

            If CmbGroups.SelectedValue = "0" Then
            Else
                Dim GroupID$ = "", myitems$ = ""
                ' The group's tree is expanded into a comma list for IN (...), so items in
                ' subgroups match too.
                GroupID = Clsmain.LoadTreeGroup(CmbGroups.SelectedValue, myitems, 2)
                dd = dd + " And MDCodeGroup  in (" & GroupID & ") "
            End If

            If CmbItemNo.Text.Trim <> "" Then
                ' The item number and name are passed as parameters. The name is matched as a
                ' substring in both the Arabic and English name columns.
                dd = dd + " And ItemID = @ItemID "
            End If
            If CmbItemName.Text.Trim <> "" Then
                dd = dd + "  And (ItemName like N'%' + @ItemName + N'%' or ItemNameEng like N'%' + @ItemName + N'%')"
            End If
            If CmbNameUser.SelectedValue = "0" Then
            Else
                dd = dd & "  And UserID= " & CmbNameUser.SelectedValue & ""
            End If
            If CmbEmpName.SelectedValue = "0" Then
            Else
                dd = dd & "  And EmployeeID= " & CmbEmpName.SelectedValue & ""
            End If
            ' Type index mapping: 1 gives ProductItem '0', 2 gives '1', 3 gives zero price, 4
            ' gives a non-zero BookingID and 5 gives BookingID 0. BTNPRINTED titles these as
            ' original, return, free, closed and not closed.
            If CmbType.SelectedIndex = 1 Then
                dd = dd + "  and ProductItem='0'"
            ElseIf CmbType.SelectedIndex = 2 Then
                dd = dd + "  and ProductItem='1'"
            ElseIf CmbType.SelectedIndex = 3 Then
                dd = dd + "  and Price=0"
            ElseIf CmbType.SelectedIndex = 4 Then
                dd = dd + "  and BookingID<>0"
            ElseIf CmbType.SelectedIndex = 5 Then
                dd = dd + "  and BookingID=0"
            End If
            If CmbUnit.SelectedValue = "0" Then
            Else
                dd = dd & "  And UnitID= " & CmbUnit.SelectedValue & ""
            End If
            If CmbDepName.SelectedValue = "0" Then
            Else
                dd = dd & "  And PostionID= " & CmbDepName.SelectedValue & ""
            End If
            If TxtSitNo.Text.Trim = "" Then
            Else
                dd = dd & "  And TablePosNo= @TablePosNo"
            End If
            ' Each branch sets the outer ORDER BY and the ROW_NUMBER ordering together. This keeps
            ' the S numbering in the same order as the grid rows. Any index above 4 sorts by
            ' BookingID.
            If DUOrder.SelectedIndex = 0 Then
                dd = dd & " ORDER BY OrderPosNo "
                SqlOrderBy = "Order By OrderPosNo"
            ElseIf DUOrder.SelectedIndex = 1 Then
                dd = dd & " Order By DateGr,TimeIN"
                SqlOrderBy = "Order By DateGr,TimeIN"
            ElseIf DUOrder.SelectedIndex = 2 Then
                dd = dd + " Order By TablePosNo"
                SqlOrderBy = "Order By TablePosNo"
            ElseIf DUOrder.SelectedIndex = 3 Then
                dd = dd + " Order By ItemID"
                SqlOrderBy = "Order By ItemID"
            ElseIf DUOrder.SelectedIndex = 4 Then
                dd = dd & " Order By ItemName"
                SqlOrderBy = "Order By ItemName"
            Else
                dd = dd & " Order By BookingID"
                SqlOrderBy = "Order By BookingID"
            End If

            Ad = New SqlClient.SqlDataAdapter("SELECT ROW_NUMBER() OVER(" & SqlOrderBy & ") as S,OrderPosNo as InvoiceID,DateGr,TimeIN,TablePosNo,ItemID,ItemName,Unit,Quantity,NotesItem,NetDetails,UserName as SalName,BookingID FROM ViewAllInvoice_InvoiceDetails where FrmValue =29  and BranchID=" & BranchID & "  " & dd & " ", SqlConstring)
            ' All three parameters are added every time. Only those named in the built text are
            ' referenced.
            Ad.SelectCommand.Parameters.AddWithValue("@ItemID", CmbItemNo.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@ItemName", CmbItemName.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@TablePosNo", TxtSitNo.Text.Trim)
            cmd = New SqlClient.SqlCommandBuilder(Ad)
            ' Clearing first removes the previous result, including its separator and total rows,
            ' so totals are never summed twice.
            Tb.Clear()
            Ad.Fill(Tb, "ViewAllInvoice_InvoiceDetails")
            DGVINVOICE.DataSource = Tb.Tables("ViewAllInvoice_InvoiceDetails")
            ' Coloring runs before ADDTotal, so the two extra rows are not yet in the grid when it
            ' runs.
            FillDataColor()

            ADDTotal()

            BtnShow.Enabled = CanShow
        Catch ex As Exception
            BtnShow.Enabled = CanShow
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sums one column of the result table and rounds it to 2 places. For example, quantities 2 and
    ''' 3.5 give 5.5. Null cells are skipped by Sum, and any error returns 0.
    ''' </summary>
    Function SumTotal(ByVal T As String)
        Try
            SumTotal = Math.Round(Val(Tb.Tables("ViewAllInvoice_InvoiceDetails").Compute("Sum(" & T & ")", String.Empty).ToString), 2)
        Catch ex As Exception
            SumTotal = 0
        End Try
    End Function
    Private Sub ADDTotal()
        Try
            ' A separator row is added first, then a totals row. Both go into Tb itself, so the
            ' grid and the printed report both show them.
            Dim DrNew As DataRow = Tb.Tables("ViewAllInvoice_InvoiceDetails").NewRow
            DrNew("DateGr") = "======"
            DrNew("ItemID") = "==========="
            DrNew("Unit") = "====="
            DrNew("NotesItem") = "==========="

            Tb.Tables("ViewAllInvoice_InvoiceDetails").Rows.Add(DrNew)

            DrNew = Tb.Tables("ViewAllInvoice_InvoiceDetails").NewRow
            DrNew("ItemName") = Clsmain.GetMsg("TotalN")
            ' The separator row is already in the table here, but its Quantity and NetDetails are
            ' null, so the sums are unaffected.
            DrNew("Quantity") = SumTotal("Quantity")
            DrNew("NetDetails") = SumTotal("NetDetails")

            Tb.Tables("ViewAllInvoice_InvoiceDetails").Rows.Add(DrNew)

        Catch ex As Exception

        End Try
    End Sub
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        ' Swallows grid data errors, such as text placed in typed columns by the separator row, so
        ' no error dialog appears.
        Try

        Catch ex As Exception
            Dim str1 As String
            str1 = ex.ToString
        End Try
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        LoadDispaySearchAddItem()
    End Sub
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub
    ''' <summary>
    ''' Chooses the report file and a title matching the type filter from the current language. Only
    ''' "ar-Sa" and "en-Us" are handled. For any other language, the path and title stay empty.
    ''' Failures are ignored without a message.
    ''' </summary>
    Function BTNPRINTED()
        Try
            Dim DateFromGR = ""
            Dim DateTOGr = ""
            DateFromGR = Format("yyyy/MM/dd HH:mm", DTFrom.Text & " " & FromTime.Text)
            DateTOGr = Format("yyyy/MM/dd HH:mm", DTTo.Text & " " & ToTime.Text)

            Dim path$ = ""
            Dim Str As String = ""

            If currentLanguage = "ar-Sa" Then
                ' The Arabic branch uses its own report file, with titles parallel to the English
                ' ones below.
                path = Application.StartupPath & "\ReportOfReturnLocalOrder.rpt"
                If CmbType.SelectedIndex = 0 Then
                    Str = "تقرير الطلبات الداخلية من تاريخ : " & DTFrom.Text & " إلى تاريخ : " & DTTo.Text & ""
                ElseIf CmbType.SelectedIndex = 1 Then
                    Str = "تقرير الطلبات الداخلية الاصلية من تاريخ : " & DTFrom.Text & " إلى تاريخ : " & DTTo.Text & ""
                ElseIf CmbType.SelectedIndex = 2 Then
                    Str = "تقرير الطلبات الداخلية المرتجعة من تاريخ : " & DTFrom.Text & " إلى تاريخ : " & DTTo.Text & ""
                ElseIf CmbType.SelectedIndex = 3 Then
                    Str = "تقرير الطلبات الداخلية المجانية من تاريخ : " & DTFrom.Text & " إلى تاريخ : " & DTTo.Text & ""
                ElseIf CmbType.SelectedIndex = 4 Then
                    Str = "تقرير الطلبات الداخلية المقفلة من تاريخ : " & DTFrom.Text & " إلى تاريخ : " & DTTo.Text & ""
                ElseIf CmbType.SelectedIndex = 5 Then
                    Str = "تقرير الطلبات الداخلية الغير مقفلة من تاريخ : " & DTFrom.Text & " إلى تاريخ : " & DTTo.Text & ""
                End If

            ElseIf currentLanguage = "en-Us" Then
                path = Application.StartupPath & "\ReportOfReturnLocalOrderEng.rpt"
                If CmbType.SelectedIndex = 0 Then
                    Str = "Report Of Local Order From Date : " & DTFrom.Text & " To Date : " & DTTo.Text & ""
                ElseIf CmbType.SelectedIndex = 1 Then
                    Str = "Report Of Original Local Order : " & DTFrom.Text & " To Date : " & DTTo.Text & ""
                ElseIf CmbType.SelectedIndex = 2 Then
                    Str = "Report Of Return Local Order : " & DTFrom.Text & " To Date : " & DTTo.Text & ""
                ElseIf CmbType.SelectedIndex = 3 Then
                    Str = "Report Of Free Local Order : " & DTFrom.Text & " To Date : " & DTTo.Text & ""
                ElseIf CmbType.SelectedIndex = 4 Then
                    Str = "Report Of Close Order : " & DTFrom.Text & " To Date : " & DTTo.Text & ""
                ElseIf CmbType.SelectedIndex = 5 Then
                    Str = "Report Of Not Close Order : " & DTFrom.Text & " To Date : " & DTTo.Text & ""
                End If
            End If

            Dim ReportClass As New ClsReport()
            ' Passes the whole dataset as last shown, including the separator and total rows,
            ' under the same table name the query used.
            ReportClass.SetvaluesForReport("", Tb, path$, "ViewAllInvoice_InvoiceDetails")
            Dim Obj As New FrmMainReport
            ' The title built above is the only text value the report window receives.
            Obj.GetValue(2, Str, "", "", "")
            Obj.Show()

        Catch ex As Exception

        End Try

    End Function

    Private Sub FrmReportReturnLocalOrder_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The permission string must be loaded before SetThisFormPermissions reads it. This is why
        ' permissions are applied here rather than in Load.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        SetThisFormPermissions() ' Apply permissions to the specific form

        ' The initial query runs with the defaults set in Load, which sort by BookingID and apply
        ' no type filter.
        LoadDispaySearchAddItem()
        CuID = ""
        ItemsNo = ""
    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click

    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub
    Sub FillDataColor()
        ' Bands rows only when sorting by BookingID. Consecutive rows with the same booking share
        ' a color, and each new booking switches the color. Rows with BookingID 0 are left
        ' unshaded. For example, IDs 0, 7, 7, 9 give: row one plain, both 7s the first color, and
        ' 9 the second color.
        If DUOrder.SelectedIndex = 5 Then
            Dim X As Integer = 1
            Dim Str As String = ""
            For Each Row As DataGridViewRow In DGVINVOICE.Rows
                If Not Row.IsNewRow Then

                    If Row.Cells("BookingID").Value = "0" Then
                    Else
                        ' The first non-zero booking seeds Str. Because X starts at 1, that
                        ' booking gets the first color.
                        If Str = "" Then : Str = Row.Cells("BookingID").Value : End If
                        If Str <> Row.Cells("BookingID").Value Then
                            If X = 2 Then : X = 1 : Else : X = 2 : End If
                            Str = Row.Cells("BookingID").Value
                        End If
                        If X = 1 Then
                            Row.DefaultCellStyle.BackColor = Color.FromArgb(192, 255, 192)
                        ElseIf X = 2 Then
                            Row.DefaultCellStyle.BackColor = Color.FromArgb(255, 129, 129)
                        End If
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub CmbNameUser_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CmbNameUser.KeyPress

    End Sub

    Private Sub CmbNameUser_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameUser.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Frm As New FrmSearchData
                Frm.Frm = "24"
                Frm.ShowDialog()
                ' A NOR of "0" means nothing was picked, so the current selection is kept. The
                ' group and employee lookups below follow the same rule.
                If Frm.NOR <> "0" Then
                    CmbNameUser.SelectedValue = Frm.NOR
                End If
        End Select
    End Sub

    Private Sub CmbNameUser_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbNameUser.SelectedIndexChanged

    End Sub

    Private Sub CmbGroups_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbGroups.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Frm As New FrmSearchData
                Frm.Frm = "10"
                Frm.ShowDialog()
                If Frm.NOR <> "0" Then
                    CmbGroups.SelectedValue = Frm.NOR
                End If
        End Select
    End Sub

    Private Sub CmbEmpName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbEmpName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Frm As New FrmSearchData
                Frm.Frm = "9"
                Frm.ShowDialog()
                If Frm.NOR <> "0" Then
                    CmbEmpName.SelectedValue = Frm.NOR
                End If
        End Select
    End Sub

    Private Sub CmbGroups_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbGroups.SelectedIndexChanged

    End Sub

    Private Sub CmbEmpName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbEmpName.SelectedIndexChanged

    End Sub
End Class
