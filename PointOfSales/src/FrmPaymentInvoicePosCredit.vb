' A point-of-sale dialog for choosing a salesman and then a credit customer, with the choice
' passed back through the shared variables SalesmanID, CustomerID and Undo. Loading fills the
' salesman grid. Showing the form, clicking a salesman or editing the search text refills the
' customer grid for the current salesman row. OK stores both codes and clears Undo, while Escape
' and the Undo button set Undo to "1". Both fills reuse the single Ad adapter field, so each query
' replaces the last.
Imports System.Data.SqlClient
Imports Classes
Imports BasicData.My.Resources
Public Class FrmPaymentInvoicePosCredit
  Dim Clsmain As New ClsClasses
  Dim Tb As New DataSet
  Dim Tb1 As New DataSet
  Dim Ad As SqlDataAdapter
  Dim cmd As SqlCommandBuilder

  Private Sub FrmPaymentInvoicePosCredit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    FillDataSalesman()
  End Sub
  ''' <summary>
  ''' Returns False only while BtnUndo holds focus, otherwise True.
  ''' </summary>
  Public Function ValdatBtn()
    ValdatBtn = True
    If BtnUndo.Focused = True Then
      ValdatBtn = False
      Exit Function
    Else
    End If
  End Function

  ''' <summary>
  ''' Picks the name column by currentLanguage and aliases it as SalName so the grid column stays
  ''' the same in both languages.
  ''' </summary>
  Public Sub FillDataSalesman()
    Dim FieldName As String = ""
    If currentLanguage = "ar-Sa" Then
      FieldName = "SalName"
    ElseIf currentLanguage = "en-Us" Then
      FieldName = "SalNameEng"
    End If
    ' A non-zero SalesmanPosID restricts the grid to that one salesman of the branch.
    If SalesmanPosID <> "0" Then
      Ad = New SqlDataAdapter("SELECT SalesManCode," & FieldName & " as SalName FROM SalesManInfo where " & _
                               " BranchID=@BranchID and SalesManCode=@SalesmanPosID", SqlConstring)
      Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
      Ad.SelectCommand.Parameters.AddWithValue("@SalesmanPosID", SalesmanPosID)
    Else
      ' Otherwise code 0 is listed whatever its branch, with its name replaced by the localized
      ' NoneN message.
      Ad = New SqlDataAdapter("SELECT SalesManCode,Case When SalesManCode=0 Then @NoneN else " & FieldName & " End as SalName FROM SalesManInfo where (BranchID=@BranchID Or SalesManCode=0) ", SqlConstring)
      Ad.SelectCommand.Parameters.AddWithValue("@NoneN", Clsmain.GetMsg("NoneN") & "")
      Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
    End If
    cmd = New SqlCommandBuilder(Ad)
    ' Clearing first keeps repeated fills from appending rows to table T.
    Tb.Clear()
    Ad.Fill(Tb, "T")
    DGVINVOICE.DataSource = Tb.Tables("T")
  End Sub

  ''' <summary>
  ''' Lists customers of the branch with FrmValueCust=0 whose SalemanID is the given salesman or 0,
  ''' optionally filtered by name.
  ''' </summary>
  Public Sub FillDataCustomer(ByVal SalesmanID As String, ByVal CustomerName As String)
    Dim FieldName As String = ""
    Dim T As String = ""

    If currentLanguage = "ar-Sa" Then
      FieldName = "PCName"
    ElseIf currentLanguage = "en-Us" Then
      FieldName = "PCNameEng"
    End If

    ' Matches the text anywhere in either the Arabic or English name, so "Ali" becomes LIKE
    ' '%Ali%'. @CustomerName is added only when this clause is added.
    If CustomerName.Trim <> "" Then
      T = T & " And (PCName like N'%' + @CustomerName + N'%' or PCNameEng like N'%' + @CustomerName + N'%')"
    End If
    ' When SalesmanPosID is non-zero, the SalesmanID argument is ignored and SalesmanPosID is used
    ' instead.
    If SalesmanPosID <> "0" Then
      Ad = New SqlDataAdapter("SELECT ProviderCustomerID," & FieldName & " as PCName FROM ProviderCustomers where " & _
                              " BranchID=@BranchID and FrmValueCust=0 and SalemanID in (@SalesmanID,0) " & T, SqlConstring)
      Ad.SelectCommand.Parameters.AddWithValue("@SalesmanID", SalesmanPosID)
    Else
      Ad = New SqlDataAdapter("SELECT ProviderCustomerID," & FieldName & " as PCName FROM ProviderCustomers where " & _
                              " BranchID=@BranchID and FrmValueCust=0 and SalemanID in (@SalesmanID,0)" & T, SqlConstring)
      Ad.SelectCommand.Parameters.AddWithValue("@SalesmanID", SalesmanID)
    End If
    Ad.SelectCommand.Parameters.AddWithValue("@BranchID", BranchID)
    If CustomerName.Trim <> "" Then
      Ad.SelectCommand.Parameters.AddWithValue("@CustomerName", CustomerName)
    End If

    cmd = New SqlCommandBuilder(Ad)
    Tb1.Clear()
    Ad.Fill(Tb1, "T1")
    DGVINVOICC.DataSource = Tb1.Tables("T1")
  End Sub

  ''' <summary>
  ''' Escape is treated like the Undo button. The function returns the default False, so no key is
  ''' reported as handled here.
  ''' </summary>
  Protected Overloads Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
    If keyData = Keys.Escape Then
      Undo = "1"
      Me.Close()
    End If
  End Function

  Private Sub BtnUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUndo.Click
    Undo = "1"
    Me.Close()
  End Sub

  Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
    ' If a grid has no rows, the shared variable keeps whatever value it held before.
    If DGVINVOICE.Rows.Count > 0 Then SalesmanID = DGVINVOICE.CurrentRow.Cells("SalesManCode").Value
    If DGVINVOICC.Rows.Count > 0 Then CustomerID = DGVINVOICC.CurrentRow.Cells("ProviderCustomerID").Value
    ' Val yields 0 for an empty or "0" code, so the dialog stays open with a message until a real
    ' customer is chosen.
    If Val(CustomerID) = 0 Then
      MessageBox.Show(Clsmain.GetMsg("CmbCustomerN"), Clsmain.GetMsg("HeaderRepN"))
      Exit Sub
    End If
    Undo = ""
    Me.Close()
  End Sub
  Private Sub DGVINVOICE_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICE.CellClick
    ' Errors are ignored, for example a click when no salesman row is current.
    Try
      Call FillDataCustomer(DGVINVOICE.CurrentRow.Cells("SalesManCode").Value, TxtCustomerName.Text)
    Catch ex As Exception
    End Try
  End Sub
  Private Sub TxtCustomerName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCustomerName.Click
    ' Opens the on-screen keyboard. Its text is applied only when non-empty, and setting Text
    ' triggers TextChanged, which refills the customers.
    Dim P As New FrmKeyBored
    DataKeyBordEn = 1
    P.ShowDialog()
    If DataKeyBord <> "" Then
      TxtCustomerName.Text = DataKeyBord
    End If
  End Sub
  Private Sub FrmPaymentInvoicePosCredit_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
    Try
      TxtCustomerName.Focus()
      Call FillDataCustomer(DGVINVOICE.CurrentRow.Cells("SalesManCode").Value, TxtCustomerName.Text)
    Catch ex As Exception
    End Try
  End Sub

  Private Sub TxtCustomerName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCustomerName.GotFocus
    ' Switches the input language to match the UI language while typing a name.
    If currentLanguage = "ar-Sa" Then
      Call Clsmain.SetKeyboardLanguage("AR")
    ElseIf currentLanguage = "en-Us" Then
      Call Clsmain.SetKeyboardLanguage("EN")
    End If
  End Sub
  Private Sub TxtCustomerName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCustomerName.TextChanged
    ' Skips the refill until a salesman row exists.
    If DGVINVOICE.CurrentRow Is Nothing Then Exit Sub
    Call FillDataCustomer(DGVINVOICE.CurrentRow.Cells("SalesManCode").Value, TxtCustomerName.Text)
  End Sub
  Private Sub DGVINVOICC_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVINVOICC.CellDoubleClick
    ' Double-clicking a customer confirms the selection the same way OK does.
    Call BtnOk_Click(sender, e)
  End Sub

  Private Sub DGVINVOICE_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVINVOICE.CellContentClick

  End Sub
End Class
