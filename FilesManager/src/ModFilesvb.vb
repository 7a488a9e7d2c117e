''' <summary>
''' The globals as the FilesManager screens name them. The session values (connection, database,
''' branch, user, language) are the program's own, kept in Classes; the names here read and write
''' those, so these screens and the rest of the program see the same values.
''' </summary>
Module ModFilesvb
    Public Property DBName As String
        Get
            Return Global.Classes.DBName
        End Get
        Set(value As String)
            Global.Classes.DBName = value
        End Set
    End Property

    Public FYear As Boolean = False

    ''' <summary>
    ''' The user's permissions for the branch (UserDataPermission.PermssisonString and
    ''' PermssisonStringAcc), read by each screen when it loads.
    ''' </summary>
    Public PermissionString As String = "", PermissionStringAcc As String = ""
    Public strArr() As String

    ''' <summary>
    ''' The first and last day of the new financial year, from the year-close screen to the copy
    ''' that writes the new FinancialYear row.
    ''' </summary>
    Public DFN As String = "", DTN As String = ""
End Module

''' <summary>
''' The kind of change written to the transfer log (SaveAllTransfer's NameButton: 0 add, 1 edit,
''' 2 delete).
''' </summary>
Public Enum MovementTypeVariant
    DeletingMoveGaid = 2
End Enum
