' Sets up the job-order invoice form and fills its lookups. On load it fills the combo boxes with
' Arabic or English names, reads the branch tax flag, the company info, the unit table and the
' local currency. When the form is shown it loads the user's permissions and opens either the
' requested invoice or the last record. Sales invoices linked to the current booking go into a
' grid, followed by a separator row and a totals row. Shared fields carry state between methods:
' Tb2 must be filled by FillGridUnit before SumUnitItems can put unit names next to quantities.
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class FrmInvoiceJobOrder
    Inherits System.Windows.Forms.Form

    Private Sub FrmInvoiceJobOrder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LblBrCode.Text = BranchCodeNo
        ' Only "ar-Sa" and "en-Us" are handled, so any other language leaves these combo boxes
        ' empty; only the English branch calls Flipflop.
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCName", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
            Clsmain.FILLCOMBOBOX8("MainData", "MName", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 1, CmbWare)

        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCNameEng", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 0, CmbNameCustomers)
            Clsmain.FILLCOMBOBOX8("MainData", "MNameEng", "MDCode", "MFrmValue", "0", "MBranchID", BranchID, CmbFund)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 1, CmbWare)
            Flipflop()
        End If
        GetBranchTaxable()
        GetSetting()
        Clsmain.SetAutoComplete(CmbItemNo, CmbItemName, BranchID)
        Clsmain.SetAutoComplete(CmbItemNoMr, CmbItemNameMr, BranchID)
        ClsCom.GetCompanyInfo(BranchID)
        CmbTypeInvoice.SelectedIndex = 0
        FillComboBoxes()
        FillGridUnit()
        GetCyrrency()
    End Sub

    Private Sub FrmInvoiceJobOrder_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The close prompt appears only while saving is still possible, and any answer other
            ' than Yes cancels the close; a failure here is swallowed and the form closes.
            If BtnSave.Enabled = True Then
                If MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign) <> Windows.Forms.DialogResult.Yes Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FrmInvoiceJobOrder_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ClsUser.GetDataUser(UserLoginID, BranchID)
        PermissionString = ClsUser.UserPermission
        PermissionStringAcc = ClsUser.UserPermissionAcc
        BTNENABLEDTRUE()
        ' Fills LisNo with invoices of FrmValue 30 for this branch, filtered by the user's
        ' permission string, so an invoice the user cannot see will not be in the list.
        Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "30", LisNo, DocNoR, PermissionString)
        If DocNoR.ToString <> "" Then
            LisNo.Text = DocNoR
            TxtID.Text = LisNo.SelectedValue
            ' If the requested code was not selected, or it has no ID, the invoice is treated as
            ' not viewable and the last record is shown instead.
            If LisNo.Text.ToString = DocNoR.ToString And TxtID.Text <> "" Then
                GetInvoiceShow()
            Else
                MessageBox.Show(Clsmain.GetMsg("NotShowInvoie"), Clsmain.GetMsg("HeaderRepN"))
                BTNLASTRECORD()
            End If
        Else
            BTNLASTRECORD()
        End If
        ' Clearing the requested document numbers stops the next opening of the form from jumping
        ' to the same invoice.
        DocNoR = ""
        ItemDocRNo = ""
    End Sub
    Private Sub FillGridSalesInvoice()
        Try
            ' Pay type 0 is shown as Cash and anything else as Credit. Qty1 sums
            ' Quantity*QuantityFull over each invoice's detail lines. Only FrmValue 9 invoices of
            ' this branch and financial year whose booking matches TxtInvoiceNo are returned.
            Ad = New SqlDataAdapter("Select  ROW_NUMBER() OVER(Order By InvoiceID) as Sr1,InvNo as InvoiceID1," &
                                    "case when PayType =0 then N'" & Clsmain.GetMsg("Cash") & "'else N'" & Clsmain.GetMsg("Credit") & "' End  as Type1 ," &
                                    "SalName as SalName1,DateGr as DateGr1,(Select Sum(Quantity*QuantityFull) from AllInvoicesDetails where InvoiceCode=ViewAllInvoice.InvoiceCode) as Qty1," &
                                    "TotalInv as TotalInv1,DiscountInv as DiscountInv1,TaxAmount as TaxAmount1,NetInv as NetInv1," &
                                    "TimeIN  as TimeIN1 from dbo.ViewAllInvoice where BranchID =" & BranchID & " And FinancialID= " & FinancialID & " And FrmValue=9 and BookingID=@BookingID Order By InvoiceID ", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@BookingID", TxtInvoiceNo.Text)
            cmd = New SqlCommandBuilder(Ad)
            ' Clearing before Fill stops rows from piling up on repeated calls; ADDTotal then
            ' appends the separator and totals rows to the bound table.
            TbI.Clear()
            Ad.Fill(TbI)
            DataGridView1.DataSource = TbI
            ADDTotal()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub
    Private Sub FillGridUnit()
        Try
            ' Loads the MFrmValue 1 rows from MainData as the unit lookup used by SumUnitItems;
            ' errors are ignored and Tb2 keeps its old contents.
            Ad2 = New SqlDataAdapter("Select MDCode,MName,MNameEng from MainData where MFrmValue= 1", SqlConstring)
            cmd2 = New SqlCommandBuilder(Ad2)
            Tb2.Clear()
            Ad2.Fill(Tb2)
        Catch ex As Exception
        End Try
    End Sub
    Public Sub SumUnitItems()
        Try
            Dim UnitText As String = ""
            Dim UnitColumn As String = If(currentLanguage = "en-Us", "MNameEng", "MName")
            Dim UnitQtyList As New Dictionary(Of Integer, Decimal)

            For i As Integer = 0 To DGVINVOICE.Rows.Count - 1
                If DGVINVOICE.Rows(i).IsNewRow Then Continue For

                ' Val turns empty or non-numeric cells into 0, so rows without a unit are grouped
                ' under key 0. For example, rows (unit 3, qty 2), (unit 3, qty 1.5) and (unit 5,
                ' qty 4) give 3.5 for unit 3 and 4 for unit 5.
                Dim unitID As Integer = Val(DGVINVOICE.Rows(i).Cells("UnitID").Value)
                Dim qty As Decimal = Val(DGVINVOICE.Rows(i).Cells("Quantity").Value)

                If UnitQtyList.ContainsKey(unitID) Then
                    UnitQtyList(unitID) += qty
                Else
                    UnitQtyList.Add(unitID, qty)
                End If
            Next

            For Each key In UnitQtyList.Keys
                Dim unitName As String = ""
                If Tb2.Rows.Count > 0 Then
                    ' Min over the rows that match MDCode picks one name; with no match Compute
                    ' returns DBNull, whose ToString gives an empty name.
                    unitName = Tb2.Compute("Min(" & UnitColumn & ")", "MDCode='" & key & "'").ToString()
                End If

                ' Each unit becomes one line of rounded quantity plus name, and lines are joined
                ' with newlines in key insertion order.
                Dim unitEntry As String = Math.Round(UnitQtyList(key), 2) & " " & unitName
                If UnitText = "" Then
                    UnitText = unitEntry
                Else
                    UnitText &= vbNewLine & unitEntry
                End If
            Next

            LblQtyUnit.Text = UnitText
        Catch ex As Exception
        End Try
    End Sub
    Public Function SumTotal(ByVal T As String)
        Try
            ' Sum covers every row of TbI, but the separator row adds nothing because its numeric
            ' columns are left null. The result is rounded to 2 places, and any failure returns 0.
            SumTotal = Math.Round(Val(TbI.Compute("Sum(" & T & ")", String.Empty).ToString), 2)

        Catch ex As Exception
            SumTotal = 0
        End Try
    End Function
    Private Sub ADDTotal()
        Try
            ' The separator row is added before the sums are taken; it carries text only in the
            ' text columns, so the totals in the next row still count only the invoice rows.
            Dim Br As DataRow = TbI.NewRow
            Br("InvoiceID1") = DBNull.Value
            Br("DateGr1") = "========"
            Br("TimeIN1") = "====="
            Br("Type1") = "======="
            Br("SalName1") = "=========="
            TbI.Rows.Add(Br)
            Br = TbI.NewRow

            Br("SalName1") = Clsmain.GetMsg("TotalN")
            Br("Qty1") = SumTotal("Qty1")
            Br("TaxAmount1") = SumTotal("TaxAmount1")
            Br("NetInv1") = SumTotal("NetInv1")
            Br("DiscountInv1") = SumTotal("DiscountInv1")
            Br("TotalInv1") = SumTotal("TotalInv1")
            TbI.Rows.Add(Br)
        Catch ex As Exception

        End Try
    End Sub
    Public Sub GetBranchTaxable()
        Try
            ' Only an exact "false" turns branch tax off; any other value, or an exception, keeps
            ' BranchProTax at 1.
            If Clsmain.GetEnter4("BranchsAndWarehouse", "BWTaxable", "BWCode", BranchID) = "false" Then
                BranchProTax = 0
            Else
                BranchProTax = 1
            End If
        Catch ex As Exception
            BranchProTax = 1
        End Try
    End Sub
    Public Sub GetCyrrency()
        Using conC As New SqlConnection(SqlConstring)
            conC.Open()
            ' Only the first currency row with LocalOrForiegn 0 is read. If there is none,
            ' CurrName and PartCurr keep their previous values. There is no Try here, so
            ' connection errors reach the Load handler.
            Using cmdC As New SqlCommand("SELECT * FROM Currency where LocalOrForiegn=0", conC)
                Using reader As SqlDataReader = cmdC.ExecuteReader()
                    If reader.Read() Then
                        If currentLanguage = "ar-Sa" Then
                            CurrName = reader("CurrencyName").ToString()
                            PartCurr = reader("CurrencyPart").ToString()
                        ElseIf currentLanguage = "en-Us" Then
                            CurrName = reader("CurrencyNameEng").ToString()
                            PartCurr = reader("CurrencyPartEng").ToString()
                        End If
                    End If
                End Using
            End Using
        End Using
    End Sub
End Class
