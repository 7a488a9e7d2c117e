' Builds a two-level picker for favorite items. Loading the form first places one button per item
' group that has favorite items in Panel1, then fills Panel2 with that first group's favorite
' items. Clicking a group button re-highlights it and rebuilds Panel2 for that group. Clicking an
' item stores its ItemID in ItemNo and closes the form. GrNo carries the first group's code from
' GroupItemsPlan to the first ClickItems call, so GroupItemsPlan must run first.
Imports System.Data.SqlClient
Imports Classes

Public Class FrmItemsMap

    Dim ClsPer As New ClsPermissions
    Dim Tolnits As New ToolTip
    Dim Clsmain As New ClsClasses
    Dim TbG As New DataTable
    Dim AdG As SqlDataAdapter
    Dim cmdG As SqlCommandBuilder
    ''' <summary>
    ''' Holds the ItemID of the item button that was clicked; it stays empty if the form is closed
    ''' any other way.
    ''' </summary>
    Public ItemNo As String = ""
    Dim GrNo As String = ""

    Private Sub FrmItemsMap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GroupItemsPlan()
        ClickItems(sender, e)
    End Sub
    ''' <summary>
    ''' Resets every control in Panel1 to Wheat so that only the newly clicked group keeps the
    ''' GreenYellow highlight.
    ''' </summary>
    Public Sub ColorButton()
        For Each ctrl As Control In Me.Controls 'Loop and check controls
            If TypeOf ctrl Is Panel Then 'if its panel then loop again and check text boxes
                If ctrl.Name = "Panel1" Then
                    For Each tb As Control In ctrl.Controls 'Loop through all control in control.
                        With tb
                            .BackColor = Color.Wheat
                        End With
                    Next
                End If

            End If
        Next
    End Sub

    ''' <summary>
    ''' Enter is turned into Tab to move focus. No value is returned, so the function yields False
    ''' and every key still goes through normal processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function

    ''' <summary>
    ''' Group codes come from MainData rows with MFrmValue 2 that appear as MDCodeGroup on at least
    ''' one favorite item.
    ''' </summary>
    Private Sub GroupItemsPlan()
        Dim MyString As String = ""
        AdG = New SqlDataAdapter("Select MName,MDCode,MNotes from MainData where  MFrmValue=2 and MDCode in (Select  MDCodeGroup from Items Where FavoritesItems='True')", SqlConstring)
        cmdG = New SqlCommandBuilder(AdG)
        TbG.Clear()
        AdG.Fill(TbG)
        ' Xtp is the vertical offset and XtpL the horizontal one. After 15 buttons the row wraps
        ' down 62 pixels, so the 16th button sits at (4, 65).
        Dim Xtp As Integer = 3
        Dim XtpL As Integer = 3
        Dim Y As Integer = 0
        For I As Integer = 0 To TbG.Rows.Count - 1
            If Y = 15 Then
                Y = 0
                Xtp += 62
                XtpL = 3
            End If
            Dim Btn As New Button
            Btn.AutoSize = False
            Btn.Size = New Point(118, 47)
            Btn.Name = TbG.Rows(I)("MDCode").ToString
            If currentLanguage = "ar-Sa" Then
                Btn.Text = TbG.Rows(I)("MName").ToString
            ElseIf currentLanguage = "en-Us" Then
                Btn.Text = TbG.Rows(I)("MName").ToString
            End If
            Btn.ForeColor = Color.Black
            Btn.Font = New Font("Tahoma", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            Btn.TextAlign = ContentAlignment.MiddleCenter
            Btn.RightToLeft = RightToLeft.No
            Btn.Location = New System.Drawing.Point(XtpL + 1, Xtp)
            XtpL += 119
            Dim col As New ColorConverter
            Btn.BackColor = Color.Wheat
            Btn.FlatStyle = FlatStyle.Popup
            Btn.Cursor = Cursors.Hand
            AddHandler Btn.Click, AddressOf ClickItems
            Panel1.Controls.Add(Btn)
            ' The first group starts out highlighted, and its code is left in GrNo for the initial
            ' ClickItems call from Load.
            If I = 0 Then
                GrNo = Btn.Name
                Btn.BackColor = Color.GreenYellow
            End If
            Y += 1
        Next
    End Sub

    ''' <summary>
    ''' Serves both the Load call and group-button clicks. The button's Name carries the group code.
    ''' </summary>
    Private Sub ClickItems(sender As Object, e As EventArgs)
        Try
            Panel2.Controls.Clear()
            Dim MyString As String = ""
            Dim MGroup As String = ""
            Try
                Dim Fbtn As New Button
                ' On Load the sender is the form, not a button, so the pending GrNo is used once
                ' and then cleared. If there are no groups, the cast fails here and is swallowed,
                ' leaving MGroup empty.
                If GrNo <> "" Then
                    MGroup = GrNo
                    GrNo = ""
                Else
                    ColorButton()
                    Fbtn = CType(sender, Button)
                    MGroup = Fbtn.Name
                    Fbtn.BackColor = Color.GreenYellow
                End If
            Catch ex As Exception
            End Try

            Dim Btn As Button
            Using Cn As New SqlConnection
            Cn.ConnectionString = SqlConstring
            Dim CmdSel As New SqlCommand("Select ItemName,ItemID,Images from Items where  MDCodeGroup=@MGroup and FavoritesItems='True' Order By ItemID ", Cn)
            CmdSel.Parameters.AddWithValue("@MGroup", MGroup)
            Cn.Open()
            Dim DR As SqlDataReader = CmdSel.ExecuteReader
            ' Items fill columns: 11 buttons per column, 48 pixels apart vertically. The next
            ' column starts 119 pixels to the right, so the 12th item lands at (123, 3).
            Dim Xtp As Integer = 3
            Dim Ytp As Integer = 3
            Dim X As Integer = 0
            While DR.Read
                If X = 11 Then
                    X = 0
                    Ytp = 3
                    Xtp += 119
                End If
                Btn = New Button
                Btn.AutoSize = False
                Btn.Name = DR("ItemID").ToString
                Btn.Text = DR("ItemName").ToString
                Btn.ForeColor = Color.Navy
                Btn.BackColor = Color.Transparent
                Btn.Font = New Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point, Byte.Parse(0))
                Btn.TextAlign = ContentAlignment.MiddleCenter
                Btn.Size = New System.Drawing.Point(118, 47)
                Btn.RightToLeft = RightToLeft.No
                Btn.Location = New Point(Xtp + 1, Ytp)
                Try
                    ' The Images column holds a color name for the button. An empty value gives
                    ' White, and a value that cannot be converted leaves the button Transparent.
                    If DR("Images").ToString = "" Then
                        Btn.BackColor = Color.White
                    Else
                        Dim col As New ColorConverter
                        Btn.BackColor = col.ConvertFromString(DR("Images").ToString)
                    End If
                Catch ex As Exception
                End Try
                Ytp += 48
                Btn.FlatStyle = FlatStyle.Popup
                Btn.Cursor = Cursors.Hand
                AddHandler Btn.Click, AddressOf DoubleClickItems
                Btn.ImageAlign = ContentAlignment.TopCenter
                Panel2.Controls.Add(Btn)
                X += 1
            End While
            DR.Close()
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on a single click despite its name. It takes the ItemID from the button's Name.
    ''' </summary>
    Private Sub DoubleClickItems(sender As Object, e As EventArgs)
        Dim Btn As New Button
        Btn = CType(sender, Button)
        ItemNo = Btn.Name
        Me.Close()
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

End Class
