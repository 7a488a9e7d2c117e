Imports System.Data.SqlClient
''' <summary>
''' The fingerprint enrolment window that the users screen opens for the user in UserID: Capture takes the finger
''' on the fingerprint reader (DPUruNet), makes its template (Fmd) and keeps it as the user's UsersData.FingerPrint.
''' With no reader or no finger it says the device gave nothing and keeps what was there.
''' </summary>
Public Class FrmIdentificationIn
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clsmain supplies the message texts for a failed capture and a finished save.
    ''' </summary>
    Dim Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' The opener must set UserID before the form loads, because both Load and CaptureFinger read
    ''' and write the UsersData row by this value.
    ''' </summary>
    Public UserID As Integer
    Friend PanelTop As New FlowLayoutPanel
    Public LblUser As New Label, TxtUser As New TextBox
    Public WithEvents BtnCapture As New Button, BtnClose As New Button
    Public LblStatus As New Label

    Public Sub New()
        Me.Name = "FrmIdentificationIn"
        Me.Text = "Fingerprint"
        Me.ClientSize = New Size(460, 110)
        Me.StartPosition = FormStartPosition.CenterParent
        PanelTop.Dock = DockStyle.Top
        PanelTop.AutoSize = True
        PanelTop.Padding = New Padding(4)
        LblUser.Text = "User" : LblUser.AutoSize = True : LblUser.Margin = New Padding(3, 7, 0, 0)
        TxtUser.ReadOnly = True : TxtUser.Width = 180
        BtnCapture.Text = "Capture" : BtnClose.Text = "Close"
        PanelTop.Controls.AddRange(New Control() {LblUser, TxtUser, BtnCapture, BtnClose})
        LblStatus.Dock = DockStyle.Fill : LblStatus.TextAlign = ContentAlignment.MiddleCenter
        LblStatus.Text = "Put the finger on the reader, then Capture"
        ' LblStatus is added first, so it sits at the front of the z-order. Its Fill docking then
        ' takes only the space left under the top-docked PanelTop.
        Me.Controls.AddRange(New Control() {LblStatus, PanelTop})
    End Sub

    ''' <summary>
    ''' Shows the user as "ID - name" in the read-only box and, when FingerPrint is not NULL, says
    ''' that Capture will overwrite it. Any database error is swallowed, which leaves the box empty
    ''' and the default prompt in place.
    ''' </summary>
    Private Sub FrmIdentificationIn_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand("Select UserName,FingerPrint from UsersData where UserID=@UserID", Con)
                Cmd.Parameters.AddWithValue("@UserID", UserID)
                Con.Open()
                Using Dr As SqlDataReader = Cmd.ExecuteReader
                    If Dr.Read Then
                        TxtUser.Text = UserID & " - " & Dr("UserName").ToString
                        If Not IsDBNull(Dr("FingerPrint")) Then LblStatus.Text = "A fingerprint is kept; Capture replaces it"
                    End If
                End Using
            End Using
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Takes the finger on the first reader and keeps its template for the user; False when the reader gave
    ''' none.</summary>
    Public Function CaptureFinger() As Boolean
        ' Only the first reader found is used; with no reader, Template stays Nothing and the
        ' failure path below reports it.
        Dim Readers As DPUruNet.ReaderCollection = DPUruNet.ReaderCollection.GetReaders()
        Dim Template As DPUruNet.Fmd = Nothing
        If Readers.Count > 0 Then
            Using Reader As DPUruNet.Reader = Readers(0)
                ' If the reader cannot be opened in cooperative mode, no capture is tried and
                ' Template stays Nothing.
                If Reader.Open(DPUruNet.Constants.CapturePriority.DP_PRIORITY_COOPERATIVE) = DPUruNet.Constants.ResultCode.DP_SUCCESS Then
                    Dim Captured As DPUruNet.CaptureResult = Reader.Capture(DPUruNet.Constants.Formats.Fid.ANSI, DPUruNet.Constants.CaptureProcessing.DP_IMG_PROC_DEFAULT, 5000, 500)
                    ' A template is made only from a successful capture of good quality, so a poor
                    ' image counts the same as no finger.
                    If Captured.ResultCode = DPUruNet.Constants.ResultCode.DP_SUCCESS AndAlso Captured.Quality = DPUruNet.Constants.CaptureQuality.DP_QUALITY_GOOD Then
                        Dim Made As DPUruNet.DataResult(Of DPUruNet.Fmd) = DPUruNet.FeatureExtraction.CreateFmdFromFid(Captured.Data, DPUruNet.Constants.Formats.Fmd.ANSI)
                        If Made.ResultCode = DPUruNet.Constants.ResultCode.DP_SUCCESS Then Template = Made.Data
                    End If
                End If
            End Using
        End If
        ' Every failure ends here with the DeviceRead message and no write: no reader, a failed
        ' open, a poor capture or a failed extraction. The fingerprint already kept for the user
        ' stays as it was.
        If Template Is Nothing Then
            MessageBox.Show(Clsmain.GetMsg("DeviceRead"), Clsmain.GetMsg("HeaderRepN"))
            Return False
        End If
        Using Con As New SqlConnection(SqlConstring), Cmd As New SqlCommand("Update UsersData set FingerPrint=@FingerPrint where UserID=@UserID", Con)
            ' The template bytes are sent as varbinary with size -1 (max) and replace whatever
            ' FingerPrint held for this UserID.
            Cmd.Parameters.Add("@FingerPrint", SqlDbType.VarBinary, -1).Value = Template.Bytes
            Cmd.Parameters.AddWithValue("@UserID", UserID)
            Con.Open()
            Cmd.ExecuteNonQuery()
        End Using
        LblStatus.Text = Clsmain.GetMsg("FinishSave")
        Return True
    End Function

    Private Sub BtnCapture_Click(sender As Object, e As EventArgs) Handles BtnCapture.Click
        ' The Boolean result is not needed here, because CaptureFinger already shows the outcome
        ' in the status label or a message box.
        CaptureFinger()
    End Sub

    Private Sub BtnClose_Click(sender As Object, e As EventArgs) Handles BtnClose.Click
        Me.Close()
    End Sub
End Class
