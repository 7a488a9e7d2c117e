''' <summary>
''' Names the Accounting screens use when they write the user log (SaveAllTransfer): the kind of
''' record and what was done to it. Other parts import them as Accounting.ClsMain.Enums.
''' </summary>
Public Module ClsMain
    Public Class Enums
        ''' <summary>The record kinds of the log (its form type number).</summary>
        Public Enum TransNo
            ChartAccounts = 11
        End Enum

        ''' <summary>The action logged: 0 add, 1 edit, 2 delete, as the screens pass it.</summary>
        Public Enum SaveType
            Add = 0
            Edit = 1
            Delete = 2
        End Enum
    End Class
End Module
