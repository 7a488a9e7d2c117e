' Manages the unit-of-measure grid (DataGridViewU, bound to Tb1) for the item being edited. It
' masks cost columns, moves focus between entry boxes on Enter, and validates a unit before adding
' it or updating it. Prices are rescaled across units through the fill quantity. The form-level RU
' string selects the mode: an empty value means BtnAddUnit_Click appends a new row, and otherwise
' it holds the grid row index being edited. FindRecord, the search dialog and GetAccShow exchange
' the chosen item through the shared ItemNo field. Option Compare Text makes the `=` string
' comparisons below case-insensitive.
Option Compare Text
Imports BasicData.Clsmain
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports BarcodeLib
Imports System.Drawing.Printing
Imports PointOfSales
Imports Accounting
Imports Reports
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Partial Public Class FrmItems
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Masking applies only while the average-price box hides its text. Each cost cell is shown as
    ''' the same number of asterisks as its text, so 12.5 becomes "****". Only the displayed value
    ''' changes; the underlying cell value stays intact.
    ''' </summary>
    Private Sub DataGridViewU_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridViewU.CellFormatting
        Try
            If Me.TxtUAvaragePrice.PasswordChar = "*" Then
                If (DataGridViewU.Columns(e.ColumnIndex).Name.Equals("UnitPriceAverage") Or DataGridViewU.Columns(e.ColumnIndex).Name.Equals("UnitPriceCostOpen") Or DataGridViewU.Columns(e.ColumnIndex).Name.Equals("UnitPriceCost")) Then
                    If Not e.Value Is Nothing Then
                        e.Value = New String("*"c, e.Value.ToString().Length)
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Handling DataError at all stops the grid from showing its default error dialog; the empty
    ''' Try block means conversion errors are silently ignored.
    ''' </summary>
    Private Sub DataGridView2_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DataGridViewU.DataError
        Try
        Catch ex As Exception
            ex.ToString()
        End Try
    End Sub
    ''' <summary>
    ''' Key code 13 is Enter; it advances focus to the average price box. The same pattern is used
    ''' in the other KeyUp handlers.
    ''' </summary>
    Private Sub TxtUCostSales_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtUCostSales.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13
                TxtUAvaragePrice.Focus()
                Exit Sub
            Case 27
        End Select
    End Sub

    Private Sub TxtProfit_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtProfit.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13
                Txtpoint.Focus()
                Exit Sub
            Case 27
        End Select
    End Sub
    ''' <summary>
    ''' Val reads the leading number, so "150" or "150%" resets the profit to 0 and "99.5" is kept.
    ''' </summary>
    Private Sub TxtProfit_TextChanged(sender As Object, e As EventArgs) Handles TxtProfit.TextChanged
        If Val(TxtProfit.Text) > 100 Then
            TxtProfit.Text = 0
        End If
    End Sub

    ''' <summary>
    ''' Counts the grid rows whose UnitID equals i, so 0 means the unit is absent; if an exception
    ''' occurs, the count reached so far is returned.
    ''' </summary>
    Public Function IsValis(ByVal i As String) As Integer
        Try
            IsValis = 0
            For Each RowVD As DataGridViewRow In DataGridViewU.Rows
                If RowVD.Cells("UnitID").Value = i Then
                    IsValis = IsValis + 1
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    Private Sub BtnFind_Click(sender As Object, e As EventArgs) Handles BtnFind.Click
        FindRecord()
    End Sub
    ''' <summary>
    ''' ItemNo is cleared before the modal search so that an empty value means nothing was picked.
    ''' Afterwards, LisNo takes whatever ItemNo holds and GetAccShow loads it. ItemNo is cleared
    ''' again so the next search starts empty.
    ''' </summary>
    Sub FindRecord()
        ItemNo = ""
        NameFrmr = "ItNo"
        Dim Fr As New FrmSearchItems
        Fr.ShowDialog()
        ' Without permission 133, the item list is refilled through the user-filtered fill routine
        ' before the chosen number is assigned.
        If ClsPer.HasPermission(PermissionString, 133) = False Then
            FILLCOMBOBOXORDERUSER4("Items", "ItemID", "ID", LisNo, ItemNo, PermissionString)
        End If
        LisNo.Text = ItemNo
        GetAccShow()
        ItemNo = ""
    End Sub
    Private Sub TxtItemNameArb_GotFocus(sender As Object, e As EventArgs) Handles TxtItemNameArb.GotFocus
        SetKeyboardLanguage("AR")
    End Sub
    Private Sub TxtItemNameArb_Leave(sender As Object, e As EventArgs) Handles TxtItemNameArb.Leave
        ShowBarCode()
    End Sub
    ''' <summary>
    ''' Returns False at the first failed check after showing a message and focusing the offending
    ''' control. Otherwise it falls through with the initial True.
    ''' </summary>
    Function ValidationsDataUnit() As Boolean
        ValidationsDataUnit = True
        If Len(CmbUnitItems.Text) = 0 Then
            MessageBox.Show(GetMsg("SelectNameUnitN"), GetMsg("HeaderRepN"))
            CmbUnitItems.Focus()
            Return False
        End If
        ' A fill quantity of 0, empty or non-numeric text fails here, because Val yields 0 for all
        ' of these.
        If Val(TxtFillQty.Text) <= 0 Then
            MessageBox.Show(GetMsg("FillQtyN"), GetMsg("HeaderRepN"))
            TxtFillQty.Focus()
            Return False
        End If
        If TxtUBarcode.Text.Trim <> "" Then
            Dim AccNo As String
            ' Single quotes are doubled so the barcode and item number can be embedded in the SQL
            ' text. The lookup excludes the current item and is limited to the current branch; a
            ' result of "0" is treated as no other item using the barcode.
            AccNo = MaxAccount("Select ItemID from UnitsItems where UnitBarcode =N'" & Replace(TxtUBarcode.Text, "'", "''") & "' and ItemID<>N'" & Replace(TxtItemNo.Text, "'", "''") & "' and BranchID=" & BranchID & "" & "")
            If AccNo <> "0" Then
                MessageBox.Show(GetMsg("UnitBarcodeFound") & vbNewLine & GetMsg("ItemNo") & AccNo, GetMsg("HeaderRepN"))
                TxtUBarcode.Focus()
                Return False
            Else
            End If
        Else
        End If
    End Function
    ''' <summary>
    ''' True when any grid row already has unit i; used to block adding the same unit twice.
    ''' </summary>
    Public Function IsValisUnit(ByVal i As String) As Boolean
        Try
            IsValisUnit = False
            For Each RowVD As DataGridViewRow In DataGridViewU.Rows
                If RowVD.Cells("UnitID").Value = i Then
                    IsValisUnit = RowVD.Cells("UnitID").RowIndex.ToString
                    IsValisUnit = True
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' A match needs both the warehouse and the batch number to agree. The loop stops at the first
    ''' matching row in DataGridView1.
    ''' </summary>
    Public Function IsValisWa(ByVal i As String, ByVal i1 As String) As Boolean
        Try
            IsValisWa = False
            For Each Rowwa As DataGridViewRow In DataGridView1.Rows
                If Rowwa.Cells("WareHouseID").Value = i And Rowwa.Cells("BatchNo").Value = i1 Then
                    IsValisWa = True
                    Exit For
                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' The bitmap sized to the form is disposed immediately, so the returned image is the barcode
    ''' control's Image.
    ''' </summary>
    Private Function GetFormImage() As Bitmap
        Dim g As Graphics = Me.CreateGraphics

        Dim img As New Bitmap(Me.ClientSize.Width, Me.ClientSize.Height, g)
        img.Dispose()
        g.Dispose()

        img = barcode.Image
        Return img
    End Function
    ''' <summary>
    ''' Centres the bitmap inside the margins with integer division. For example, margin X 100 and
    ''' width 600 with a 200-wide bitmap give x = 100 + (400 \ 2) = 300. Only one page is printed.
    ''' </summary>
    Private Sub m_PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles m_PrintDocument.PrintPage
        Dim x As Integer = e.MarginBounds.X + ((e.MarginBounds.Width - m_PrintBitmap.Width) \ 2)
        Dim y As Integer = e.MarginBounds.Y + ((e.MarginBounds.Height - m_PrintBitmap.Height) \ 2)

        e.Graphics.DrawImage(m_PrintBitmap, x, y)
        e.HasMorePages = False
    End Sub
    Private Sub TxtFillQty_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtFillQty.KeyPress
    End Sub
    Private Sub TxtFillQty_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtFillQty.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13
                TxtCostOpen.Focus()
                Exit Sub
            Case 27
        End Select
    End Sub
    ''' <summary>
    ''' A zero quantity sends focus back to the box, keeping the user there until a non-zero value
    ''' is entered.
    ''' </summary>
    Private Sub TxtFillQty_Leave(sender As Object, e As EventArgs) Handles TxtFillQty.Leave
        Try

            If Val(TxtFillQty.Text) = 0 Then
                TxtFillQty.Focus()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Runs only while BtnSave is enabled. When the selected unit is the base unit (CmbUnitName),
    ''' its fill quantity is forced to 1. Otherwise the base unit's row is found and each of its
    ''' prices is multiplied by the fill quantity, rounded to 4 places. For example, a base cost of
    ''' 2.5 with quantity 12 gives 30.
    ''' </summary>
    Private Sub TxtFillQty_TextChanged(sender As Object, e As EventArgs) Handles TxtFillQty.TextChanged
        Try
            If BtnSave.Enabled Then
                If CmbUnitItems.SelectedValue = CmbUnitName.SelectedValue Then
                    TxtFillQty.Text = 1
                Else
                    For I As Integer = 0 To DataGridViewU.Rows.Count - 1
                        If DataGridViewU.Rows(I).Cells("UnitID").Value = CmbUnitName.SelectedValue Then
                            TxtCostOpen.Text = Math.Round(Val(DataGridViewU.Rows(I).Cells("UnitPriceCostOpen").Value) * Val(TxtFillQty.Text), 4)
                            TxtUAvaragePrice.Text = Math.Round(Val(DataGridViewU.Rows(I).Cells("UnitPriceAverage").Value) * Val(TxtFillQty.Text), 4)
                            TxtUCostSales.Text = Math.Round(Val(DataGridViewU.Rows(I).Cells("UnitPriceCost").Value) * Val(TxtFillQty.Text), 4)
                            TxtUminPrice.Text = Math.Round(Val(DataGridViewU.Rows(I).Cells("UnitMinSalesPrice").Value) * Val(TxtFillQty.Text), 4)
                            TxtUPrice.Text = Math.Round(Val(DataGridViewU.Rows(I).Cells("UnitSalesPrice").Value) * Val(TxtFillQty.Text), 4)
                            TxtUWohPrice.Text = Math.Round(Val(DataGridViewU.Rows(I).Cells("UnitWholePrice").Value) * Val(TxtFillQty.Text), 4)
                            ' Called after all six price boxes are set, so it sees the new values;
                            ' Exit For stops at the first base-unit row.
                            GetPercentUnit()
                            Exit For
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Resets the unit entry boxes to empty and the quantity boxes and movement labels to 0, ready
    ''' for the next unit.
    ''' </summary>
    Sub ClearText()
        TxtFillQty.Text = ""
        TxtCostOpen.Text = ""
        TxtUPrice.Text = ""
        TxtUminPrice.Text = ""
        TxtUWohPrice.Text = ""

        TxtUPriceP.Text = ""
        TxtUminPriceP.Text = ""
        TxtUWohPriceP.Text = ""

        TxtUBarcode.Text = ""
        TxtUAvaragePrice.Text = ""
        TxtUCostSales.Text = ""
        DtExpireData.Text = ""
        TxtQtyOpen.Text = 0
        TxtQtyAv.Text = 0
        Txtpoint.Text = 0
        Txtrequset.Text = 0
        CmbColor.SelectedValue = 0
        CmbSize.SelectedValue = 0
        TxtNotesNo.Text = ""
        ChActiveItems.Checked = False
        LblEditAddQty.Text = 0
        LblEditSubQty.Text = 0
        LblIncSalesmanQty.Text = 0
        LblOutSalesmanQty.Text = 0

        LblComplexQty.Text = 0
        LblReComplexQty.Text = 0
        LblProdctionQty.Text = 0
        LblRecProdctionQty.Text = 0
        LblPurchesQty.Text = 0
        LblRPurchaseQty.Text = 0
        LblRSalesQty.Text = 0
        LblSalesQty.Text = 0
        LblTransferQty.Text = 0
        LblReceiveQty.Text = 0
        LblIncomQty.Text = 0
        LblOutQty.Text = 0

    End Sub
    ''' <summary>
    ''' With RU empty, a new row is added to Tb1 unless the unit is already present. With RU set,
    ''' the cells of that grid row are overwritten. Either way, the three cost columns of the other
    ''' units are rescaled, then the entry fields are cleared.
    ''' </summary>
    Private Sub BtnAddUnit_Click(sender As Object, e As EventArgs) Handles BtnAddUnit.Click
        Dim i As Integer = 0
        Try
            If ValidationsDataUnit() Then
                If RU = "" Then

                    If IsValisUnit(CmbUnitItems.SelectedValue) = False Then

                        ' This local DataRow named RU shadows the form-level RU string only inside
                        ' this block.
                        Dim RU As DataRow = Tb1.NewRow
                        RU("UnitID") = CmbUnitItems.SelectedValue
                        RU("CmbUnit") = CmbUnitItems.Text
                        RU("Qty") = Val(TxtFillQty.Text)
                        RU("UnitPriceCostOpen") = Math.Round(Val(TxtCostOpen.Text), 4)
                        RU("UnitSalesPrice") = Math.Round(Val(TxtUPrice.Text), 4)
                        RU("UnitMinSalesPrice") = Math.Round(Val(TxtUminPrice.Text), 4)
                        RU("UnitWholePrice") = Math.Round(Val(TxtUWohPrice.Text), 4)
                        RU("UnitPriceCost") = Math.Round(Val(TxtUCostSales.Text), 4)
                        RU("UnitPriceAverage") = Math.Round(Val(TxtUAvaragePrice.Text), 4)
                        RU("UnitBarcode") = TxtUBarcode.Text
                        RU("UnitDefaut") = ChKDefu.Checked
                        Tb1.Rows.Add(RU)
                        ' Rebinding after the row is added lets EditUnitPrice iterate the grid
                        ' rows, including the new one. Because it skips the unit just entered, the
                        ' new row keeps the typed prices.
                        DataGridViewU.DataSource = Tb1
                        EditUnitPrice(CmbUnitItems.SelectedValue, Math.Round(Val(TxtCostOpen.Text), 4), Val(TxtFillQty.Text), "UnitPriceCostOpen")
                        EditUnitPrice(CmbUnitItems.SelectedValue, Math.Round(Val(TxtUCostSales.Text), 4), Val(TxtFillQty.Text), "UnitPriceCost")
                        EditUnitPrice(CmbUnitItems.SelectedValue, Math.Round(Val(TxtUAvaragePrice.Text), 4), Val(TxtFillQty.Text), "UnitPriceAverage")
                        ClearText()
                        LblPerTax.Visible = False
                        TxtUPriceAfter.Visible = False
                        ChKDefu.Checked = False

                    Else
                        MessageBox.Show(GetMsg("UnitReapet"), GetMsg("HeaderRepN"))
                    End If
                Else
                    ' RU holds the edited row index as text; it is converted implicitly when used
                    ' as the row index.
                    DataGridViewU.Rows(RU).Cells("Qty").Value = Val(TxtFillQty.Text)
                    DataGridViewU.Rows(RU).Cells("UnitPriceCostOpen").Value = Math.Round(Val(TxtCostOpen.Text), 4)
                    DataGridViewU.Rows(RU).Cells("UnitSalesPrice").Value = Math.Round(Val(TxtUPrice.Text), 4)
                    DataGridViewU.Rows(RU).Cells("UnitMinSalesPrice").Value = Math.Round(Val(TxtUminPrice.Text), 4)
                    DataGridViewU.Rows(RU).Cells("UnitWholePrice").Value = Math.Round(Val(TxtUWohPrice.Text), 4)
                    DataGridViewU.Rows(RU).Cells("UnitPriceCost").Value = Math.Round(Val(TxtUCostSales.Text), 4)
                    DataGridViewU.Rows(RU).Cells("UnitPriceAverage").Value = Math.Round(Val(TxtUAvaragePrice.Text), 4)
                    DataGridViewU.Rows(RU).Cells("UnitBarcode").Value = TxtUBarcode.Text
                    DataGridViewU.Rows(RU).Cells("UnitDefaut").Value = ChKDefu.Checked
                    EditUnitPrice(CmbUnitItems.SelectedValue, Math.Round(Val(TxtCostOpen.Text), 4), Val(TxtFillQty.Text), "UnitPriceCostOpen")
                    EditUnitPrice(CmbUnitItems.SelectedValue, Math.Round(Val(TxtUCostSales.Text), 4), Val(TxtFillQty.Text), "UnitPriceCost")
                    EditUnitPrice(CmbUnitItems.SelectedValue, Math.Round(Val(TxtUAvaragePrice.Text), 4), Val(TxtFillQty.Text), "UnitPriceAverage")
                    ' Clearing RU returns the form to add mode for the next click.
                    RU = ""
                    ClearText()
                    LblPerTax.Visible = False
                    TxtUPriceAfter.Visible = False
                    ChKDefu.Checked = False
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Derives the price of one fill unit as Price / QtyF and multiplies it by each other row's
    ''' Qty, writing the result into column PriceT. For example, a carton at 120 with QtyF 12 gives
    ''' 10 per piece, so a row with Qty 6 gets 60. A zero QtyF leaves every row untouched. The
    ''' result is not rounded, and the function returns no value.
    ''' </summary>
    Public Function EditUnitPrice(UnitID As String, Price As String, QtyF As String, PriceT As String) As String
        Try
            For Each RU As DataGridViewRow In DataGridViewU.Rows
                If RU.Cells("UnitID").Value <> UnitID Then
                    If Val(QtyF) <> 0 Then
                        RU.Cells("" & PriceT & "").Value = Val(Price) / Val(QtyF) * Val(RU.Cells("Qty").Value)
                    End If

                End If
            Next
        Catch ex As Exception
        End Try
    End Function
    Private Sub TxtItemNameArb_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtItemNameArb.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13
                TxtItemNameEng.Focus()
                Exit Sub
            Case 27
        End Select
    End Sub
    ''' <summary>
    ''' Key code 17 is Ctrl. It reloads the unit list with Arabic or English names according to
    ''' currentLanguage, and restores the previous selection from cc. For any other language no
    ''' reload happens, but the selection is still reassigned.
    ''' </summary>
    Private Sub CmbUnitItems_KeyUp(sender As Object, e As KeyEventArgs) Handles CmbUnitItems.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case 13
                TxtFillQty.Focus()
            Case 17
                Dim cc As Integer = CmbUnitItems.SelectedValue
                If currentLanguage = "ar-Sa" Then
                    FILLCOMBOBOX6("MainData", "MName", "MDCode", "MFrmValue", "1", CmbUnitItems)
                Else
                    If currentLanguage = "en-Us" Then
                        FILLCOMBOBOX6("MainData", "MNameEng", "MDCode", "MFrmValue", "1", CmbUnitItems)
                    End If
                End If
                CmbUnitItems.SelectedValue = cc
        End Select
    End Sub
    ''' <summary>
    ''' Selecting the base unit's position sets the fill quantity to 1 and any other unit sets it to
    ''' 0. The 0 forces the user to type a quantity before validation passes. Setting the text also
    ''' raises TxtFillQty_TextChanged.
    ''' </summary>
    Private Sub CmbUnitItems_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbUnitItems.SelectedIndexChanged
        Try
            If CmbUnitItems.SelectedIndex = CmbUnitName.SelectedIndex Then
                TxtFillQty.Text = 1
            Else
                TxtFillQty.Text = 0
            End If

        Catch ex As Exception
        End Try
    End Sub

End Class
