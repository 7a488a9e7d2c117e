' Shows an item's stock movement and drives the item form's add, edit and save states.
' ShowItemsMovement totals the item's quantities for one branch in a single aggregate query,
' splits them into outgoing and incoming labels, and then adds up each side. FillCom loads the
' lookup combo boxes, and CLEARDATA, BTNADDRECORD and BTNADDRECORDCOPY prepare the form for a new
' record. BTNENABLEDTRUE and BtnEnableFalse switch between browsing and editing. The flag X is set
' to False when a new record starts, and BTNSAVEANDUPDATERECORD later reads it to choose between
' insert and update.
Option Compare Text
Imports Classes.ClsMain.ClsMain
Imports BarcodeLib
Imports Classes.ClsClasses
Imports System.Data.SqlClient
Partial Public Class FrmItems
    Inherits Form


#Region "Movement item"
    ''' <summary>
    ''' Fills the per-category movement labels for the item in TxtItemNo and then computes the
    ''' outgoing and incoming totals from those labels.
    ''' </summary>
    Public Sub ShowItemsMovement()
        Try
            Dim SqlCon As New SqlConnection
            SqlCon.ConnectionString = SqlConstring
            Dim SqlCom As New SqlCommand
            SqlCom.Connection = SqlCon
            If SqlCon.State = ConnectionState.Closed Then
                SqlCon.Open()
            End If
            ' One row of conditional sums for this branch and item, counting only rows with a
            ' non-zero warehouse. Most columns add (Quantity+QuantityBouns)*QuantityFull for one
            ' FrmValue. The 30 and 31 sums also need OfferItem='1' and leave out the bonus. The 7
            ' sums split on sign: with Quantity 5, QuantityBouns 2 and QuantityFull 12, QA7 gains
            ' 3*12=36 and QS7 gains nothing. If both quantities are equal, the row adds 0 to both.
            SqlCom.CommandText = "SELECT Sum(CASE WHEN FrmValue = 26 And ProductItem='0' THEN (Quantity+QuantityBouns)*(QuantityFull) ELSE 0 End) AS QA26,Sum(CASE WHEN FrmValue = 28 And ProductItem='0' THEN (Quantity+QuantityBouns)*(QuantityFull) ELSE 0 End) AS QA28,Sum(CASE WHEN FrmValue = 26 And ProductItem<>'0' THEN (Quantity+QuantityBouns)*(QuantityFull) ELSE 0 End) AS QS26,Sum(CASE WHEN FrmValue = 28 And ProductItem<>'0' THEN (Quantity+QuantityBouns)*(QuantityFull) ELSE 0 End) AS QS28,Sum(CASE WHEN FrmValue = 25 And ProductItem<>'0' THEN (Quantity+QuantityBouns)*(QuantityFull) ELSE 0 End) AS QA25,Sum(CASE WHEN FrmValue = 25 And ProductItem='0' THEN (Quantity+QuantityBouns)*(QuantityFull) ELSE 0 End) AS QS25,Sum(CASE WHEN FrmValue = 30 And OfferItem='1' THEN (Quantity*QuantityFull) ELSE 0 End) AS Q30,Sum(CASE WHEN FrmValue = 31 And OfferItem='1' THEN (Quantity*QuantityFull) ELSE 0 End) AS Q31,Sum(CASE WHEN FrmValue = 7 And (QuantityBouns-Quantity)>=0 THEN (QuantityBouns-Quantity)*(QuantityFull) ELSE 0 End) AS QS7,Sum(CASE WHEN FrmValue = 7 And (Quantity-QuantityBouns)>=0 THEN (Quantity-QuantityBouns)*(QuantityFull) ELSE 0 End) AS QA7,Sum(CASE WHEN FrmValue = 1 THEN (Quantity + QuantityBouns)*(QuantityFull) ELSE 0 End) AS Q1,Sum(CASE WHEN FrmValue = 2 THEN (Quantity + QuantityBouns)*(QuantityFull) ELSE 0 End) AS Q2,Sum(CASE WHEN FrmValue = 3 THEN (Quantity + QuantityBouns)*(QuantityFull) ELSE 0 End) AS Q3,Sum(CASE WHEN FrmValue = 4 THEN (Quantity + QuantityBouns)*(QuantityFull) ELSE 0 End) AS Q4,Sum(CASE WHEN FrmValue = 5 THEN (Quantity + QuantityBouns)*(QuantityFull) ELSE 0 End) AS Q5,Sum(CASE WHEN FrmValue =6 THEN (Quantity + QuantityBouns)*(QuantityFull) ELSE 0 End) AS Q6,Sum(CASE WHEN FrmValue = 9 THEN (Quantity + QuantityBouns)*(QuantityFull) ELSE 0 End) AS Q9,Sum(CASE WHEN FrmValue = 10 THEN (Quantity + QuantityBouns)*(QuantityFull) ELSE 0 End) AS Q10,Sum(CASE WHEN FrmValue = 12 THEN (Quantity + QuantityBouns)*(QuantityFull) ELSE 0 End) AS Q12,Sum(CASE WHEN FrmValue = 13 THEN (Quantity + QuantityBouns)*(QuantityFull) ELSE 0 End) AS Q13,Sum(CASE WHEN FrmValue = 23 And ProductItem<>'0' THEN (Quantity + QuantityBouns)*(QuantityFull) ELSE 0 End) AS Q23,Sum(CASE WHEN FrmValue = 24 THEN (Quantity + QuantityBouns)*(QuantityFull) ELSE 0 End) AS Q24  FROM ViewAllInvoice_InvoiceDetails where BranchID=" & BranchID & " and ItemID=@ItemID and isnull(WarehouseID,0)<>0 and FrmValue in (1,2,3,4,5,6,7,9,10,12,13,23,24,25,26,28,30,31)"
            SqlCom.Parameters.AddWithValue("@ItemID", TxtItemNo.Text)
            ' An aggregate without GROUP BY returns one row even when no rows match, and a sum
            ' over no rows is NULL. Val reads the text of that NULL as 0, so the labels show 0.
            Dim SqlRead As SqlDataReader = SqlCom.ExecuteReader
            If SqlRead.Read Then
                ' Outgoing side: each label gets its matching sums rounded to three decimals, for
                ' example Q2 and QA7 for edit-subtract.
                LblEditSubQty.Text = Math.Round((Val(SqlRead("Q2").ToString) + Val(SqlRead("QA7").ToString)), 3)
                LblOutSalesmanQty.Text = Math.Round((Val(SqlRead("Q4").ToString) + Val(SqlRead("Q31").ToString)), 3)
                LblTransferQty.Text = Math.Round((Val(SqlRead("Q5").ToString)), 3)
                LblSalesQty.Text = Math.Round((Val(SqlRead("Q9").ToString)), 3)
                LblRPurchaseQty.Text = Math.Round((Val(SqlRead("Q13").ToString)), 3)
                LblProdctionQty.Text = Math.Round((Val(SqlRead("Q23").ToString)), 3)
                LblComplexQty.Text = Math.Round((Val(SqlRead("QA25").ToString) + Val(SqlRead("QA26").ToString) + Val(SqlRead("QA28").ToString)), 3)


                ' Incoming side, built the same way from the matching sums.
                LblEditAddQty.Text = Math.Round((Val(SqlRead("Q1").ToString) + Val(SqlRead("QS7").ToString)), 3)
                LblIncSalesmanQty.Text = Math.Round((Val(SqlRead("Q3").ToString) + Val(SqlRead("Q30").ToString)), 3)
                LblReceiveQty.Text = Math.Round((Val(SqlRead("Q6").ToString)), 3)
                LblRSalesQty.Text = Math.Round((Val(SqlRead("Q10").ToString)), 3)
                LblPurchesQty.Text = Math.Round((Val(SqlRead("Q12").ToString)), 3)
                LblRecProdctionQty.Text = Math.Round((Val(SqlRead("Q24").ToString)), 3)
                LblReComplexQty.Text = Math.Round((Val(SqlRead("QS25").ToString) + Val(SqlRead("QS26").ToString) + Val(SqlRead("QS28").ToString)), 3)
            Else
                ' Zeros every label when no row comes back, so the totals below still add up to 0.
                LblEditSubQty.Text = 0
                LblOutSalesmanQty.Text = 0
                LblTransferQty.Text = 0
                LblSalesQty.Text = 0
                LblRPurchaseQty.Text = 0
                LblProdctionQty.Text = 0
                LblComplexQty.Text = 0


                LblEditAddQty.Text = 0
                LblIncSalesmanQty.Text = 0
                LblReceiveQty.Text = 0
                LblRSalesQty.Text = 0
                LblPurchesQty.Text = 0
                LblRecProdctionQty.Text = 0
                LblReComplexQty.Text = 0
            End If
            SqlRead.Close()
            SqlCom.Dispose()
            SqlCon.Close()
        Catch ex As Exception

        End Try
        ' Runs after the Try block and reads the labels' text, not the reader. If the query fails,
        ' the totals are built from whatever the labels already hold. For example, Sales 10 and
        ' Transfer 2.5, with the other labels at 0, give 12.5.
        LblOutQty.Text = Math.Round((Val(LblSalesQty.Text) + Val(LblRPurchaseQty.Text) + Val(LblTransferQty.Text) + Val(LblEditSubQty.Text) + Val(LblOutSalesmanQty.Text) + Val(LblProdctionQty.Text) + Val(LblComplexQty.Text)), 3)
        LblIncomQty.Text = Math.Round((Val(LblPurchesQty.Text) + Val(LblRSalesQty.Text) + Val(LblReceiveQty.Text) + Val(LblEditAddQty.Text) + Val(LblIncSalesmanQty.Text) + Val(LblRecProdctionQty.Text) + Val(LblReComplexQty.Text)), 3)
    End Sub
