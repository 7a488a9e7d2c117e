Imports System.Data.SqlClient

''' <summary>
''' The cashier's closing (CloseCashSales): for a user and a period (date and time from/to), Calculate reads what
''' the point of sale took in that period, as the cashier totals report (FrmReportOfSalesInvoicesTotalPayment) sums
''' it: the net cash (cash sales and rounding less cash returns), the card payments, the change, the points, the
''' job orders' bookings, the remains and the credit sales. The cashier enters the cash and the card slips counted
''' and what left the drawer (others, charity); Save keeps the closing under the next number, with the counted
''' total (TotalNetClose) and its difference from the system's (TotalCashDiff). Opened from the closings report
''' (FrmReportOfInventoryCashClose) with a closing's number in CodeNo, it shows that closing.
''' </summary>
Public Class FrmInventoryCashClose
    Inherits Form

    Dim Clsmain As New ClsClasses
    Public CodeNo As String = ""
    Friend WithEvents Table As New TableLayoutPanel
    Friend WithEvents PanelButtons As New FlowLayoutPanel
    Public LblNo As New Label With {.Name = "LblNo"}
    Public CmbUserName As New ComboBox With {.Name = "CmbUserName"}
    Public DTFrom As New DateTimePicker With {.Name = "DTFrom"}
    Public FromTime As New TextBox With {.Name = "FromTime"}
    Public DTTo As New DateTimePicker With {.Name = "DTTo"}
    Public ToTime As New TextBox With {.Name = "ToTime"}
    Public TxtTotalCash As New TextBox With {.Name = "TxtTotalCash"}
    Public TxtTotalBank As New TextBox With {.Name = "TxtTotalBank"}
    Public TxtTotalChange As New TextBox With {.Name = "TxtTotalChange"}
    Public TxtTotalPoint As New TextBox With {.Name = "TxtTotalPoint"}
    Public TxtTotalJobOrder As New TextBox With {.Name = "TxtTotalJobOrder"}
    Public TxtTotalRemain As New TextBox With {.Name = "TxtTotalRemain"}
    Public TxtTotalCredit As New TextBox With {.Name = "TxtTotalCredit"}
    Public TxtTotalNetSales As New TextBox With {.Name = "TxtTotalNetSales"}
    Public WithEvents TxtTotalCashClose As New TextBox With {.Name = "TxtTotalCashClose"}
    Public WithEvents TxtTotalBankClose As New TextBox With {.Name = "TxtTotalBankClose"}
    Public WithEvents TxtTotalOthers As New TextBox With {.Name = "TxtTotalOthers"}
    Public WithEvents TxtTotalCharitable As New TextBox With {.Name = "TxtTotalCharitable"}
    Public TxtTotalNetClose As New TextBox With {.Name = "TxtTotalNetClose"}
    Public TxtTotalCashDiff As New TextBox With {.Name = "TxtTotalCashDiff"}
    Public WithEvents BtnCalc As New Button With {.Name = "BtnCalc"}, BtnNew As New Button With {.Name = "BtnNew"},
        BtnSave As New Button With {.Name = "BtnSave"}, BtnExit As New Button With {.Name = "BtnExit"}

    ''' <summary>The closing's amounts, each in its CloseCashSales column (the box's name without "Txt"): the system's
    ''' seven, the net sales, the four counted and the counted total and difference.</summary>
    Private ReadOnly Property Totals As TextBox()
        Get
            Return {TxtTotalCash, TxtTotalBank, TxtTotalChange, TxtTotalPoint, TxtTotalJobOrder, TxtTotalRemain, TxtTotalCredit, TxtTotalNetSales,
                    TxtTotalCashClose, TxtTotalBankClose, TxtTotalOthers, TxtTotalCharitable, TxtTotalNetClose, TxtTotalCashDiff}
        End Get
    End Property

    Public Sub New()
        Name = "FrmInventoryCashClose"
        Text = "Cashier closing"
        ClientSize = New Size(760, 420)
        Table.Dock = DockStyle.Fill
        Table.ColumnCount = 4
        Table.AutoScroll = True
        Table.Padding = New Padding(6)
        CmbUserName.DropDownStyle = ComboBoxStyle.DropDownList
        For Each DT As DateTimePicker In {DTFrom, DTTo}
            DT.Format = DateTimePickerFormat.Custom
            DT.CustomFormat = "yyyy/MM/dd"
        Next
        FromTime.Text = "00:00" : ToTime.Text = "23:59"
        LblNo.AutoSize = True
        Dim Captions As String() = {"Closing no.", "User", "From date", "From time", "To date", "To time", " ", "Net cash", "Card payments",
            "Change", "Points", "Job orders", "Remains", "Credit sales", "Net sales (cash and cards)", "Cash counted", "Card slips counted",
            "Others paid out", "Charity", "Total counted", "Difference"}
        Dim Fields As Control() = {LblNo, CmbUserName, DTFrom, FromTime, DTTo, ToTime, BtnCalc}
        Fields = Fields.Concat(Totals).ToArray()
        Table.RowCount = (Fields.Length + 1) \ 2
        For i As Integer = 0 To Fields.Length - 1
            Table.Controls.Add(New Label With {.Text = Captions(i), .AutoSize = True, .Margin = New Padding(3, 7, 3, 0)})
            Fields(i).Width = 200
            Table.Controls.Add(Fields(i))
        Next
        For Each Txt As TextBox In Totals
            ' The system's figures and the counted total are worked out, not typed.
            Txt.ReadOnly = Not {TxtTotalCashClose, TxtTotalBankClose, TxtTotalOthers, TxtTotalCharitable}.Contains(Txt)
        Next
        BtnCalc.Text = "Calculate" : BtnNew.Text = "New" : BtnSave.Text = "Save" : BtnExit.Text = "Exit"
        PanelButtons.Dock = DockStyle.Bottom
        PanelButtons.Height = 36
        PanelButtons.Controls.AddRange(New Control() {BtnNew, BtnSave, BtnExit})
        Controls.AddRange(New Control() {Table, PanelButtons})
    End Sub

    Private Sub FrmInventoryCashClose_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Ds As New DataSet
        Clsmain.filldataset(CmbUserName, Ds, "SELECT UserID,UserName,UserName FROM UsersData", "1")
        If CodeNo = "" Then
            NewClose()
        Else
            ShowClose(CodeNo)
        End If
    End Sub

    ''' <summary>An empty closing of today for the signed-in user, under the next number.</summary>
    Sub NewClose()
        LblNo.Text = Val(Exec("Select IsNull(Max(CloseSalesNo),0)+1 from CloseCashSales where BranchID=@p0", Val(BranchID)).ToString).ToString
        CmbUserName.SelectedValue = CInt(Val(UserLoginID))
        DTFrom.Value = Today : DTTo.Value = Today
        FromTime.Text = "00:00" : ToTime.Text = "23:59"
        For Each Txt As TextBox In Totals
            Txt.Text = "0"
        Next
        BtnSave.Enabled = True
    End Sub

    ''' <summary>A saved closing of this branch, shown as it was kept (it is not saved again).</summary>
    Sub ShowClose(ByVal No As String)
        Dim Tb As New DataTable
        Using con As New SqlConnection(SqlConstring), ad As New SqlDataAdapter("Select * from CloseCashSales where CloseSalesNo=@No and BranchID=@BranchID", con)
            ad.SelectCommand.Parameters.AddWithValue("@No", Val(No))
            ad.SelectCommand.Parameters.AddWithValue("@BranchID", Val(BranchID))
            ad.Fill(Tb)
        End Using
        If Tb.Rows.Count = 0 Then NewClose() : Exit Sub
        Dim R As DataRow = Tb.Rows(0)
        LblNo.Text = R("CloseSalesNo").ToString
        CmbUserName.SelectedValue = CInt(Val(R("UserID").ToString))
        DTFrom.Value = CDate(R("FromDate").ToString) : FromTime.Text = R("FromTime").ToString
        DTTo.Value = CDate(R("ToDate").ToString) : ToTime.Text = R("ToTime").ToString
        For Each Txt As TextBox In Totals
            Txt.Text = Math.Round(Val(R(Txt.Name.Substring(3)).ToString), 2).ToString
        Next
        BtnSave.Enabled = False
    End Sub

    ''' <summary>What the point of sale took for the user in the period (the sales of PayType 0, and the credit sales).</summary>
    Sub Calculate()
        Try
            Using con As New SqlConnection(SqlConstring), cmd As New SqlCommand("Select " &
                "Sum(Case When FrmValue=9 and PayType=0 then (Case When UpdatePrice=3 then IsNull(AmountCash,0) else NetInv End)+IsNull(RoundAmount,0) When FrmValue=10 and PayType=0 and IsNull(TypeReturn,0)=0 then -1*NetInv else 0 End) as TotalCash," &
                "Sum(Case When FrmValue=9 and PayType=0 then IsNull(AmountVBank,0) else 0 End) as TotalBank," &
                "Sum(Case When PayType<>0 then 0 When FrmValue=10 and TypeReturn=1 then -1*NetInv else IsNull(ChangeAmount,0) End) as TotalChange," &
                "Sum(Case When FrmValue=9 and PayType=0 then IsNull(PointAmount,0) else 0 End) as TotalPoint," &
                "Sum(Case When FrmValue=9 and PayType=0 then IsNull(BookingAmount,0) else 0 End) as TotalJobOrder," &
                "Sum(Case When FrmValue=9 and PayType=0 then IsNull(RemainInv,0) else 0 End) as TotalRemain," &
                "Sum(Case When PayType=1 and FrmValue=9 then NetInv When PayType=1 then -1*NetInv else 0 End) as TotalCredit" &
                " from ViewAllInvoice where FrmValue in (9,10) and BranchID=@BranchID and UserID=@UserID and DateGr+' '+TimeIN between @DateFrom and @DateTo", con)
                cmd.Parameters.AddWithValue("@BranchID", Val(BranchID))
                cmd.Parameters.AddWithValue("@UserID", Val(CmbUserName.SelectedValue & ""))
                cmd.Parameters.AddWithValue("@DateFrom", DTFrom.Value.ToString("yyyy/MM/dd") & " " & FromTime.Text.Trim)
                cmd.Parameters.AddWithValue("@DateTo", DTTo.Value.ToString("yyyy/MM/dd") & " " & ToTime.Text.Trim)
                con.Open()
                Using dr As SqlDataReader = cmd.ExecuteReader
                    If dr.Read Then
                        For Each Txt As TextBox In Totals.Take(7)
                            Txt.Text = Math.Round(Val(dr(Txt.Name.Substring(3)).ToString), 2).ToString
                        Next
                    End If
                End Using
            End Using
            TxtTotalNetSales.Text = Math.Round(Val(TxtTotalCash.Text) + Val(TxtTotalBank.Text), 2).ToString
            SumClose()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>The counted total and its difference from the system's net sales.</summary>
    Sub SumClose()
        TxtTotalNetClose.Text = Math.Round(Val(TxtTotalCashClose.Text) + Val(TxtTotalBankClose.Text) + Val(TxtTotalOthers.Text) + Val(TxtTotalCharitable.Text), 2).ToString
        TxtTotalCashDiff.Text = Math.Round(Val(TxtTotalNetClose.Text) - Val(TxtTotalNetSales.Text), 2).ToString
    End Sub

    ''' <summary>Keeps the closing, recalculated at the moment of saving; refused without a user, or where a closing of
    ''' the same user already takes in part of the period.</summary>
    Sub SaveClose()
        If Val(CmbUserName.SelectedValue & "") = 0 Then
            MessageBox.Show(Clsmain.GetMsg("SelectUserN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim FromStamp As String = DTFrom.Value.ToString("yyyy/MM/dd") & " " & FromTime.Text.Trim
        Dim ToStamp As String = DTTo.Value.ToString("yyyy/MM/dd") & " " & ToTime.Text.Trim
        If Val(Exec("Select Count(*) from CloseCashSales where BranchID=@p0 and UserID=@p1 and FromDate+' '+FromTime<=@p3 and ToDate+' '+ToTime>=@p2",
                              Val(BranchID), Val(CmbUserName.SelectedValue & ""), FromStamp, ToStamp).ToString) > 0 Then
            MessageBox.Show(Clsmain.GetMsg("CloseCashier"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Calculate()
        LblNo.Text = Val(Exec("Select IsNull(Max(CloseSalesNo),0)+1 from CloseCashSales where BranchID=@p0", Val(BranchID)).ToString).ToString
        Exec("Insert Into CloseCashSales (CloseSalesNo,UserID,BranchID,FinancialID,FromDate,FromTime,ToDate,ToTime,TotalCash,TotalBank,TotalChange,TotalPoint,TotalJobOrder," &
            "TotalRemain,TotalCredit,TotalNetSales,TotalCashClose,TotalBankClose,TotalOthers,TotalCharitable,TotalNetClose,TotalCashDiff,DateClose,TimeClose)" &
            " Values (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16,@p17,@p18,@p19,@p20,@p21,@p22,@p23)",
            Val(LblNo.Text), Val(CmbUserName.SelectedValue & ""), Val(BranchID), Val(FinancialID), DTFrom.Value.ToString("yyyy/MM/dd"), FromTime.Text.Trim,
            DTTo.Value.ToString("yyyy/MM/dd"), ToTime.Text.Trim, Val(TxtTotalCash.Text), Val(TxtTotalBank.Text), Val(TxtTotalChange.Text), Val(TxtTotalPoint.Text),
            CInt(Val(TxtTotalJobOrder.Text)), Val(TxtTotalRemain.Text), Val(TxtTotalCredit.Text), Val(TxtTotalNetSales.Text), Val(TxtTotalCashClose.Text),
            Val(TxtTotalBankClose.Text), Val(TxtTotalOthers.Text), Val(TxtTotalCharitable.Text), Val(TxtTotalNetClose.Text), Val(TxtTotalCashDiff.Text),
            Format(Now, "yyyy/MM/dd"), Format(Now, "HH:mm"))
        BtnSave.Enabled = False
        MessageBox.Show(Clsmain.GetMsg("SaveRecord"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>Runs a statement on the program's database (values @p0, @p1 …) and gives the first column of its first row.</summary>
    Private Shared Function Exec(ByVal Sql As String, ByVal ParamArray Values() As Object) As Object
        Using con As New SqlConnection(SqlConstring), cmd As New SqlCommand(Sql, con)
            For i As Integer = 0 To Values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, Values(i))
            Next
            con.Open()
            Return If(cmd.ExecuteScalar(), "")
        End Using
    End Function

    Private Sub BtnCalc_Click(sender As Object, e As EventArgs) Handles BtnCalc.Click
        Calculate()
    End Sub

    Private Sub Counted_TextChanged(sender As Object, e As EventArgs) Handles TxtTotalCashClose.TextChanged, TxtTotalBankClose.TextChanged, TxtTotalOthers.TextChanged, TxtTotalCharitable.TextChanged
        SumClose()
    End Sub

    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        NewClose()
    End Sub

    Private Sub BtnSave_Click(sender As Object, e As EventArgs) Handles BtnSave.Click
        SaveClose()
    End Sub

    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
        Close()
    End Sub
End Class
