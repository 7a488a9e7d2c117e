' Looks up the item whose ID is typed in TxtBarcodeNo and shows its name, group, company and model
' for the current branch, plus a grid of available stock per batch, color and size. On load,
' GetSetting reads the price-decimals setting and formats the price column. Leaving the text box
' runs ShowItems, then ShowAllItems. ShowAllItems works out the price with its added percentage
' and passes it to FillData, which fills the grid. Which name columns are read depends on the
' shared currentLanguage.
Imports System.Data
Imports System.Data.SqlClient
Imports Classes
Public Class FrmShowItemModeNo
    Dim Clsmain As New ClsClasses
    Dim ClsPer As New ClsPermissions
    ''' <summary>
    ''' The form reuses this one DataSet for every lookup, so it is cleared before each fill.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder

    Private Sub FrmShowItemModeNo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Stores the logged-in user's permission string for this branch in the shared
        ' PermissionString.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)

        TxtBarcodeNo.Focus()
        GetSetting()
    End Sub

    Public Sub GetSetting()
        Try
            Dim SqlConnection1 As New SqlClient.SqlConnection
            SqlConnection1.ConnectionString = SqlConstring
            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = SqlConnection1
            SqlConnection1.Open()
            cmd.CommandText = "SELECT PriceDeci,QtyDeci FROM  SettingSystem"
            Dim reader As SqlClient.SqlDataReader
            reader = cmd.ExecuteReader()
            If reader.Read Then
                Price3 = reader("PriceDeci")
                ' The number of decimals is the setting's text length minus 2. For example, "0.00"
                ' has length 4, which gives 2 and the format "N2".
                Price3D = Val(Len(Price3)) - 2
            End If
            cmd.Dispose()
            reader.Close()
            SqlConnection1.Close()
            ' If SettingSystem has no row, Price3D keeps its previous value. Any error here is
            ' ignored and the column keeps its default format.
            DGVINVOICE.Columns("PriceSales").DefaultCellStyle.Format = "N" & Price3D
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TxtBarcodeNo_GotFocus(sender As Object, e As EventArgs) Handles TxtBarcodeNo.GotFocus
        Try
            Clsmain.SetKeyboardLanguage("EN")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TxtBarcodeNo_Leave(sender As Object, e As EventArgs) Handles TxtBarcodeNo.Leave
        ' After each lookup, focus returns to the box with its text selected, so the next scan
        ' replaces it.
        ShowItems()
        TxtBarcodeNo.Focus()
        TxtBarcodeNo.SelectAll()
    End Sub
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Enter Then
            ' Enter becomes Tab, which moves focus out of the box and raises Leave, so pressing
            ' Enter runs the lookup.
            SendKeys.Send("{TAB}")
        End If
        If keyData = Keys.Escape Then
            Close()
        End If
    End Function

    Public Sub ShowItems()
        ' Blank or whitespace-only input does nothing and leaves the previous item on screen.
        If TxtBarcodeNo.Text.Trim = "" Then Exit Sub
        ShowAllItems()
    End Sub

    Public Function ShowAllItems()
        Try
            Dim ItemName = ""
            Dim GName = ""
            Dim Comp = ""
            Dim Model = ""
            ' Only ar-Sa and en-Us set column names. Any other value leaves them empty, the query
            ' fails, and the catch shows the error and leaves the screen unchanged.
            If currentLanguage = "ar-Sa" Then
                ItemName = "ItemName"
                GName = "Groups"
                Comp = "CompName"
                Model = "ModelName"
            ElseIf currentLanguage = "en-Us" Then
                ItemName = "ItemNameEng"
                GName = "GroupsEng"
                Comp = "CompNameEng"
                Model = "ModelNameEng"
            End If
            Dim SqlConnection1 As New SqlClient.SqlConnection
            SqlConnection1.ConnectionString = SqlConstring
            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = SqlConnection1
            SqlConnection1.Open()
            cmd.CommandText = "SELECT ItemID," & ItemName & " as ItemName," & GName & " as Groups," & Comp & " as CompName," & Model & " as ModelName,PriceSales,AmountVan FROM ViewItems WHERE  ItemID =@ItemID and BranchID=@BranchID"
            cmd.Parameters.AddWithValue("@ItemID", TxtBarcodeNo.Text)
            cmd.Parameters.AddWithValue("@BranchID", BranchID)
            Dim reader As SqlClient.SqlDataReader
            reader = cmd.ExecuteReader()
            If reader.Read Then
                LblModelNo.Text = reader("ModelName").ToString
                LblItemName.Text = reader("ItemName").ToString
                LblCompany.Text = reader("CompName").ToString
                LblGroup.Text = reader("Groups").ToString
                ' The price is PriceSales raised by AmountVan percent and rounded to 4 places. For
                ' example, 100 with AmountVan 15 gives 100 + 100*15*0.01 = 115. If no item
                ' matches, the labels and grid keep the previous item.
                FillData(Math.Round(Val(reader("PriceSales").ToString) + (Val(reader("PriceSales").ToString) * Val(reader("AmountVan").ToString) * 0.01), 4))
            End If
            reader.Close()
            SqlConnection1.Close()


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Price arrives as text and is turned back into a Double with CDbl. It then appears as the
    ''' same PriceSales value on every grid row.
    ''' </summary>
    Public Sub FillData(Price As String)
        Dim MNamee As String = ""
        If currentLanguage = "ar-Sa" Then
            MNamee = "MName"
        ElseIf currentLanguage = "en-Us" Then
            MNamee = "MNameEng"
        End If
        ' Sums QuantityAv per batch, color and size. Color names come from MainData rows with
        ' MFrmValue 18, and size names from rows with MFrmValue 19.
        Ad = New SqlDataAdapter("Select BatchNo,(Select " & MNamee & " from MainData where MDCode=Quantity.ColorID and MFrmValue=18) as ColorName,(Select  " & MNamee & " from MainData where MDCode=Quantity.SizeID and MFrmValue=19) as SizeName,sum(QuantityAv) as QuantityAv,@Price as PriceSales from Quantity where  BranchID=@BranchID and ItemID=@ItemID Group By BatchNo,ItemID,BranchID,ColorID,SizeID", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@Price", CDbl(Price))
        Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
        Ad.SelectCommand.Parameters.AddWithValue("@ItemID", TxtBarcodeNo.Text)

        cmd = New SqlCommandBuilder(Ad)
        ' Without Clear, Fill would append the new item's rows to the previous item's rows.
        Tb.Clear()
        Ad.Fill(Tb, "Quantity")
        DGVINVOICE.DataSource = Tb.Tables("Quantity")
    End Sub

    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            ' Sr is renumbered from 1 across all rows whenever rows are added, and the new-row
            ' placeholder is skipped.
            Dim SRNo As Integer = 1
            For Each RowRow As DataGridViewRow In DGVINVOICE.Rows
                If Not RowRow.IsNewRow Then
                    RowRow.Cells("Sr").Value = SRNo
                    SRNo = SRNo + 1
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TxtBarcodeNo_TextChanged(sender As Object, e As EventArgs) Handles TxtBarcodeNo.TextChanged

    End Sub
End Class
