' Lets a cashier settle the open order of one table (the number in LblSiteNo) for form value 29.
' Load reads the print setting and the report heading, and Shown fills DGVINVOICE with the order's
' detail lines. On save, each ticked line is flagged ProductItem=1 and each unticked line gets its
' totals recomputed. When ChSelectPrint is on, the flagged lines print through a Crystal report,
' either to the cashier printer or split per PrintName or per group. If every line was ticked, the
' order header is closed. The form-level Report document is shared by all print routines and is
' disposed with the form.
Imports System.Data.SqlClient
Imports Classes
Imports CrystalDecisions.CrystalReports.Engine
Public Class FrmReturnSalesInvoicesLocalPos
    Dim Clsmain As ClsClasses = New ClsClasses()
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' Bound to DGVINVOICE by FillGridAdjuSite, so grid rows are rows of this table.
    ''' </summary>
    Dim Tb As System.Data.DataTable = New DataTable
    ''' <summary>
    ''' Text of SettingSystem.ChSelectPrint; it stays empty until GetSetting reads a row, and while
    ''' empty the save skips printing.
    ''' </summary>
    Dim PrintAuto As String = ""
    ''' <summary>
    ''' Company name and branch name on two lines, passed to every report as parameter Per1.
    ''' </summary>
    Dim NameCompany As String = ""
    ''' <summary>
    ''' One report document reused by every print routine; each Load replaces the previous layout,
    ''' and it is closed and disposed when the form is disposed.
    ''' </summary>
    Dim Report As ReportDocument = New ReportDocument

    Private Sub FrmReturnSalesInvoicesLocalPos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Arabic is the designed layout, so only English mirrors the controls.
        If (currentLanguage = "ar-Sa") Then
        ElseIf (currentLanguage = "en-Us") Then
            flipflop()
        End If

        ' Fills the CmbUnitD grid column with units; FillData later selects each row's unit from
        ' this list.
        Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", ("MDCode"), Me.CmbUnitD)
        ' Builds the report heading: the company's Arabic name, a line break, then the name of the
        ' branch or warehouse whose BWCode is BranchID.
        NameCompany = Clsmain.GetEnter2("CompanyInformation", "CINameArb") & vbNewLine & Clsmain.GetEnter4("BranchsAndWarehouse", "BWBrWaName", "BWCode", BranchID)
        GetSetting()

    End Sub
    ''' <summary>
    ''' Reads only the first row of SettingSystem. Any error is swallowed and leaves PrintAuto
    ''' empty, which means no printing at save.
    ''' </summary>
    Sub GetSetting()
        Try

            Dim Con1 As New SqlConnection
            Con1.ConnectionString = SqlConstring
            Dim Com1 As New SqlCommand
            Com1.Connection = Con1
            Con1.Open()
            Com1.CommandText = "Select * from SettingSystem"
            Dim READER1 As SqlDataReader = Com1.ExecuteReader
            If READER1.Read Then
                PrintAuto = READER1("ChSelectPrint").ToString
            Else
            End If
            READER1.Close()
            Con1.Close()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors every direct child of each top-level Panel horizontally with new Left = panel width
    ''' − (Left + Width). Example: panel 500 wide, control Left 20 and Width 100 gives Left 380.
    ''' Only one level is moved, so controls nested deeper keep their place inside their parent.
    ''' </summary>
    Sub flipflop()
        Dim i As Control
        For Each i In Me.Controls
            Dim c As Control = i
            c = Nothing
            If TypeOf (i) Is Panel Then
                Dim xcontrol As Control
                For Each xcontrol In i.Controls
                    With xcontrol
                        Dim c_x As Control = xcontrol
                        c_x.Location = New System.Drawing.Point(Val(i.Width - (c_x.Left + c_x.Width)), c_x.Top)
                        c_x = Nothing
                    End With
                Next
            End If
        Next
        ' The grid keeps left-to-right order in English.
        DGVINVOICE.RightToLeft = Windows.Forms.RightToLeft.No
    End Sub

    ''' <summary>
    ''' The grid is loaded here, not in Load, and uses LblSiteNo.Text as the table number, so the
    ''' label must hold it by the time the form is shown.
    ''' </summary>
    Private Sub FrmReturnSalesInvoicesLocalPos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        FillGridAdjuSite()
    End Sub

    Private Sub DGVINVOICE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
        Try

            ' A click on the Delete check column changes nothing in this handler.
            If e.ColumnIndex = DGVINVOICE.Columns("Delete").Index Then

            ElseIf e.ColumnIndex = DGVINVOICE.Columns("Min").Index Then
                ' Only unticked rows can be reduced; ticked rows are flagged whole at save and
                ' their cells are not written back.
                If DGVINVOICE.CurrentRow.Cells("Delete").Value = False Then
                    ' The quantity never drops below 1; a value of 1 or less is set to 1.
                    If Val(DGVINVOICE.CurrentRow.Cells("Quantity").Value.ToString) > 1 Then
                        DGVINVOICE.CurrentRow.Cells("Quantity").Value = Val(DGVINVOICE.CurrentRow.Cells("Quantity").Value) - 1
                    Else
                        DGVINVOICE.CurrentRow.Cells("Quantity").Value = 1
                    End If
                    ' Recomputes the line as in the save loop. Example: quantity 3→2, price 10,
                    ' TaxPerItem 15 gives Total 20, Tax 20×15×0.01 = 3, Net 23, with the discount
                    ' forced to 0.
                    DGVINVOICE.CurrentRow.Cells("TotalDetails").Value = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("Quantity").Value) * Val(DGVINVOICE.CurrentRow.Cells("Price").Value), 4)
                    DGVINVOICE.CurrentRow.Cells("DiscountDetails").Value = 0
                    DGVINVOICE.CurrentRow.Cells("TaxDetails").Value = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("TotalDetails").Value) * Val(DGVINVOICE.CurrentRow.Cells("TaxPerItem").Value) * 0.01, 4)
                    DGVINVOICE.CurrentRow.Cells("NetDetails").Value = Math.Round(Val(DGVINVOICE.CurrentRow.Cells("TotalDetails").Value) + Val(DGVINVOICE.CurrentRow.Cells("TaxDetails").Value), 4)
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' With this handler attached, grid data errors no longer show the default error dialog.
    ''' </summary>
    Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
        Try
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' F5 saves only while BtnSave is enabled, so disabling the button also blocks the
        ' shortcut.
        If keyData = Keys.F5 Then
            If BtnSave.Enabled = True Then
                BTNSAVEANDUPDATERECORD()
            End If
        End If
        'escap
        If keyData = Keys.Escape Then
            If BtnExit.Enabled = True Then
                Me.Close()
            End If
        End If
    End Function

    Private Sub BtnSelectAll_Click(sender As Object, e As EventArgs) Handles BtnSelectAll.Click
        SelectALLTrue()
    End Sub

    Private Sub BtnUnselected_Click(sender As Object, e As EventArgs) Handles BtnUnselected.Click
        SelectALLFalse()
    End Sub

    ''' <summary>
    ''' Ticks every row, so a following save flags all lines and closes the order header.
    ''' </summary>
    Private Sub SelectALLTrue()


        For Each ROW As DataGridViewRow In DGVINVOICE.Rows
            ROW.Cells("Delete").Value = True
        Next

    End Sub

    Private Sub SelectALLFalse()

        For Each ROW As DataGridViewRow In DGVINVOICE.Rows
            ROW.Cells("Delete").Value = False
        Next

    End Sub
    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        BTNSAVEANDUPDATERECORD()
    End Sub

    ''' <summary>
    ''' Returns True only when no row has Delete = False; an empty grid also returns True, which
    ''' lets the save close the header.
    ''' </summary>
    Function CHECKANYCOULMES() As Boolean
        Try
            CHECKANYCOULMES = True
            For Each ROW_search As DataGridViewRow In DGVINVOICE.Rows
                If ROW_search.Cells("Delete").Value = False Then
                    CHECKANYCOULMES = False
                    Exit For
                End If
            Next

        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Runs in a fixed order: write each row, print the flagged lines, close the header if every
    ''' row was ticked, then close the form. The print queries need BookMark='True' and
    ''' Done='False', so printing must come before the header update.
    ''' </summary>
    Private Sub BTNSAVEANDUPDATERECORD()
        Dim Result As Integer
        Dim Sqlcon As New SqlConnection
        Sqlcon.ConnectionString = SqlConstring
        Sqlcon.Open()
        Dim Sqlcom As New SqlCommand
        Sqlcom.Connection = Sqlcon
        Sqlcom.CommandType = CommandType.Text
        For Each ROW As DataGridViewRow In DGVINVOICE.Rows
            ' The grid's new-entry row has no database ID and is skipped.
            If Not ROW.IsNewRow Then
                If Not IsDBNull(ROW.Cells("Delete").Value) And ROW.Cells("Delete").Value = True Then
                    Sqlcom.Parameters.Clear()
                    ' ProductItem=1 is the flag that the print queries select on; only the note is
                    ' saved with it.
                    Sqlcom.CommandText = "Update AllInvoicesDetails set ProductItem=1,NotesItem=@NotesItem Where  ID=@ID"
                    Sqlcom.Parameters.AddWithValue("@NotesItem", ROW.Cells("NotesItem").Value & "")
                    Sqlcom.Parameters.AddWithValue("@ID", ROW.Cells("ID").Value)
                    Result = Sqlcom.ExecuteNonQuery
                Else
                    ' Unticked rows are saved with totals recomputed from quantity, price and tax
                    ' rate, the same formula as the Min button, so edits made in the grid are
                    ' normalised before saving.
                    ROW.Cells("TotalDetails").Value = Math.Round(Val(ROW.Cells("Quantity").Value) * Val(ROW.Cells("Price").Value), 4)
                    ROW.Cells("DiscountDetails").Value = 0
                    ROW.Cells("TaxDetails").Value = Math.Round(Val(ROW.Cells("TotalDetails").Value) * Val(ROW.Cells("TaxPerItem").Value) * 0.01, 4)
                    ROW.Cells("NetDetails").Value = Math.Round(Val(ROW.Cells("TotalDetails").Value) + Val(ROW.Cells("TaxDetails").Value), 4)
                    Sqlcom.Parameters.Clear()
                    Sqlcom.CommandText = "Update AllInvoicesDetails set Quantity=" & Val(ROW.Cells("Quantity").Value) & ",TotalDetails=" & Val(ROW.Cells("TotalDetails").Value) & ",DiscountDetails=" & Val(ROW.Cells("DiscountDetails").Value) & ",NetDetails=" & Val(ROW.Cells("NetDetails").Value) & ",TaxDetails=" & Val(ROW.Cells("TaxDetails").Value) & ",TaxPerItem=" & Val(ROW.Cells("TaxPerItem").Value) & ",NotesItem=@NotesItem Where  ID=@ID"
                    Sqlcom.Parameters.AddWithValue("@NotesItem", ROW.Cells("NotesItem").Value & "")
                    Sqlcom.Parameters.AddWithValue("@ID", ROW.Cells("ID").Value)
                    Result = Sqlcom.ExecuteNonQuery
                End If
            End If
        Next
        ' PrintAuto holds the text of ChSelectPrint and is converted to Boolean here, so the
        ' setting must read as True or False; an empty setting skips printing. Printing runs
        ' before the order is closed below.
        If PrintAuto <> "" AndAlso PrintAuto Then
            BTNPRINTED()
        End If
        ' The header closes only when every row was ticked; partly settled orders stay bookmarked
        ' and open.
        If CHECKANYCOULMES() = True Then
            Sqlcom.Parameters.Clear()
            ' Sets BookMark False, Done True and stores the current time as HH:mm in DueDate.
            ' After this, the print queries no longer find the order.
            Sqlcom.CommandText = "Update AllInvoices set [BookMark]='" & False & "',[Done]='" & True & "',DueDate='" & Format(Now(), "HH:mm") & "' where FinancialID= @FinancialID and BranchID=@BranchID and TablePosNo=@TablePosNo and FrmValue=29 and BookMark='True'"
            Sqlcom.Parameters.AddWithValue("@FinancialID", FinancialID)
            Sqlcom.Parameters.AddWithValue("@BranchID", BranchID)
            Sqlcom.Parameters.AddWithValue("@TablePosNo", LblSiteNo.Text)
            Result = Sqlcom.ExecuteNonQuery
        End If
        Sqlcom.Dispose()
        Sqlcon.Close()
        ' The form closes after every save, whether or not the header was closed.
        Me.Close()

    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Me.Close()
    End Sub

    Private Sub FrmReturnSalesInvoicesLocalPos_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        Report.Close()
        Report.Dispose()
    End Sub

    ''' <summary>
    ''' Copies each row's UnitID into the CmbUnitD column so the unit shows from the list filled at
    ''' load.
    ''' </summary>
    Private Sub FillData()

        For Each Rowfill As DataGridViewRow In DGVINVOICE.Rows
            If Not Rowfill.IsNewRow Then
                Rowfill.Cells("CmbUnitD").Value = Rowfill.Cells("UnitID").Value
            End If
        Next

    End Sub

    ''' <summary>
    ''' Renumbers column S from 1 across all non-new rows on every add. Example: binding three rows
    ''' gives 1, 2, 3.
    ''' </summary>
    Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
        Try
            Dim I As Integer = 1
            For Each ROW As DataGridViewRow In DGVINVOICE.Rows
                If Not ROW.IsNewRow Then
                    ROW.Cells("S").Value = I
                    I = I + 1
                End If
            Next
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Fills DSReport with the flagged lines of this table and picks the layout by language. If the
    ''' language is neither value, Namerpt stays empty, Load fails, and the catch ends printing
    ''' silently. Per is set to 0, Per1 to the heading and Per2 to the CashierFooter registry value.
    ''' </summary>
    Function BTNPRINTED()
        Try
            Dim reports = ""
            Dim ConnectionString As New SqlConnection
            ConnectionString.ConnectionString = SqlConstring

            Dim ReportObjtry = New Reports.DSReport()
            ' Only rows with ProductItem='1' are printed, which are the rows the save loop marked.
            ' Rows also need Done='False', so the save prints before its header update closes the
            ' order.
            reports = "Select * from ViewAllInvoice_InvoiceDetails where  BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=29 and BookMark='True' and Done='False' and TablePosNo=@TablePosNo and TablePosNo<>0 and ProductItem='1'"
            Dim DataAdapter1 = New SqlDataAdapter(reports, ConnectionString)
            DataAdapter1.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            DataAdapter1.SelectCommand.Parameters.AddWithValue("@FinancialID", FinancialID)
            DataAdapter1.SelectCommand.Parameters.AddWithValue("@TablePosNo", LblSiteNo.Text)
            DataAdapter1.Fill(ReportObjtry, "ViewAllInvoice_InvoiceDetails")
            Dim Namerpt = ""
            If (currentLanguage = "ar-Sa") Then
                Namerpt = Application.StartupPath & "\SalesInvoicesReturnCashSubLocal.rpt"
            ElseIf (currentLanguage = "en-Us") Then
                Namerpt = Application.StartupPath & "\SalesInvoicesReturnCashSubLocalEng.rpt"
            End If
            ' Footer text read from the application's registry settings and passed as Per2.
            Dim Total As String = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "CashierFooter")
            Dim PrintedPerPrinter As Boolean = False
            Report.Load(Namerpt)
            Report.SetDataSource(ReportObjtry)
            paramFields = Report.DataDefinition.ParameterFields
            SetParameter(paramFields, "Per", (0))
            SetParameter(paramFields, "Per1", NameCompany)
            SetParameter(paramFields, "Per2", Total)
            ' If no cashier printer is configured, this block is skipped entirely and only the
            ' Return flag below can print.
            If Not CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printcashier1")) = "" Then
                ' An empty or non-boolean value counts as not set. CUPE1 takes priority over CUPE2.
                If RegFlag("CUPE1") Or RegFlag("CUPE2") Then
                    If RegFlag("CUPE1") Then
                        ' Splits the slips by PrintName, one print per distinct printer for each
                        ' invoice code.
                        LoadDisplayPrinters("0")
                        PrintedPerPrinter = True
                    Else
                        ' Splits the slips by MDCodeGroup; each group prints separately on the
                        ' cashier printer.
                        LoadDisplayPrinters("1")
                    End If
                Else
                    Try
                        Report.Load(Namerpt)
                        Report.SetDataSource(ReportObjtry)
                        paramFields = Report.DataDefinition.ParameterFields
                        SetParameter(paramFields, "Per", (0))
                        SetParameter(paramFields, "Per1", NameCompany)
                        SetParameter(paramFields, "Per2", Total)
                        Report.PrintOptions.PrinterName = CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printcashier1"))
                        ' One copy, collated; start and end page 0 print every page.
                        Report.PrintToPrinter(1, True, 0, 0)

                    Catch ex As Exception

                    End Try
                End If
            End If
            ' The Return flag prints one copy per PrintName, unless the branch above has already
            ' printed the per-printer slips.
            If Not PrintedPerPrinter AndAlso CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "Return")) = True Then
                LoadDisplayPrinters("0")
            End If
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' T "0" groups the flagged lines by InvoiceCode and PrintName; T "1" groups them by
    ''' InvoiceCode and MDCodeGroup. Each non-empty key is passed to BTNPRINTEDMULTYPRINTER, so the
    ''' same printer under two invoice codes gets two slips. Any other T leaves CommandText empty;
    ''' ExecuteReader then fails and the catch ends the routine.
    ''' </summary>
    Public Function LoadDisplayPrinters(T As String)
        Try
            Dim Total As String = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "CashierFooter")
            Using con As New SqlConnection
            con.ConnectionString = SqlConstring
            con.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = con
            If T = "0" Then
                cmd.CommandText = "SELECT InvoiceCode,PrintName from ViewAllInvoice_InvoiceDetails WHERE   BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=29 and BookMark='True' and Done='False' and TablePosNo=@TablePosNo and TablePosNo<>0 and ProductItem='1' " & " group by InvoiceCode,PrintName "
            ElseIf T = "1" Then
                cmd.CommandText = "SELECT InvoiceCode,MDCodeGroup from ViewAllInvoice_InvoiceDetails WHERE   BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=29 and BookMark='True' and Done='False'  and TablePosNo=@TablePosNo and TablePosNo<>0 and ProductItem='1' " & " group by InvoiceCode,MDCodeGroup "
            End If
            cmd.Parameters.AddWithValue("@BranchID", BranchID)
            cmd.Parameters.AddWithValue("@FinancialID", FinancialID)
            cmd.Parameters.AddWithValue("@TablePosNo", LblSiteNo.Text)
            ' The reader stays open while slips print; BTNPRINTEDMULTYPRINTER queries through its
            ' own connection, so this one is not reused.
            Dim reader As SqlDataReader = cmd.ExecuteReader()
            While reader.Read()
                If T = "0" Then
                    If Not reader("PrintName").ToString = "" Then
                        BTNPRINTEDMULTYPRINTER(reader("PrintName").ToString, Total, T)
                    End If
                ElseIf T = "1" Then
                    If Not reader("MDCodeGroup").ToString = "" Then
                        BTNPRINTEDMULTYPRINTER(reader("MDCodeGroup").ToString, Total, T)
                    End If
                End If


            End While
            cmd.Dispose()
            reader.Close()
            End Using
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' T is the key (printer name or group code) and P the mode from LoadDisplayPrinters. The
    ''' dataset gets only the flagged lines matching that key. Mode "0" prints on the printer named
    ''' T; mode "1" prints on printcashier1 and prints nothing when that is empty. Example: lines
    ''' with PrintName Kitchen and Bar give two calls, each printing only its own lines.
    ''' </summary>
    Function BTNPRINTEDMULTYPRINTER(T As String, Footer As String, P As String)
        Try
            Dim reports = ""
            Dim ConnectionString As New SqlConnection
            ConnectionString.ConnectionString = SqlConstring

            Dim ReportObjtry = New Reports.DSReport()
            If P = "0" Then
                reports = "Select * from ViewAllInvoice_InvoiceDetails where BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=29 and BookMark='True' and Done='False' and TablePosNo=@TablePosNo and TablePosNo<>0 and ProductItem='1' and PrintName=@T"
            ElseIf P = "1" Then
                reports = "Select * from ViewAllInvoice_InvoiceDetails where BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=29 and BookMark='True' and Done='False' and TablePosNo=@TablePosNo and TablePosNo<>0 and ProductItem='1' and MDCodeGroup=@T"
            End If
            Dim DataAdapter1 = New SqlDataAdapter(reports, ConnectionString)
            DataAdapter1.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
            DataAdapter1.SelectCommand.Parameters.AddWithValue("@FinancialID", FinancialID)
            DataAdapter1.SelectCommand.Parameters.AddWithValue("@TablePosNo", LblSiteNo.Text)
            ' Appending "" turns a Nothing key into an empty string for the parameter.
            DataAdapter1.SelectCommand.Parameters.AddWithValue("@T", T & "")
            DataAdapter1.Fill(ReportObjtry, "ViewAllInvoice_InvoiceDetails")
            Dim Namerpt = ""
            If (currentLanguage = "ar-Sa") Then
                Namerpt = Application.StartupPath & "\SalesInvoicesReturnCashSubLocal.rpt"
            ElseIf (currentLanguage = "en-Us") Then
                Namerpt = Application.StartupPath & "\SalesInvoicesReturnCashSubLocalEng.rpt"
            End If

            ' Reloading the shared Report replaces whatever layout and data the previous slip left
            ' in it.
            Report.Load(Namerpt)
            Report.SetDataSource(ReportObjtry)
            paramFields = Report.DataDefinition.ParameterFields
            SetParameter(paramFields, "Per", (0))
            SetParameter(paramFields, "Per1", NameCompany)
            SetParameter(paramFields, "Per2", Footer)
            If P = "0" Then
                Report.PrintOptions.PrinterName = T
                Report.PrintToPrinter(1, True, 0, 0)
            ElseIf P = "1" Then
                If Not CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printcashier1")) = "" Then
                    Report.PrintOptions.PrinterName = CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "printcashier1"))
                    Report.PrintToPrinter(1, True, 0, 0)
                End If
            End If
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Loads the detail lines of every bookmarked order with form value 29 for this branch,
    ''' financial period and table number. Table number 0 is excluded, and the item name comes from
    ''' Items into CmbItemNameD. The table is cleared before filling so earlier rows do not stay,
    ''' then it is bound to the grid. FillData must run after binding so the unit cells exist.
    ''' </summary>
    Private Sub FillGridAdjuSite()

        Ad = New SqlDataAdapter("Select ID,ItemID, (select ItemName from Items where Items.ItemID=AllInvoicesDetails.ItemID) as CmbItemNameD,UnitID,WarehouseID,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails, DiscountDetails , TaxDetails , NetDetails, CostPrice, OtherPrice, NotesItem, TaxPerItem,  ProductItem from AllInvoicesDetails where  InvoiceCode in (Select InvoiceCode from AllInvoices where BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=29 and BookMark='True' and TablePosNo=@TablePosNo and TablePosNo<>0 and ProductItem='0')", SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
        Ad.SelectCommand.Parameters.AddWithValue("@FinancialID", FinancialID)
        Ad.SelectCommand.Parameters.AddWithValue("@TablePosNo", LblSiteNo.Text)
        ' The builder is attached to Ad, but the save writes rows with its own SQL commands.
        cmd = New SqlCommandBuilder(Ad)
        Tb.Clear()
        Ad.Fill(Tb)
        Tb.Clear()
        Ad.Fill(Tb)
        DGVINVOICE.DataSource = Tb
        FillData()

    End Sub
    Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick
    End Sub

End Class
