Imports System.Data.SqlClient
''' <summary>
''' A box for a customer's name that offers the names of the customers (ProviderCustomers rows of
''' FrmValueCust 0) as the user types; Text is the name.
''' </summary>
Public Class UserCustomer
    Inherits UserControl
    ''' <summary>
    ''' The box is docked to fill the control and has no border, so the control's own size is the
    ''' box's size.
    ''' </summary>
    Friend WithEvents TxtName As New TextBox

    ''' <summary>
    ''' Shadows the inherited event so that handlers of this control's TextChanged receive changes
    ''' typed in the inner box, with this control as sender.
    ''' </summary>
    Public Shadows Event TextChanged(ByVal sender As Object, ByVal e As EventArgs)

    Public Sub New()
        TxtName.Dock = DockStyle.Fill
        TxtName.BorderStyle = BorderStyle.None
        TxtName.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        TxtName.AutoCompleteSource = AutoCompleteSource.CustomSource
        Me.Controls.Add(TxtName)
        Me.Size = New Size(200, 24)
    End Sub

    Public Overrides Property Text As String
        Get
            Return TxtName.Text
        End Get
        Set(ByVal value As String)
            TxtName.Text = value
        End Set
    End Property

    Public Property [ReadOnly] As Boolean
        Get
            Return TxtName.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            TxtName.ReadOnly = value
        End Set
    End Property

    Public Overrides Property BackColor As Color
        Get
            Return TxtName.BackColor
        End Get
        Set(ByVal value As Color)
            TxtName.BackColor = value
            ' Set on both, so any part of the control the box does not cover shows the same
            ' colour.
            MyBase.BackColor = value
        End Set
    End Property

    Public Overrides Property ForeColor As Color
        Get
            Return TxtName.ForeColor
        End Get
        Set(ByVal value As Color)
            TxtName.ForeColor = value
        End Set
    End Property

    Public Sub SelectAll()
        TxtName.SelectAll()
    End Sub

    Private Sub TxtName_TextChanged(sender As Object, e As EventArgs) Handles TxtName.TextChanged
        RaiseEvent TextChanged(Me, e)
    End Sub

    Private Sub UserCustomer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' In the designer no database is opened and no names are loaded.
        If DesignMode Then Exit Sub
        Try
            Dim names As New AutoCompleteStringCollection
            Using con As New SqlConnection(SqlConstring)
                con.Open()
                ' Names are read once, at Load, and only for the BranchID current at that moment;
                ' customers added later or a change of branch are not offered until the control
                ' loads again.
                Using cmd As New SqlCommand("Select PCName From ProviderCustomers Where FrmValueCust=0 And BranchID=@BranchID", con)
                    cmd.Parameters.AddWithValue("@BranchID", BranchID)
                    Using rd As SqlDataReader = cmd.ExecuteReader
                        While rd.Read
                            names.Add(rd(0).ToString)
                        End While
                    End Using
                End Using
            End Using
            ' The collection is assigned only after every row is read, so any error leaves the box
            ' without suggestions but still open for typing.
            TxtName.AutoCompleteCustomSource = names
        Catch ex As Exception
        End Try
    End Sub
End Class
