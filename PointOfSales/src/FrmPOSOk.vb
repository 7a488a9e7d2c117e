' Builds a panel with one button per employee of the current branch whose Active column is 0,
' using rows from ViewEmployessStatus, and lets the user pick one. Clicking an employee button
' stores that button's EmployeeCode in EmpID, highlights it, and enables the printer buttons
' allowed by the "TypePrint" registry value. A printer button sets PrinterBar and sets Undo to "1"
' before closing. Escape or BtnUndo sets Undo to "0" before closing. EmpID, PrinterBar and Undo
' are the values this form leaves behind.
Imports System.Data.SqlClient
Public Class FrmPOSOk
    Dim Clsmain As New Classes.ClsClasses
    Dim TbS As New DataTable
    Dim AdS As SqlDataAdapter
    Dim cmdS As SqlCommandBuilder
    Private Sub FrmPOSOk_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        EmpPlan()
    End Sub

    Private Sub EmpPlan()
        Dim ButtonX As Button
        ' Buttons are 120 wide and 65 high, and rows step down by 70, which leaves a 5-pixel gap
        ' between rows.
        Dim HI As Short = 65, WI As Short = 120
        Dim TiX As String = ""
        AdS = New SqlDataAdapter("SELECT EmployeeCode,EmployeeNameA,EmployeeNameE FROM ViewEmployessStatus where Active=0 and BranchID=@BranchID", SqlConstring)
        AdS.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
        cmdS = New SqlCommandBuilder(AdS)
        ' Clearing first keeps rows from an earlier load from being added to again on a repeat
        ' Fill.
        TbS.Clear()
        AdS.Fill(TbS)
        Dim vlX As Integer = 2
        Dim vlY As Integer = 2
        Dim vltop As Integer = 2
        ' Hpackty counts the buttons placed in the current row, so each row holds three buttons.
        Dim Hpackty As Short = 0
        For i As Integer = 0 To TbS.Rows.Count - 1
            ' For example, the fourth employee (i = 3) starts a new row at x = 2, y = 72. Within a
            ' row, x runs 2, 127, 252.
            If Hpackty = 3 Then
                vltop = vltop + 70
                vlY = 2
                Hpackty = 0
            End If
            ButtonX = New Button()
            ButtonX.AutoSize = False
            ButtonX.Size = New System.Drawing.Point(WI, HI)
            ' The button name carries EmployeeCode so that ClickEmployee can read it back from the
            ' sender.
            ButtonX.Name = TbS.Rows(i)("EmployeeCode").ToString
            ' If currentLanguage matches neither value, the button is added with no text.
            If currentLanguage = "ar-Sa" Then
                ButtonX.Text = TbS.Rows(i)("EmployeeNameA").ToString
            ElseIf currentLanguage = "en-Us" Then
                ButtonX.Text = TbS.Rows(i)("EmployeeNameE").ToString
            End If
            ButtonX.ForeColor = Color.Navy
            ButtonX.Font = New Font("Helvetica Neue W23 for SKY Bd", 12, FontStyle.Bold, GraphicsUnit.Point, 0)
            ButtonX.TextAlign = ContentAlignment.MiddleCenter
            ButtonX.RightToLeft = RightToLeft.No
            ButtonX.Location = New System.Drawing.Point(vlY, vltop)
            vlY = vlY + (WI + 5)
            ButtonX.BackColor = Color.Wheat
            ButtonX.FlatStyle = FlatStyle.Popup
            ButtonX.Cursor = Cursors.Hand
            AddHandler ButtonX.Click, AddressOf ClickEmployee
            Panel1.Controls.Add(ButtonX)
            Hpackty = Hpackty + 1
        Next
    End Sub

    ''' <summary>
    ''' Resets every control in Panel1 to Wheat, so only the most recently clicked button stays
    ''' GreenYellow.
    ''' </summary>
    Sub ColorButton()
        For Each ctr As Control In Me.Controls
            If TypeOf ctr Is Panel Then
                If ctr.Name = "Panel1" Then
                    For Each Cn As Control In ctr.Controls
                        With Cn
                            .BackColor = Color.Wheat
                        End With
                    Next
                End If
            End If
        Next
    End Sub
    Private Sub ClickEmployee(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ColorButton()
            Dim currentButtonName As String = ""
            Dim currentButton As System.Windows.Forms.Button = New System.Windows.Forms.Button()
            currentButton = CType(sender, System.Windows.Forms.Button)
            currentButtonName = currentButton.Name
            EmpID = currentButtonName
            currentButton.BackColor = Color.GreenYellow
            ' A value of 0 enables both printer buttons, 1 enables only BtnPrinter1, and 2 enables
            ' only BtnPrinter2. Any other value leaves their Enabled state unchanged.
            Dim TypePrinter As String = Val(Clsmain.GetRegValue(Clsmain.GetApplicationName, "TypePrint"))
            If Val(TypePrinter) = 0 Then
                BtnPrinter1.Enabled = True
                BtnPrinter2.Enabled = True
            ElseIf Val(TypePrinter) = 1 Then
                BtnPrinter1.Enabled = True
                BtnPrinter2.Enabled = False
            ElseIf Val(TypePrinter) = 2 Then
                BtnPrinter1.Enabled = False
                BtnPrinter2.Enabled = True

            End If
        Catch ex As Exception
        End Try
    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, keyData As System.Windows.Forms.Keys) As Boolean
        If keyData = Keys.Escape Then
            ' Undo "0" marks that the form was left without choosing a printer.
            Undo = "0"
            Me.Close()
        End If
    End Function
    Private Sub BtnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUndo.Click
        Undo = "0"
        Me.Close()
    End Sub
    Private Sub BtnPrinter1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrinter1.Click
        ' PrinterBar records which printer button was pressed, and Undo "1" marks that a printer
        ' was chosen.
        PrinterBar = "PrintName"
        Undo = "1"
        Me.Close()
    End Sub

    Private Sub BtnPrinter2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPrinter2.Click
        PrinterBar = "PrintName1"
        Undo = "1"
        Me.Close()
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint
    End Sub
End Class
