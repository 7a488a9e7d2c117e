Imports System.IO
Imports CrystalDecisions.Shared
Imports Xunit

''' <summary>The Reports part: a cached report, given data, exports or prints its rows to a file.</summary>
Public Class ReportsTests
    Implements IClassFixture(Of FreshDatabase)

    <Fact>
    Public Sub CachedReportExportsTheRowsOfItsDataTable()
        Dim Details As New DataTable("ViewAllInvoice_InvoiceDetails")
        Details.Columns.Add("ItemName", GetType(String))
        Details.Columns.Add("Quantity", GetType(Decimal))
        Details.Rows.Add("Tea", 3D)
        Details.Rows.Add("Sugar", 2.5D)

        Dim Report = New Reports.CachedSalesInvoicesReturnCash1().CreateReport()
        Report.SetDataSource(Details)
        ' The GUID in "N" form gives each run its own file name, so runs in parallel or left over
        ' from earlier runs cannot collide.
        Dim Target = Path.Combine(Path.GetTempPath(), "ReturnCash-" & Guid.NewGuid().ToString("N") & ".pdf")
        With Report.ExportOptions
            .ExportDestinationType = ExportDestinationType.DiskFile
            .ExportFormatType = ExportFormatType.PortableDocFormat
            .DestinationOptions = New DiskFileDestinationOptions With {.DiskFileName = Target}
        End With
        Report.Export()

        Dim Written = File.ReadAllText(Target)
        ' The file is deleted before the assertions, so it is removed even when an assertion
        ' fails. It is not removed if reading it throws.
        File.Delete(Target)
        Assert.Contains("SalesInvoicesReturnCash1", Written)
        Assert.Contains("<td>Tea</td><td>3</td>", Written)
        Assert.Contains("<td>Sugar</td><td>2.5</td>", Written)
    End Sub

    <Fact>
    Public Sub CachedReportPrintsItsRowsAndParametersToThePrintFolder()
        Dim Data As New DataSet
        Dim Items = Data.Tables.Add("CollectingItems")
        Items.Columns.Add("ItemID", GetType(String))
        Items.Columns.Add("Qty", GetType(Integer))
        Items.Rows.Add("I-100", 7)

        Dim Report = New Reports.CachedCollectingItems().CreateReport()
        Report.SetDataSource(Data)
        ' A Crystal parameter takes a new value only when the changed CurrentValues collection is
        ' given back through ApplyCurrentValues. Adding to the collection alone does not set it.
        Dim Field = Report.DataDefinition.ParameterFields("User")
        Dim Values = Field.CurrentValues
        Values.Add(New ParameterDiscreteValue With {.Value = "admin"})
        Field.ApplyCurrentValues(Values)
        ' A unique printer name lets the file search below match only this run's output.
        Dim Printer = "cashier" & Guid.NewGuid().ToString("N")
        Report.PrintOptions.PrinterName = Printer
        ' The arguments are one copy, collated, and start and end pages of 0, which in Crystal
        ' means every page.
        Report.PrintToPrinter(1, True, 0, 0)

        ' The two-argument If uses CRYSTAL_PRINT_DIR when it is set, and otherwise the
        ' CrystalPrints folder under the temp path.
        Dim Folder = If(Environment.GetEnvironmentVariable("CRYSTAL_PRINT_DIR"), Path.Combine(Path.GetTempPath(), "CrystalPrints"))
        ' Single fails when no file or more than one file matches "CollectingItems_<printer>_*".
        Dim Printed = Directory.GetFiles(Folder, "CollectingItems_" & Printer & "_*").Single()
        Dim Text = File.ReadAllText(Printed)
        File.Delete(Printed)
        Assert.Contains("User: admin", Text)
        Assert.Contains("I-100" & vbTab & "7", Text)
    End Sub

    <Fact>
    Public Sub MainReportWindowShowsTheGridRowsAndTheValuesGiven()
        ' The screens pass their grid's data set, already filled: it is printed as it stands.
        Dim Ds As New Reports.DSReport
        Dim Details = Ds.Tables("ViewAllInvoice_InvoiceDetails")
        Details.Columns.Add("ItemName", GetType(String))
        ' The typed table already defines a leading column, so each row's first value, DBNull,
        ' fills that column and the second value fills the added ItemName column.
        Details.Rows.Add(DBNull.Value, "Coffee")
        Details.Rows.Add(DBNull.Value, "Milk")
        Dim Rpt As New Reports.ClsReport
        Rpt.SetvaluesForReport("Select * from ViewAllInvoice_InvoiceDetails", Ds, "C:\App\SalesInvoices.rpt", "ViewAllInvoice_InvoiceDetails")

        Dim Frm As New Reports.FrmMainReport
        Frm.CopyNo = 2
        Frm.GetValueHi(14, "Ten riyals", True)
        Frm.Show()
        Try
            ' ControlsOf searches nested containers too, and Single requires exactly one grid
            ' anywhere on the form.
            Dim Grid = ControlsOf(Of DataGridView)(Frm).Single()
            Assert.Equal(2, Grid.Rows.Count)
            Assert.Equal("Milk", Grid.Rows(1).Cells("ItemName").Value)
            Dim Values = ControlsOf(Of TextBox)(Frm).Single().Text
            Assert.Contains("Report: SalesInvoices", Values)
            Assert.Contains("Per1: Ten riyals", Values)
            Assert.Contains("CO: True", Values)
            Assert.Contains("CopyNo: 2", Values)
        Finally
            Frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub UsersReportIsFilledFromItsQueryAndShown()
        ' As the users screen prints: an empty data set, the query, the report file, the table name.
        SignIn()
        Dim Ds As New Reports.DSReport
        Dim Rpt As New Reports.ClsReport
        ' The data set is passed empty, so the grid's rows can only come from running the query.
        ' The seed's admin user must then appear.
        Rpt.SetvaluesForReport("Select * from UsersData ", Ds, "C:\App\UsersData.rpt", "UsersData")

        Dim Frm As New Reports.FrmMainReport
        Frm.Show()
        Try
            Dim Grid = ControlsOf(Of DataGridView)(Frm).Single()
            Assert.Contains(Grid.Rows.Cast(Of DataGridViewRow)(), Function(R) "admin".Equals(R.Cells("UserName").Value))
        Finally
            Frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ReportWithoutAFileNameFailsAndIsNotShown()
        Dim Rpt As New Reports.ClsReport
        ' ThrowsAny accepts any exception type, derived ones included, so the test checks only
        ' that a call with an empty query and file name fails.
        Assert.ThrowsAny(Of Exception)(Sub() Rpt.SetvaluesForReport("", New Reports.DSReport, "", "ViewAllInvoice_InvoiceDetails"))
    End Sub

    ''' <summary>
    ''' Walks the control tree depth first, adding each child and then its descendants. The parent
    ''' itself is never included, and an empty tree gives an empty list.
    ''' </summary>
    Private Shared Function ControlsOf(Of T As Control)(ByVal Parent As Control) As List(Of T)
        Dim Found As New List(Of T)
        For Each C As Control In Parent.Controls
            If TypeOf C Is T Then Found.Add(DirectCast(C, T))
            Found.AddRange(ControlsOf(Of T)(C))
        Next
        Return Found
    End Function

End Class
