' Lists the detail lines of bookmarked point-of-sale invoices (FrmValue 29, product item '0') for
' the table number in LblSiteNo, and lets the user mark lines as free. Saving zeroes their money
' columns in AllInvoicesDetails. On Load the unit column's items are filled and, for English, the
' layout is mirrored. Shown then calls FillGridAdjuSite, which binds Tb to the grid, copies each
' row's unit into the unit column and pre-ticks the zero-price lines. A save, from the button or
' F5, needs at least one ticked row, runs one UPDATE per ticked row over a single connection, then
' closes the form.
Imports System.Data.SqlClient
Public Class FrmFreeSalesInvoicesLocalPos
    Dim Clsmain As New Classes.ClsClasses
    Private Ad As SqlDataAdapter
    Private cmd As SqlCommandBuilder
    Private Tb As New DataTable

    Private Sub FrmFreeSalesInvoicesLocalPos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If currentLanguage = "ar-Sa" Then

        ElseIf currentLanguage = "en-Us" Then
            flipflop()
        End If
        Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
    End Sub

    ''' <summary>
    ''' Mirrors each control inside a Panel that sits directly on the form, using new Left = panel
    ''' width − (Left + Width). For example, a panel 500 wide with a child at Left 20 and Width 100
    ''' moves the child to Left 380. Controls outside such panels keep their place.
    ''' </summary>
    Public Sub flipflop()
        For Each ctrControl As Control In Controls
            Dim pan As Control = ctrControl
            pan = Nothing
            If TypeOf ctrControl Is Panel Then
                For Each ctrControl2 As Control In ctrControl.Controls
                    Dim ctr2 As Control = ctrControl2
                    ctr2.Location = New Point(Val(ctrControl.Width - (ctrControl2.Left + ctrControl2.Width)), ctrControl2.Top)
                    ctr2 = Nothing
                Next
            End If
        Next

        DGVINVOICE.RightToLeft = Windows.Forms.RightToLeft.No
    End Sub
    Private Sub FrmFreeSalesInvoicesLocalPos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        FillGridAdjuSite()
    End Sub

    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try
            If e.ColumnIndex = DGVINVOICE.Columns("Free").Index Then
                ' A line whose price is already zero cannot be unticked, because clicking its Free
                ' cell sets the cell back to True.
                If Val(DGVINVOICE.CurrentRow.Cells("Price").Value) = "0" Then
                    DGVINVOICE.CurrentRow.Cells("Free").Value = "True"
                End If
            End If

            If e.ColumnIndex = DGVINVOICE.Columns("NotesItem").Index Then
                Dim FGD As New FrmKeyBored
                ' Set before the keyboard dialog opens. A non-empty DataKeyBord afterwards
                ' replaces the line's note, and an empty one leaves the note as it was.
                DataKeyBordEn = 1
                FGD.ShowDialog()
                If DataKeyBord <> "" Then
                    DGVINVOICE.CurrentRow.Cells("NotesItem").Value = DataKeyBord
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try

        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub
    ''' <summary>
    ''' F5 saves and Escape closes, but only while the matching button is enabled, so disabling a
    ''' button also turns off its key.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.F5 Then
            If BtnSave.Enabled = True Then BTNSAVEANDUPDATERECORD()
        End If
        If keyData = Keys.Escape Then
            If BtnExit.Enabled = True Then Me.Close()
        End If
    End Function

    Private Sub BtnSelectAll_Click(sender As Object, e As EventArgs) Handles BtnSelectAll.Click
        SelectALLTrue()

    End Sub

    Private Sub BtnUnselected_Click(sender As Object, e As EventArgs) Handles BtnUnselected.Click
        SelectALLFalse()

    End Sub

    ''' <summary>
    ''' Sets the starting ticks: zero-price lines are ticked and every other line is unticked.
    ''' </summary>
    Private Sub FillALLTrue()
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If Val(row.Cells("Price").Value) = 0 Then
                row.Cells("Free").Value = True
            Else
                row.Cells("Free").Value = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Only lines with a nonzero price are touched, so zero-price lines stay ticked whatever the
    ''' user selects.
    ''' </summary>
    Private Sub SelectALLTrue()
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If Val(row.Cells("Price").Value) = 0 Then
            Else
                row.Cells("Free").Value = True
            End If
        Next
    End Sub
    Private Sub SelectALLFalse()
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If Val(row.Cells("Price").Value) = 0 Then
            Else
                row.Cells("Free").Value = False
            End If
        Next
    End Sub


    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()

    End Sub
    ''' <summary>
    ''' Returns True as soon as one row's Free cell is True. If no row is ticked, or an exception is
    ''' raised, it returns False.
    ''' </summary>
    Function CHECKANYCOULMES() As Boolean
        Try
            CHECKANYCOULMES = False

            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.Cells("Free").Value = True Then
                    CHECKANYCOULMES = True
                    Exit For
                End If
            Next

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Does nothing and leaves the form open when no row is ticked. Zero-price lines are ticked as
    ''' well, so they get the same update again.
    ''' </summary>
    Private Sub BTNSAVEANDUPDATERECORD()

        If CHECKANYCOULMES() = True Then

            Dim I As Integer
            Dim SqlConn As New SqlConnection
            SqlConn.ConnectionString = SqlConstring
            SqlConn.Open()
            Dim SqlCmd As New SqlCommand
            SqlCmd.Connection = SqlConn
            SqlCmd.CommandType = CommandType.Text

            ' The updates are not grouped in a transaction. If one fails, the rows before it stay
            ' updated, Finally closes the connection and Me.Close is skipped.
            Try
            For Each rows As DataGridViewRow In DGVINVOICE.Rows
                If Not rows.IsNewRow Then
                    If Not IsDBNull(rows.Cells("Free").Value) And rows.Cells("Free").Value = True Then
                        SqlCmd.Parameters.Clear()
                        Dim Noteitem As String = ""
                        ' An empty or null note is replaced by the default free text. Otherwise
                        ' the user's note is kept.
                        If IsDBNull(rows.Cells("NotesItem").Value) OrElse rows.Cells("NotesItem").Value = "" Then
                            Noteitem = "Free مجاني"
                        Else
                            Noteitem = rows.Cells("NotesItem").Value
                        End If
                        ' Only the price, total, discount, net and tax columns are zeroed.
                        ' Quantities and cost stay as they were, and the row is matched by its
                        ' detail ID.
                        SqlCmd.CommandText = "Update AllInvoicesDetails set Price=0,TotalDetails=0,DiscountDetails=0,NetDetails=0,TaxDetails=0,TaxPerItem=0,NotesItem=@NotesItem Where  ID=@ID"
                        SqlCmd.Parameters.AddWithValue("@NotesItem", Noteitem)
                        SqlCmd.Parameters.AddWithValue("@ID", rows.Cells("ID").Value)
                        I = SqlCmd.ExecuteNonQuery
                    End If
                End If
            Next
            Finally
            SqlCmd.Dispose()
            SqlConn.Close()
            End Try
            Me.Close()
        End If
    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Close()

    End Sub
    ''' <summary>
    ''' Copies UnitID into the unit column, so that the column shows the unit stored on each detail
    ''' line.
    ''' </summary>
    Private Sub FillData()

        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If Not row.IsNewRow Then
                row.Cells("CmbUnitD").Value = row.Cells("UnitID").Value
            End If
        Next
    End Sub

    ''' <summary>
    ''' Renumbers every row from 1 in column S each time rows are added. Zero-price lines turn
    ''' yellow and become read-only, and all other lines become white and editable.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim Irow As Integer = 1
            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If Not row.IsNewRow Then
                    row.Cells("S").Value = Irow
                    Irow = Irow + 1
                    If Val(row.Cells("Price").Value) = 0 Then
                        row.DefaultCellStyle.BackColor = Color.Yellow
                        row.ReadOnly = True
                    Else
                        row.DefaultCellStyle.BackColor = Color.White
                        row.ReadOnly = False

                    End If
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DGVINVOICE_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        Try

            ' Paints the S cell of whichever row is being formatted dark blue, so the serial
            ' column keeps that color as rows repaint.
            DGVINVOICE(DGVINVOICE.Columns("S").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(11, 67, 123)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub FillGridAdjuSite()
        Try
            ' The item name comes from a correlated subquery on Items. The condition TablePosNo<>0
            ' means that a table number of zero returns no rows.
            Ad = New SqlDataAdapter("Select ID,ItemID, (select ItemName from Items where Items.ItemID=AllInvoicesDetails.ItemID) as CmbItemNameD,UnitID,WarehouseID,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails, DiscountDetails , TaxDetails , NetDetails, CostPrice, OtherPrice, NotesItem, TaxPerItem,  ProductItem from AllInvoicesDetails where  InvoiceCode in (Select InvoiceCode from AllInvoices where BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=29 and BookMark='True' and TablePosNo=@TablePosNo and TablePosNo<>0 and ProductItem='0')", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            Ad.SelectCommand.Parameters.AddWithValue("@FinancialID", FinancialID)
            Ad.SelectCommand.Parameters.AddWithValue("@TablePosNo", LblSiteNo.Text)
            cmd = New SqlCommandBuilder(Ad)
            ' Clearing Tb before each fill keeps a single copy of the rows in the table.
            Tb.Clear()
            Ad.Fill(Tb)
            Tb.Clear()
            Ad.Fill(Tb)
            DGVINVOICE.DataSource = Tb
            FillData()
            FillALLTrue()
        Catch ex As Exception
            ' A failed load shows the error text and leaves the grid without the new data.
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub
End Class
