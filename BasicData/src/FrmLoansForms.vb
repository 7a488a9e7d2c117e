''' <summary>
''' The employees' loan forms (table LoansForms): the employee, the date, the instalment, how many instalments, from
''' which month, a note and whether it is done.
''' </summary>
Public Class FrmLoansForms
    Inherits FrmMasterList

    Public Sub New()
        ' MainMDI finds the open window by this name (NOtOpen).
        Me.Name = "FrmLoansForms"
        Me.Text = "Loan forms"
        TableName = "LoansForms" : KeyColumn = "LoanOrderNo" : RequiredColumn = "EmployeeCode" : RequiredMsg = "EmpNo"
        AddList("EmployeeCode", "Employee", "Select EmployeeCode," & If(currentLanguage = "en-Us", "EmployeeNameE", "EmployeeNameA") & " from ViewEmployessStatus where Active=0 Order By EmployeeCode")
        AddDate("LoanOrderDate", "Date")
        AddNumber("InstallmentAmount", "Instalment")
        AddNumber("InstallmentIn", "Instalments")
        AddNumber("FromMonth", "From month")
        AddText("Note", "Note", 220)
        AddCheck("Done", "Done")
    End Sub
End Class
