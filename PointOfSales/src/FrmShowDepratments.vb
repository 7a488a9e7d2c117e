' Shows one button per MainData record that has MFrmValue 14 and belongs to the current BranchID,
' laid out four to a row inside Panel2. Clicking a button copies its record code and caption into
' the shared DepartmentID and DepartmentName, then closes the form. Pressing Enter also moves
' focus onward like Tab.
Imports Classes.ClsClasses
Imports System.Data.SqlClient


Public Class FrmShowDepratments
    Dim Tolnits As New ToolTip
    Dim Img As New ClsImages
    Dim comm As New ClsCommonFunctions
    Dim Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' Enter additionally sends a Tab, and returning False lets every key still be processed
    ''' normally.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.Enter
                SendKeys.Send("{TAB}")
        End Select
        Return False
    End Function
    Private Sub FrmShowDepratments_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        DrawRooms()
    End Sub
    Private Sub DrawRooms()
        Try
            Dim LeftColumn As Integer = 0
            ' Removes earlier buttons so a repeated draw does not stack duplicates.
            Panel2.Controls.Clear()
            Dim query As String = ""
            query = "Select * from MainData where  MFrmValue=14 and MBranchID = @BranchID"
            Dim btnB As Button
            Using cnn As New SqlConnection()
            cnn.ConnectionString = SqlConstring
            Dim cmd As New SqlCommand(query, cnn)
            cmd.Parameters.AddWithValue("@BranchID", BranchID)
            cnn.Open()
            Dim dr As SqlDataReader
            dr = cmd.ExecuteReader()
            Dim LeftButton As Integer = 5
            Dim TopButton As Integer = 5
            While dr.Read

                ' After four buttons the next one starts a new row. Example: the fifth record
                ' resets x to 5 and moves y from 5 to 100.
                If LeftColumn = 4 Then
                    LeftColumn = 0
                    LeftButton = 5
                    TopButton += 95
                End If

                btnB = New Button
                btnB.AutoSize = False
                ' The button's Name keeps the record code, which the click handler reads back.
                btnB.Name = dr("MDCode").ToString
                ' Any other currentLanguage value leaves the caption empty.
                If currentLanguage = "ar-Sa" Then
                    btnB.Text = dr("MName").ToString
                ElseIf currentLanguage = "en-Us" Then
                    btnB.Text = dr("MNameEng").ToString
                End If

                btnB.ForeColor = Color.Navy
                btnB.BackColor = Color.Teal
                Dim converter As New ColorConverter()
                ' A non-blank value that is not a color name makes the conversion throw. The Catch
                ' then reports it, and drawing stops with the buttons added so far left in place.
                If dr("MNotes").ToString.Trim <> "" Then
                    btnB.BackColor = CType(converter.ConvertFromString(dr("MNotes").ToString), Color)
                Else
                    btnB.BackColor = Color.Wheat
                End If
                btnB.Font = New Font("Helvetica Neue W23 for SKY Bd", 16, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                btnB.TextAlign = ContentAlignment.MiddleCenter
                btnB.Size = New Size(160, 90)
                btnB.RightToLeft = RightToLeft.No
                btnB.Location = New Point(LeftButton, TopButton)
                ' Each button is 160 wide, so a step of 165 leaves a 5-pixel gap. The columns sit
                ' at x = 5, 170, 335 and 500.
                LeftButton = LeftButton + 165
                btnB.FlatStyle = FlatStyle.Popup
                btnB.Cursor = Cursors.Hand
                AddHandler btnB.Click, AddressOf DoubleClickRooms
                Panel2.Controls.Add(btnB)
                LeftColumn = LeftColumn + 1

            End While
            dr.Close()
            End Using


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub DoubleClickRooms(sender As Object, e As EventArgs)
        Dim Btn As New Button
        Btn = DirectCast(sender, Button)


        ' The caller reads these shared values after the form closes.
        DepartmentID = Btn.Name

        DepartmentName = Btn.Text
        Me.Close()

    End Sub

    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint

    End Sub
End Class
