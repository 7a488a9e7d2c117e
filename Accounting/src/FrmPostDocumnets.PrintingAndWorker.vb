' Prints posting documents. Each printer selects one invoice's rows from
' ViewAllInvoice_InvoiceDetails and picks an Arabic or English .rpt file from the application
' folder according to currentLanguage. It loads the rows through ClsReport, gives FrmMainReport
' the net amount converted by Clsmain with CurrName and PartCurr, and shows the report.
' PrintDocument sends a grid row to the printer for its FrmValue code, and the two print buttons
' feed it either the current row or every row. MyWorkerClass holds the item list and the counters
' for a posting run.
Imports Classes
Imports Reports

Partial Public Class FrmPostDocumnets
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints a sales return. Its report gets every detail line of the invoice, and the amount text
    ''' is passed with the code 14, as the return job order does, where the production printers pass
    ''' 2.
    ''' </summary>
    Public Function BTNPRINTEDRETURNSALES(ByVal DocNo As String, ByVal DocNet As String)
        Try
            Dim Report1 As String = ""
            Dim MySql As String = ""
            Dim MydSreport As New DSReport
            ' A code that is not numeric becomes the literal NULL, so the clause reads
            ' InvoiceCode=NULL, which in standard SQL comparison matches no row, and the report
            ' comes out empty instead of the query failing.
            If Not IsNumeric(DocNo) Then DocNo = "NULL"
            MySql = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & DocNo & ""

            Dim SelectFormula As String = ""
            ' Only the exact strings "ar-Sa" and "en-Us" are recognised. For any other value
            ' SelectFormula stays empty and the amount text below is never set.
            If currentLanguage = "ar-Sa" Then
                SelectFormula = Application.StartupPath & "\SalesReturnInvoices.rpt"
            ElseIf currentLanguage = "en-Us" Then
                SelectFormula = Application.StartupPath & "\SalesReturnInvoicesEng.rpt"
            End If

            Dim ObjReport As New ClsReport
            ObjReport.SetvaluesForReport(MySql, MydSreport, SelectFormula, "ViewAllInvoice_InvoiceDetails")

            Dim FrmMainReport As New FrmMainReport
            If currentLanguage = "ar-Sa" Then
                ' Val reads the leading number of the net text, so "1250.50" gives 1250.5 and a
                ' blank or non-numeric net gives 0 before conversion.
                FrmMainReport.GetValueHi(14, Clsmain.tafketArb(Val(DocNet), CurrName, PartCurr), True)
            ElseIf currentLanguage = "en-Us" Then
                FrmMainReport.GetValueHi(14, Clsmain.tafketEng(Val(DocNet), CurrName, PartCurr), True)
            End If
            ' Perview is set before Show so the form has it when it opens.
            FrmMainReport.Perview = 1
            FrmMainReport.Show()

        Catch ex As Exception
            ' Any failure in building the query, loading the report or opening the form is only
            ' shown as a message. The function returns no value on either path.
            MessageBox.Show(ex.Message)
        End Try
    End Function


    Public Function BTNPRINTEDPRODCYION(ByVal DocNo As String, ByVal DocNet As String)
        Try
            Dim MySql As String = ""
            Dim MydSreport As New DSReport
            If Not IsNumeric(DocNo) Then DocNo = "NULL"
            ' The extra column is the constant text '--------' under the name TypeProduction, and
            ' ProductItem is compared as the text '0'. Rows whose ProductItem is anything else are
            ' left out.
            MySql = "Select ViewAllInvoice_InvoiceDetails.*,'--------' as TypeProduction from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & DocNo & " and ProductItem='0'"

            Dim SelectFormula As String = ""
            If currentLanguage = "ar-Sa" Then
                SelectFormula = Application.StartupPath & "\ProductionOrder.rpt"
            ElseIf currentLanguage = "en-Us" Then
                SelectFormula = Application.StartupPath & "\ProductionOrderEng.rpt"
            End If

            Dim ObjReport As New ClsReport
            ObjReport.SetvaluesForReport(MySql, MydSreport, SelectFormula, "ViewAllInvoice_InvoiceDetails")

            Dim FrmMainReport As New FrmMainReport
            If currentLanguage = "ar-Sa" Then
                FrmMainReport.GetValueHi(2, Clsmain.tafketArb(Val(DocNet), CurrName, PartCurr), True)
            ElseIf currentLanguage = "en-Us" Then
                FrmMainReport.GetValueHi(2, Clsmain.tafketEng(Val(DocNet), CurrName, PartCurr), True)
            End If
            FrmMainReport.Perview = 1
            FrmMainReport.Show()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Receiving production uses a single report file whatever the language. Only the amount text
    ''' still follows currentLanguage.
    ''' </summary>
    Public Function BTNPRINTEDRECEIVEPRODUCTION(ByVal DocNo As String, ByVal DocNet As String)
        Try
            Dim MySql As String = ""
            Dim MydSreport As New DSReport
            If Not IsNumeric(DocNo) Then DocNo = "NULL"
            MySql = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & DocNo & ""

            Dim SelectFormula As String = ""
            SelectFormula = Application.StartupPath & "\ReceiveProduction.rpt"

            Dim ObjReport As New ClsReport
            ObjReport.SetvaluesForReport(MySql, MydSreport, SelectFormula, "ViewAllInvoice_InvoiceDetails")

            Dim FrmMainReport As New FrmMainReport
            If currentLanguage = "ar-Sa" Then
                FrmMainReport.GetValueHi(2, Clsmain.tafketArb(Val(DocNet), CurrName, PartCurr), True)
            ElseIf currentLanguage = "en-Us" Then
                FrmMainReport.GetValueHi(2, Clsmain.tafketEng(Val(DocNet), CurrName, PartCurr), True)
            End If
            FrmMainReport.Perview = 1
            FrmMainReport.Show()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function


    ''' <summary>
    ''' Uses the same row filter as the production order, without the added TypeProduction column,
    ''' but feeds a different report file.
    ''' </summary>
    Public Function BTNPRINTEDPRODUCTIONSORT(ByVal DocNo As String, ByVal DocNet As String)
        Try
            Dim MySql As String = ""
            Dim MydSreport As New DSReport
            If Not IsNumeric(DocNo) Then DocNo = "NULL"
            MySql = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & DocNo & " and ProductItem='0'"

            Dim SelectFormula As String = ""
            If currentLanguage = "ar-Sa" Then
                SelectFormula = Application.StartupPath & "\ProductionOrderSorted.rpt"
            ElseIf currentLanguage = "en-Us" Then
                SelectFormula = Application.StartupPath & "\ProductionOrderSortedEng.rpt"
            End If

            Dim ObjReport As New ClsReport
            ObjReport.SetvaluesForReport(MySql, MydSreport, SelectFormula, "ViewAllInvoice_InvoiceDetails")

            Dim FrmMainReport As New FrmMainReport
            If currentLanguage = "ar-Sa" Then
                FrmMainReport.GetValueHi(2, Clsmain.tafketArb(Val(DocNet), CurrName, PartCurr), True)
            ElseIf currentLanguage = "en-Us" Then
                FrmMainReport.GetValueHi(2, Clsmain.tafketEng(Val(DocNet), CurrName, PartCurr), True)
            End If
            FrmMainReport.Perview = 1
            FrmMainReport.Show()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' The job order keeps only lines whose ProductItem and OfferItem are both '0'. It passes the
    ''' amount through GetValue with three empty strings instead of GetValueHi.
    ''' </summary>
    Public Function BTNPRINTEDJOBORDER(ByVal DocNo As String, ByVal DocNet As String)
        Try
            Dim Report1 As String = ""
            Dim MySql As String = ""
            Dim MydSreport As New DSReport
            If Not IsNumeric(DocNo) Then DocNo = "NULL"
            MySql = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & DocNo & " and ProductItem='0' and OfferItem='0'"

            Dim SelectFormula As String = ""
            If currentLanguage = "ar-Sa" Then
                SelectFormula = Application.StartupPath & "\BookingInvoice.rpt"
            ElseIf currentLanguage = "en-Us" Then
                SelectFormula = Application.StartupPath & "\BookingInvoiceEng.rpt"
            End If

            Dim ObjReport As New ClsReport
            ObjReport.SetvaluesForReport(MySql, MydSreport, SelectFormula, "ViewAllInvoice_InvoiceDetails")

            Dim FrmMainReport As New FrmMainReport
            If currentLanguage = "ar-Sa" Then
                FrmMainReport.GetValue(2, Clsmain.tafketArb(Val(DocNet), CurrName, PartCurr), "", "", "")
            ElseIf currentLanguage = "en-Us" Then
                FrmMainReport.GetValue(2, Clsmain.tafketEng(Val(DocNet), CurrName, PartCurr), "", "", "")
            End If
            FrmMainReport.Perview = 1
            FrmMainReport.Show()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' The return job order has no item filter, so all detail lines of the invoice reach the
    ''' report.
    ''' </summary>
    Public Function BTNPRINTEDRETURNJOBORDER(ByVal DocNo As String, ByVal DocNet As String)
        Try
            Dim Report1 As String = ""
            Dim MySql As String = ""
            Dim MydSreport As New DSReport
            If Not IsNumeric(DocNo) Then DocNo = "NULL"
            MySql = "Select * from ViewAllInvoice_InvoiceDetails where InvoiceCode=" & DocNo & " "

            Dim SelectFormula As String = ""
            If currentLanguage = "ar-Sa" Then
                SelectFormula = Application.StartupPath & "\BookingInvoiceReturn.rpt"
            ElseIf currentLanguage = "en-Us" Then
                SelectFormula = Application.StartupPath & "\BookingInvoiceReturnEng.rpt"
            End If

            Dim ObjReport As New ClsReport
            ObjReport.SetvaluesForReport(MySql, MydSreport, SelectFormula, "ViewAllInvoice_InvoiceDetails")

            Dim FrmMainReport As New FrmMainReport
            If currentLanguage = "ar-Sa" Then
                FrmMainReport.GetValueHi(14, Clsmain.tafketArb(Val(DocNet), CurrName, PartCurr), True)
            ElseIf currentLanguage = "en-Us" Then
                FrmMainReport.GetValueHi(14, Clsmain.tafketEng(Val(DocNet), CurrName, PartCurr), True)
            End If
            FrmMainReport.Perview = 1
            FrmMainReport.Show()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Lets only Enter (13), NUL (0), Backspace (8) and digits through. For example "7" is
    ''' accepted, while "a" or "-" is swallowed by setting Handled.
    ''' </summary>
    Private Sub TxtFromNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtFromNo.KeyPress
        If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Prints one document of the grid with the printer of its type (FrmValue, the codes the
    ''' posting and the journal lines use). Types without a printer here print nothing.
    ''' </summary>
    Private Sub PrintDocument(ByVal FrmValue As String, ByVal DocNo As String, ByVal DocNet As String)
        ' Val turns the code text into a number, so "9" goes to the sales printer. Codes with no
        ' Case here, such as 8, 11 or a non-numeric text that Val reads as 0, print nothing and
        ' give no message.
        Select Case Val(FrmValue)
            Case 1, 2 : BTNPRINTEDAdJUST(DocNo, DocNet)
            Case 3 : BTNPRINTEDOUTCOMING(DocNo, DocNet)
            Case 4 : BTNPRINTEDINCOMING(DocNo, DocNet)
            Case 5 : BTNPRINTEDTRNSFER(DocNo, DocNet)
            Case 6 : BTNPRINTEDRECEIV(DocNo, DocNet)
            Case 7 : BTNPRINTEDSTOCK(DocNo, DocNet)
            Case 9 : BTNPRINTEDSALES(DocNo, DocNet)
            Case 10 : BTNPRINTEDRETURNSALES(DocNo, DocNet)
            Case 12 : BTNPRINTEDPURCHASE(DocNo, DocNet)
            Case 13 : BTNPRINTEDRETURNPURCHASE(DocNo, DocNet)
            Case 14 : BTNPRINTEDPAYMENT(DocNo, DocNet)
            Case 15 : BTNPRINTEDRECIPT(DocNo, DocNet)
            Case 16 : BTNPRINTEDGIDDOC(DocNo, DocNet)
            Case 17 : BTNPRINTEDDISCOUNT(DocNo, DocNet)
            Case 30 : BTNPRINTEDJOBORDER(DocNo, DocNet)
            Case 31 : BTNPRINTEDRETURNJOBORDER(DocNo, DocNet)
            Case 37 : BTNPRINTEDDOPISTBANK(DocNo, DocNet)
        End Select
    End Sub

    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        ' The document of the current row.
        If DGVINVOICE.CurrentRow Is Nothing OrElse DGVINVOICE.CurrentRow.IsNewRow Then Exit Sub
        ' The three cells are read by column name, so the grid must have columns named FrmValue,
        ' InvoiceCode and Net.
        With DGVINVOICE.CurrentRow
            PrintDocument(.Cells("FrmValue").Value.ToString, .Cells("InvoiceCode").Value.ToString, .Cells("Net").Value.ToString)
        End With
    End Sub

    Private Sub BtnMultPrint_Click(sender As Object, e As EventArgs) Handles BtnMultPrint.Click
        ' Every document shown (one type, from TxtFromNo to TxtToNo), one after the other.
        For Each row As DataGridViewRow In DGVINVOICE.Rows
            ' The placeholder row for new entries has no document and is skipped.
            If row.IsNewRow Then Continue For
            ' Each printer shown in this file opens its own report window with Show and returns at
            ' once. So for these types one run opens one window per row, and a failing row shows
            ' its message and the loop goes on.
            PrintDocument(row.Cells("FrmValue").Value.ToString, row.Cells("InvoiceCode").Value.ToString, row.Cells("Net").Value.ToString)
        Next
    End Sub

    ''' <summary>
    ''' Holds a posting run: the documents to post, the branch being worked on, batch settings and
    ''' the running counts.
    ''' </summary>
    Public Class MyWorkerClass
        ''' <summary>
        ''' ReadOnly only stops the field from being pointed at another list. The list is the
        ''' caller's own, so adding to or removing from it is still possible.
        ''' </summary>
        Public ReadOnly Items As List(Of PostDocumentItem)
        Public PostBranchId As String
        Public CurrentPostBranchId As String
        Public CurrentPostBranchIndex As Integer
        Public CurrentPostBranchCount As Integer
        ''' <summary>
        ''' Both start at 5 unless the caller changes them.
        ''' </summary>
        Public PostTargetRate As Integer = 5
        Public PostBatchSize As Integer = 5
        Public ProcessedCount As Integer
        Public SucceededCount As Integer
        Public FailedCount As Integer
        ''' <summary>
        ''' Starts at -1, which is no valid grid row index.
        ''' </summary>
        Public LastRowIndex As Integer = -1
        Public LastPostSucceeded As Boolean
        Public TotalCount As Integer
        Public IsFinishing As Boolean
        ''' <summary>
        ''' These two lists are not created here and stay Nothing until code outside this class
        ''' assigns them.
        ''' </summary>
        Public BatchRowIndexes As List(Of Integer)
        Public BatchSucceeded As List(Of Boolean)

        ''' <summary>
        ''' TotalCount is taken from the list once, at construction, and does not follow later
        ''' changes to the list. Passing Nothing throws on the Count call.
        ''' </summary>
        Public Sub New(documentItems As List(Of PostDocumentItem))
            Me.Items = documentItems
            TotalCount = documentItems.Count
        End Sub

        ''' <summary>
        ''' The item carries the same three texts that PrintDocument takes (FrmValue, InvoiceCode
        ''' and Net), plus the grid row and the branch. As a structure it is copied when read from
        ''' the list, so a field of an item cannot be changed in place through the list indexer.
        ''' </summary>
        Public Structure PostDocumentItem
            Public RowIndex As Integer
            Public BranchId As String
            Public FrmValue As String
            Public InvoiceCode As String
            Public Net As String
        End Structure
    End Class
End Class
