Imports System.Data.SqlClient
''' <summary>
''' The calendar of events (main menu item FrmCalnderEvenvt): the branch's events (EventsCalander: title, date,
''' time, notes) by date, with New, Save (adds a new one or changes the chosen one) and Delete.
''' </summary>
Public Class FrmCalnderEvenvt
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clsmain supplies the localized message texts that every MessageBox on this form shows,
    ''' through GetMsg.
    ''' </summary>
    Dim Clsmain As New ClsClasses
    Public TxtTitle As New TextBox, DTDate As New DateTimePicker, DTTime As New DateTimePicker, TxtNotes As New TextBox
    Public WithEvents BtnNew As New Button, BtnSave As New Button, BtnDelete As New Button, BtnExit As New Button
    Public WithEvents DGV As New DataGridView
    Private ReadOnly PanelTop As New Panel
    ''' <summary>The ID of the event shown, 0 for a new one.</summary>
    Public EventID As Integer = 0

    Public Sub New()
        Me.Name = "FrmCalnderEvenvt"
        Me.Text = "Calendar of events"
        Me.ClientSize = New Size(760, 520)
        DTDate.Format = DateTimePickerFormat.Custom : DTDate.CustomFormat = "yyyy/MM/dd"
        DTTime.Format = DateTimePickerFormat.Custom : DTTime.CustomFormat = "HH:mm" : DTTime.ShowUpDown = True
        TxtNotes.Multiline = True
        Dim Y As Integer = 10
        ' Each tuple holds a label text, its control and that control's height, and Y moves down
        ' by height plus 8: Title 10, Date 40, Time 70, Notes 100, so Y ends at 156.
        For Each Row In {Tuple.Create("Title", CType(TxtTitle, Control), 22), Tuple.Create("Date", CType(DTDate, Control), 22),
                         Tuple.Create("Time", CType(DTTime, Control), 22), Tuple.Create("Notes", CType(TxtNotes, Control), 48)}
            PanelTop.Controls.Add(New Label With {.Name = "Lbl" & Row.Item1, .Text = Row.Item1, .Location = New Point(12, Y + 3), .Size = New Size(80, 20)})
            ' The control names come out as TxtTitle, DTDate, DTTime and TxtNotes, matching the
            ' fields that hold them.
            Row.Item2.Name = If(TypeOf Row.Item2 Is TextBox, "Txt", "DT") & Row.Item1
            Row.Item2.SetBounds(100, Y, If(TypeOf Row.Item2 Is DateTimePicker, 120, 420), Row.Item3)
            PanelTop.Controls.Add(Row.Item2)
            Y += Row.Item3 + 8
        Next
        Dim X As Integer = 540
        For Each Btn In {Tuple.Create(BtnNew, "New"), Tuple.Create(BtnSave, "Save"), Tuple.Create(BtnDelete, "Delete"), Tuple.Create(BtnExit, "Exit")}
            Btn.Item1.Name = "Btn" & Btn.Item2 : Btn.Item1.Text = Btn.Item2
            ' The Y position counts the buttons already on the panel, giving 10, 42, 74 and 106
            ' for New, Save, Delete and Exit.
            Btn.Item1.SetBounds(X, 10 + PanelTop.Controls.OfType(Of Button).Count * 32, 90, 26)
            PanelTop.Controls.Add(Btn.Item1)
        Next
        PanelTop.Dock = DockStyle.Top
        ' With Y at 156 the panel is 160 high, enough for the Exit button, which ends at 132.
        PanelTop.Height = Y + 4
        DGV.Name = "DGV"
        DGV.Dock = DockStyle.Fill
        DGV.ReadOnly = True
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToDeleteRows = False
        DGV.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DGV.RowHeadersVisible = False
        ' DGV is added first so that PanelTop docks to the top before the grid fills the space
        ' that remains.
        Me.Controls.AddRange(New Control() {DGV, PanelTop})
    End Sub

    Private Sub FrmCalnderEvenvt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ShowEvents()
    End Sub

    ''' <summary>The branch's events by date and time.</summary>
    Public Sub ShowEvents()
        ' On any error the grid is left as it was, and no message is shown.
        Try
            Dim Tb As New DataTable
            ' The column names selected here are the ones DGV_CellClick reads back by name.
            Dim Ad As New SqlDataAdapter("Select ID,EventDate,EventTime,EventTitel,EventNotes from EventsCalander where BranchID=@BranchID Order By EventDate,EventTime", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            Ad.Fill(Tb)
            DGV.DataSource = Tb
            ' ID is hidden but still present in the row, and DGV_CellClick takes EventID from it.
            DGV.Columns("ID").Visible = False
            DGV.Columns("EventTitel").Width = 220
            DGV.Columns("EventNotes").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        Catch ex As Exception
        End Try
    End Sub

    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        ' Setting EventID to 0 makes the next Save insert a new row instead of updating one.
        EventID = 0
        TxtTitle.Text = "" : TxtNotes.Text = ""
        DTDate.Value = Now : DTTime.Value = Now
        TxtTitle.Focus()
    End Sub

    ''' <summary>The chosen event in the fields, to change or delete it.</summary>
    Private Sub DGV_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV.CellClick
        ' A click on the header row arrives with RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim R As DataGridViewRow = DGV.Rows(e.RowIndex)
        EventID = CInt(R.Cells("ID").Value)
        TxtTitle.Text = R.Cells("EventTitel").Value.ToString
        TxtNotes.Text = R.Cells("EventNotes").Value.ToString
        Try
            DTDate.Value = CDate(R.Cells("EventDate").Value)
            ' The time is stored as text such as "14:30"; it is added to today's date because the
            ' picker needs a full date, and only its time part is shown.
            DTTime.Value = Today.Add(TimeSpan.Parse(R.Cells("EventTime").Value.ToString))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Adds the event, or changes the chosen one; it needs a title.</summary>
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        If TxtTitle.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectNameN"), Clsmain.GetMsg("HeaderRepN"))
            TxtTitle.Focus()
            Exit Sub
        End If
        Try
            ' EventID picks the statement: 0 inserts the event with the current branch, and any
            ' other value updates that ID without changing its branch.
            Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand(If(EventID = 0,
                    "Insert Into EventsCalander (EventTitel,EventDate,EventTime,EventNotes,BranchID) Values (@EventTitel,@EventDate,@EventTime,@EventNotes,@BranchID)",
                    "Update EventsCalander Set EventTitel=@EventTitel,EventDate=@EventDate,EventTime=@EventTime,EventNotes=@EventNotes Where ID=@ID"), Con)
                Cmd.Parameters.AddWithValue("@EventTitel", TxtTitle.Text.Trim)
                ' The date and time are sent as text in the pickers' formats, so 2:05 PM is
                ' written as "14:05".
                Cmd.Parameters.AddWithValue("@EventDate", DTDate.Value.ToString("yyyy/MM/dd"))
                Cmd.Parameters.AddWithValue("@EventTime", DTTime.Value.ToString("HH:mm"))
                Cmd.Parameters.AddWithValue("@EventNotes", TxtNotes.Text)
                ' Both @BranchID and @ID are always added, and each statement uses only the
                ' parameters it names.
                Cmd.Parameters.AddWithValue("@BranchID", Val(BranchID))
                Cmd.Parameters.AddWithValue("@ID", EventID)
                Con.Open()
                Cmd.ExecuteNonQuery()
            End Using
            MessageBox.Show(Clsmain.GetMsg("FinishSave"), Clsmain.GetMsg("HeaderRepN"))
            ShowEvents()
            ' After saving, EventID goes back to 0, so a second Save with the same fields adds
            ' another event.
            EventID = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    ''' <summary>Deletes the chosen event after asking.</summary>
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        ' Delete needs an event chosen from the grid first; after New or Save, EventID is 0 again.
        If EventID = 0 Then
            MessageBox.Show(Clsmain.GetMsg("SelectDeleteN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        ' Only a Yes answer goes on to delete.
        If MessageBox.Show(Clsmain.GetMsg("DeleteN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
        Try
            Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand("Delete from EventsCalander Where ID=@ID", Con)
                Cmd.Parameters.AddWithValue("@ID", EventID)
                Con.Open()
                Cmd.ExecuteNonQuery()
            End Using
            ' Only the text boxes are cleared, and the pickers keep their values.
            EventID = 0
            TxtTitle.Text = "" : TxtNotes.Text = ""
            ShowEvents()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
End Class
