' Lets the user pick one special-offer item from a grid and hand the choice back to the calling
' code through the three public Index fields, which the caller reads after the form closes. The
' caller must fill TbOfferItems before showing the form, because Load binds it to the grid and
' builds the title from its first row. Clicking a cell records the current row's item, unit and
' batch. Double-click, F7 or Add then closes with that pick, while Escape or Exit clear it first.
Imports Classes

Public Class FrmShowOffersItems

    Dim Clsmain As New ClsClasses
    ''' <summary>
    ''' Needs at least one row before Load, since the title reads Note, ItemID and ItemName from row
    ''' 0.
    ''' </summary>
    Public TbOfferItems As New DataTable
    ''' <summary>
    ''' Together with the unit and batch fields, this is the form's result, and an empty string
    ''' means nothing was picked.
    ''' </summary>
    Public IndexItemID As String = ""
    Public IndexUnitID As String = ""
    Public IndexBatchID As String = ""

    Private Sub FrmShowOffersItems_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitD)
            ' English mode mirrors the layout, which points to a design laid out right-to-left.
            flipflop()
        End If
        FillGridAdju()
        Text = Clsmain.GetMsg("SelectSpecialOffers") & " " & "\" & " " & TbOfferItems.Rows(0).Item("Note").ToString & " : " & TbOfferItems.Rows(0).Item("ItemID").ToString & " | " & TbOfferItems.Rows(0).Item("ItemName").ToString
    End Sub
    '
    Private Sub FillData()
        ' Copies each row's UnitSpID into the CmbUnitD combo column so the unit is shown through
        ' the list filled in Load.
        For Each r As DataGridViewRow In DGVINVOICE.Rows
            If Not r.IsNewRow Then
                r.Cells("CmbUnitD").Value = r.Cells("UnitSpID").Value
            End If
        Next
    End Sub
    '
    Public Sub flipflop()
        For Each ct As Control In Me.Controls
            Dim f As Control = ct
            f = Nothing
            If TypeOf ct Is Panel Then
                For Each ct1 As Control In ct.Controls
                    With ct1
                        ' Mirrors each child across its panel. For example, with a panel width of
                        ' 500, a control at Left 10 with Width 100 moves to Left 390.
                        .Location = New Point((Val(ct.Width - (.Left + .Width))), .Top)
                    End With
                Next
            End If
        Next
    End Sub

    Private Sub FillGridAdju()
        DGVINVOICE.DataSource = TbOfferItems
    End Sub
    '
    Private Sub DGVINVOICE_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
        Try
            ' Any exception here is swallowed, so that cell simply keeps its default colours.
            DGVINVOICE(DGVINVOICE.Columns("S").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(11, 67, 123)
            DGVINVOICE(DGVINVOICE.Columns("S").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.ForeColor = Color.White
        Catch ex As Exception
        End Try
    End Sub

#Region "Buttons & key enter"
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        'Event of key enter
        If keyData = Keys.Escape Then
            ' Escape clears the pick just as BtnExit does, so the caller treats the form as
            ' cancelled.
            IndexItemID = ""
            IndexUnitID = ""
            IndexBatchID = ""
            Me.Close()
        End If

        ' F7 takes the current row as the pick, then closes.
        If keyData = Keys.F7 Then
            GetDataSelect()
            Me.Close()
        End If

    End Function

    '
    Private Sub DGVINVOICE_DataError(sender As Object, e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub
    '
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim i As Integer
            'S
            i = 1
            ' Renumbers the S column from 1 on every add, skipping the new-row placeholder, so
            ' three data rows get 1, 2 and 3.
            For Each R As DataGridViewRow In DGVINVOICE.Rows
                If Not R.IsNewRow Then
                    R.Cells("S").Value = i
                    i += 1
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    '
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click

        ' Clears the pick before closing, so the caller sees the form as cancelled.
        IndexItemID = ""
        IndexUnitID = ""
        IndexBatchID = ""
        Me.Close()
    End Sub
    '
    Public Sub GetDataSelect()
        ' Reads from CurrentRow, so it depends on a row being current in the grid.
        IndexItemID = DGVINVOICE.CurrentRow.Cells("ItemSpID").Value
        IndexUnitID = DGVINVOICE.CurrentRow.Cells("UnitSpID").Value
        IndexBatchID = DGVINVOICE.CurrentRow.Cells("BatchNo").Value
    End Sub
    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        GetDataSelect()
        Me.Close()
    End Sub
    '
    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick
    End Sub

    Private Sub FrmShowOffersItems_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Runs on Shown, after Load has bound the grid, so the rows exist when the unit values are
        ' copied.
        FillData()
    End Sub
#End Region

    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        ' Closes only if a pick exists. CellClick fills IndexItemID, so a row must be clicked
        ' first.
        If Not IndexItemID = "" Then
            GetDataSelect()
            Me.Close()
        End If
    End Sub

    Private Sub DGVINVOICE_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
            ' A single click records the pick without closing, and Add then confirms it.
            GetDataSelect()
    End Sub
End Class
