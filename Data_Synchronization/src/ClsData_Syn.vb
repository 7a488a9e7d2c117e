''' <summary>
''' The Data_Synchronization part as MainMDI holds it (SynData), created with the other parts' classes.
''' </summary>
Public Class ClsData_Syn
End Class
