' Shows the lines of one invoice for the branch in a grid and lets the user tick lines, then hands
' the ticked line IDs back to the caller as a comma-separated string in SerilRetNo. The query
' keeps only rows with FrmValue 9. The caller sets InvNo before the form loads. Load fills the
' unit combo column first, then the grid, and then FillData, which relies on both being filled.
' Ticking a row also flips the rows linked to it: rows that share its St value, or rows whose
' ProductItem points at its ItemID.
Imports System.Data
Imports System.Data.SqlClient
Public Class FrmShowOragnalInvoice
  Dim Clsmain As New Classes.ClsClasses
  Public Sub New()

    ' This call is required by the designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.

  End Sub
  Private Sub FrmShowOragnalInvoice_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    ' The unit combo column is filled only for the two supported language codes; any other code
    ' leaves it empty.
    If currentLanguage = "ar-Sa" Then
      Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
    ElseIf currentLanguage = "en-Us" Then
      Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitD)
    End If
    FillGridAdju()
    FillData()
  End Sub

  Dim Ad As SqlDataAdapter
  Dim cmd As SqlCommandBuilder
  ''' <summary>
  ''' Set by the caller before the form is shown; a Nothing value is sent to the query as an empty
  ''' string.
  ''' </summary>
  Public InvNo As String
  ''' <summary>
  ''' The caller reads this after the form closes; an empty string means the user cancelled or chose
  ''' nothing.
  ''' </summary>
  Public SerilRetNo As String = ""
  ''' <summary>
  ''' One table is reused, so it is cleared before each fill to avoid duplicate rows.
  ''' </summary>
  Dim Tb As New DataTable

  Private Sub FillGridAdju()
    Dim IsName As String = ""
    If currentLanguage = "ar-Sa" Then
      IsName = "ItemName"
    ElseIf currentLanguage = "en-Us" Then
      IsName = "ItemNameEng"
    End If

    ' The display name column follows the language, and a batch is appended, so item "Pen" with
    ' batch "B7" shows as "Pen # B7". Ordering by SpeciaState, aliased St, keeps linked rows
    ' together.
    Ad = New SqlClient.SqlDataAdapter("Select ID,InvoiceCode,ItemID,Case When  BatchNo ='' then " & IsName & "  else  " & IsName & " +' # '+ BatchNo end  as CmbItemNameD,UnitID,WarehouseID,BatchNo,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,TaxDetails,NetDetails,SpeciaState as St,DateGr,TimeIN,OfferItem,ProductItem from ViewAllInvoice_InvoiceDetails where InvoiceID =@InvNo and BranchID=@BranchID and FrmValue=9 Order By SpeciaState", SqlConstring)
    Ad.SelectCommand.Parameters.AddWithValue("@InvNo", If(InvNo, ""))
    Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)

    cmd = New SqlCommandBuilder(Ad)
    Tb.Clear()
    Ad.Fill(Tb)
    DGVINVOICE.DataSource = Tb
    ' The title takes the date and time from the first row, so it is set only when at least one
    ' row came back.
    If DGVINVOICE.Rows.Count > 0 Then
      If currentLanguage = "ar-Sa" Then
        Me.Text = "فاتورة مبيعات رقم : " & InvNo & " تاريخ الفاتورة : " & DGVINVOICE.Rows(0).Cells("DateGr").Value & " : " & DGVINVOICE.Rows(0).Cells("TimeIN").Value
      ElseIf currentLanguage = "en-Us" Then
        Me.Text = "Sales Invoice No : " & InvNo & " Date Invoice : " & DGVINVOICE.Rows(0).Cells("DateGr").Value & " : " & DGVINVOICE.Rows(0).Cells("TimeIN").Value
      End If
    End If
  End Sub

  Private Sub DGVINVOICE_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVINVOICE.CellFormatting
    Try
      ' Any exception is swallowed, for example when the event fires with a header row index of
      ' -1.
      DGVINVOICE(DGVINVOICE.Columns("S").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(11, 67, 123)
      DGVINVOICE(DGVINVOICE.Columns("S").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.ForeColor = Color.White
      DGVINVOICE(DGVINVOICE.Columns("St").Index, DGVINVOICE.Rows(e.RowIndex).Index).Style.BackColor = Color.FromArgb(11, 67, 123)
    Catch ex As Exception

    End Try
  End Sub

  ''' <summary>
  ''' Copying UnitID into the combo column makes the grid show the unit name. Rows whose ProductItem
  ''' is not "0" are coloured pink to mark them as linked to another item.
  ''' </summary>
  Private Sub FillData()
    For Each row As DataGridViewRow In DGVINVOICE.Rows
      If row.IsNewRow Then Continue For
      row.Cells("CmbUnitD").Value = row.Cells("UnitID").Value
      If row.Cells("ProductItem").Value <> "0" Then
        row.DefaultCellStyle.BackColor = Color.Pink
      Else
        row.DefaultCellStyle.BackColor = Color.White
      End If
    Next
  End Sub

  ''' <summary>
  ''' Escape cancels and F7 acts like Add. Nothing is returned, so the result is False and the key
  ''' still goes on to normal processing.
  ''' </summary>
  Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
    If keyData = Keys.Escape Then
      SerilRetNo = ""
      Me.Close()
    End If

    If keyData = Keys.F7 Then
      BtnAddItems()
      ' This closes the form even when nothing was ticked, after BtnAddItems has shown its
      ' message.
      Me.Close()
    End If
  End Function

  Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick
    Try
      If e.ColumnIndex = DGVINVOICE.Columns("ChR").Index Then
        Dim CheckCell As DataGridViewCheckBoxCell = DirectCast(DGVINVOICE.Rows(e.RowIndex).Cells("ChR"), DataGridViewCheckBoxCell)
        ' With St "A" on rows 2, 3 and 5, clicking row 3 flips the tick on rows 2, 3 and 5
        ' together.
        If DGVINVOICE.Rows(e.RowIndex).Cells("St").Value <> "" Then
          For Each row As DataGridViewRow In DGVINVOICE.Rows
            If row.Cells("St").Value = DGVINVOICE.Rows(e.RowIndex).Cells("St").Value Then
              Dim thisCheck As DataGridViewCheckBoxCell = DirectCast(row.Cells("ChR"), DataGridViewCheckBoxCell)
              If thisCheck.Value = False Then
                thisCheck.Value = True
              Else
                thisCheck.Value = False
              End If
            End If
          Next
        ElseIf DGVINVOICE.Rows(e.RowIndex).Cells("ProductItem").Value = "0" Then

          For Each row As DataGridViewRow In DGVINVOICE.Rows
            If row.Cells("ProductItem").Value <> "0" And row.Cells("ProductItem").Value = DGVINVOICE.Rows(e.RowIndex).Cells("ItemID").Value Then
              Dim thisCheck As DataGridViewCheckBoxCell = DirectCast(row.Cells("ChR"), DataGridViewCheckBoxCell)
              If thisCheck.Value = False Then
                thisCheck.Value = True
              Else
                thisCheck.Value = False
              End If
            End If
          Next
        End If
      End If
    Catch ex As Exception

    End Try
  End Sub

  ''' <summary>
  ''' Handling this event stops the grid from showing its default error dialog for bad cell values.
  ''' </summary>
  Private Sub DGVINVOICE_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DGVINVOICE.DataError
    Try

    Catch ex As Exception
      ex.ToString()
    End Try
  End Sub

  Private Sub DGVINVOICE_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles DGVINVOICE.RowsAdded
    Try
      ' All serial numbers are rebuilt from 1 on every add, so 4 filled rows get 1 to 4.
      Dim i As Integer = 1
      For Each row As DataGridViewRow In DGVINVOICE.Rows
        If row.IsNewRow Then Continue For
        row.Cells("S").Value = i
        i = i + 1
      Next
    Catch ex As Exception

    End Try
  End Sub

  ''' <summary>
  ''' Returns the IDs of the ticked rows joined by commas, such as "12,15,20", or an empty string
  ''' when no row is ticked.
  ''' </summary>
  Function CHECKANYCOULMES()
    CHECKANYCOULMES = ""
    For Each row As DataGridViewRow In DGVINVOICE.Rows
      If row.Cells("ChR").Value = True Then
        If CHECKANYCOULMES = "" Then
          CHECKANYCOULMES = row.Cells("ID").Value.ToString()
        Else
          CHECKANYCOULMES = CHECKANYCOULMES & "," & row.Cells("ID").Value.ToString()
        End If
      End If
    Next
  End Function

  Private Sub BtnSelectAll_Click(sender As Object, e As EventArgs) Handles BtnSelectAll.Click
    SelectALLTrue()
  End Sub

  Private Sub BtnUnselected_Click(sender As Object, e As EventArgs) Handles BtnUnselected.Click
    SelectALLFalse()
  End Sub

  Private Sub SelectALLTrue()
    For Each row As DataGridViewRow In DGVINVOICE.Rows
      row.Cells("ChR").Value = True
    Next
  End Sub

  Private Sub SelectALLFalse()
    For Each row As DataGridViewRow In DGVINVOICE.Rows
      row.Cells("ChR").Value = False
    Next
  End Sub

  Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles BtnExit.Click
    SerilRetNo = ""
    Me.Close()
  End Sub

  Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
    BtnAddItems()
  End Sub

  Sub BtnAddItems()
    Dim StrNo As String = CHECKANYCOULMES()
    ' Only a non-empty selection is returned and closes the form; otherwise the form stays open
    ' and shows a message.
    If StrNo <> "" Then
      SerilRetNo = StrNo
      Me.Close()
    Else
      MessageBox.Show(Clsmain.GetMsg("ENTREITEMN"), Clsmain.GetMsg("HeaderRepN"))
    End If
  End Sub

  Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

  End Sub

End Class
