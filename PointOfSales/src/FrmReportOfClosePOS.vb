' Lists the open point-of-sale invoices of the current branch and financial year and lets the user
' close one. Load reads two system settings, fills the car and salesman combos, then builds the
' grid. FillGridSearch queries ViewAllInvoice for rows still marked BookMark='True' with FrmValue
' 9 and TypeOrderPos 3, then appends a separator row and a total row. Closing an invoice runs
' after confirmation: it sets that invoice's BookMark to 'False', may send a text message to the
' customer, and then reloads the grid so the closed invoice drops out.
Imports System.Data.SqlClient
Imports EInvoiceZatca
Imports Classes
Public Class FrmReportOfClosePOS
    Dim Clsmain As New ClsClasses
    Dim Tb As New DataTable
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' Holds the SendSMSCusto setting as text; closeInvoice sends a message only when it equals
    ''' exactly "True".
    ''' </summary>
    Dim SMSSend As String = "False"
    ''' <summary>
    ''' Message passed to SendMobile when an invoice is closed; an empty value skips sending.
    ''' </summary>
    Dim CloseOrder As String = ""

    Private Sub FrmReportOfClosePOS_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SMSSend = Clsmain.GetEnter2("SettingSystem", "SendSMSCusto")
        CloseOrder = Clsmain.GetEnter2("SettingSystem", "CashierUnder")

        ' The combos must be filled before FillGridSearch reads their SelectedValue, where 0 means
        ' no filter.
        FillComboBoxes()
        FillGridSearch()
    End Sub


    Sub FillComboBoxes()
        Dim str As String
        Dim ds As New DataSet

        str = "SELECT NoID,TypeCar + ' | ' + PlantNo as MA,TypeCar + ' | ' + PlantNo as ME FROM CarsData"
        Clsmain.filldataset(Me.CmbCarName, ds, str, "1")
        ' 0 leaves no car chosen, so the first search covers all cars.
        CmbCarName.SelectedValue = 0


        ' Only salesmen of the current branch are offered.
        str = "SELECT SalesManCode,SalName,SalName FROM SalesManInfo where BranchID=" & BranchID & ""

        Clsmain.filldataset(Me.CmbNameSalesman, ds, str, "1")
        CmbNameSalesman.SelectedValue = 0


        ' When the POS has its own salesman, the combo is locked to that salesman, so every search
        ' is restricted to that salesman's invoices.
        If SalesmanPosID <> "0" Then
            CmbNameSalesman.Enabled = False
            CmbNameSalesman.SelectedValue = SalesmanPosID
        End If
    End Sub


    Private Sub FillGridSearch()
        Try

            ' "ar-Sa" picks PCName and "en-Us" picks PCNameEng; the chosen column is aliased
            ' PCName, so the grid column keeps one name in both languages.
            Dim lan As String = ""
            If currentLanguage = "ar-Sa" Then
                lan = "PCName"
            ElseIf currentLanguage = "en-Us" Then
                lan = "PCNameEng"
            End If

            Dim Str As String = ""
            ' Str gathers extra WHERE conditions, each starting with "And", appended after the
            ' branch and year filter; this base part keeps only invoices still bookmarked 'True'.
            Str = Str & "  And BookMark='True' And FrmValue=" & 9 & " and TypeOrderPos=" & 3

            ' The invoice number and mobile go in as parameters, and each is added below only when
            ' its placeholder was appended here, keeping the text and parameters in step.
            If Not TxtInvoiceNo.Text = "" Then
                Str = Str & "  And InvoiceID=@InvoiceID"
            End If

            If CmbCarName.SelectedValue = 0 Then
            Else
                Str = Str & "  And CarID = " & CmbCarName.SelectedValue & ""
            End If
            If CmbNameSalesman.SelectedValue = 0 Then
            Else
                Str = Str & "  And SalesManCode= " & CmbNameSalesman.SelectedValue & ""
            End If
            If Not Me.TxtMobileNo.Text.Trim = "" Then
                ' One @Mobile value is matched against both MobileCustomer and Mobile.
                Str = Str & "  And (MobileCustomer =@Mobile OR Mobile=@Mobile)"
            End If
            ' Casting sorts numerically, so invoice 9 comes before 10, where text order would put
            ' "10" first.
            Str = Str & " Order By Cast(InvoiceID as int)"


            Ad = New SqlClient.SqlDataAdapter("Select InvoiceCode,InvNo as InvoiceID,DateGr,TimeIN," & lan & " As PCName,AddressCustomer,MobileCustomer,NetInv from ViewAllInvoice where BranchID =" & BranchID & " And FinancialID= " & FinancialID & Str & " ", SqlConstring)
            If Not TxtInvoiceNo.Text = "" Then
                Ad.SelectCommand.Parameters.AddWithValue("@InvoiceID", TxtInvoiceNo.Text)
            End If
            If Not Me.TxtMobileNo.Text.Trim = "" Then
                Ad.SelectCommand.Parameters.AddWithValue("@Mobile", TxtMobileNo.Text)
            End If
            cmd = New SqlCommandBuilder(Ad)
            ' Tb is reused by every search, so Clear drops the previous rows, including the old
            ' separator and total rows, before refilling.
            Tb.Clear()
            Ad.Fill(Tb)
            DGVINVOICE.DataSource = Tb


            ' No invoice row is selected after a reload, so closing stays off until CellClick
            ' finds a row with an InvoiceID.
            BtnCloseInvoice.Enabled = False
            ' The separator goes in before the total; its NetInv of 0 leaves the sum unchanged.
            ADDLine()

            ADDTotal()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The "===========" PCName value is the marker RowsAdded stops at; InvoiceID stays null, so
    ''' this row cannot be closed or opened.
    ''' </summary>
    Private Sub ADDLine()
        Try
            Dim NewRowT As DataRow = Tb.NewRow()

            NewRowT("DateGr") = "========"
            NewRowT("PCName") = "==========="
            NewRowT("MobileCustomer") = "======="
            NewRowT("AddressCustomer") = "=========="
            NewRowT("NetInv") = 0

            Tb.Rows.Add(NewRowT)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Walks the bound grid rows, skipping null cells, and adds each value through Val; for
    ''' example, 10.5 and 4.25 plus the separator's 0 give 14.75, rounded to 2 decimals.
    ''' </summary>
    Function SUMTotal(ByVal TN As String, ByVal G As String)
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            If Not IsDBNull(row.Cells(G & "").Value) Then
                TN = Val(row.Cells(G & "").Value) + Val(TN)
            End If
        Next
        Return Math.Round(Val(TN), 2)
    End Function
    Private Sub ADDTotal()
        Try
            Dim NewRowT As DataRow = Tb.NewRow()

            ' The total row carries only a label and NetInv; its empty InvoiceID keeps it out of
            ' closing and opening.
            NewRowT("PCName") = Clsmain.GetMsg("TotalN")
            NewRowT("NetInv") = SUMTotal(0, "NetInv")

            Tb.Rows.Add(NewRowT)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        If Not DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString = "" Then
            BtnCloseInvoice.Enabled = True
        Else
            BtnCloseInvoice.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Renumbers the Sr column from 1 on every add, stopping at the separator so the total row
    ''' stays unnumbered; with three invoices they get 1, 2 and 3.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim i As Integer = 1

            For Each row As DataGridViewRow In DGVINVOICE.Rows
                If row.IsNewRow Then Continue For

                If row.Cells("PCName").Value = "===========" Then
                    Exit For
                End If

                row.Cells("Sr").Value = i
                i = i + 1

            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Escape resets PosNo to "0" and closes; F7 and F9 act only when BtnShow or BtnCloseInvoice is
    ''' enabled, so the keys follow the same row guard as the buttons.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Escape Then
            PosNo = "0"
            Close()
        End If

        If keyData = Keys.F7 Then
            If BtnShow.Enabled Then
                FillGridSearch()
            End If
        End If

        If keyData = Keys.F9 Then
            If BtnCloseInvoice.Enabled Then
                closeInvoice()
            End If
        End If


    End Function
    ''' <summary>
    ''' Opens the selected invoice in the sales invoice form under the same MDI parent; separator
    ''' and total rows have an empty InvoiceID, so nothing opens for them.
    ''' </summary>
    Private Sub DGVINVOICE_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellDoubleClick
        If Not DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString = "" Then
            Dim Frm As New FrmSalesInvoices
            ' The InvoiceID column shows InvNo, and GetInvoiceRef turns it into the value the
            ' invoice form receives.
            Frm.GetTypeAddj("", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString))
            Frm.MdiParent = Me.MdiParent
            Frm.Show()
            Exit Sub
        End If

    End Sub
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch ex As Exception
            Dim msg As String = ex.ToString()
        End Try
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub BtnCloseInvoice_Click(sender As Object, e As EventArgs) Handles BtnCloseInvoice.Click
        closeInvoice()
    End Sub
    Sub closeInvoice()
        ' Any answer other than Yes returns without changing anything.
        Dim msg As String = MessageBox.Show(Clsmain.GetMsg("ConN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

        If msg = vbYes Then

        Else
            Exit Sub
        End If
        ' If the update fails, the error is shown and the message and reload are skipped.
        Try
            UpdateCloseInvoiceOnly()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        ' Runs before FillGridSearch rebinds the grid, because it still reads the mobile number
        ' from the closed row.
        If SMSSend = "True" Then
            If Clsmain.ConnectToInternet Then
                If DGVINVOICE.CurrentRow.Cells("MobileCustomer").Value.ToString <> "" And CloseOrder <> "" Then
                    Clsmain.SendMobile(Clsmain.CheckMobileCustomer(DGVINVOICE.CurrentRow.Cells("MobileCustomer").Value), CloseOrder, "C")
                End If
            End If
        End If

        ' The closed invoice now has BookMark 'False', so the reload no longer lists it.
        FillGridSearch()

    End Sub
    ''' <summary>
    ''' Sets BookMark to 'False' for one invoice of the current year and branch with FrmValue 9, and
    ''' rethrows any error so closeInvoice can report it.
    ''' </summary>
    Private Sub UpdateCloseInvoiceOnly()
        Try
            'Open Connection 

            Using Cnn As New SqlConnection
            Cnn.ConnectionString = SqlConstring
            Cnn.Open()

            Using command As New SqlCommand
            Dim InsertNewRecord As Integer
            command.Connection = Cnn
            command.CommandType = CommandType.Text
            command.Parameters.Clear()

            command.CommandText = "Update AllInvoices set [BookMark]='False' where FinancialID= " & FinancialID & " and BranchID=" & BranchID & " and InvoiceID=@InvoiceID and FrmValue=9"
            ' Uses the same GetInvoiceRef conversion as the double-click, so the update targets
            ' the invoice that was opened there.
            command.Parameters.AddWithValue("@InvoiceID", Clsmain.GetInvoiceRef(DGVINVOICE.CurrentRow.Cells("InvoiceID").Value.ToString))

            ' InsertNewRecord receives the number of rows the update affected.
            InsertNewRecord = command.ExecuteNonQuery
            command.Dispose()
            End Using


            Cnn.Close()
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Shows the on-screen keyboard as a modal dialog, then copies DataKeyBord into the box after
    ''' it closes.
    ''' </summary>
    Private Sub TxtInvoiceNo_Click(sender As Object, e As EventArgs) Handles TxtInvoiceNo.Click
        Dim frm As New FrmKeyBored
        DataKeyBordEn = 0
        frm.ShowDialog()
        TxtInvoiceNo.Text = DataKeyBord
    End Sub

    ''' <summary>
    ''' Enter moves focus on to the mobile box, and from there the mobile box's Enter moves it to
    ''' the grid.
    ''' </summary>
    Private Sub TxtInvoiceNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtInvoiceNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtMobileNo.Focus()

        End Select
    End Sub

    Private Sub TxtMobileNo_Click(sender As Object, e As EventArgs) Handles TxtMobileNo.Click
        Dim frm As New FrmKeyBored
        DataKeyBordEn = 0
        frm.ShowDialog()
        TxtMobileNo.Text = DataKeyBord
    End Sub

    Private Sub TxtMobileNo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtMobileNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                DGVINVOICE.Focus()

        End Select
    End Sub

    Private Sub TxtInvoiceNo_Leave(sender As Object, e As EventArgs) Handles TxtInvoiceNo.TextChanged, TxtMobileNo.TextChanged, CmbNameSalesman.SelectionChangeCommitted, CmbCarName.SelectionChangeCommitted, CmbEmployeeName.SelectionChangeCommitted

    End Sub

    ''' <summary>
    ''' Focus is set at Shown because the form is visible by then.
    ''' </summary>
    Private Sub FrmReportOfClosePOS_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        TxtInvoiceNo.Focus()

    End Sub

    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

    End Sub

    Private Sub BtnShow_Click(sender As Object, e As EventArgs) Handles BtnShow.Click
        FillGridSearch()

    End Sub

    ''' <summary>
    ''' The Ctrl key opens the search form with Frm 8; a returned NOR of "0" means nothing was
    ''' picked, so the selection is kept.
    ''' </summary>
    Private Sub CmbCarName_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbCarName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Find As New BasicData.FrmSearchData
                Find.Frm = 8
                Find.ShowDialog()
                If Not Find.NOR = "0" Then
                    CmbCarName.SelectedValue = Find.NOR
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Works like the car search, but with Frm 26 for the salesman combo.
    ''' </summary>
    Private Sub CmbNameSalesman_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbNameSalesman.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.ControlKey
                Dim Find As New BasicData.FrmSearchData
                Find.Frm = 26
                Find.ShowDialog()
                If Not Find.NOR = "0" Then
                    CmbNameSalesman.SelectedValue = Find.NOR
                End If
        End Select
    End Sub
End Class
