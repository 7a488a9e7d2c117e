' Customer maintenance form logic. On load it sets the layout for the interface language, fills
' the lookup combo boxes, and reads the logged-in user's two permission strings for the current
' branch into module-level fields. It then runs the search-list handler once, so the form opens
' already populated. Branch rows for the current customer are loaded into the shared dataset Tb
' and bound to DGVINVOICE. Option Compare Text makes every = string comparison here
' case-insensitive, so the language checks also match "AR-SA" or "en-us".
Option Compare Text
Imports System.Data.SqlClient
Partial Public Class FrmCustomers
    Inherits System.Windows.Forms.Form

    Friend WithEvents CmbType As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ChAddTax As System.Windows.Forms.CheckBox
    Friend WithEvents BtnArchive As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents BtnPurchasesPriceItems As System.Windows.Forms.Button
    Friend WithEvents BtnDebitLimieCustomer As System.Windows.Forms.Button
    Friend WithEvents BtnReportStatment As System.Windows.Forms.Button
    Friend WithEvents BtnReportPurchasesMovement As System.Windows.Forms.Button
    Friend WithEvents BtnReportOpeningBalance As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TxtCustomerNameEng As System.Windows.Forms.TextBox
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TxtCurBal As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents TxtCreditBal As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents TxtDebitBal As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents TxtOpenBal As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents DGVINVOICE As System.Windows.Forms.DataGridView
    Friend WithEvents TxtIdnitityNo As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents CmbTypeDif As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents CmbStats As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents BtnAddMultAcc As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblDayNo As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents LblMaxDebit As System.Windows.Forms.Label
    ''' <summary>
    ''' These column names mirror the Sr, PCName, PCPerson and Mobile columns returned by
    ''' FillBranchCustomer's query.
    ''' </summary>
    Friend WithEvents Sr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PCName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PCPerson As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mobile As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TxtGroupVatNo As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TxtDist As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TxtSubNo As System.Windows.Forms.TextBox
    Friend WithEvents TxtBulidNo As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents CmbSpecialOffers As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents CmbStatsCu As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn

    Private Sub FrmCustomers_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The Arabic branch is empty because it keeps the designed layout. Only "en-Us" runs
        ' flipflop, and any other language value gets neither branch.
        If ModBaiscData.currentLanguage = "ar-Sa" Then
        ElseIf ModBaiscData.currentLanguage = "en-Us" Then
            flipflop()
        End If
        ' The combo boxes are filled before any SelectedIndex is set below, because setting an
        ' index on an empty combo would throw.
        FillCountry()
        FillCity()
        FillCombox()
        FilltypeDefi()
        ' CmbSearch must hold at least two items and CmbStatsCu at least one. Otherwise these
        ' assignments raise ArgumentOutOfRangeException.
        CmbSearch.SelectedIndex = 1
        CmbStatsCu.SelectedIndex = 0

        FillCom()
        ' Both strings are read before BTNENABLEDTRUE and ArchiveFiles run. They are stored in
        ' module fields, so code outside this form sees the same values. CStr turns the lookup
        ' result into a String.
        ModBaiscData.PermissionString = CStr(Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", ModBaiscData.UserLoginID, "BranchID", ModBaiscData.BranchID))
        ModBaiscData.PermissionStringAcc = CStr(Clsmain.GetEnter6("UserDataPermission", "PermssisonStringAcc", "UserID", ModBaiscData.UserLoginID, "BranchID", ModBaiscData.BranchID))

        BTNENABLEDTRUE()
        ArchiveFiles()
        ' The handler is called directly, passing on the load's sender and e, so its selection
        ' logic runs once without a user click.
        LisBSearch_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub FillBranchCustomer()
        Try
            Dim b As String = ""
            ' ROW_NUMBER gives a 1-based serial ordered by ID, independent of gaps. For example,
            ' IDs 4, 9 and 12 become Sr 1, 2 and 3. The customer key comes from the TxtCustomerID
            ' text, so this must run after that box holds the current customer.
            Ad = New SqlDataAdapter("SELECT ROW_NUMBER() OVER(ORDER BY ID) as Sr,PCName,PCPerson,Mobile FROM CustomersBranch where  CustomerID=@CustomerID ", ModBaiscData.SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@CustomerID", TxtCustomerID.Text)
            ' The builder derives insert, update and delete commands for Ad from its select
            ' statement.
            cmd = New SqlCommandBuilder(Ad)
            ' Clear removes the rows of every table in Tb, not just CusB. Without it, each call
            ' would append the customer's rows again and show duplicates in the grid.
            Tb.Clear()
            Ad.Fill(Tb, "CusB")
            DGVINVOICE.DataSource = Tb.Tables.Item("CusB")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Sub FillCountry()
        ' The combo shows Arabic or English country names, with CountryID as the key. For any
        ' other language value the combo is left unfilled.
        If ModBaiscData.currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("Country", "CConNameArb", "CountryID", CmbCountry)
        ElseIf ModBaiscData.currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX4("Country", "CConNameEng", "CountryID", CmbCountry)
        End If

    End Sub

End Class
