' Declarations half of a Windows Forms screen that filters documents by date, time, number range,
' branch, user, cost center and type, lists them in a grid, and offers show, post, print and exit
' buttons. Posting progress is reported through a progress bar and labels for percent, elapsed
' time, remaining time, posted and total counts, current branch and a speed choice. Flag and
' timing fields below carry posting state across the form's handlers.
Imports Classes

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmPostDocumnets
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls through Handles clauses; InitializeComponent
    ''' must assign each one before such a handler can run.
    ''' </summary>
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DGVINVOICE As System.Windows.Forms.DataGridView
    Friend WithEvents BtnShow As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents CmbDocmnetType As System.Windows.Forms.ComboBox
    Friend WithEvents CmbType As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents BtnPost As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DTFrom As Classes.NullableDateTimePicker1
    Friend WithEvents DTTo As Classes.NullableDateTimePicker1
    Friend WithEvents lblPostPercent As System.Windows.Forms.Label
    Friend WithEvents progressBarPost As System.Windows.Forms.ProgressBar
    Friend WithEvents lblPostPercentCap As System.Windows.Forms.Label
    Friend WithEvents lblPostElapsed As System.Windows.Forms.Label
    Friend WithEvents lblPostElapsedCap As System.Windows.Forms.Label
    Friend WithEvents lblPostRemain As System.Windows.Forms.Label
    Friend WithEvents lblPostRemainCap As System.Windows.Forms.Label
    Friend WithEvents lblPostPosted As System.Windows.Forms.Label
    Friend WithEvents lblPostPostedCap As System.Windows.Forms.Label
    Friend WithEvents lblPostTotal As System.Windows.Forms.Label
    Friend WithEvents lblPostTotalCap As System.Windows.Forms.Label
    Friend WithEvents CmbPostSpeed As ComboBox
    Friend WithEvents lblPostSpeedCap As Label
    Friend WithEvents lblPostBranchCap As Label
    Friend WithEvents lblPostCurrentBranchCap As Label
    Friend WithEvents lblPostCurrentBranch As Label
    Friend WithEvents ToTime As Classes.NullableDateTimePicker4
    Friend WithEvents FromTime As Classes.NullableDateTimePicker3
    Friend WithEvents BtnPrint As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents TxtToNo As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtFromNo As TextBox
    Friend WithEvents BtnMultPrint As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents CmbCostCenter As ComboBox
    Friend WithEvents CmbUserName As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents CmbTypeInvoice As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label10 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As DataGridViewTextBoxColumn
    Friend WithEvents CmbBranchName As UserBranches
    ''' <summary>
    ''' Named columns of DGVINVOICE; TypePost is the only check-box column, and every other column
    ''' holds text.
    ''' </summary>
    Friend WithEvents InvoiceCode As DataGridViewTextBoxColumn
    Friend WithEvents SR As DataGridViewTextBoxColumn
    Friend WithEvents DocNo As DataGridViewTextBoxColumn
    Friend WithEvents DateGr As DataGridViewTextBoxColumn
    Friend WithEvents TimeIn As DataGridViewTextBoxColumn
    Friend WithEvents TypeNameGaid As DataGridViewTextBoxColumn
    Friend WithEvents Net As DataGridViewTextBoxColumn
    Friend WithEvents TypePost As DataGridViewCheckBoxColumn
    Friend WithEvents FrmValue As DataGridViewTextBoxColumn
    Friend WithEvents UserID As DataGridViewTextBoxColumn
    Friend WithEvents CostCenterID As DataGridViewTextBoxColumn

    ''' <summary>
    ''' These helper instances and Tb are created by field initializers, which run before the
    ''' constructor body, so they already exist when InitializeComponent runs and for the whole life
    ''' of the form.
    ''' </summary>
    Dim Clsmain As New ClsClasses
    Dim ClsPer As New ClsPermissions
    Dim ClsPoAcc As New ClsPostingAcc

    ''' <summary>
    ''' Starts as an empty DataSet rather than Nothing, so code reading it never needs a null check.
    ''' </summary>
    Dim Tb As New DataSet

    ''' <summary>
    ''' All three flags start False, so a newly opened form is neither cancelling, running nor
    ''' locked.
    ''' </summary>
    Private cancelPostingOnClose As Boolean = False
    Private isPostingRunning As Boolean = False
    Private postLockedUntilShow As Boolean = False
    ''' <summary>
    ''' DateTime.MinValue lies before any real clock time, so it can be told apart from an actual
    ''' start time.
    ''' </summary>
    Private postingStartTime As DateTime = DateTime.MinValue
    Private lastPostingElapsed As TimeSpan = TimeSpan.Zero
    ''' <summary>
    ''' Declared without New, so it stays Nothing until assigned.
    ''' </summary>
    Private postingElapsedTimer As Timer
    ''' <summary>
    ''' With a maximum of 100, a progress value equals a whole percent; for example, 37 out of 100
    ''' is 37%.
    ''' </summary>
    Private Const PostProgressMax As Integer = 100

    Private Const PostDefaultBatchSize As Integer = 10

    ''' <summary>
    ''' Unlike the other flags this one starts True.
    ''' </summary>
    Private suppressBranchAutoSearch As Boolean = True

    ''' <summary>
    ''' InitializeComponent creates and lays out every control declared above, so it must run before
    ''' any other code touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' The container is released only on an explicit Dispose call (disposing True) and only
            ' if it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
