Imports System.Data
Imports System.Data.SqlClient
Imports Classes.ClsMain
Imports Classes.ClsMain.Temptables
Imports Classes.ClsBasic
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Math
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem

Partial Public Class FrmPermissionsUsers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the user's UserDataPermission row for the chosen branch inside one transaction. The
    ''' delete comes first, then the insert from the form's fields, so a save leaves at most one row
    ''' per user and branch. An error in either step rolls both back and shows its message. An error
    ''' while opening the connection is swallowed by the outer Try with nothing shown.
    ''' </summary>
    Sub INSERTPERMISSIONUSERS()
        Try
            Dim Con As New SqlConnection
            Con.ConnectionString = SqlConstring
            Con.Open()
            Dim Com As New SqlCommand
            Dim Tran As SqlTransaction
            Com.Connection = Con
            Tran = Con.BeginTransaction
            Com.Transaction = Tran
            Com.CommandType = CommandType.Text
            Try
                Com.Parameters.Clear()
                ' The delete runs whatever the character check below returns.
                Com.CommandText = "Delete from UserDataPermission where UserID=@UserID and BranchID=@BranchID"
                Com.Parameters.AddWithValue("@UserID", TxtUserNo.Text)
                Com.Parameters.AddWithValue("@BranchID", CmbBranchName.SelectedValue)
                Dim IDNum As Integer = Com.ExecuteNonQuery

                ' When CheckForAlphaCharacters returns True for the permission text, nothing is
                ' inserted. The delete above is still committed, so the user is left with no row
                ' for this branch.
                If CheckForAlphaCharacters(TxtPermssisonString.Text) = False Then


                    Com.CommandType = CommandType.Text
                    ' The command object is reused, so the delete's two parameters must be cleared
                    ' before the eleven insert parameters are added.
                    Com.Parameters.Clear()

                    Com.CommandText = "INSERT INTO [dbo].[UserDataPermission]([UserID],[BranchID],[PermssisonString],[SalesmanID],[PermssisonStringAcc],[CostCenterID],[WareHouseID],[CashierID],[BranchFromID],[WarehouseFromID],[UserGroupID])" & "VALUES(@UserID,@BranchID,@PermssisonString,@SalesmanID,@PermssisonStringAcc,@CostCenterID,@WareHouseID,@CashierID,@BranchFromID,@WarehouseFromID,@UserGroupID)"

                    ' Parameters are added by name but filled by index below, so indexes 0 to 10
                    ' must keep this order to match the VALUES list.
                    Com.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@PermssisonString", SqlDbType.NText).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@SalesmanID", SqlDbType.Int).Direction = ParameterDirection.Input

                    Com.Parameters.Add("@PermssisonStringAcc", SqlDbType.NText).Direction = ParameterDirection.Input

                    Com.Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@WareHouseID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@BranchFromID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@WarehouseFromID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters.Add("@UserGroupID", SqlDbType.Int).Direction = ParameterDirection.Input


                    ' CType raises on a non-numeric user number; the Catch then rolls back the
                    ' delete as well.
                    Com.Parameters(0).Value = CType(TxtUserNo.Text, Integer)
                    Com.Parameters(1).Value = CmbBranchName.SelectedValue
                    ' An empty permission text is stored as the literal with 1 in every position,
                    ' not as an empty string.
                    If TxtPermssisonString.Text = "" Then
                        Com.Parameters(2).Value = ("1111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111")
                    Else
                        Com.Parameters(2).Value = TxtPermssisonString.Text
                    End If
                    Com.Parameters(3).Value = CmbNameSalesman.SelectedValue
                    ' PermissionStringAcc is the comma-separated list of account-tree node names
                    ' that SetTreePerAcc splits when the user is shown again; it is stored
                    ' unchanged.
                    Com.Parameters(4).Value = PermissionStringAcc
                    Com.Parameters(5).Value = CmbCostCenter.SelectedValue
                    Com.Parameters(6).Value = CmbWarehouseNAme.SelectedValue
                    Com.Parameters(7).Value = CmbFund.SelectedValue
                    Com.Parameters(8).Value = CmbTransferBranch.SelectedValue
                    Com.Parameters(9).Value = CmbTransferWarehouse.SelectedValue

                    Com.Parameters(10).Value = CmbGroupName.SelectedValue
                    IDNum = Com.ExecuteNonQuery()

                End If

                ' One commit covers both the delete and any insert.
                Tran.Commit()
            Catch ex As Exception
                Tran.Rollback()
                MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
            End Try
            Com.Dispose()
            Con.Close()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Does the same delete-then-insert per user and branch for UserDataPermissionHR. Here the
    ''' insert goes through the stored procedure Insert_UsersDataPermissionHR with three parameters.
    ''' Tran is tested for Nothing before rollback because the failure can come before
    ''' BeginTransaction, and the Finally closes the connection on every path.
    ''' </summary>
    Sub INSERTPERMISSIONUSERSHR()
        Dim Con As New SqlConnection
        Dim Com As New SqlCommand
        Dim Tran As SqlTransaction = Nothing
        Try
            Con.ConnectionString = SqlConstring
            Con.Open()
            Com.Connection = Con
            Tran = Con.BeginTransaction
            Com.Transaction = Tran
            Com.CommandType = CommandType.Text
            Com.Parameters.Clear()
            Com.CommandText = "Delete from UserDataPermissionHR where UserID=@UserID and BranchID=@BranchID"
            Com.Parameters.AddWithValue("@UserID", TxtUserNo.Text)
            Com.Parameters.AddWithValue("@BranchID", CmbBranchName.SelectedValue)
            Dim IDNum As Integer = Com.ExecuteNonQuery
            If CheckForAlphaCharactersHr(TxtPermssisonStringHr.Text) = False Then
                ' With StoredProcedure, CommandText is taken as the procedure's name, not as SQL
                ' text.
                Com.CommandType = CommandType.StoredProcedure
                Com.Parameters.Clear()
                Com.CommandText = "Insert_UsersDataPermissionHR"
                Com.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
                Com.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                Com.Parameters.Add("@PermssisonString", SqlDbType.NText).Direction = ParameterDirection.Input

                Com.Parameters(0).Value = CType(TxtUserNo.Text, Integer)
                Com.Parameters(1).Value = CmbBranchName.SelectedValue
                ' An empty HR text is stored as an all-ones literal, which is shorter than the
                ' main one.
                If TxtPermssisonStringHr.Text = "" Then
                    Com.Parameters(2).Value = ("111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111111")
                Else
                    Com.Parameters(2).Value = TxtPermssisonStringHr.Text
                End If
                IDNum = Com.ExecuteNonQuery()

            End If
            Tran.Commit()
        Catch ex As Exception
            If Tran IsNot Nothing Then Tran.Rollback()
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        Finally
            Com.Dispose()
            Con.Close()
        End Try
    End Sub

    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        BTNUPDATERECORD()
    End Sub
    ''' <summary>
    ''' Enters edit mode only for a loaded user. The signed-in PermissionString must hold position
    ''' 581 as ClsPer.HasPermission reads it; otherwise a confirmed PIN from FrmConfimPasswordPIN is
    ''' required, and a P of 0 there cancels. The data is then reloaded through ShowDataSuper before
    ''' focus goes to the name box.
    ''' </summary>
    Sub BTNUPDATERECORD()
        If TxtUserNo.Text = "" Then
            MessageBox.Show(GetMsg("SelectEditN"), GetMsg("HeaderRepN"))
            Exit Sub
        End If
        If Not ClsPer.HasPermission(PermissionString, 581) Then
            Dim Frm As New Classes.FrmConfimPasswordPIN
            Frm.ShowDialog()
            If Frm.P = 0 Then
                Exit Sub
            End If
        End If
        X = True
        BtnEnableFalse()
        ShowDataSuper()
        TxtUserArb.Focus()
    End Sub
    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()
    End Sub
    ''' <summary>
    ''' Drops unsaved edits by re-enabling the buttons and reloading the user chosen in LisBSearch
    ''' from the database. Through ShowGroupUsers this also redraws all three permission trees.
    ''' </summary>
    Sub BTNUNDORECORD()
        BTNENABLEDTRUE()
        TxtUserNo.ReadOnly = True
        ShowGroupUsers(LisBSearch.SelectedValue)
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub


    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        DELETEDRECORD()
    End Sub

    ''' <summary>
    ''' Form-wide shortcuts: Enter moves on as Tab does, F2 adds, F3 edits, F4 prints, F5 saves, F6
    ''' undoes, F8 deletes and Esc exits. Each one runs only while its button is enabled, so a key
    ''' can't do what the screen's state has disabled. Returning False passes every key on to normal
    ''' handling as well.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        If keyData = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
        If keyData = Keys.F8 Then
            If BtnDelete.Enabled Then
                DELETEDRECORD()
            Else

            End If
        End If

        'الطباعه
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled Then
                BTNPRINTED()
            Else

            End If
        End If

        If keyData = Keys.F2 Then
            If BtnNew.Enabled Then
                BTNADDRECORD()
            Else

            End If
        End If
        If keyData = Keys.F6 Then
            If BtnUndo.Enabled Then
                BTNUNDORECORD()
            Else

            End If
        End If
        If keyData = Keys.F3 Then
            If BtnEdit.Enabled Then
                BTNUPDATERECORD()
            Else

            End If
        End If
        If keyData = Keys.F5 Then
            If BtnSave.Enabled Then
                BTNSAVEANDUPDATERECORD()
            Else

            End If
        End If
        If keyData = Keys.Escape Then
            If BtnExit.Enabled Then
                Me.Close()
            Else

            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Deletes only after four gates in order: a loaded user number, GetCount5 over UsersData with
    ''' TypeUser 0 and this UserID returning 0, a Yes to the question, and then permission 581 or a
    ''' confirmed PIN. Answering No or cancelling the PIN exits with no message.
    ''' </summary>
    Sub DELETEDRECORD()


        If TxtUserNo.Text = "" Then
            MessageBox.Show(GetMsg("SelectDeleteN"), GetMsg("HeaderRepN"))
            Exit Sub
        End If
        If GetCount5("UsersData", "TypeUser", 0, "UserID", TxtUserNo.Text) = 0 Then

            Dim Myvaluer As String
            Myvaluer = MessageBox.Show(GetMsg("DeleteN"), GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
            If Myvaluer = vbYes Then
                If Not ClsPer.HasPermission(PermissionString, 581) Then
                    Dim Frm As New Classes.FrmConfimPasswordPIN
                    Frm.ShowDialog()
                    If Frm.P = 0 Then
                        Exit Sub
                    End If
                End If
                Dim con As New SqlClient.SqlConnection

                con.ConnectionString = SqlConstring
                con.Open()
                Dim com As New SqlClient.SqlCommand
                com.Connection = con
                com.CommandType = CommandType.Text

                ' تفادى الاخطاء
                Try
                    com.CommandText = "Delete from dbo.UsersData   where  UserID =@UserID"
                    com.Parameters.AddWithValue("@UserID", TxtUserNo.Text)
                    ' This X is a local count of deleted rows; it hides the X that BTNUPDATERECORD
                    ' sets.
                    Dim X = com.ExecuteNonQuery()
                    ' The transfer log entry is written before the row count is checked, so it is
                    ' written even when X is 0.
                    SaveAllTransfer("حذف مستخدم", 6, 2, TxtUserNo.Text, 0)
                    If X > 0 Then

                        ' The user list is searched again only when a row was actually deleted.
                        SearhUser()

                    End If
                Catch ex As Exception

                    ' Any error in the delete or the log shows the not-deleted message; the
                    ' connection is still closed after the Try.
                    MessageBox.Show(GetMsg("NotDeleteN"), GetMsg("HeaderRepN"))
                End Try
                com.Dispose()
                con.Close()
            Else
                Exit Sub
            End If

        Else
            'Show no delete allow massage 
            MessageBox.Show(GetMsg("NotDeleteN"), GetMsg("HeaderRepN"))
        End If

    End Sub
    ''' <summary>
    ''' Loads one user into the form and then refreshes everything that depends on it. The order
    ''' matters: ShowUsersDetail and ShowUsersDetailHR read TxtUserNo, which is set here first.
    ''' ShowPer, ShowPerHr and AssignPermissionAcc then read the texts those two loaded.
    ''' </summary>
    Function ShowGroupUsers(ValueID As String)
        Dim Con As New SqlConnection
        Try
            TxtPassword.PasswordChar = "*"
            TxtConfirmPassword.PasswordChar = "*"
            TxtPassEdit.PasswordChar = "*"
            SetThisFormPermissions()

            Con.ConnectionString = SqlConstring

            Dim Com As New SqlCommand
            Com.Connection = Con
            Con.Open()
            Com.CommandText = "select * from UsersData where UserID=@UserID "
            Com.Parameters.AddWithValue("@UserID", ValueID)
            Dim ReadData As SqlDataReader = Com.ExecuteReader
            If ReadData.Read Then
                'Show Data 
                TxtID.Text = ReadData("UID").ToString
                TxtUserNo.Text = ReadData("UserID").ToString
                TxtUserArb.Text = ReadData("UserName").ToString
                TxtPassword.Text = Classes.ClsEncr_Descr.Decrypt(ReadData("UserPassword").ToString)
                ' Both password boxes are filled from the same stored value, so they match until
                ' the user edits one.
                TxtConfirmPassword.Text = Classes.ClsEncr_Descr.Decrypt(ReadData("UserPassword").ToString)
                TxtPassEdit.Text = Classes.ClsEncr_Descr.Decrypt(ReadData("UserDocPassword").ToString)

                TxtMoibleNo.Text = ReadData("UserMobileNo").ToString
                TxtDiscountCash.Text = ReadData("DiscountCash").ToString
                TxtDiscountCredit.Text = ReadData("DiscountCredit").ToString
                TxtNotes.Text = ReadData("Notes").ToString
                TxtType.Text = ReadData("TypeUser").ToString

                ' NoActive's text is converted to Boolean: True selects index 1 and False index 0.
                ' A NULL gives empty text, which fails the conversion and ends in the Catch with
                ' its message.
                If ReadData("NoActive").ToString Then
                    CmbStats.SelectedIndex = 1
                Else
                    CmbStats.SelectedIndex = 0
                End If
                ' Val turns empty or NULL minutes into 0.
                TxtMinNo.Text = Val(ReadData("MinuteWait").ToString)

                ' Browse is shown only for a TypeUser other than 0.
                If Val(TxtType.Text) = 0 Then
                    BtnBrowse.Visible = False
                Else
                    BtnBrowse.Visible = True
                End If
            End If
            ReadData.Close()
            Com.Dispose()
            Con.Close()
            ' The detail loaders still run when no user row was found, and they then use whatever
            ' TxtUserNo held before. Each one opens its own connection.
            ShowUsersDetail()
            ShowUsersDetailHR()
            ShowDataSuper()
            ShowPer()
            ShowPerHr()
            AssignPermissionAcc(PermissionStringAcc)

        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        Finally
            ' Close runs again on the error path; closing an already closed SqlConnection does no
            ' harm.
            Con.Close()
        End Try

    End Function
    ''' <summary>
    ''' Reads the UserDataPermission row for the branch combo and TxtUserNo. With a row, the
    ''' permission text passes through GetLengthPer and the combos take their stored IDs. Without a
    ''' row, the text becomes an all-zeros literal and every combo is set to 0, so the trees come
    ''' out unchecked.
    ''' </summary>
    Function ShowUsersDetail()
        Dim Con As New SqlConnection
        Try
            Con.ConnectionString = SqlConstring

            Dim Com As New SqlCommand
            Com.Connection = Con
            Con.Open()
            Com.CommandText = "select * from UserDataPermission where BranchID=@BranchID  and UserID=@UserID"
            Com.Parameters.AddWithValue("@BranchID", CmbBranchName.SelectedValue)
            Com.Parameters.AddWithValue("@UserID", TxtUserNo.Text)
            Dim ReadData As SqlDataReader = Com.ExecuteReader
            If ReadData.Read Then
                'User Permmison
                TxtPermssisonString.Text = GetLengthPer(ReadData("PermssisonString").ToString)
                PermissionStringAcc = ReadData("PermssisonStringAcc").ToString
                ' Val turns a NULL column into 0, the same value the no-row branch sets.
                CmbNameSalesman.SelectedValue = Val(ReadData("SalesmanID").ToString)
                CmbWarehouseNAme.SelectedValue = Val(ReadData("WareHouseID").ToString)
                CmbCostCenter.SelectedValue = Val(ReadData("CostCenterID").ToString)
                CmbFund.SelectedValue = Val(ReadData("CashierID").ToString)
                CmbTransferBranch.SelectedValue = Val(ReadData("BranchFromID").ToString)
                ' WarehouseTransfer is called after the transfer branch is set and before the
                ' transfer warehouse is set; keep that order.
                WarehouseTransfer()
                CmbTransferWarehouse.SelectedValue = Val(ReadData("WarehouseFromID").ToString)
                CmbGroupName.SelectedValue = Val(ReadData("UserGroupID").ToString)


            Else
                TxtPermssisonString.Text = "0000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000"


                CmbCostCenter.SelectedValue = 0
                CmbWarehouseNAme.SelectedValue = 0
                CmbNameSalesman.SelectedValue = 0
                CmbFund.SelectedValue = 0
                CmbTransferBranch.SelectedValue = 0
                CmbTransferWarehouse.SelectedValue = 0
                CmbGroupName.SelectedValue = 0


            End If
            ReadData.Close()
            Com.Dispose()
            Con.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
        Finally
            Con.Close()
        End Try

    End Function

    ''' <summary>
    ''' Does what ShowUsersDetail does for UserDataPermissionHR, but only for the permission text.
    ''' An error is swallowed silently and leaves the HR text as it was.
    ''' </summary>
    Function ShowUsersDetailHR()
        Try
            Dim Con As New SqlConnection
            Con.ConnectionString = SqlConstring

            Dim Com As New SqlCommand
            Com.Connection = Con
            Con.Open()
            Com.CommandText = "Select * from UserDataPermissionHR where BranchID=@BranchID  and UserID=@UserID"
            Com.Parameters.AddWithValue("@BranchID", CmbBranchName.SelectedValue)
            Com.Parameters.AddWithValue("@UserID", TxtUserNo.Text)
            Dim ReadData As SqlDataReader = Com.ExecuteReader
            If ReadData.Read Then
                'User Permmison
                TxtPermssisonStringHr.Text = GetLengthPerHr(ReadData("PermssisonString").ToString)

            Else
                TxtPermssisonStringHr.Text = "0000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000000"

            End If
            ReadData.Close()
            Com.Dispose()
            Con.Close()

        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' Checks the first tree from the permission text. An empty text is replaced by zeros of
    ''' ClsPer.PermissionStringLength, so every box comes out unchecked.
    ''' </summary>
    Sub ShowPer()
        Try
            If TxtPermssisonString.Text <> "" Then
                AssignPermission(TxtPermssisonString.Text)
            Else
                AssignPermission("0".PadLeft(ClsPer.PermissionStringLength, "0"))

            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Does the same for the HR tree, using ClsPer.PermissionStringLengthHR for the empty case.
    ''' </summary>
    Sub ShowPerHr()
        Try
            If TxtPermssisonStringHr.Text <> "" Then
                AssignPermissionHr(TxtPermssisonStringHr.Text)
            Else
                AssignPermissionHr("0".PadLeft(ClsPer.PermissionStringLengthHR, "0"))

            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' The root nodes are never set themselves; SetTreePer sets only their descendants.
    ''' </summary>
    Private Sub AssignPermission(ByVal PermissionString As String)
        For Each Nod As TreeNode In TreeView1.Nodes
            SetTreePer(Nod, PermissionString)

        Next
    End Sub
    Private Sub AssignPermissionHr(ByVal PermissionString As String)
        For Each Nod As TreeNode In TreeView2.Nodes
            SetTreePerHr(Nod, PermissionString)

        Next
    End Sub
    Private Sub AssignPermissionAcc(ByVal PermissionString As String)
        For Each Nod As TreeNode In TreeViewAccount.Nodes
            SetTreePerAcc(Nod, PermissionStringAcc)

        Next
    End Sub


    ''' <summary>
    ''' Each child's PermissionNum is a 1-based position in the string: a 0 there unchecks the node
    ''' and any other digit checks it. For example, a name whose text from the fifth character on is
    ''' 12 reads character 12. Children are recursed only when their number is above 0, so a node
    ''' without a number keeps its whole subtree from being set. A position past the end raises, and
    ''' the Catch ends the walk at that level.
    ''' </summary>
    Private Sub SetTreePer(ByVal nod As TreeNode, ByVal PermissionString As String)
        Try
            For Each chNod As TreeNode In nod.Nodes
                Dim PerNum As Integer
                PerNum = PermissionNum(chNod)
                If PerNum > 0 Then
                    If CInt(Mid$(PermissionString, PerNum, 1)) = 0 Then
                        chNod.Checked = False
                    Else
                        chNod.Checked = True
                    End If
                    SetTreePer(chNod, PermissionString)
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Uses the same position rule as SetTreePer, applied to the HR string.
    ''' </summary>
    Private Sub SetTreePerHr(ByVal nod As TreeNode, ByVal PermissionString As String)
        Try
            For Each chNod As TreeNode In nod.Nodes
                Dim PerNum As Integer
                PerNum = PermissionNum(chNod)
                If PerNum > 0 Then
                    If CInt(Mid$(PermissionString, PerNum, 1)) = 0 Then
                        chNod.Checked = False
                    Else
                        chNod.Checked = True
                    End If
                    SetTreePerHr(chNod, PermissionString)
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Unchecks each node, then checks it when its Name equals one item of the comma-split account
    ''' string. For example, "A1,B2" checks the nodes named A1 and B2. The walk goes into every
    ''' child, whatever its state.
    ''' </summary>
    Private Sub SetTreePerAcc(ByVal nod As TreeNode, ByVal PermissionStringR As String)
        Try
            For Each chNod As TreeNode In nod.Nodes

                If PermissionStringR = "" Then
                    chNod.Checked = False
                Else
                    chNod.Checked = False
                    Dim resulta As System.Array
                    Dim i As Integer
                    resulta = PermissionStringAcc.Split(",")
                    For i = 0 To resulta.Length - 1
                        If chNod.Name = resulta(i) Then
                            chNod.Checked = True
                        End If
                    Next

                End If
                SetTreePerAcc(chNod, PermissionStringR)

            Next
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Reads the node name from its fifth character on as the number. If that text isn't numeric,
    ''' the error is swallowed and the function returns its default 0, which the callers treat as
    ''' having no position.
    ''' </summary>
    Private Function PermissionNum(ByVal Nod As TreeNode) As Integer
        Try
            PermissionNum = Mid$(Nod.Name, 5)
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Writes one node's checked state back into TxtPermssisonString at the node's position, 1 for
    ''' checked and 0 for unchecked. An empty text is first padded to ClsPer.PermissionStringLength
    ''' zeros.
    ''' </summary>
    Private Sub SetPerStr(ByVal nod As TreeNode)
        Try
            Dim PerNum As Integer
            PerNum = PermissionNum(nod)
            If PerNum > 0 Then
                Dim ModNum As Integer
                ModNum = PermissionNum(nod)
                Dim PerChecked As Integer
                PerChecked = 0
                If nod.Checked Then
                    PerChecked = 1
                End If
                Dim PermissionString As String
                PermissionString = TxtPermssisonString.Text
                If PermissionString = "" Then
                    PermissionString = "0".PadLeft(ClsPer.PermissionStringLength, "0")
                End If
                ' The text is rewritten only when the digit differs; a position past the end makes
                ' CInt raise, and the Catch leaves the text unchanged.
                If CInt(PerChecked) <> CInt(Mid$(PermissionString, ModNum, 1)) Then

                    Dim NewPermissionstring As String
                    ' Splices one digit in and keeps the length: position 3 checked in "0000"
                    ' gives "00" & "1" & "0", which is "0010".
                    NewPermissionstring = Mid$(PermissionString, 1, ModNum - 1) & PerChecked.ToString & Mid$(PermissionString, ModNum + 1)
                    TxtPermssisonString.Text = NewPermissionstring
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

End Class
