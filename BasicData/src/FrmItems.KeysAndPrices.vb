' Drives the item entry form's keyboard flow, lookup lists, price and tax fields, barcode printing
' and item picture capture. Enter in most fields moves focus along fixed chains, and Ctrl in
' lookup combos refills the list from MainData, restores the previous selection and may open
' FrmSearchData to pick a code. Percentage boxes derive prices from TxtUAvaragePrice, while
' TxtUPrice and TxtUPriceAfter convert into each other using TxtTaxAmount as a percent, so the tax
' rate should be settled before prices are typed. Many handlers act only while BtnSave.Enabled is
' True, which is treated as edit mode, and most errors are swallowed by On Error Resume Next or
' empty Catch blocks. Option Compare Text makes every string comparison here case-insensitive, so
' "false" also matches "False" and "ar-Sa" matches "ar-SA".
Option Compare Text
Imports System.Data.SqlClient
Imports System.Drawing
Imports CrystalDecisions.CrystalReports.Engine
Imports BarcodeLib
Imports System.Drawing.Imaging
Imports System.math
Imports System.IO
Imports Scripting

Partial Public Class FrmItems
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses between two barcode printing routines from registry settings and does nothing while
    ''' the item number is blank. A true "ChprintBarcode" value goes straight to the report-based
    ''' printer. Otherwise a "printbarcode" program must be configured first.
    ''' </summary>
    Private Sub BtnStandBarcode_Click(sender As System.Object, e As System.EventArgs) Handles BtnStandBarcode.Click
        Try
            If TxtItemNo.Text.Trim <> "" Then
                ' The registry text is converted to Boolean here; a missing or empty value counts
                ' as False. Any other value that is not True or False throws, and the empty Catch
                ' ends the click without any message.
                If CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName, "ChprintBarcode")) <> "" AndAlso CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName, "ChprintBarcode")) Then
                    BTNPRINTEDBARCODEREPORT()
                Else
                    ' With no print program configured, the user is told to set one and the click
                    ' ends before anything is printed.
                    If CStr(Clsmain.GetRegValue(Clsmain.GetApplicationName, "printbarcode")) = "" Then
                        '"لم تحدد برنامج الطباعة يرجى الإتجاه إلى الإعدادات-اعدادات الطباعة"
                        MessageBox.Show(Clsmain.GetMsg("SelectPrintBarcode"), Clsmain.GetMsg("HeaderRepN"))
                        Exit Sub
                    End If
                    BTNPRINTEDBARCODE()
                End If

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Enter moves on to the second group combo. Ctrl refills the group list and then offers a
    ''' search dialog.
    ''' </summary>
    Private Sub CmbGruopName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbGruopName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                CmbGruopNameS.Focus()
            Case Keys.ControlKey
                ' The current selection is kept so it can be put back after filldataset rebinds
                ' the combo. If SelectedValue cannot convert to Integer, On Error Resume Next
                ' carries on with whatever inc holds.
                Dim inc As Integer = Me.CmbGruopName.SelectedValue
                Dim strSQL As String = ""
                Dim DS As New DataSet
                ' Lists group entries (MFrmValue 2) whose MDCode is not used as the PerNo of any
                ' other group entry.
                strSQL = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=2 and MDCode Not In (Select PerNo from MainData where MFrmValue=2)"
                Clsmain.filldataset(CmbGruopName, DS, strSQL, "2")
                Me.CmbGruopName.SelectedValue = inc
                Dim FrmSearchData As New FrmSearchData
                FrmSearchData.Frm = "31"
                ' FrmSearchData runs modally and reports its pick through NOR. A result of "0"
                ' leaves the restored selection in place.
                FrmSearchData.ShowDialog()
                If FrmSearchData.NOR <> "0" Then Me.CmbGruopName.SelectedValue = FrmSearchData.NOR
        End Select
    End Sub

    Private Sub CmbGruopName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbGruopName.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only on a user's choice, so the SelectedValue assignments in
    ''' the KeyUp handler do not renumber the item.
    ''' </summary>
    Private Sub CmbGruopName_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbGruopName.SelectionChangeCommitted
        SerialGroupItems()
    End Sub

    ''' <summary>
    ''' Proposes the next item number inside the selected group as the largest numeric ItemID of
    ''' that group plus one; for example, a group whose highest ItemID is 57 gives 58. It runs only
    ''' when ItemGroupAuto is on, the form is in edit mode and X is False.
    ''' </summary>
    Public Sub SerialGroupItems()
        If ItemGroupAuto Then
            If BtnSave.Enabled = True Then
                If X = False Then
                    TxtItemNo.Text = Clsmain.MaxAccount("Select max(CAST(ItemID AS  Int)) as D " & _
                        "from Items where MDCodeGroup=" & Me.CmbGruopName.SelectedValue & "") + 1
                    ' A sum of 1 means the query maximum was 0, and 0 means it was -1. Either
                    ' result clears the box so the number has to be typed.
                    If TxtItemNo.Text = "0" Or TxtItemNo.Text = "1" Then
                        TxtItemNo.Text = ""
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub TxtItemNo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtItemNo.KeyPress
        ' Apostrophes (character code 39) are always discarded from the item number.
        If Asc(e.KeyChar) = 39 Then e.Handled = True

        If ItemAuto Then
            ' With ItemAuto on, only digits pass, plus Enter (13), Backspace (8) and NUL (0), so
            ' the number stays numeric.
            If Asc(e.KeyChar) <> 13 AndAlso Asc(e.KeyChar) <> 0 AndAlso Asc(e.KeyChar) <> 8 AndAlso Not IsNumeric(e.KeyChar) Then
                e.Handled = True
            End If
        End If

    End Sub

    Private Sub BtnCamrItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCamrItems.Click
        If BtnSave.Enabled = True Then
            Dim ImageName As String = ""
            Dim frmTakiimage As New FrmTakeImage
            frmTakiimage.ShowDialog()
            If FileNameImage <> "" Then
                OpenFileDialog1.FileName = FileNameImage
                PBImageItem.Image = LoadImageCopy(OpenFileDialog1.FileName)
                TxtImageLog.Text = OpenFileDialog1.FileName
                ' The Images folder is created on first use so that CopyFile has a destination.
                If System.IO.Directory.Exists(System.Windows.Forms.Application.StartupPath & "\Images") Then
                Else
                    System.IO.Directory.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\Images")
                End If
                Dim DestPath As String = System.Windows.Forms.Application.StartupPath & "\Images\"
                Dim MyFileName As New FileSystemObject
                ' The destination ends in a backslash, so FileSystemObject copies the file into
                ' the folder under its own name. The True argument overwrites an existing file of
                ' the same name.
                MyFileName.CopyFile(Me.TxtImageLog.Text, DestPath, True)
                MyFileName = Nothing
                Dim NameFileX As String = ""
                Dim d As Array
                Dim d1 As Integer
                ' The loop keeps the last piece after splitting on backslashes, which is the bare
                ' file name; "C:\Pics\cam1.jpg" yields "cam1.jpg".
                d = Me.TxtImageLog.Text.Split("\"c)
                For d1 = 0 To d.Length - 1
                    NameFileX = d(d1)
                Next
                TxtImageLog.Text = NameFileX
                ImageName = "\Images\" & NameFileX
                ' The picture is reloaded from the copied file when it exists, so the box shows
                ' the stored copy rather than the source.
                If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\Images\" & Me.TxtImageLog.Text) Then
                    PBImageItem.Image = LoadImageCopy(DestPath & TxtImageLog.Text)
                End If
                NameFileX = DestPath & NameFileX
                ' ON ENNLINE RETURN OF PATH IMAGE --------------
                TxtImageLog.Text = ImageName
            End If
        End If
    End Sub

    ''' <summary>
    ''' Minimum price is the average price raised by the typed percent and rounded to 4 decimals;
    ''' for example, average 80 with 25 gives Pex 20 and a minimum price of 100. Val turns blank or
    ''' non-numeric text into 0, so an empty average yields 0.
    ''' </summary>
    Private Sub TxtUminPriceP_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtUminPriceP.Leave
        Try
            Dim Pex As String = Val(TxtUAvaragePrice.Text) * Val(TxtUminPriceP.Text) / 100
            TxtUminPrice.Text = Math.Round(Val(TxtUAvaragePrice.Text) + Val(Pex), 4)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same Ctrl refresh and search pattern as the group combo, here for company entries (MFrmValue
    ''' 6, excluding codes used as another company entry's PerNo) with search form code "30".
    ''' </summary>
    Private Sub CmbCompany_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbCompany.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                Me.CmbModeName.Focus()
            Case Keys.ControlKey
                Dim inc As Integer = Me.CmbCompany.SelectedValue
                Dim strSQL As String = ""
                Dim DS As New DataSet
                strSQL = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=6 and MDCode Not In (Select PerNo from MainData where MFrmValue=6)"
                Clsmain.filldataset(CmbCompany, DS, strSQL, "2")
                Me.CmbCompany.SelectedValue = inc
                Dim FrmSearchData As New FrmSearchData
                FrmSearchData.Frm = "30"
                FrmSearchData.ShowDialog()
                If FrmSearchData.NOR <> "0" Then Me.CmbCompany.SelectedValue = FrmSearchData.NOR

        End Select
    End Sub

    Private Sub TxtQtyOpen_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtQtyOpen.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                TxtQtyAv.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Ctrl reloads the warehouses linked to the current BranchID, reading the Arabic or English
    ''' name column according to currentLanguage. For any other language the list is left as it was,
    ''' but the saved selection is still reassigned.
    ''' </summary>
    Private Sub CmbWarehouseNAme_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbWarehouseNAme.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                Me.TxtQtyOpen.Focus()
            Case Keys.ControlKey
                Dim PerLol As Integer = Me.CmbWarehouseNAme.SelectedValue
                If currentLanguage = "ar-Sa" Then
                    Clsmain.FILLCOMBOBOX6("ViewWarwHouseRelted", "BWBrWaName", "WarehouseID", "BranchID", BranchID, CmbWarehouseNAme)
                ElseIf currentLanguage = "en-Us" Then
                    Clsmain.FILLCOMBOBOX6("ViewWarwHouseRelted", "BWBrWaNameEng", "WarehouseID", "BranchID", BranchID, CmbWarehouseNAme)
                End If
                CmbWarehouseNAme.SelectedValue = PerLol
        End Select
    End Sub

    ''' <summary>
    ''' Renumbers column "S" from 1 over every real row after each addition, skipping the new-row
    ''' placeholder, so the numbering stays contiguous.
    ''' </summary>
    Private Sub DGVINVOICEJ_RowsAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles DGVINVOICEJ.RowsAdded
        Try
            Dim NoRow As Integer = 1
            For Each row As System.Windows.Forms.DataGridViewRow In DGVINVOICEJ.Rows
                If Not row.IsNewRow Then
                    row.Cells("S").Value = NoRow
                    NoRow = NoRow + 1
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Puts the current cell on the first column of the grid's last row. An empty grid is left
    ''' alone and any failure is ignored.
    ''' </summary>
    Private Sub MoveRow(ByVal i As Integer)
        Try
            If DGVINVOICEJ.Rows.Count > 0 Then
                Dim Index As Integer = DGVINVOICEJ.Rows.Count - 1
                DGVINVOICEJ.CurrentCell = DGVINVOICEJ.Item(0, Index)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Attaching a DataError handler stops the DataGridView from showing its default error dialog
    ''' for bad cell values. The Try block is empty, so nothing is reported.
    ''' </summary>
    Private Sub DGVINVOICEJ_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVINVOICEJ.DataError
        Try

        Catch ex As Exception
            Dim error_Renamed As String = ex.ToString
        End Try

    End Sub

    Private Sub TxtUWohPrice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtUWohPrice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                TxtUBarcode.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Header entry chain on Enter: BtnNew, item number, Arabic name; then English name, extra
    ''' date, location, manufacture number, company, mode, group, second group and CmbType.
    ''' </summary>
    Private Sub BtnNew_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnNew.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                TxtItemNo.Focus()
        End Select
    End Sub

    Private Sub TxtItemNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtItemNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                TxtItemNameArb.Focus()
        End Select
    End Sub

    Private Sub TxtManufactureNo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtManufactureNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                CmbCompany.Focus()
        End Select
    End Sub

    Private Sub TxtExtraDate_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtExtraDate.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                TxtLocation.Focus()
        End Select
    End Sub

    Private Sub TxtLocation_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtLocation.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                TxtManufactureNo.Focus()
        End Select
    End Sub

    Private Sub TxtUminPrice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtUminPrice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                TxtUWohPriceP.Focus()
        End Select
    End Sub

    Private Sub TxtUBarcode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtUBarcode.GotFocus
    End Sub

    Private Sub TxtUBarcode_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtUBarcode.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                ChKDefu.Focus()
        End Select
    End Sub

    Private Sub BtnAddUnit_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnAddUnit.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                Me.CmbUnitItems.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Warehouse entry chain on Enter: warehouse, opening quantity, available quantity, point,
    ''' request, then size and color when CmbSize is enabled (otherwise BtnAddWare), then notes,
    ''' then the expiry date or BtnAddWare.
    ''' </summary>
    Private Sub TxtQtyAv_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtQtyAv.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                Txtpoint.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' After saving, Enter returns to BtnNew so the next item can be started.
    ''' </summary>
    Private Sub BtnSave_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BtnSave.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                BtnNew.Focus()
        End Select

    End Sub

  
    ''' <summary>
    ''' In edit mode, switching tabs puts focus on the first input of the new tab: units on tab 0,
    ''' warehouses on tab 1.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If BtnSave.Enabled = True Then
            If TabControl1.SelectedIndex = 0 Then
                CmbUnitItems.Focus()
            ElseIf TabControl1.SelectedIndex = 1 Then
                CmbWarehouseNAme.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opening cost leads to the sales cost field on Enter.
    ''' </summary>
    Private Sub TxtCostOpen_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtCostOpen.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                TxtUCostSales.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' The expiry date is skipped when disabled, going straight to the add-warehouse button.
    ''' </summary>
    Private Sub TxtNotes_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtNotesNo.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                If DtExpireData.Enabled = True Then
                    DtExpireData.Focus()
                Else
                    BtnAddWare.Focus()
                End If
        End Select
    End Sub

    Private Sub TxtUminPriceP_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtUminPriceP.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                TxtUminPrice.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Price entry chain on Enter: average price, price percent, price, price after tax (only when
    ''' shown), minimum percent, minimum price, wholesale percent, wholesale price, barcode, then
    ''' ChKDefu.
    ''' </summary>
    Private Sub TxtUPriceP_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtUPriceP.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                TxtUPrice.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Same formula as the minimum price: average price plus the typed percent of it, rounded to 4
    ''' decimals.
    ''' </summary>
    Private Sub TxtUPriceP_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtUPriceP.Leave
        Try
            Dim Pex As String = Val(TxtUAvaragePrice.Text) * Val(TxtUPriceP.Text) / 100
            TxtUPrice.Text = Math.Round(Val(TxtUAvaragePrice.Text) + Val(Pex), 4)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TxtUWohPriceP_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtUWohPriceP.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                TxtUWohPrice.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Wholesale price follows the same average-plus-percent rule; average 50 with 10 gives 55.
    ''' </summary>
    Private Sub TxtUWohPriceP_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtUWohPriceP.Leave
        Try
            Dim Pex As String = Val(TxtUAvaragePrice.Text) * Val(TxtUWohPriceP.Text) / 100
            TxtUWohPrice.Text = Math.Round(Val(TxtUAvaragePrice.Text) + Val(Pex), 4)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Ctrl toggles the price-after-tax box and its tax label, only in edit mode. That visibility
    ''' also decides where Enter goes next.
    ''' </summary>
    Private Sub TxtUPrice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtUPrice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                If Me.TxtUPriceAfter.Visible = False Then
                    Me.TxtUminPriceP.Focus()
                Else
                    Me.TxtUPriceAfter.Focus()
                End If
            Case Keys.ControlKey
                If BtnSave.Enabled = True Then
                    If Me.TxtUPriceAfter.Visible = True Then
                        Me.LblPerTax.Visible = False
                        Me.TxtUPriceAfter.Visible = False
                    Else
                        Me.LblPerTax.Visible = True
                        Me.TxtUPriceAfter.Visible = True
                    End If
                End If
        End Select
    End Sub

    Private Sub TxtUAvaragePrice_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtUAvaragePrice.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                TxtUPriceP.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' One handler serves several text boxes. Suppressing the Enter key press stops the beep or new
    ''' line, while their KeyUp handlers still receive Enter and move focus.
    ''' </summary>
    Private Sub TxtItemNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtItemNo.KeyDown, TxtManufactureNo.KeyDown, TxtLocation.KeyDown, TxtExtraDate.KeyDown, TxtNotesNo.KeyDown, TxtUBarcode.KeyDown, TxtItemNameArb.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub barcode_Click(sender As System.Object, e As System.EventArgs) Handles barcode.Click

    End Sub

    Private Sub TxtTaxAmount_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtTaxAmount.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                TxtProfit.Focus()
        End Select
    End Sub

   
    ''' <summary>
    ''' Tax rates above 100 are reset to 0. The reset raises TextChanged again, but 0 passes the
    ''' check, so it stops there.
    ''' </summary>
    Private Sub TxtTaxAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTaxAmount.TextChanged
        If Val(TxtTaxAmount.Text) > 100 Then TxtTaxAmount.Text = 0
    End Sub

    ''' <summary>
    ''' Enter skips the tax rate box when it is disabled and goes to the profit field.
    ''' </summary>
    Private Sub CmbTax_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbCategoriesVat.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                If TxtTaxAmount.Enabled = False Then
                    TxtProfit.Focus()
                Else
                    TxtTaxAmount.Focus()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Every change of VAT category, including changes made by binding, reapplies the rate and
    ''' exemption display.
    ''' </summary>
    Private Sub CmbCategoriesVat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCategoriesVat.SelectedIndexChanged
        TaxDisplay()
    End Sub

    ''' <summary>
    ''' Loads the exemption reasons whose TaxCode equals TyID, showing ReasonCode with the Arabic
    ''' and English names. Quotes in TyID are doubled so the literal stays valid SQL, and the
    ''' selection is reset to 0 afterwards.
    ''' </summary>
    Public Sub FillCmbCategoryVat(ByVal TyID As String)
        Dim strSQL As String = ""
        Dim DS As New DataSet()
        strSQL = "SELECT ReasonCode,ReasonNameArb,ReasonNameEng FROM InvoiceTaxExemption where  TaxCode" & _
            " ='" & Replace(TyID, "'", "''") & "'"
        Clsmain.filldataset(Me.CmbTaxExempReason, DS, strSQL, "2")
        CmbTaxExempReason.SelectedValue = 0
    End Sub
    ''' <summary>
    ''' Category "S" takes the rate from TaxPer and hides the exemption reason combo. Any other
    ''' category shows the reason combo and sets the rate to 0. Focus moves to whichever control the
    ''' user must fill next, and exceptions are ignored.
    ''' </summary>
    Public Sub TaxDisplay()
        Try
            If CmbCategoriesVat.SelectedValue = "S" Then
                Me.CmbTaxExempReason.SelectedValue = 0
                CmbTaxExempReason.Visible = False
                Label38.Text = Clsmain.GetMsg("TaxRate") '" :نسبة الضريبة"
                TxtTaxAmount.Text = Val(TaxPer)
                TxtTaxAmount.Focus()
            Else
                CmbTaxExempReason.Visible = True
                Label38.Text = Clsmain.GetMsg("TaxExemption") '" :سبب الاعفاء"
                TxtTaxAmount.Text = 0
                Me.CmbTaxExempReason.Focus()
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Opens FrmSerialData without blocking, as a child of the same MDI parent as this form.
    ''' </summary>
    Private Sub BtnDesginNotes_Click(sender As System.Object, e As System.EventArgs) Handles BtnDesginNotes.Click
        Dim frmSeri As New FrmSerialData
        frmSeri.MdiParent = MdiParent
        frmSeri.Show()
    End Sub

    ''' <summary>
    ''' Leaving the selling, wholesale or minimum price hands over to GetPercentUnit, but only in
    ''' edit mode.
    ''' </summary>
    Private Sub TxtUPrice_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtUPrice.Leave, TxtUWohPrice.Leave, TxtUminPrice.Leave
        If BtnSave.Enabled = True Then
            GetPercentUnit()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the after-tax price in step with the net price. In an untaxable branch both are equal;
    ''' otherwise it adds TxtTaxAmount percent, so 100 at 15 becomes 115, rounded to 4 decimals.
    ''' </summary>
    Private Sub TxtUPrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtUPrice.TextChanged
        If BranchTaxble = "false" Then
            TxtUPriceAfter.Text = Math.Round(Val(TxtUPrice.Text), 4)
        Else
            TxtUPriceAfter.Text = Math.Round(Val(TxtUPrice.Text) + Val(TxtUPrice.Text) * Val(TxtTaxAmount.Text) * 0.01, 4)
        End If

    End Sub

    Private Sub TxtUPriceAfter_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtUPriceAfter.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                TxtUminPriceP.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Reverses the after-tax calculation, so 115 at 15 percent gives 115 / 1.15 = 100. Setting
    ''' TxtUPrice raises its TextChanged, which recomputes TxtUPriceAfter from the rounded net
    ''' price.
    ''' </summary>
    Private Sub TxtUPriceAfter_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtUPriceAfter.Leave
        If BranchTaxble = "false" Then
            TxtUPrice.Text = Math.Round(Val(TxtUPriceAfter.Text), 4)
        Else
            TxtUPrice.Text = Math.Round((Val(TxtUPriceAfter.Text) / ((Val(TxtTaxAmount.Text) * 0.01) + 1)), 4)
        End If

    End Sub


    ''' <summary>
    ''' Switches the keyboard input language to English when the English name field gets focus.
    ''' </summary>
    Private Sub TxtItemNameEng_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtItemNameEng.GotFocus
        Clsmain.SetKeyboardLanguage("EN")
    End Sub

    Private Sub TxtItemNameEng_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtItemNameEng.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                TxtExtraDate.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' The request field jumps to BtnAddWare when size entry is disabled.
    ''' </summary>
    Private Sub Txtrequset_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txtrequset.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                If CmbSize.Enabled = False Then
                    BtnAddWare.Focus()
                Else
                    CmbSize.Focus()
                End If
        End Select
    End Sub

    Private Sub Txtpoint_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txtpoint.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                Txtrequset.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Ctrl refills the mode list (MFrmValue 15) without the PerNo filter and opens the search
    ''' dialog with code "12".
    ''' </summary>
    Private Sub CmbModeName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbModeName.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                CmbGruopName.Focus()
            Case Keys.ControlKey
                Dim inc As Integer = Me.CmbModeName.SelectedValue
                Dim strSQL As String = ""
                Dim DS As New DataSet
                strSQL = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=15"
                Clsmain.filldataset(CmbModeName, DS, strSQL, "2")
                Me.CmbModeName.SelectedValue = inc
                Dim FrmSearchData As New FrmSearchData
                FrmSearchData.Frm = "12"
                FrmSearchData.ShowDialog()
                If FrmSearchData.NOR <> "0" Then Me.CmbModeName.SelectedValue = FrmSearchData.NOR

        End Select
    End Sub

    Private Sub CmbModeName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbModeName.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Same refresh pattern for the second group list (MFrmValue 17) with search code "11"; Enter
    ''' moves on to CmbType.
    ''' </summary>
    Private Sub CmbGruopNameS_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbGruopNameS.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                CmbType.Focus()
            Case Keys.ControlKey
                Dim inc As Integer = Me.CmbGruopNameS.SelectedValue
                Dim strSQL As String = ""
                Dim DS As New DataSet
                strSQL = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=17"
                Clsmain.filldataset(CmbGruopNameS, DS, strSQL, "2")
                Me.CmbGruopNameS.SelectedValue = inc
                Dim FrmSearchData As New FrmSearchData
                FrmSearchData.Frm = "11"
                FrmSearchData.ShowDialog()
                If FrmSearchData.NOR <> "0" Then Me.CmbGruopNameS.SelectedValue = FrmSearchData.NOR
        End Select
    End Sub
    Private Sub CmbGruopNameS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbGruopNameS.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Ctrl only reloads the size list (MFrmValue 19) and restores the selection; no search dialog
    ''' is offered.
    ''' </summary>
    Private Sub CmbSize_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbSize.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                CmbColor.Focus()
            Case Keys.ControlKey
                Dim inc As Integer = Me.CmbSize.SelectedValue
                Dim strSQL As String = ""
                Dim DS As New DataSet
                strSQL = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=19"
                Clsmain.filldataset(CmbSize, DS, strSQL, "2")
                Me.CmbSize.SelectedValue = inc
        End Select
    End Sub

    ''' <summary>
    ''' Ctrl reloads the color list (MFrmValue 18) the same way, and Enter continues to the notes
    ''' field.
    ''' </summary>
    Private Sub CmbColor_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CmbColor.KeyUp
        On Error Resume Next
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Enter
                TxtNotesNo.Focus()
            Case Keys.ControlKey
                Dim inc As Integer = Me.CmbColor.SelectedValue
                Dim strSQL As String = ""
                Dim DS As New DataSet
                strSQL = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=18"
                Clsmain.filldataset(CmbColor, DS, strSQL, "2")
                Me.CmbColor.SelectedValue = inc
        End Select
    End Sub
End Class
