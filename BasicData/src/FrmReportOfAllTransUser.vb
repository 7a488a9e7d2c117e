Imports System.Data.SqlClient
''' <summary>
''' What users did on one document: the AllTransUser rows of screen FrmTypeID and document number
''' FrmInINo (who, when, which button, from which PC).
''' </summary>
Public Class FrmReportOfAllTransUser
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' FrmTypeID and FrmInINo together pick the document; both must be set before the form is
    ''' shown, because Load queries only once.
    ''' </summary>
    Public FrmTypeID As Integer = 0
    Public FrmInINo As String = ""
    Friend WithEvents DGVINVOICE As New DataGridView

    Public Sub New()
        Me.Text = "User actions"
        Me.Size = New Size(760, 420)
        DGVINVOICE.Dock = DockStyle.Fill
        DGVINVOICE.ReadOnly = True
        DGVINVOICE.AllowUserToAddRows = False
        ' Fill spreads the six columns across the window's width.
        DGVINVOICE.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.Controls.Add(DGVINVOICE)
    End Sub

    Private Sub FrmReportOfAllTransUser_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim Tb As New DataTable
        ' The left join keeps actions whose UserID has no UsersData row, showing them with an
        ' empty user name; rows come in order of date and then time of the action.
        Using Ad As New SqlDataAdapter("Select t.DateCreate,t.TimeCreate,u.UserName,t.DisForm,t.NameButton,t.PcName from AllTransUser t left join UsersData u on u.UserID=t.UserID " &
                                       "where t.TypeForm=@TypeForm and t.No=@No Order By t.DateCreate,t.TimeCreate", SqlConstring)
            Ad.SelectCommand.Parameters.AddWithValue("@TypeForm", FrmTypeID)
            Ad.SelectCommand.Parameters.AddWithValue("@No", FrmInINo)
            Ad.Fill(Tb)
        End Using
        DGVINVOICE.DataSource = Tb
    End Sub
End Class
