Imports System.Data.SqlClient
''' <summary>
''' Sends a text message (main menu item FrmSendSMS) to the branch's customers chosen in the list (CustomersBranch,
''' those with a mobile number), through the SMS account of the SMS settings (SendMobile); it tells how many were
''' sent and how many not.
''' </summary>
Public Class FrmSendSMS
    Inherits System.Windows.Forms.Form

    Dim Clsmain As New ClsClasses
    Public DGV As New DataGridView
    Public TxtMessage As New TextBox
    Public WithEvents BtnSend As New Button
    Public WithEvents BtnExit As New Button
    Private ReadOnly LblMessage As New Label
    Private ReadOnly PanelTop As New Panel

    Public Sub New()
        Me.Name = "FrmSendSMS"
        Me.Text = "Send SMS"
        Me.ClientSize = New Size(700, 500)
        LblMessage.Name = "LblMessage" : LblMessage.Text = "Message" : LblMessage.SetBounds(12, 12, 80, 20)
        TxtMessage.Name = "TxtMessage" : TxtMessage.Multiline = True : TxtMessage.SetBounds(100, 10, 420, 70)
        BtnSend.Name = "BtnSend" : BtnSend.Text = "Send" : BtnSend.SetBounds(530, 10, 80, 26)
        BtnExit.Name = "BtnExit" : BtnExit.Text = "Exit" : BtnExit.SetBounds(530, 44, 80, 26)
        PanelTop.Dock = DockStyle.Top
        PanelTop.Height = 90
        PanelTop.Controls.AddRange(New Control() {LblMessage, TxtMessage, BtnSend, BtnExit})
        DGV.Name = "DGV"
        DGV.Dock = DockStyle.Fill
        DGV.AllowUserToAddRows = False
        DGV.AllowUserToDeleteRows = False
        DGV.RowHeadersVisible = False
        Me.Controls.AddRange(New Control() {DGV, PanelTop})
    End Sub

    Private Sub FrmSendSMS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ShowCustomers()
    End Sub

    ''' <summary>The branch's customers with a mobile number, each chosen to receive the message.</summary>
    Public Sub ShowCustomers()
        Try
            Dim Tb As New DataTable
            Dim Ad As New SqlDataAdapter("Select Cast(1 as bit) as Send,CustomerID,PCName,Mobile from CustomersBranch where BranchID=@BranchID and Mobile<>'' Order By CustomerID", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            Ad.Fill(Tb)
            Tb.Columns("Send").ReadOnly = False
            DGV.DataSource = Tb
            For Each C As DataGridViewColumn In DGV.Columns
                C.ReadOnly = C.Name <> "Send"
            Next
            DGV.Columns("PCName").HeaderText = "Customer"
            DGV.Columns("PCName").Width = 260
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Sends the message to each chosen customer and tells how many were sent and how many not.</summary>
    Private Sub BtnSend_Click(sender As Object, e As EventArgs) Handles BtnSend.Click
        DGV.EndEdit()
        If TxtMessage.Text.Trim = "" Then
            MessageBox.Show(Clsmain.GetMsg("NoDoneSendSMS"), Clsmain.GetMsg("HeaderRepN"))
            TxtMessage.Focus()
            Exit Sub
        End If
        Dim Chosen = DGV.Rows.Cast(Of DataGridViewRow).Where(Function(r) CBool(If(IsDBNull(r.Cells("Send").Value), False, r.Cells("Send").Value))).ToList
        If Chosen.Count = 0 Then
            MessageBox.Show(Clsmain.GetMsg("MobileNoPoint"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        Dim Sent As Integer = 0, NotSent As Integer = 0
        ' The gateway takes a message with 1 (account type 0) or 100 (the other types).
        Dim Taken As String = If(Val(Clsmain.GetEnter2("SMSSettings", "TypeID")) = 0, "1", "100")
        Cursor = Cursors.WaitCursor
        For Each R As DataGridViewRow In Chosen
            If Clsmain.SendMobile(Clsmain.CheckMobileCustomer(R.Cells("Mobile").Value), TxtMessage.Text.Trim, "C") = Taken Then Sent += 1 Else NotSent += 1
        Next
        Cursor = Cursors.Default
        MessageBox.Show(Clsmain.GetMsg("DoneSendSMS") & " = " & Sent & vbCr & Clsmain.GetMsg("NoDoneSendSMS") & " = " & NotSent, Clsmain.GetMsg("HeaderRepN"))
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
End Class
