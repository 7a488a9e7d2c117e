' Edits production-expense distribution documents: each document is a set of cost-center amounts
' saved as rows of DistributionExpenses under one branch and InvoiceCode, with the header fields
' repeated on every row. Loading or refreshing fills three grids: the cost lines (DGVINVOICEE via
' TbE), the orders dated inside the document's From/To range (DGVINVOICM via TbR), and those
' orders' item lines (DGVINVOICEC via TbC). Saving rewrites the document's rows in a transaction.
' It then splits each cost over the orders by bonus percent or invoice total, writes the resulting
' order discounts, spreads them over item lines, and revalidates posting. BTNENABLEDTRUE (browse)
' and BtnEnableFalse (edit) switch the form's mode, which decides which buttons and shortcut keys
' work. Field X tells the save whether the document is new or edited.
Imports System.Drawing
Imports System.Data
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Security.Cryptography
Public Class FrmProductionExpenses
    Dim Clsmain As New Classes.ClsClasses
    Dim ClsPer As New Classes.ClsPermissions
    Dim ClsPoAcc As New Classes.ClsPostingAcc
    ''' <summary>
    ''' Shared by every fill method; each call replaces the adapter and builder, so they always
    ''' belong to the last grid filled.
    ''' </summary>
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    Private TbD As DataTable = New DataTable
    ''' <summary>
    ''' Source of the cost grid; in browse mode ADDTotalEx appends a separator row and a total row
    ''' after the real cost lines.
    ''' </summary>
    Private TbE As DataTable = New DataTable
    ''' <summary>
    ''' Orders in the date range, with columns aliased with an R suffix to match DGVINVOICM.
    ''' </summary>
    Private TbR As DataTable = New DataTable
    ''' <summary>
    ''' Item lines of the orders in range; FillPriceExpress and FillQuantity rewrite their discount
    ''' and net cells in memory.
    ''' </summary>
    Private TbC As DataTable = New DataTable
    ''' <summary>
    ''' False while a new document is being entered (NEWRECORD, undo) and True while an existing one
    ''' is edited; SaveRecordExpress picks its log entry and list refresh from it.
    ''' </summary>
    Dim X As Boolean = True
    Private mRecreating As Boolean
    ''' <summary>
    ''' Holds the clicked row index as text only while a cost line is being removed, and is reset to
    ''' empty afterwards.
    ''' </summary>
    Dim DeleteROW As String = ""
    ''' <summary>
    ''' Shows the branch code, mirrors the layout for English, and reads the decimal settings before
    ''' any grid is formatted; index 0 of the type combo is a placeholder that Validations rejects.
    ''' </summary>
    Private Sub FrmProductionExpenses_Load(sender As Object, e As EventArgs) Handles Me.Load
        LblBrCode.Text = BranchCodeNo
        ' The Arabic layout is the designed one, so only English needs the controls mirrored.
        If currentLanguage = "ar-Sa" Then

        ElseIf currentLanguage = "en-Us" Then
            flipflop()
        End If
        GetSetting()
        CmbTypeInvoice.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Loads calendar and price-decimal settings from the first SettingSystem row into globals,
    ''' then applies the decimal count to the money columns of the item grid.
    ''' </summary>
    Sub GetSetting()
        Dim sqlCon1 As New SqlConnection()
        sqlCon1.ConnectionString = SqlConstring
        Dim sqlcmd1 = New SqlCommand
        sqlcmd1.Connection = sqlCon1
        sqlCon1.Open()

        sqlcmd1.CommandText = "SELECT * FROM  SettingSystem"
        Dim dr1 As SqlDataReader = sqlcmd1.ExecuteReader()
        If dr1.Read() Then
            CalnderID = Val(dr1("TypeCalendarNo"))
            Price3 = dr1("PriceDeci")
            ' The decimal count is the length of the PriceDeci text minus two, e.g. a
            ' five-character "0.000" gives 3 and the columns use format "N3".
            Price3D = Val(Len(Price3)) - 2
        End If

        ' If SettingSystem has no row, the globals keep their earlier values and the formats use
        ' whatever Price3D already held.
        sqlcmd1.Dispose()
        dr1.Close()
        sqlCon1.Close()

        DGVINVOICEC.Columns("TotalDetails").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICEC.Columns("DiscountDetails").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICEC.Columns("NetDetails").DefaultCellStyle.Format = "N" & Price3D
    End Sub
    ''' <summary>
    ''' Mirrors positions horizontally for right-to-left to left-to-right switching: new left =
    ''' container width − (left + width), so a control at left 10, width 100 in an 800-wide tab page
    ''' moves to left 690. Only tab-page children and the direct children of panels inside them are
    ''' moved.
    ''' </summary>
    Sub flipflop()
        For Each ctl As Control In MyBase.Controls
            For Each ctna As Control In ctl.Controls
                If TypeOf ctna Is TabPage Then
                    For Each ctn As Control In ctna.Controls
                        Dim c1 As Control = ctn
                        c1.Location = New Point(ctna.Width - (ctn.Left + ctn.Width), ctn.Top)

                        ' Panel children are mirrored against the panel's own width, since their
                        ' coordinates are relative to the panel.
                        If TypeOf ctn Is Panel Then
                            For Each ctx As Control In ctn.Controls
                                Dim c12 As Control = ctx
                                c12.Location = New Point(ctn.Width - (ctx.Left + ctx.Width), ctx.Top)
                            Next
                        End If
                    Next
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Save being enabled means the form is in edit mode, so closing asks first; answering No,
    ''' which is the default button, cancels the close.
    ''' </summary>
    Private Sub FrmProductionExpenses_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If BtnSave.Enabled = True Then
            Dim message As String
            message = MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
            If message = vbYes Then
            Else
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub FrmProductionExpenses_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' The permission string must be loaded before BTNENABLEDTRUE, because that method ends
        ' with SetThisFormPermissions.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        BTNENABLEDTRUE()
        ' LisNo is filled with the branch's document codes and acts as the record navigator for
        ' all the move buttons.
        Clsmain.FILLCOMBOBOX6("DistributionExpenses", "InvoiceCode", "InvoiceCode", "BranchID", BranchID, LisNo)
        ' DocNoR is set through GetTypeAddj by the caller before the form is shown; when set, that
        ' document opens instead of the last one.
        If DocNoR.ToString() <> "" Then
            LisNo.Text = DocNoR
            GetInvoiceShow()

        Else
            BTNLASTRECORD()
        End If

        ' Cleared so a later opening of the form does not jump to the same document again.
        DocNoR = ""

    End Sub
    ''' <summary>
    ''' Copies the selected list code into the code box, loads that document, updates the navigation
    ''' buttons, and locks editing for an archived year; any exception, e.g. from an empty list, is
    ''' swallowed and the form stays as it was.
    ''' </summary>
    Sub GetInvoiceShow()
        Try
            TxtInvoiceNo.Text = LisNo.SelectedValue
            LoadDispayInvoices()
            RecordCount()
            ArchiveFiles()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Must run after LoadDispayInvoices, because that method reapplies permissions, which would
    ''' otherwise re-enable the edit buttons.
    ''' </summary>
    Sub ArchiveFiles()
        If FYear = True Then
            Me.BtnUndo.Enabled = False
            Me.BtnSave.Enabled = False
            Me.BtnNew.Enabled = False
            Me.BtnEdit.Enabled = False
            Me.BtnDelete.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Each button is enabled only when HasPermission reports the matching permission number in the
    ''' user's permission string.
    ''' </summary>
    Private Sub SetThisFormPermissions()

        BtnNew.Enabled = ClsPer.HasPermission(PermissionString, 535)
        BtnEdit.Enabled = ClsPer.HasPermission(PermissionString, 536)
        BtnDelete.Enabled = ClsPer.HasPermission(PermissionString, 537)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 538)

    End Sub
    ''' <summary>
    ''' Only records the document number for FrmProductionExpenses_Shown to open; the Addj argument
    ''' is not used and the function returns no value.
    ''' </summary>
    Function GetTypeAddj(ByVal Addj As String, ByVal DocNo As String)

        DocNoR = DocNo
    End Function
    ''' <summary>
    ''' Reads the header from the first saved row of the document, since every row repeats it, then
    ''' rebuilds the cost grid from saved values and refreshes the orders and item lines for the
    ''' loaded date range. Errors are swallowed, so a failed load leaves the previous values on
    ''' screen.
    ''' </summary>
    Private Sub LoadDispayInvoices()
        Dim sqlCon As New SqlConnection()
        Try
            Dim DesignationNames As String = ""
            sqlCon.ConnectionString = SqlConstring
            sqlCon.Open()

            Dim sqlcmd = New SqlCommand
            sqlcmd.Connection = sqlCon
            Dim RowCount As Int16 = 0


            sqlcmd.CommandText = "Select * from DistributionExpenses where BranchID=" & BranchID & " and InvoiceCode=@InvoiceCode"
            sqlcmd.Parameters.AddWithValue("@InvoiceCode", TxtInvoiceNo.Text)
            Dim dr As SqlDataReader = sqlcmd.ExecuteReader()

            If dr.Read() Then
                TxtInvoiceNo.Text = dr("InvoiceCode").ToString
                DTInvoice.Text = dr("DateGr").ToString
                TxtNote.Text = dr("Note").ToString
                TxtTime.Text = dr("TimeIN").ToString
                DTFrom.Text = dr("FromDate").ToString
                DTTo.Text = dr("ToDate").ToString
                ' DisType is saved as the combo's SelectedIndex, so it maps straight back to the
                ' same entry.
                CmbTypeInvoice.SelectedIndex = dr("DisType").ToString


            End If
            ' The grid fills that follow use their own adapters and connections, not this reader.
            dr.Close()

            ' Must come after the dates are set, since RefreshAllData reads DTFrom and DTTo.
            FillGridEx("S")
            RefreshAllData()
            SetThisFormPermissions()
        Catch ex As Exception
        Finally
            sqlCon.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the branch's orders of the current financial year whose DateGr falls between DTFrom
    ''' and DTTo, both bounds inclusive, with the dates passed as their text. Failures leave the
    ''' grid unchanged.
    ''' </summary>
    Private Sub FillGridOrder()
        Try
            Ad = New SqlDataAdapter("Select InvoiceCode as InvoiceCodeR,InvoiceID as InvoiceIDR,DateGr as DateGrR,TotalInv as TotalInvR,BonusPercent as BonusPercentR,ProvInvNo as ProvInvNoR,DiscountInv as DiscountInvR,NetInv as NetInvR from AllInvoices where BranchID =" & BranchID & " And FinancialID= " & FinancialID & " And DateGr  BETWEEN @FromDate AND @ToDate  And FrmValue=23 ", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@FromDate", DTFrom.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@ToDate", DTTo.Text)
            cmd = New SqlCommandBuilder(Ad)
            ' TbR stays bound to the grid, so it is cleared first or rows from the previous range
            ' would remain.
            TbR.Clear()
            Ad.Fill(TbR)
            DGVINVOICM.DataSource = TbR
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Loads item lines of the orders in the same date range, taking the item name column that
    ''' matches the UI language. Rows are ordered by InvoiceID, then OfferItem and ProductItem, so
    ''' each order's lines sit together.
    ''' </summary>
    Private Sub FillGridProd()
        Try
            Dim ItemName As String = ""
            If currentLanguage = "ar-Sa" Then
                ItemName = "ItemName"
            ElseIf currentLanguage = "en-Us" Then
                ItemName = "ItemNameEng"
            End If
            Ad = New SqlDataAdapter("Select ID,InvoiceCode,InvoiceID,ItemID, " & ItemName & " as ItemName,UnitID,Unit,WarehouseID,Quantity,QuantityFull,Price ,TotalDetails,DiscountDetails,NetDetails,ProductItem,BonusPercent from ViewAllInvoice_InvoiceDetails where DateGr  BETWEEN @FromDate AND @ToDate  AND BranchID=" & BranchID & " and FrmValue=23 order By  InvoiceID, OfferItem,ProductItem", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@FromDate", DTFrom.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@ToDate", DTTo.Text)
            cmd = New SqlCommandBuilder(Ad)
            TbC.Clear()
            Ad.Fill(TbC)
            DGVINVOICEC.DataSource = TbC
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' "N" builds fresh amounts for every active cost center from the trial balance; "S" shows the
    ''' amounts and notes saved for the current document. Centers without a saved row show 0 and an
    ''' empty note, and the totals rows are appended afterwards in browse mode.
    ''' </summary>
    Private Sub FillGridEx(ByVal T As String)
        Dim CostName As String = ""
        If currentLanguage = "ar-Sa" Then
            ' The display name joins cost-center name and account name with " | " in the current
            ' language.
            CostName = "CostName + ' | ' +  AccName"
        ElseIf currentLanguage = "en-Us" Then
            CostName = "CostNameEng + ' | ' +  AccNameEng"
        End If
        If T = "N" Then
            ' Each amount is the net Debit − Credit on the center's account in the date range;
            ' isnull turns a center with no movement into 0.
            Ad = New SqlDataAdapter("Select CostNo,AccID," & CostName & " as CostName,CostPercent,isnull((Select Sum(Debit-Credit) from TrialBal where FinancialID=" & FinancialID & " and TrialBal.AccID=View_CostProduction.AccID and TrialBal.DateGr between @FromDate and @ToDate),0) as  CostAmount,'' as Notes from View_CostProduction where CostStats=1", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@FromDate", DTFrom.Text)
            Ad.SelectCommand.Parameters.AddWithValue("@ToDate", DTTo.Text)
        ElseIf T = "S" Then
            Ad = New SqlDataAdapter("Select CostNo,AccID," & CostName & " as CostName,CostPercent, isnull((Select CostAmount  from DistributionExpenses where DistributionExpenses.CostID=View_CostProduction.CostNo and DistributionExpenses.InvoiceCode=@InvoiceCode  and BranchID=" & BranchID & " ),0) as CostAmount,(Select CostNotes from DistributionExpenses where DistributionExpenses.CostID=View_CostProduction.CostNo and DistributionExpenses.InvoiceCode=@InvoiceCode  and BranchID=" & BranchID & " ) as Notes from View_CostProduction where CostStats=1", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtInvoiceNo.Text)
        End If
        cmd = New SqlCommandBuilder(Ad)
        TbE.Clear()
        Ad.Fill(TbE)
        DGVINVOICEE.DataSource = TbE
        ADDTotalEx()
    End Sub
    ''' <summary>
    ''' For each order in range, replaces its ExpensesProduction rows with its share of every
    ''' positive cost, then sets the order's DiscountInv to the sum of those shares and NetInv to
    ''' total + shares. Type 1 splits by BonusPercent and type 2 by TotalInv: a cost of 1000 over
    ''' orders totalling 3000 and 1000 gives 750 and 250.
    ''' </summary>
    Public Sub UpdateRecordExpress()
        ' Both split bases are summed over the whole order grid and rounded to 2 decimals before
        ' use.
        Dim BonusPercentD As String = Math.Round(Val(SUMTotalNM("BonusPercentR")), 2)
        Dim BonusDiscount As String = Math.Round(Val(SUMTotalNM("TotalInvR")), 2)
        Dim Disc As String = "0"
        Dim DelRe As Integer
        Dim sqlCon As New SqlConnection()
        sqlCon.ConnectionString = SqlConstring
        If sqlCon.State = ConnectionState.Closed Then
            sqlCon.Open()
        End If
        Dim objCmd As New SqlCommand() With {.Connection = sqlCon, .CommandType = CommandType.Text}
        Try
            For i = 0 To DGVINVOICM.Rows.Count - 1

                objCmd.Parameters.Clear()
                ' Only rows of active cost centers are deleted, so entries of inactive centers
                ' stay on the order.
                objCmd.CommandText = "Delete From ExpensesProduction where InvoiceCode=" & DGVINVOICM.Rows(i).Cells("InvoiceCodeR").Value & " and BranchID=" & BranchID & " and CostNo in (Select CostNo from CostProduction where CostStats=1)"

                DelRe = objCmd.ExecuteNonQuery

                objCmd.Parameters.Clear()
                objCmd.CommandText = "Insert Into ExpensesProduction ([CostNo],[CostPerValue],[CostAmount],[CostNotes],[InvoiceCode],[BranchID]) Values (@CostNo,@CostPerValue,@CostAmount,@CostNotes,@InvoiceCode,@BranchID)"
                objCmd.Parameters.Add("@CostNo", SqlDbType.Int).Direction = ParameterDirection.Input
                objCmd.Parameters.Add("@CostPerValue", SqlDbType.Float).Direction = ParameterDirection.Input
                objCmd.Parameters.Add("@CostAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                objCmd.Parameters.Add("@CostNotes", SqlDbType.NText).Direction = ParameterDirection.Input
                objCmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                objCmd.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input

                ' The cost grid is in edit mode during a save, so it holds no separator or total
                ' rows; a cost whose amount is empty or zero produces no row.
                For Each row As DataGridViewRow In DGVINVOICEE.Rows
                    If row.IsNewRow Then

                    Else
                        If Val(row.Cells("CostAmount").Value.ToString()) > 0 Then
                            objCmd.Parameters(0).Value = row.Cells("CostNo").Value.ToString()
                            ' CostPerValue is always written as 0 here.
                            objCmd.Parameters(1).Value = 0

                            ' With type 1 and a zero bonus total, every share is stored as 0
                            ' instead of dividing by zero.
                            If CmbTypeInvoice.SelectedIndex = 1 AndAlso Val(BonusPercentD) = 0 Then
                                objCmd.Parameters(2).Value = 0
                            ElseIf CmbTypeInvoice.SelectedIndex = 1 Then

                                objCmd.Parameters(2).Value = Math.Round((Val(row.Cells("CostAmount").Value) / Val(BonusPercentD)) * Val(DGVINVOICM.Rows(i).Cells("BonusPercentR").Value), 2)

                            ElseIf CmbTypeInvoice.SelectedIndex = 2 Then

                                objCmd.Parameters(2).Value = Math.Round((Val(row.Cells("CostAmount").Value) / Val(BonusDiscount)) * Val(DGVINVOICM.Rows(i).Cells("TotalInvR").Value), 2)

                            End If
                            objCmd.Parameters(3).Value = row.Cells("Notes").Value.ToString()
                            objCmd.Parameters(4).Value = DGVINVOICM.Rows(i).Cells("InvoiceCodeR").Value
                            objCmd.Parameters(5).Value = BranchID
                            DelRe = objCmd.ExecuteNonQuery

                        End If
                    End If
                Next

                objCmd.Parameters.Clear()
                ' Reads back the sum of the shares just inserted for this order.
                Dim INX As String = Clsmain.MaxAccount("Select Sum(CostAmount) from ExpensesProduction where BranchID=" & BranchID & " and InvoiceCode=" & DGVINVOICM.Rows(i).Cells("InvoiceCodeR").Value & "")
                ' NetInv is the order total plus the summed shares, e.g. 3000 + 750 = 3750.
                objCmd.CommandText = "Update  AllInvoices  set DiscountInv=" & Math.Round(Val(INX), 2) & ",NetInv=" & Math.Round(Val(INX) + Val(DGVINVOICM.Rows(i).Cells("TotalInvR").Value), 2) & " where InvoiceCode=" & DGVINVOICM.Rows(i).Cells("InvoiceCodeR").Value & " and BranchID=" & BranchID & " and FinancialID=" & FinancialID & ""
                DelRe = objCmd.ExecuteNonQuery
                ' The change is logged only when the AllInvoices row was actually updated.
                If DelRe > 0 Then
                    Clsmain.SaveAllTransfer("تعديل أمر عمل", 92, 1, DGVINVOICM.Rows(i).Cells("InvoiceIDR").Value, BranchID)
                End If
            Next
        Catch ex As Exception
            ' Rethrown so SaveRecordExpress shows the message; that save has already committed by
            ' then, so its rows remain.
            Throw
        Finally
            objCmd.Dispose()
            sqlCon.Close()
        End Try
    End Sub
    ''' <summary>
    ''' When the PostType setting is on, every order in the grid is revalidated for posting.
    ''' Otherwise only orders that already have a movement entry in this branch and year are
    ''' revalidated. The amount passed is the order total rounded to 3 decimals.
    ''' </summary>
    Sub PostUpdate()
        If Clsmain.GetEnter2("SettingSystem", "PostType") = True Then
            For Each row As DataGridViewRow In DGVINVOICM.Rows
                If row.IsNewRow Then

                Else
                    ' now checking by valdition post 
                    ClsPoAcc.ValdationPostDoc(23, row.Cells("InvoiceCodeR").Value, Math.Round(Val(row.Cells("TotalInvR").Value), 3), BranchID)

                End If
            Next

        Else
            For Each row As DataGridViewRow In DGVINVOICM.Rows
                If row.IsNewRow Then

                Else
                    'now checking by movement 
                    If Clsmain.GetEnter10("ViewMovementsEntry", "MoveID", "DocNo", row.Cells("InvoiceIDR").Value, "BranchID", BranchID, "FinancialID", FinancialID, "GaneralType", 23).ToString() <> "" Then
                        ClsPoAcc.ValdationPostDoc(23, row.Cells("InvoiceCodeR").Value, Math.Round(Val(row.Cells("TotalInvR").Value), 3), BranchID)
                    End If
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Writes each item line's recalculated DiscountDetails and NetDetails back to
    ''' AllInvoicesDetails by its ID. The first failure stops the loop silently, and rows written
    ''' before it stay written.
    ''' </summary>
    Public Sub UpdateRecordItems()
        Dim sqlCon As New SqlConnection()
        sqlCon.ConnectionString = SqlConstring
        If sqlCon.State = ConnectionState.Closed Then
            sqlCon.Open()
        End If
        Dim objCmd As New SqlCommand() With {.Connection = sqlCon, .CommandType = CommandType.Text}
        Try
            For i = 0 To DGVINVOICEC.Rows.Count - 1
                objCmd.Parameters.Clear()
                objCmd.CommandText = "Update  AllInvoicesDetails  set DiscountDetails=" & Val(DGVINVOICEC.Rows(i).Cells("DiscountDetails").Value) & ", NetDetails=" & Val(DGVINVOICEC.Rows(i).Cells("NetDetails").Value) & " where ID=" & DGVINVOICEC.Rows(i).Cells("ID").Value & ""
                objCmd.ExecuteNonQuery()
            Next
        Catch ex As Exception

        End Try
        objCmd.Dispose()
        sqlCon.Close()
    End Sub

    Private Sub BtnPrevious_Click(sender As Object, e As EventArgs) Handles BtnPrevious.Click
        BTNPREVIETRECORD()
    End Sub

    Private Sub BtnNext_Click(sender As Object, e As EventArgs) Handles BtnNext.Click
        BTNNEXTRECORD()
    End Sub

    Private Sub BtnLast_Click(sender As Object, e As EventArgs) Handles BtnLast.Click
        BTNLASTRECORD()
    End Sub
    ''' <summary>
    ''' Every move changes LisNo's selection and reloads through GetInvoiceShow; RecordCount
    ''' disables the moves that would leave the list.
    ''' </summary>
    Private Sub BTNFIRSTRECORD()
        LisNo.SelectedIndex = 0
        GetInvoiceShow()

    End Sub
    Private Sub BTNPREVIETRECORD()
        LisNo.SelectedIndex = LisNo.SelectedIndex - 1
        GetInvoiceShow()

    End Sub
    Private Sub BTNNEXTRECORD()
        LisNo.SelectedIndex = LisNo.SelectedIndex + 1
        GetInvoiceShow()

    End Sub
    Private Sub BTNLASTRECORD()
        LisNo.SelectedIndex = LisNo.Items.Count - 1
        GetInvoiceShow()

    End Sub
    ''' <summary>
    ''' Shows the position as "from current to count" and enables First/Previous only past the first
    ''' entry and Next/Last only before the last. With 5 codes and index 4 the label shows 5 of 5
    ''' and Next/Last are disabled; with no codes the fields are cleared.
    ''' </summary>
    Private Sub RecordCount()
        Try
            Dim intCurrent As Integer
            Dim intCurrentIndex As Integer
            Dim Previe As Boolean = False
            Dim Nextt As Boolean = False
            intCurrent = LisNo.Items.Count
            intCurrentIndex = LisNo.SelectedIndex + 1
            RECORDSLABEL.Text = Clsmain.GetMsg("FromN") & intCurrentIndex.ToString & Clsmain.GetMsg("ToN") & intCurrent.ToString

            If LisNo.SelectedIndex > 0 Then
                Previe = True
            End If
            If LisNo.SelectedIndex < LisNo.Items.Count - 1 Then
                Nextt = True
            End If
            BtnFirst.Enabled = Previe
            BtnPrevious.Enabled = Previe
            BtnNext.Enabled = Nextt
            BtnLast.Enabled = Nextt
            If intCurrent = 0 Then
                CLEARDATA()

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BtnFirst_Click(sender As Object, e As EventArgs) Handles BtnFirst.Click
        BTNFIRSTRECORD()
    End Sub
    Private Sub BTNCONTRALFALSE()

        BtnNext.Enabled = False
        BtnLast.Enabled = False
        BtnPrevious.Enabled = False
        BtnFirst.Enabled = False

    End Sub

    Private Sub BTNCONTRALTRUE()
        BtnNext.Enabled = True
        BtnLast.Enabled = True
        BtnPrevious.Enabled = True
        BtnFirst.Enabled = True

    End Sub

    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs)

        Try

        Catch s As Exception

            s.ToString()
        End Try

    End Sub
    ''' <summary>
    ''' Function keys mirror the toolbar and act only when the matching button is enabled: F2 new,
    ''' F3 edit, F4 print, F5 save, F6 undo, F7 find, F8 delete, Esc close. No value is returned, so
    ''' the result is False and each key still goes on to the focused control.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.F8 Then
            If BtnDelete.Enabled = True Then
                DELETERECORDmESSGE()
            Else
            End If
        End If
        If keyData = Keys.F2 Then
            If BtnNew.Enabled = True Then
                NEWRECORD()
            Else
            End If
        End If
        If keyData = Keys.F6 Then
            If BtnUndo.Enabled = True Then
                BTNUNDORECORD()
            Else
            End If
        End If
        If keyData = Keys.F7 Then
            If BtnFind.Enabled = True Then
                BTNFINDRECORD()
            Else
            End If
        End If
        If keyData = Keys.F3 Then
            If BtnEdit.Enabled = True Then
                BTNEDITRECORD()
            Else
            End If
        End If
        If keyData = Keys.F4 Then
            If BtnPrint.Enabled = True Then
                BTNPRINTED()
            Else
            End If
        End If
        If keyData = Keys.F5 Then
            If BtnSave.Enabled = True Then

                BTNSAVEANDUPDATERECORD()
            Else
            End If
        End If
        If keyData = Keys.Escape Then
            If BtnExit.Enabled = True Then
                Me.Close()
            Else
            End If
        End If
    End Function
    ''' <summary>
    ''' Browse mode: enables the normal actions, then lets SetThisFormPermissions narrow them,
    ''' disables every text box and combo box at any depth, and makes the cost grid read-only.
    ''' </summary>
    Private Sub BTNENABLEDTRUE()
        BtnUndo.Enabled = False
        BtnSave.Enabled = False
        BtnNew.Enabled = True
        BtnEdit.Enabled = True
        BtnExit.Enabled = True
        BtnFind.Enabled = True
        BtnDelete.Enabled = True
        BtnPrint.Enabled = True
        BtnAddCostPrice.Enabled = False

        BTNCONTRALTRUE()
        EnableFalseTextBox(Me)
        ' Runs after the buttons are enabled so that missing permissions win.
        SetThisFormPermissions()
        TxtTime.Enabled = False
        DeleteROW = ""
        TxtInvoiceNo.ReadOnly = True
        DGVINVOICEE.Columns("CostAmount").ReadOnly = True
        DGVINVOICEE.Columns("Notes").ReadOnly = True

    End Sub
    ''' <summary>
    ''' Edit mode: only Save, Undo and the cost-price button stay active, fields become editable,
    ''' and the cost amount and note columns can be typed into.
    ''' </summary>
    Private Sub BtnEnableFalse()
        BtnSave.Enabled = True
        BtnUndo.Enabled = True
        BtnNew.Enabled = False
        BtnEdit.Enabled = False
        BtnExit.Enabled = False
        BtnFind.Enabled = False
        BtnDelete.Enabled = False
        BtnPrint.Enabled = False
        BtnAddCostPrice.Enabled = True
        EnableTrueTextBox(Me)
        BTNCONTRALFALSE()
        ' Without that permission the document code stays read-only even right after NEWRECORD
        ' opened it, so the generated code must be kept.
        If ClsPer.HasPermission(PermissionString, 696) = "False" Then
            TxtInvoiceNo.ReadOnly = True
        End If
        ' The document date can be changed only with its own permission; TxtInvoiceNo_KeyUp moves
        ' focus past it when it is disabled.
        DTInvoice.Enabled = ClsPer.HasPermission(PermissionString, 697)
        TxtTime.Enabled = False
        DGVINVOICEE.Columns("CostAmount").ReadOnly = False
        DGVINVOICEE.Columns("Notes").ReadOnly = False
    End Sub
    ''' <summary>
    ''' Walks the control tree depth-first, so text and combo boxes inside panels and tab pages are
    ''' reached too.
    ''' </summary>
    Public Sub EnableFalseTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableFalseTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then CType(ctrl, TextBox).Enabled = False
            If TypeOf ctrl Is ComboBox Then CType(ctrl, ComboBox).Enabled = False
        Next
    End Sub
    Public Sub EnableTrueTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            EnableTrueTextBox(ctrl)
            If TypeOf ctrl Is TextBox Then CType(ctrl, TextBox).Enabled = True
            If TypeOf ctrl Is ComboBox Then CType(ctrl, ComboBox).Enabled = True
        Next
    End Sub
    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        NEWRECORD()
    End Sub
    ''' <summary>
    ''' Starts a document with the next code from MaxRecord4 and today's date and time as text. Edit
    ''' mode is switched on before FillGridEx("N"), so ADDTotalEx sees Save enabled and adds no
    ''' totals rows that the save would otherwise read.
    ''' </summary>
    Private Sub NEWRECORD()
        Try
            X = False
            CLEARDATA()
            TxtInvoiceNo.Text = Clsmain.MaxRecord4("DistributionExpenses", "InvoiceCode", "BranchID", BranchID)
            TxtTime.Text = Format(Now, "HH:mm")
            DTInvoice.Text = Format(Now, "yyyy/MM/dd")
            DTFrom.Text = Format(Now, "yyyy/MM/dd")
            DTTo.Text = Format(Now, "yyyy/MM/dd")


            TxtInvoiceNo.ReadOnly = False
            BtnEnableFalse()
            FillGridEx("N")
            RefreshAllData()

            TxtInvoiceNo.Focus()
            TxtCustomerBalance.Text = 0
            CmbTypeInvoice.SelectedIndex = 0
            TxtInvoiceNo.SelectAll()


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Only text and combo boxes placed directly on the form are cleared; those inside containers
    ''' keep their text.
    ''' </summary>
    Private Sub CLEARDATA()

        For Each ctrl As Control In Controls
            If TypeOf ctrl Is TextBox Or TypeOf ctrl Is ComboBox Then ctrl.Text = ""

        Next
        TsPeriodCustomer.Text = 0
        TxtCustomerBalance.Text = 0
        TsMaxCreditCustomers.Text = 0

    End Sub
    ''' <summary>
    ''' Sums one column of the order grid through Val, skipping DBNull cells; the result is returned
    ''' as an Object.
    ''' </summary>
    Function SUMTotalNM(ByVal T As String)
        Dim TotN As Object = 0
        For Each dgvr As DataGridViewRow In DGVINVOICM.Rows
            With dgvr.Cells
                If IsDBNull(.Item(T & "").Value) Then ' To handle all types of DBNull
                    ' do nothing
                Else
                    TotN = Val(dgvr.Cells(T & "").Value) + Val(TotN)
                End If
            End With
        Next
        TotN = TotN
        Return TotN

    End Function
    ''' <summary>
    ''' Same summation for the cost grid; the separator row's DBNull amount is skipped.
    ''' </summary>
    Function SUMTotalNE(ByVal T As String)
        Dim TotN As Object = 0
        For Each dgvr As DataGridViewRow In DGVINVOICEE.Rows
            With dgvr.Cells
                If IsDBNull(.Item(T & "").Value) Then ' To handle all types of DBNull
                    ' do nothing
                Else
                    TotN = Val(dgvr.Cells(T & "").Value) + Val(TotN)
                End If
            End With
        Next
        TotN = TotN
        Return TotN

    End Function
    ''' <summary>
    ''' Runs only in browse mode, when Save is disabled. It appends a separator row and a total row
    ''' whose amount is the 2-decimal sum of all cost lines already in TbE.
    ''' </summary>
    Private Sub ADDTotalEx()
        Try
            If BtnSave.Enabled = False Then
                Dim draw As DataRow = TbE.NewRow()
                draw("CostName") = "================"
                TbE.Rows.Add(draw)
                draw = TbE.NewRow()
                draw("CostName") = Clsmain.GetMsg("TotalN")

                draw("CostAmount") = Math.Round(Val(SUMTotalNE("CostAmount")), 2)

                TbE.Rows.Add(draw)

            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub
    Private Sub BTNSAVEANDUPDATERECORD()
        ' Nothing is written unless every check passes.
        If Validations() = True Then
            SaveRecordExpress()

        End If
    End Sub
    ''' <summary>
    ''' Asks for confirmation with No as the default, and refuses when no document code is shown.
    ''' </summary>
    Private Sub DELETERECORDmESSGE()
        If BtnDelete.Enabled = True Then
            If TxtInvoiceNo.Text <> "" Then
                Dim message As String
                message = MessageBox.Show(Clsmain.GetMsg("DeleteDocN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
                If message = vbYes Then
                    DeleteExpress()

                Else
                    Return
                End If
            Else
                MessageBox.Show(Clsmain.GetMsg("SelectDeleteDocN"), Clsmain.GetMsg("HeaderRepN"))
            End If
        End If
    End Sub
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        DELETERECORDmESSGE()
    End Sub

    Public Sub ListNoShow()
        LoadDispayInvoices()
        RecordCount()

    End Sub
    ''' <summary>
    ''' Reloads the saved cost lines in edit mode so the totals rows disappear, and keeps the old
    ''' date and line count for the edit log written on save.
    ''' </summary>
    Private Sub BTNEDITRECORD()
        If TxtInvoiceNo.Text = "" Then
            MessageBox.Show(Clsmain.GetMsg("SelectEditDocN"), Clsmain.GetMsg("HeaderRepN"))
        Else
            X = True
            BtnEnableFalse()
            FillGridEx("S")
            DateBefer = DTInvoice.Text
            RecordBefer = DGVINVOICEE.Rows.Count
        End If
    End Sub
    ''' <summary>
    ''' Stops at the first failed check, focusing the field concerned: numeric code, a chosen type
    ''' (index 0 is not one), a valid document date, From not after To, document date inside the
    ''' financial year, and a free code for new documents.
    ''' </summary>
    Function Validations() As Boolean
        Validations = True


        If Not IsNumeric(TxtInvoiceNo.Text) Then
            MessageBox.Show(Clsmain.GetMsg("SelectDocNoN"), Clsmain.GetMsg("HeaderRepN"))
            TxtInvoiceNo.Focus()
            Validations = False
            Exit Function
        Else
            If CmbTypeInvoice.SelectedIndex = 0 Then
                MessageBox.Show(Clsmain.GetMsg("SelectTypeExp"), Clsmain.GetMsg("HeaderRepN"))
                CmbTypeInvoice.Focus()
                Validations = False
                Exit Function
            Else
            End If

            If Not IsDate(DTInvoice.Text) Then
                DTInvoice.Focus()
                Validations = False
                Exit Function
            Else
            End If
            ' Dates are compared as text, which orders them correctly only when both use the same
            ' zero-padded year-first format, as NEWRECORD writes them.
            If DTFrom.Text > DTTo.Text Then
                MessageBox.Show(Clsmain.GetMsg("DateMaxProduction"), Clsmain.GetMsg("HeaderRepN"))
                DTTo.Focus()
                Validations = False
                Exit Function
            Else
                ' The financial-year bounds are also compared as text against the document date.
                If DTInvoice.Text > Clsmain.GetEnter4("FinancialYear", "EndingFYGr", "FinancialID", FinancialID) Or
                    DTInvoice.Text < Clsmain.GetEnter4("FinancialYear", "BeginingFYGr", "FinancialID", FinancialID) Then
                    MessageBox.Show(Clsmain.GetMsg("DateNotInYearN"), Clsmain.GetMsg("HeaderRepN"))
                    DTInvoice.Focus()
                    Validations = False
                    Exit Function
                Else
                    ' The code is editable only for a new document, so only then must it not exist
                    ' yet; an edit keeps its code and the save replaces its rows.
                    If TxtInvoiceNo.ReadOnly = False Then
                        If Clsmain.GetCount5("DistributionExpenses", "BranchID", BranchID, "InvoiceCode", TxtInvoiceNo.Text) = "0" Then
                        Else
                            MessageBox.Show(Clsmain.GetMsg("NoFoundDocN"), Clsmain.GetMsg("HeaderRepN"))
                            TxtInvoiceNo.Focus()
                            Validations = False
                            Exit Function
                        End If

                    Else

                    End If

                End If
            End If

        End If


    End Function
    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        BTNEDITRECORD()

    End Sub
    ''' <summary>
    ''' After confirmation, drops unsaved changes by returning to browse mode and reloading the last
    ''' document.
    ''' </summary>
    Private Sub BTNUNDORECORD()
        Dim message As String
        message = MessageBox.Show(Clsmain.GetMsg("UndoDocNo"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
        If message = vbYes Then
            X = False
            BTNENABLEDTRUE()
            BTNLASTRECORD()
        Else
            Return
        End If
    End Sub
    Private Sub BtnUndo_Click(sender As Object, e As EventArgs) Handles BtnUndo.Click
        BTNUNDORECORD()

    End Sub
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the production-expenses report form in the same MDI parent and closes this one.
    ''' </summary>
    Public Sub BTNFINDRECORD()
        Dim openfrm = New FrmReportOfProductionExpenses
        openfrm.MdiParent = Me.MdiParent
        Me.Close()
        openfrm.Show()

    End Sub

    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        BTNFINDRECORD()
    End Sub
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        BTNPRINTED()
    End Sub
    ''' <summary>
    ''' Prints the saved rows of the current document, with the code shown as branch code, "-" and
    ''' document code, using the report file for the current language. A non-numeric code returns
    ''' Nothing without printing, and any error is swallowed.
    ''' </summary>
    Public Function BTNPRINTED()
        Try
            Dim CosName As String = ""

            If currentLanguage = "ar-Sa" Then
                CosName = "CostName"
            ElseIf currentLanguage = "en-Us" Then
                CosName = "CostNameEng"
            End If

            Dim Criteria As String = ""
            Dim DS As New Reports.DSReport

            Dim InvoiceNo As Long
            ' Parsing to Long means only digits reach the query text.
            If Not Long.TryParse(TxtInvoiceNo.Text.Trim(), InvoiceNo) Then
                Return Nothing
            End If

            Criteria = "Select '" & BranchCodeNo & "'+N'-'+Cast(InvoiceCode As Nvarchar) as InvoiceCode,DateGr,TimeIN,FromDate,ToDate,Note,CostAmount,CostNotes,CostPerValue,DisType ,(Select " & CosName & " from CostProduction where CostProduction.CostNo=DistributionExpenses.CostID) as CosName from DistributionExpenses where InvoiceCode=" & InvoiceNo.ToString() & " and BranchID=" & BranchID & ""

            Dim FilePath As String = ""
            If currentLanguage = "ar-Sa" Then
                FilePath = Application.StartupPath & "\ProductionExpenses.rpt"
            ElseIf currentLanguage = "en-Us" Then
                FilePath = Application.StartupPath & "\ProductionExpensesEng.rpt"
            End If

            Dim rptt As New Reports.ClsReport
            rptt.SetvaluesForReport(Criteria, DS, FilePath, "DistributionExpenses")
            Dim frm As New Reports.FrmMainReport
            frm.Show()
        Catch ex As Exception
        End Try
    End Function

    Private Sub TxtInvoiceNo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtInvoiceNo.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' Enter is consumed here; TxtInvoiceNo_KeyUp moves the focus instead.
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub TxtAdjuNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtInvoiceNo.KeyPress
        ' Accepts only digits, Enter (13), the null char (0) and Backspace (8).
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub TxtInvoiceNo_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TxtInvoiceNo.KeyUp
        ' When the date is disabled by permission, Enter skips to the note instead.
        If DTInvoice.Enabled = False Then

            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    TxtNote.Focus()
            End Select
        Else

            On Error Resume Next
            Select Case e.KeyCode
                Case Keys.Enter
                    DTInvoice.Focus()
            End Select

        End If

    End Sub

    Private Sub BtnNew_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles BtnNew.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TxtInvoiceNo.Focus()
        End Select

    End Sub
    ''' <summary>
    ''' Deletes every row of the shown document in this branch, logs the deletion with the grid's
    ''' row count, refreshes the code list and shows the last document. Errors are swallowed.
    ''' </summary>
    Public Sub DeleteExpress()
        Dim DelRe As Integer
        Dim sqlCon As New SqlConnection()
        sqlCon.ConnectionString = SqlConstring
        If sqlCon.State = ConnectionState.Closed Then
            sqlCon.Open()
        End If
        Dim objCmd As New SqlCommand() With {.Connection = sqlCon, .CommandType = CommandType.Text}
        Try
            objCmd.CommandText = "Delete From DistributionExpenses where InvoiceCode=@InvoiceCode and BranchID=" & BranchID & ""
            objCmd.Parameters.AddWithValue("@InvoiceCode", TxtInvoiceNo.Text)
            DelRe = objCmd.ExecuteNonQuery
            Clsmain.SaveAllTransferDoc("حذف توزيع مصروفات", 200, 2, TxtInvoiceNo.Text, BranchID, 0, 0, DGVINVOICEE.Rows.Count, 0, DTInvoice.Text, "")
            Clsmain.FILLCOMBOBOX6("DistributionExpenses", "InvoiceCode", "InvoiceCode", "BranchID", BranchID, LisNo)
            BTNLASTRECORD()
            Beep()

        Catch ex As Exception

        End Try
        objCmd.Dispose()
        sqlCon.Close()

    End Sub
    ''' <summary>
    ''' Inside one transaction, deletes the document's rows and inserts one row per cost line with a
    ''' positive amount, then commits. After that it runs the distribution and posting steps and
    ''' returns to browse mode.
    ''' </summary>
    Public Sub SaveRecordExpress()
        Dim DelRe As Integer
        Dim sqlCon As New SqlConnection()
        sqlCon.ConnectionString = SqlConstring
        If sqlCon.State = ConnectionState.Closed Then
            sqlCon.Open()
        End If
        Dim objCmde As New SqlCommand() With {.Connection = sqlCon, .CommandType = CommandType.Text}
        ' The delete and all inserts share this transaction, so a failure during them restores the
        ' previous rows.
        Dim MyTransaction As SqlTransaction = sqlCon.BeginTransaction()
        objCmde.Transaction = MyTransaction
        Try
            objCmde.CommandText = "Delete From DistributionExpenses where InvoiceCode=@InvoiceCode and BranchID=" & BranchID & ""
            objCmde.Parameters.AddWithValue("@InvoiceCode", TxtInvoiceNo.Text)
            DelRe = objCmde.ExecuteNonQuery
            objCmde.Parameters.Clear()
            objCmde.CommandText = "Insert Into DistributionExpenses ([InvoiceCode],[DateGr],[TimeIN],[FromDate],[ToDate],[Note],[CostAmount],[CostNotes],[CostPerValue],[BranchID],[CostID],[AccID],[DisType]) Values (@InvoiceCode,@DateGr,@TimeIN,@FromDate,@ToDate,@Note,@CostAmount,@CostNotes,@CostPerValue,@BranchID,@CostID,@AccID,@DisType)"
            objCmde.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
            objCmde.Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            objCmde.Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            objCmde.Parameters.Add("@FromDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            objCmde.Parameters.Add("@ToDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            objCmde.Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
            objCmde.Parameters.Add("@CostAmount", SqlDbType.Float).Direction = ParameterDirection.Input
            objCmde.Parameters.Add("@CostNotes", SqlDbType.NText).Direction = ParameterDirection.Input
            objCmde.Parameters.Add("@CostPerValue", SqlDbType.Float).Direction = ParameterDirection.Input
            objCmde.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
            objCmde.Parameters.Add("@CostID", SqlDbType.Int).Direction = ParameterDirection.Input
            objCmde.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            objCmde.Parameters.Add("@DisType", SqlDbType.Int).Direction = ParameterDirection.Input
            For Each row As DataGridViewRow In DGVINVOICEE.Rows
                If row.IsNewRow Then

                Else
                    If Val(row.Cells("CostAmount").Value.ToString()) > 0 Then
                        ' Header values are repeated on every cost row; LoadDispayInvoices reads
                        ' them back from the first one.
                        objCmde.Parameters(0).Value = TxtInvoiceNo.Text
                        objCmde.Parameters(1).Value = DTInvoice.Text
                        objCmde.Parameters(2).Value = TxtTime.Text
                        objCmde.Parameters(3).Value = DTFrom.Text
                        objCmde.Parameters(4).Value = DTTo.Text
                        objCmde.Parameters(5).Value = TxtNote.Text
                        objCmde.Parameters(6).Value = Val(row.Cells("CostAmount").Value.ToString())

                        objCmde.Parameters(7).Value = row.Cells("Notes").Value.ToString()
                        objCmde.Parameters(8).Value = Val(row.Cells("CostPercent").Value.ToString())
                        objCmde.Parameters(9).Value = BranchID
                        objCmde.Parameters(10).Value = row.Cells("CostNo").Value.ToString()
                        objCmde.Parameters(11).Value = row.Cells("AccID").Value.ToString()
                        objCmde.Parameters(12).Value = CmbTypeInvoice.SelectedIndex
                        DelRe = objCmde.ExecuteNonQuery
                    End If
                End If
            Next

            MyTransaction.Commit()
            ' DelRe holds the count of the last statement run: the last insert, or the delete when
            ' no amount was positive. A new document with no amounts therefore skips the follow-up
            ' steps.
            If DelRe > 0 Then
                UpdateRecordExpress()

                ' The orders are reloaded after UpdateRecordExpress so FillPriceExpress sees the
                ' new DiscountInv values; the item lines are then recalculated and written back,
                ' and posting is revalidated last.
                FillGridOrder()
                FillPriceExpress()
                FillQuantity()
                UpdateRecordItems()
                PostUpdate()
                TxtInvoiceNo.ReadOnly = True
                BTNENABLEDTRUE()

                ' A new document is logged, added to the code list and shown as the last record;
                ' an edit is logged with the line counts and dates from before and after, then
                ' reselected and reloaded.
                If X = False Then
                    Clsmain.SaveAllTransfer("إضافة توزيع مصروفات", 200, 0, TxtInvoiceNo.Text, BranchID)
                    Clsmain.FILLCOMBOBOX6("DistributionExpenses", "InvoiceCode", "InvoiceCode", "BranchID", BranchID, LisNo)

                    BTNLASTRECORD()
                    Beep()
                Else
                    Clsmain.SaveAllTransferDoc("تعديل توزيع مصروفات", 200, 1, TxtInvoiceNo.Text, BranchID, 0, 0, RecordBefer, DGVINVOICEE.Rows.Count, DateBefer, DTInvoice.Text)
                    LisNo.Text = TxtInvoiceNo.Text

                    ListNoShow()
                End If
                BtnNew.Focus()
                Undo = ""

            End If
        Catch ex As Exception

            ' After a commit the transaction has no connection, so errors from the follow-up steps
            ' are only shown and the saved rows stay.
            If MyTransaction.Connection IsNot Nothing Then MyTransaction.Rollback()
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))

        End Try
        objCmde.Dispose()
        sqlCon.Close()


    End Sub

    ''' <summary>
    ''' Removing a row changes only the grid's table TbE. The line leaves the record on the next save, because
    ''' the save rewrites all lines.
    ''' </summary>
    Private Sub DGVINVOICEE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICEE.CellClick
        Try
            ' A click on the header row gives RowIndex −1, which throws here and is swallowed.
            If e.ColumnIndex = DGVINVOICEE.Columns("DelE").Index Then
                DeleteROW = e.RowIndex.ToString()

                ' The grid is bound to TbE: the line goes from TbE (Mono's RemoveAt drops only the grid's row).
                CType(DGVINVOICEE.Rows(DeleteROW).DataBoundItem, DataRowView).Delete()
                DeleteROW = ""

            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub DGVINVOICEE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICEE.CellContentClick

    End Sub

    Private Sub DGVINVOICEE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICEE.DataError
        Try

        Catch s As Exception

            s.ToString()
        End Try
    End Sub

    ''' <summary>
    ''' Renumbers the SE column from 1 on every add, stopping at the separator so the totals rows
    ''' get no number.
    ''' </summary>
    Private Sub DGVINVOICEE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICEE.RowsAdded
        Try
            Dim i As Integer = 1
            For Each RowItem As DataGridViewRow In Me.DGVINVOICEE.Rows
                If RowItem.IsNewRow Then

                Else
                    If RowItem.Cells("CostName").Value = "================" Then
                        Exit For
                    End If
                    RowItem.Cells("SE").Value = i
                    i += 1
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Replaces typed amounts with fresh trial-balance amounts for the current date range and
    ''' reloads the orders and item lines.
    ''' </summary>
    Private Sub BtnAddCostPrice_Click(sender As Object, e As EventArgs) Handles BtnAddCostPrice.Click
        FillGridEx("N")
        RefreshAllData()
    End Sub
    ''' <summary>
    ''' Items and orders must both be loaded before FillPriceExpress, and FillQuantity must run
    ''' after it because it sums the discounts it sets.
    ''' </summary>
    Sub RefreshAllData()
        FillGridProd()
        FillGridOrder()
        FillPriceExpress()
        FillQuantity()
    End Sub
    ''' <summary>
    ''' For each order, the ratio DiscountInv / TotalInv is applied to the TotalDetails of every
    ''' item line whose ProductItem is not "0", and NetDetails = total + discount, at 4 decimals.
    ''' The rounding gap against the order's discount is then put on the order's first such line.
    ''' For example, discount 100 over three lines of 100 in a 300 order gives 33.3333 each, summing
    ''' 99.9999, so the first becomes 33.3334.
    ''' </summary>
    Private Sub FillPriceExpress()
        Dim TotTalInv As String = "0"
        Dim DiscountInv As String = "0"
        Dim TotTalSalesDD As String = "0"
        Dim DiscDiffrentivvSS As String = "0"
        For jnum As Integer = 0 To DGVINVOICM.Rows.Count - 1
            DiscDiffrentivvSS = 0
            TotTalSalesDD = 0
            TotTalInv = Val(DGVINVOICM.Rows(jnum).Cells("TotalInvR").Value)
            DiscountInv = Val(DGVINVOICM.Rows(jnum).Cells("DiscountInvR").Value)
            Dim NUMB As Double = 0
            ' A zero order total gives ratio 0, so no line gets a discount and no division by zero
            ' occurs.
            If Val(TotTalInv) = 0 Then
                NUMB = 0
            Else
                NUMB = Val(DiscountInv) / Val(TotTalInv)
            End If
            If DGVINVOICEC.Rows.Count > 0 Then

                For Each row As DataGridViewRow In DGVINVOICEC.Rows
                    If row.IsNewRow Then

                    Else
                        If IsDBNull(row.Cells("ItemID").Value) Then
                            Continue For
                        Else
                            If row.Cells("InvoiceID").Value = DGVINVOICM.Rows(jnum).Cells("InvoiceIDR").Value Then
                                ' Lines with ProductItem "0" are product totals; FillQuantity
                                ' fills them from their component lines.
                                If row.Cells("ProductItem").Value <> "0" Then
                                    row.Cells("DiscountDetails").Value = Math.Round(Val((row.Cells("TotalDetails").Value) * Val(NUMB)), 4)
                                    row.Cells("NetDetails").Value = Math.Round(Val(row.Cells("TotalDetails").Value) + Val(row.Cells("DiscountDetails").Value), 4)
                                    TotTalSalesDD = Val(row.Cells("DiscountDetails").Value) + Val(TotTalSalesDD)
                                End If
                            End If
                        End If
                    End If

                Next
                If Val(DiscountInv) > Val(TotTalSalesDD) Then
                    DiscDiffrentivvSS = Math.Round(Val(DiscountInv) - Val(TotTalSalesDD), 4)

                    For Each row As DataGridViewRow In DGVINVOICEC.Rows
                        If row.Cells("InvoiceID").Value = DGVINVOICM.Rows(jnum).Cells("InvoiceIDR").Value Then
                            If row.Cells("ProductItem").Value <> "0" Then

                                row.Cells("DiscountDetails").Value = Math.Round(Val(DiscDiffrentivvSS) + Val(row.Cells("DiscountDetails").Value), 4)
                                row.Cells("NetDetails").Value = Math.Round(Val(row.Cells("TotalDetails").Value) + Val(row.Cells("DiscountDetails").Value), 4)

                                Exit For
                            End If
                        End If
                    Next
                ElseIf Val(DiscountInv) < Val(TotTalSalesDD) Then
                    DiscDiffrentivvSS = Math.Round(Val(TotTalSalesDD) - Val(DiscountInv), 4)

                    For Each row As DataGridViewRow In DGVINVOICEC.Rows

                        If row.Cells("InvoiceID").Value = DGVINVOICM.Rows(jnum).Cells("InvoiceIDR").Value Then
                            If row.Cells("ProductItem").Value <> "0" Then

                                row.Cells("DiscountDetails").Value = Math.Round(Val(row.Cells("DiscountDetails").Value) - Val(DiscDiffrentivvSS), 4)
                                row.Cells("NetDetails").Value = Math.Round(Val(row.Cells("TotalDetails").Value) + Val(row.Cells("DiscountDetails").Value), 4)

                                Exit For
                            End If
                        End If

                    Next
                End If

            End If
        Next


    End Sub

    ''' <summary>
    ''' Sums column TF over the item lines of the given invoice whose ProductItem equals ItemNoR,
    ''' skipping lines without an ItemID.
    ''' </summary>
    Function SUMTotalPrice(ByVal ItemNoR As String, ByVal TF As String, ByVal invoiceID As String)
        Dim SumT As Object = 0
        For Each dgcr As DataGridViewRow In DGVINVOICEC.Rows
            If IsDBNull(dgcr.Cells("ItemID").Value) Then
                Continue For
            Else
                If ItemNoR = dgcr.Cells("ProductItem").Value And dgcr.Cells("InvoiceID").Value.ToString() = invoiceID Then
                    With dgcr.Cells
                        SumT = Val(.Item(TF & "").Value) + Val(SumT)
                    End With
                End If
            End If
        Next
        SUMTotalPrice = SumT
        Return SUMTotalPrice
    End Function
    ''' <summary>
    ''' Sets each product-total line (ProductItem "0") to the sums of total and discount over the
    ''' lines of the same invoice that name its ItemID as ProductItem, with net as their sum.
    ''' </summary>
    Function FillQuantity()

        For Each dgcr As DataGridViewRow In DGVINVOICEC.Rows
            If dgcr.Cells("ProductItem").Value = "0" Then
                dgcr.Cells("TotalDetails").Value = Math.Round(SUMTotalPrice(dgcr.Cells("ItemID").Value, "TotalDetails", dgcr.Cells("InvoiceID").Value.ToString()), 4)
                dgcr.Cells("DiscountDetails").Value = Math.Round(SUMTotalPrice(dgcr.Cells("ItemID").Value, "DiscountDetails", dgcr.Cells("InvoiceID").Value.ToString()), 4)
                dgcr.Cells("NetDetails").Value = Math.Round(Val(dgcr.Cells("TotalDetails").Value + dgcr.Cells("DiscountDetails").Value), 4)
            End If
        Next
    End Function


    ''' <summary>
    ''' Numbers the order rows in the SR column from 1 after each add.
    ''' </summary>
    Private Sub DGVINVOICM_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICM.RowsAdded

        Try
            Dim i As Integer = 1
            For Each RowItem As DataGridViewRow In Me.DGVINVOICM.Rows
                If RowItem.IsNewRow Then

                Else
                    RowItem.Cells("SR").Value = i
                    i += 1
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Colors product-total lines light red (255,129,129) and the other lines light green
    ''' (192,255,192), and numbers all lines in the SC column.
    ''' </summary>
    Private Sub DGVINVOICEC_RowsAdded1(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICEC.RowsAdded
        Try
            Dim i As Integer = 1
            For Each RowItem As DataGridViewRow In Me.DGVINVOICEC.Rows
                If RowItem.IsNewRow Then

                Else
                    If RowItem.Cells("ProductItem").Value = "0" Then
                        RowItem.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(129, Byte), Integer))
                    Else
                        RowItem.DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
                    End If
                    RowItem.Cells("SC").Value = i
                    i += 1
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub

    Private Sub DGVINVOICM_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICM.CellContentClick

    End Sub
End Class
