''' <summary>
''' Shows the report that ClsReport.SetvaluesForReport prepared last. GetValue/GetValueHi/GetValueHi5 and CopyNo
''' give the report's parameters (Per = the report type, Per1..Per4 the texts, CO whether the total shows, CopyNo
''' the copy number); FrmValueDetials names the document shown; Perview is 1 when the caller opens it to
''' preview (the window shows the report either way).
''' </summary>
Public Class FrmMainReport
    Inherits System.Windows.Forms.Form

    Friend WithEvents CrystalReportViewer1 As CrystalReportViewer
    ''' <summary>
    ''' Holds the name and value pairs from the last GetValue, GetValueHi or GetValueHi5 call; each
    ''' of those clears it first, so only the last call's parameters reach the report when the form
    ''' loads.
    ''' </summary>
    Private ReadOnly Params As New List(Of KeyValuePair(Of String, Object))

    Public CopyNo As Integer = 0
    ''' <summary>
    ''' When non-empty this becomes the window title; otherwise the report's own name is used.
    ''' </summary>
    Public FrmValueDetials As String = ""
    Public Perview As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.CrystalReportViewer1 = New CrystalReportViewer()
        Me.SuspendLayout()
        Me.CrystalReportViewer1.Dock = DockStyle.Fill
        Me.CrystalReportViewer1.Name = "CrystalReportViewer1"
        Me.ClientSize = New Size(900, 600)
        Me.Controls.Add(Me.CrystalReportViewer1)
        Me.Name = "FrmMainReport"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.WindowState = FormWindowState.Maximized
        Me.ResumeLayout(False)
    End Sub

    ''' <summary>
    ''' Must be called before the form is shown, since Params is read only in the Load handler.
    ''' </summary>
    Public Sub GetValue(ByVal Per As Integer, ByVal Per1 As String, ByVal Per2 As String, ByVal Per3 As String, ByVal Per4 As String)
        Params.Clear()
        Params.Add(New KeyValuePair(Of String, Object)("Per", Per))
        Params.Add(New KeyValuePair(Of String, Object)("Per1", Per1))
        Params.Add(New KeyValuePair(Of String, Object)("Per2", Per2))
        Params.Add(New KeyValuePair(Of String, Object)("Per3", Per3))
        Params.Add(New KeyValuePair(Of String, Object)("Per4", Per4))
    End Sub

    Public Sub GetValueHi(ByVal Per As Integer, ByVal Per1 As String, ByVal CO As Boolean)
        Params.Clear()
        Params.Add(New KeyValuePair(Of String, Object)("Per", Per))
        Params.Add(New KeyValuePair(Of String, Object)("Per1", Per1))
        Params.Add(New KeyValuePair(Of String, Object)("CO", CO))
    End Sub

    ''' <summary>
    ''' CO comes before Per4 in the argument order here, unlike in GetValue.
    ''' </summary>
    Public Sub GetValueHi5(ByVal Per As Integer, ByVal Per1 As String, ByVal Per2 As String, ByVal Per3 As String, ByVal CO As Boolean, ByVal Per4 As String)
        Params.Clear()
        Params.Add(New KeyValuePair(Of String, Object)("Per", Per))
        Params.Add(New KeyValuePair(Of String, Object)("Per1", Per1))
        Params.Add(New KeyValuePair(Of String, Object)("Per2", Per2))
        Params.Add(New KeyValuePair(Of String, Object)("Per3", Per3))
        Params.Add(New KeyValuePair(Of String, Object)("CO", CO))
        Params.Add(New KeyValuePair(Of String, Object)("Per4", Per4))
    End Sub

    Private Sub FrmMainReport_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim Report As ReportDocument = ClsReport.CurrentReport
        ' With no prepared report the window opens empty and no parameter is applied.
        If Report Is Nothing Then Exit Sub
        Dim Fields As ParameterFieldDefinitions = Report.DataDefinition.ParameterFields
        For Each P In Params
            SetValue(Fields, P.Key, P.Value)
        Next
        ' CopyNo is applied on every load, whichever GetValue variant was called, so it is 0
        ' unless the caller set it.
        SetValue(Fields, "CopyNo", CopyNo)
        Me.Text = If(FrmValueDetials <> "", FrmValueDetials, Report.Name)
        CrystalReportViewer1.ReportSource = Report
    End Sub

    ''' <summary>
    ''' Builds a new ParameterValues holding one value, so the field's current values are replaced;
    ''' ModPurchasesvb.SetParameter instead adds to the field's existing values.
    ''' </summary>
    Private Sub SetValue(ByVal Fields As ParameterFieldDefinitions, ByVal Name As String, ByVal Value As Object)
        Dim Field As ParameterFieldDefinition = Fields(Name)
        Dim Values As New ParameterValues
        Values.Add(New ParameterDiscreteValue With {.Value = Value})
        Field.ApplyCurrentValues(Values)
    End Sub
End Class