#End Region
#Region "Fill Combo Box"
    ''' <summary>
    ''' Loads the lookup combo boxes from MainData, picking rows by MFrmValue, and fills the day
    ''' selector.
    ''' </summary>
    Sub FillCom()

        ' The language setting picks the Arabic (MName) or English (MNameEng) column for the unit
        ' combos. Any other language value leaves the unit combos unfilled.
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX6("MainData", "MName", "MDCode", "MFrmValue", "1", CmbUnitName)
            Clsmain.FILLCOMBOBOX6("MainData", "MName", "MDCode", "MFrmValue", "1", CmbUnitItems)

        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX6("MainData", "MNameEng", "MDCode", "MFrmValue", "1", CmbUnitName)
            Clsmain.FILLCOMBOBOX6("MainData", "MNameEng", "MDCode", "MFrmValue", "1", CmbUnitItems)

        End If
        Dim SqlSt As String = ""
        Dim Ds As New DataSet
        ' Leaves out any code that appears as PerNo in another row of the same MFrmValue.
        SqlSt = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=2 and MDCode Not In (Select PerNo from MainData where MFrmValue=2)"
        Clsmain.filldataset(CmbGruopName, Ds, SqlSt, "2")
        ' Setting SelectedValue to 0 right after each fill resets that combo's selection.
        CmbGruopName.SelectedValue = 0

        SqlSt = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=6 and MDCode Not In (Select PerNo from MainData where MFrmValue=6)"
        Clsmain.filldataset(CmbCompany, Ds, SqlSt, "2")
        CmbCompany.SelectedValue = 0

        SqlSt = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=17"
        Clsmain.filldataset(CmbGruopNameS, Ds, SqlSt, "2")
        CmbGruopNameS.SelectedValue = 0
        SqlSt = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=18"
        Clsmain.filldataset(CmbColor, Ds, SqlSt, "2")
        ' The same color and size queries also fill ColorName and SizeName.
        Clsmain.filldataset(ColorName, Ds, SqlSt, "2")
        CmbColor.SelectedValue = 0
        SqlSt = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=19"
        Clsmain.filldataset(CmbSize, Ds, SqlSt, "2")
        Clsmain.filldataset(SizeName, Ds, SqlSt, "2")
        CmbSize.SelectedValue = 0
        SqlSt = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=15"
        Clsmain.filldataset(CmbModeName, Ds, SqlSt, "2")
        CmbModeName.SelectedValue = 0
        Dim I As Integer = 0
        ' Adds 101 entries, 0 through 100 inclusive.
        For I = 0 To 100
            DUDayNo.Items.Add(I)
        Next
    End Sub
