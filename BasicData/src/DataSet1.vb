''' <summary>The data set the item barcode labels are printed from (its table ViewAllMovement is filled by the caller).</summary>
Public Class DataSet1
    Inherits System.Data.DataSet
End Class