#End Region
#Region "Clear"
    ''' <summary>
    ''' Blanks the text of top-level TextBoxes and ComboBoxes. It then goes one level down, but only
    ''' into TabPages that sit directly inside a top-level control, and blanks the TextBoxes placed
    ''' directly on those pages.
    ''' </summary>
    Private Sub CLEARDATA()
        For Each myObject In Controls
            Dim c = myObject
            If TypeOf myObject Is TextBox Or TypeOf myObject Is ComboBox Then
                myObject.Text = ""
            End If
            c = Nothing
            For Each ctrl As Control In myObject.Controls
                If TypeOf ctrl Is TabPage Then
                    For Each subCtrl As Control In ctrl.Controls
                        If TypeOf subCtrl Is TextBox Then
                            With subCtrl
                                .Text = ""
                            End With
                        End If
                    Next
                End If
            Next
        Next

        ' DtExpireData is not a TextBox or ComboBox, so the loop skips it and it is cleared here.
        DtExpireData.Text = ""
    End Sub
#End Region
#Region " New Button "


    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click

        BTNADDRECORD()


    End Sub
    ''' <summary>
    ''' Prepares a blank new item. Setting X to False makes the later save insert a record rather
    ''' than update one.
    ''' </summary>
    Sub BTNADDRECORD()
        OpenFileDialog1.FileName = ""
        X = False
        CLEARDATA()
        ClearText()
        Tb1.Clear()
        BtnEnableFalse()
        TxtItemNo.ReadOnly = False
        PBImageItem.Image = Nothing
        ' Numbering: when ItemGroupAuto is on, SerialGroupItems supplies the number. Otherwise,
        ' with ItemAuto on, the number is the highest numeric ItemID plus 1. If that comes out as
        ' 0 or 1, the field is left blank so the user can type a number.
        If ItemGroupAuto = False Then
            If ItemAuto = True Then
                TxtItemNo.Text = Clsmain.MaxAccount("Select max(CAST(ItemID AS  Int)) as D from Items") + 1
                If TxtItemNo.Text = "0" Or TxtItemNo.Text = "1" Then
                    TxtItemNo.Text = ""
                End If
            End If
        Else
            SerialGroupItems()
        End If
        ShowBarCode()
        FillGridUnit()
        FillGridWaBranch()
        FillGridJoin()

        FillGridAlter()
        ' Puts the combo boxes and check boxes back to their starting choices. Note that CmbNotes
        ' starts at index 1, not 0.
        TabControl1.SelectedIndex = 0
        CmbType.SelectedIndex = 0
        CmbStats.SelectedIndex = 0
        BtnTreeAcc.Enabled = True
        CmbNotes.SelectedIndex = 1
        CmbCategoriesVat.SelectedIndex = 0
        ChFav.Checked = False
        ChActiveItems.Checked = False
        TaxDisplay()
        TxtItemNo.Focus()
        DUDayNo.Text = Val(ExDayNo)
    End Sub
    ''' <summary>
    ''' Starts a new record from the current one: the fields are not cleared. Only a new item number
    ''' is assigned, always taken from the highest ItemID plus 1 whatever ItemAuto says, and the
    ''' warehouse quantities are zeroed.
    ''' </summary>
    Sub BTNADDRECORDCOPY()
        OpenFileDialog1.FileName = ""
        X = False


        BtnEnableFalse()
        TxtItemNo.ReadOnly = False
        PBImageItem.Image = Nothing
        TxtItemNo.Focus()

        TxtItemNo.Text = Clsmain.MaxAccount("Select max(CAST(ItemID AS  Int)) as D from Items") + 1
        If TxtItemNo.Text = "0" Or TxtItemNo.Text = "1" Then
            TxtItemNo.Text = ""
        End If
        ShowBarCode()
        ' Keeps the copied warehouse rows but sets their quantities to 0, so the copy starts
        ' without stock.
        ZeroQtyAddItems()
        TabControl1.SelectedIndex = 0


        CmbType.SelectedIndex = 0
        CmbStats.SelectedIndex = 0
        CmbNotes.SelectedIndex = 1
        TxtItemNo.Focus()
        BtnTreeAcc.Enabled = True

        TaxDisplay()
        DUDayNo.Text = Val(ExDayNo)
    End Sub
    Sub ZeroQtyAddItems()
        For Each r As DataGridViewRow In DataGridView1.Rows
            ' Skips the grid's blank new-entry row, so writing to its cells cannot turn it into
            ' real data.
            If Not r.IsNewRow Then
                r.Cells("QuantityInW").Value = 0
                r.Cells("QuantityAvW").Value = 0
            End If
        Next
    End Sub


#End Region
#Region "TextBox Array (EnableTrue And False)"


    ''' <summary>
    ''' Disables every TextBox and ComboBox at any depth below root, working depth first.
    ''' </summary>
    Sub EnableFalseTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            ' Recurse into the children of the current control...
            EnableFalseTextBox(ctrl)
            ' ... and disable it (if applicable) after the children
            If TypeOf ctrl Is TextBox Then CType(ctrl, TextBox).Enabled = False
            If TypeOf ctrl Is ComboBox Then CType(ctrl, ComboBox).Enabled = False

        Next
    End Sub


    ''' <summary>
    ''' Re-enables every TextBox and ComboBox at any depth below root. This is the mirror of
    ''' EnableFalseTextBox.
    ''' </summary>
    Sub EnableTrueTextBox(ByVal root As Control)
        For Each ctrl As Control In root.Controls
            ' Recurse into the children of the current control...
            EnableTrueTextBox(ctrl)
            ' ... and enable it (if applicable) after the children
            If TypeOf ctrl Is TextBox Then CType(ctrl, TextBox).Enabled = True
            If TypeOf ctrl Is ComboBox Then CType(ctrl, ComboBox).Enabled = True

        Next


    End Sub


#End Region
#Region "Enable Button ("

    ''' <summary>
    ''' Browsing state: Save and Undo go off, the record and print buttons come on, and all input
    ''' boxes are disabled.
    ''' </summary>
    Private Sub BTNENABLEDTRUE()
        BtnStopItems.Enabled = True
        BtnVatItems.Enabled = True
        BtnUndo.Enabled = False
        BtnSave.Enabled = False
        BtnNew.Enabled = True
        BtnEdit.Enabled = True
        BtnExit.Enabled = True
        BtnDelete.Enabled = True
        BtnDeleteAll.Enabled = True
        BtnPrint.Enabled = True
        EnableFalseTextBox(Me)
        BTNCONTRALTRUE()
        BtnFind.Enabled = True
        BtnTreeAcc.Enabled = False
        BtnLoadImage.Enabled = False
        BtnDeleteImage.Enabled = False
        BtnPrintBar.Enabled = True
        BtnStandBarcode.Enabled = True
        BtnPrintMBar.Enabled = True
        ' Resets ITE, RQ and RU to empty text whenever the form returns to browsing.
        ITE = ""
        RQ = ""
        RU = ""
        ' Runs after the buttons above are enabled, so the form's permission settings have the
        ' final say.
        SetThisFormPermissions()
        LblPerTax.Visible = False
        TxtUPriceAfter.Visible = False
        CmbCurrency.Enabled = False
        DtExpireData.Enabled = False
        Panel5.Enabled = False
        ClearText()
    End Sub

    ''' <summary>
    ''' Editing state: the reverse of BTNENABLEDTRUE. Save and Undo come on, other actions go off,
    ''' and the inputs are enabled.
    ''' </summary>
    Private Sub BtnEnableFalse()
        BtnStopItems.Enabled = False
        BtnVatItems.Enabled = False
        BtnSave.Enabled = True
        BtnUndo.Enabled = True
        BtnNew.Enabled = False
        BtnEdit.Enabled = False
        BtnExit.Enabled = False
        BtnDelete.Enabled = False
        BtnDeleteAll.Enabled = False
        BtnPrint.Enabled = False
        ' Turns on every TextBox and ComboBox, so the lines below that disable certain controls
        ' must come after this call.
        EnableTrueTextBox(Me)
        BTNCONTRALFALSE()
        BtnFind.Enabled = False
        BtnLoadImage.Enabled = True
        BtnDeleteImage.Enabled = True
        BtnPrintBar.Enabled = False
        BtnStandBarcode.Enabled = False
        BtnPrintMBar.Enabled = False
        LblPerTax.Visible = False
        TxtUPriceAfter.Visible = False
        CmbCurrency.Enabled = False
        DtExpireData.Enabled = True
        Panel5.Enabled = True
        ' ActiveBatchNo is compared as the text "True". The batch fields are editable only in that
        ' case.
        If ActiveBatchNo = "True" Then
            TxtNotesNo.Enabled = True
            CmbSize.Enabled = True
            CmbColor.Enabled = True
        Else
            TxtNotesNo.Enabled = False
            CmbSize.Enabled = False
            CmbColor.Enabled = False
        End If
        ' Replaces the earlier DtExpireData setting, so the expiry controls follow ActiveExDate
        ' alone.
        If ActiveExDate = "True" Then
            DtExpireData.Enabled = True
            DUDayNo.Enabled = True
        Else
            DtExpireData.Enabled = False
            DUDayNo.Enabled = False
        End If
        TxtTaxAmount.Enabled = False
    End Sub


#End Region
#Region "Save And Update"

    ''' <summary>
    ''' Does nothing unless Validations returns True. Otherwise X, set to False by the add routines,
    ''' picks between inserting a new record and updating the current one.
    ''' </summary>
    Private Sub BTNSAVEANDUPDATERECORD()

        If Validations() = True Then
            If X = False Then
                SAVERECORD()
            ElseIf X = True Then
                UPDATERECORD()
            End If
        End If

    End Sub


#End Region


End Class
