' Sets up a point-of-sale invoice form and builds its touch menu of group buttons and item buttons
' from SQL Server. The Load handler fills the combos and the printed company header in Arabic or
' English, then reads branch, system, scale and currency settings into shared fields that later
' code relies on. BuildRoomsPlan fills PanelGroup with one button per group, each named by its
' group code. ClickRooms reads that name, loads the group's items into TbI and replaces
' PanelItem's buttons, and clicks on those go to CmbItemNoAdd. flipflop mirrors the panels' layout
' horizontally.
Imports System.IO
Imports System.Data.SqlClient
Partial Public Class FrmSalesInvoicesPos
    Inherits System.Windows.Forms.Form

    Private Sub FrmSalesInvoicesPos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ClsCom.GetCompanyInfo(BranchID)
        ' Only the exact strings "ar-Sa" and "en-Us" are handled, so any other language value
        ' leaves these combos and NameComPrint untouched.
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 1, CmbWare)
            Clsmain.FILLCOMBOBOX4("InvoiceSubType", "TypeInvoiceVatArb", "TypeInvoiceCode", CmbTypeInvoiceVat)
            NameComPrint = ClsCom.CompNameArb + vbNewLine _
                    + ClsCom.ComBranchNameArb + vbNewLine _
                + ClsCom.ComBranchAddress + vbNewLine + "رقم السجل الضريبي : " + ClsCom.CompVatNo + vbNewLine + "رقم السجل التجاري : " + ClsCom.CompCRNNo
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 1, CmbWare)
            Clsmain.FILLCOMBOBOX4("InvoiceSubType", "TypeInvoiceVatEng", "TypeInvoiceCode", CmbTypeInvoiceVat)
            NameComPrint = ClsCom.CompNameEng + vbNewLine _
                        + ClsCom.ComBranchNameEng + vbNewLine _
                    + ClsCom.ComBranchAddress + vbNewLine + "VAT No : " + ClsCom.CompVatNo + vbNewLine + "CRN No : " + ClsCom.CompCRNNo
        End If
        ' Settings load before the VAT type index is set and before the grid columns are used.
        ' GetSetting also sets the decimal format of the price columns.
        Call GetBranchTaxable()
        Call GetSetting()
        Clsmain.SetAutoComplete(CmbItemNo, CmbItemName, BranchID)
        Call GetScaleSetting()
        Call GetCurrency()
        CmbTypeInvoiceVat.SelectedIndex = 0
        DGVINVOICE.Columns("CmbItemNameD").DefaultCellStyle.WrapMode = DataGridViewTriState.True
        DataGridView2.Columns("ItemNameU").DefaultCellStyle.WrapMode = DataGridViewTriState.True
    End Sub

    Sub GetBranchTaxable()
        Try
            ' Only a result equal to "false" marks the branch as not taxable. Any other value, or
            ' an exception while reading, leaves BranchProTax at 1.
            If Clsmain.GetEnter4("BranchsAndWarehouse", "BWTaxable", "BWCode", BranchID) = "false" Then
                BranchProTax = 0
            Else
                BranchProTax = 1
            End If
        Catch ex As Exception
            BranchProTax = 1
        End Try
    End Sub
    Sub GetCurrency()
        Using conn As New SqlConnection
        conn.ConnectionString = SqlConstring
        Dim cmd As SqlCommand
        cmd = New SqlCommand
        cmd.Connection = conn
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        ' Only the first row of the local currency is read. If no row matches, CurrName, PartCurr
        ' and CurrCode keep their earlier values.
        cmd.CommandText = "SELECT * FROM  Currency where LocalOrForiegn=0"
        Dim da As SqlDataReader = cmd.ExecuteReader
        If da.Read Then
            If currentLanguage = "ar-Sa" Then
                CurrName = da("CurrencyName")
                PartCurr = da("CurrencyPart")
                CurrCode = da("CurrencyCode")
            ElseIf currentLanguage = "en-Us" Then
                CurrName = da("CurrencyNameEng")
                PartCurr = da("CurrencyPartEng")
                CurrCode = da("CurrencyCodeEng")
            End If
        End If
        cmd.Dispose()
        da.Close()
        conn.Close()
        End Using
    End Sub
    Sub GetSetting()
        Try
            Using connection As New SqlConnection(SqlConstring)
                connection.Open()
                Using command As New SqlCommand("Select * from SettingSystem", connection)
                    Using sdr As SqlDataReader = command.ExecuteReader
                        ' Settings come from the first row of SettingSystem only. Any error is
                        ' swallowed by the outer Catch, so fields read before the failure keep
                        ' their new values and the rest keep their old ones.
                        If sdr.Read Then
                            CalnderID = Val(sdr("TypeCalendarNo").ToString)
                            BarCodeAdd = sdr("BarcodeInvoice").ToString
                            SMSSend = sdr("SendSMSCusto").ToString
                            RoomNo = sdr("TableInvoice").ToString
                            CloseOrder = sdr("CashierUnder").ToString
                            PrintAuto = sdr("ChSelectPrint").ToString
                            ShowDep = sdr("SelectDepPos").ToString
                            TimeClose = sdr("TimeOrder").ToString
                            SelectMobile = sdr("MobieCustCahsier").ToString
                            SelectCostCenterID = sdr("ChCostCenter")
                            MinInvoiceDiscount = Val(sdr("MinAmount").ToString)
                            PointInvoiceDiscount = Val(sdr("DisPoint").ToString)
                            CloseOrderPos = sdr("CloseOrderPos").ToString
                            Price3 = sdr("PriceDeci")
                            ' The decimal count is the length of PriceDeci minus two. When it
                            ' holds a pattern text such as 0.000, the length is 5, so Price3D is 3
                            ' and the columns below format as N3.
                            Price3D = Val(Len(Price3)) - 2
                            ZacatApprovedInvoice = sdr("ZacatApproved")
                            ZacatApprovedTypeInvoice = Val(sdr("ZacatTypeApproved"))

                        End If
                    End Using
                End Using
            End Using
            DGVINVOICE.Columns("Price").DefaultCellStyle.Format = "N" & Price3D
            DGVINVOICE.Columns("DiscountDetails").DefaultCellStyle.Format = "N" & Price3D
            DGVINVOICE.Columns("TaxDetails").DefaultCellStyle.Format = "N" & Price3D
            DGVINVOICE.Columns("NetDetails").DefaultCellStyle.Format = "N" & Price3D
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BuildRoomsPlan()
        DataGridView2.Visible = False
        Dim BtnRooms As Button
        ' Lists active groups of this branch, in GroupIndex order, that have at least one item
        ' with a Quantity row in the branch. A @WarehouseID of 0 makes the warehouse test pass for
        ' every warehouse.
        Dim sqlSelect As String = "SELECT MD.MDCode, MD.MName, MD.MNameEng FROM MainData MD INNER JOIN GroupOrder GO ON MD.MDCode = GO.MDCodeGroup AND GO.Active = 1 AND GO.BranchID = @BranchID WHERE MD.MFrmValue = 2 AND MD.MNotes <> N'1' 
        AND EXISTS (SELECT 1 FROM Items I INNER JOIN Quantity Q ON I.ItemID = Q.ItemID WHERE I.MDCodeGroup = MD.MDCode AND Q.BranchID = @BranchID AND (@WarehouseID = 0 OR Q.WarehouseID = @WarehouseID)) ORDER BY GO.GroupIndex"
        Dim warehouseFilter As String = ""
        If WarehousePosID <> "0" AndAlso Not String.IsNullOrEmpty(WarehousePosID) Then
            warehouseFilter = " AND Q.WarehouseID = @WarehouseID"
        End If
        sqlSelect = String.Format(sqlSelect, warehouseFilter)
        Using da As New SqlDataAdapter(sqlSelect, SqlConstring)
            da.SelectCommand.Parameters.Add("@BranchID", SqlDbType.Int).Value = BranchID
            ' An empty WarehousePosID is sent as 0, which the query reads as all warehouses.
            da.SelectCommand.Parameters.Add("@WarehouseID", SqlDbType.Int).Value = If(String.IsNullOrEmpty(WarehousePosID), 0, CInt(WarehousePosID))
            TbG.Clear()
            da.Fill(TbG)
        End Using
        PanelGroup.SuspendLayout()
        PanelGroup.Controls.Clear()
        Dim CY As Integer = 1
        Dim CX As Integer = 1
        Dim ColumnsPerRow As Short = 3
        ' Three buttons per row, 77 pixels apart across and 63 down. For example, the button at
        ' index 4 lands in row 1, column 1, at X 78 and Y 64.
        For I As Integer = 0 To TbG.Rows.Count - 1
            If I > 0 AndAlso I Mod ColumnsPerRow = 0 Then
                CY += 63
                CX = 1
            End If
            BtnRooms = New Button With {
        .AutoSize = False,
        .Size = New System.Drawing.Size(75, 61),
        .Name = TbG.Rows(I).Item("MDCode").ToString(),
        .Text = If(currentLanguage = "ar-Sa", TbG.Rows(I).Item("MName").ToString(), TbG.Rows(I).Item("MNameEng").ToString()),
        .ForeColor = Color.Black,
        .Font = New System.Drawing.Font("Helvetica Neue W23 for SKY Bd", 9.5!, FontStyle.Bold),
        .TextAlign = ContentAlignment.MiddleCenter,
        .RightToLeft = RightToLeft.No,
        .Location = New System.Drawing.Point(CX, CY),
        .BackColor = System.Drawing.Color.Wheat,
        .FlatStyle = FlatStyle.Flat,
        .Cursor = System.Windows.Forms.Cursors.Hand
    }

            AddHandler BtnRooms.Click, AddressOf ClickRooms
            PanelGroup.Controls.Add(BtnRooms)
            CX += 77
        Next I
        PanelGroup.ResumeLayout()
    End Sub
    Public Sub ColorButton()
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is Panel Then
                ' Only a PanelGroup that sits directly on the form is found, because nested
                ' containers are not searched.
                If ctl.Name = "PanelGroup" Then
                    For Each newCtrl As Control In ctl.Controls
                        With newCtrl
                            .BackColor = Color.Wheat
                        End With
                    Next
                End If
            End If
        Next
    End Sub
    Private Sub ClickRooms(sender As Object, e As EventArgs)
        Try
            Dim BtnClick As Button
            Dim Items_Text As String = If(currentLanguage = "ar-Sa", "ItemName", "ItemNameEng")
            Call ClearText()
            ' PanelGroup stays disabled while the item buttons are rebuilt. Both the normal path
            ' and the Catch turn it back on.
            PanelGroup.Enabled = False
            DataGridView2.Visible = False
            ' The old buttons are disposed before Clear, because Controls.Clear only removes
            ' controls and their images and fonts would stay alive.
            DisposeItemButtons()
            PanelItem.Controls.Clear()
            BtnClick = sender
            Dim MDCodeGroup As String = BtnClick.Name
            ColorButton()
            BtnClick.BackColor = Color.GreenYellow
            Dim SqlSubSelect As String = ""
            Dim SqlSubSelect1 As String = ""
            If WarehousePosID <> "0" AndAlso Not String.IsNullOrEmpty(WarehousePosID) Then
                SqlSubSelect = " AND WarehouseID = @WarehouseID"
                SqlSubSelect1 = " AND WarehouseID = @WarehouseID"
            End If
            ' Qty is the sum of non-negative QuantityAv in the branch. Qty1 is the floor of the
            ' smallest available quantity among the item's attached entries for its own unit, and
            ' AttachedCount is how many there are. Only items with StatsItems 0 and a Quantity row
            ' whose StatusItem is 'False' are listed.
            Dim sqlSelect As String = "SELECT I.Images,I.ItemID,I." & Items_Text & " AS ItemName,I.TypeItems,ISNULL(QtyTbl.TotalQty, 0) AS Qty,ISNULL(VQ.MinQty, 0) AS Qty1,ISNULL(VQ.AttachedCount, 0) AS AttachedCount FROM Items I LEFT JOIN (SELECT ItemID,SUM(QuantityAv) AS TotalQty  FROM Quantity  WHERE BranchID = @BranchID AND QuantityAv >= 0 " & SqlSubSelect & "  GROUP BY ItemID) AS QtyTbl ON I.ItemID = QtyTbl.ItemID
              LEFT JOIN (SELECT JoinItem,JoinUnitID,FLOOR(MIN(qtyav)) AS MinQty,COUNT(*) AS AttachedCount FROM ViewQuantityJoin  WHERE BranchID = @BranchID " & SqlSubSelect1 & "  GROUP BY JoinItem, JoinUnitID) AS VQ ON I.ItemID = VQ.JoinItem AND I.MDCodeUnit = VQ.JoinUnitID WHERE I.MDCodeGroup = @MDCodeGroup AND I.StatsItems = 0 AND I.ItemID IN (SELECT ItemID  FROM Quantity WHERE BranchID = @BranchID AND StatusItem = 'False' " & SqlSubSelect & ") ORDER BY I.ID"

            Using da As New SqlDataAdapter(sqlSelect, SqlConstring)
                da.SelectCommand.Parameters.Add("@BranchID", SqlDbType.Int).Value = BranchID
                da.SelectCommand.Parameters.Add("@MDCodeGroup", SqlDbType.Int).Value = MDCodeGroup
                If WarehousePosID <> "0" AndAlso Not String.IsNullOrEmpty(WarehousePosID) Then
                    da.SelectCommand.Parameters.Add("@WarehouseID", SqlDbType.Int).Value = WarehousePosID
                End If
                TbI.Clear()
                da.Fill(TbI)
            End Using
            PanelItem.SuspendLayout()
            Dim CY As Integer = 1
            Dim CX As Integer = 1
            Dim PX As Integer = 110
            Dim PY As Integer = 62
            ' Calculate the number of columns that can fit in the Panel width
            Dim ColumnsPerRow As Integer = Math.Max(1, Math.Floor((PanelItem.Width - 20) / PX))

            For I As Integer = 0 To TbI.Rows.Count - 1
                If I > 0 AndAlso I Mod ColumnsPerRow = 0 Then
                    CY += PY + 1
                    CX = 1
                End If

                Dim row As DataRow = TbI.Rows(I)
                ' The Name holds the ItemID and the Tag holds the attached count, for CmbItemNoAdd
                ' to use.
                Dim BtnRooms As New Button() With {
    .AutoSize = False,
    .Size = New Size(PX, PY),
    .Location = New Point(CX, CY),
    .Name = row("ItemID").ToString(),
    .RightToLeft = RightToLeft.No,
    .ForeColor = Color.Navy,
    .Font = New Font("Helvetica Neue W23 for SKY Bd", 9.5!, FontStyle.Bold),
    .TextAlign = ContentAlignment.BottomCenter,
.FlatStyle = FlatStyle.Popup,
    .BackColor = Color.LightYellow,
    .Cursor = Cursors.Hand,
    .ImageAlign = ContentAlignment.TopCenter,
    .Tag = row("AttachedCount")
}
                Dim TypeItem As Double = Val(row("TypeItems"))
                Dim AttachedCount As Double = Val(row("AttachedCount"))
                Dim qtyStock As Double = Val(row("Qty")) ' المخزون الفعلي (QuantityAv)
                Dim qtyAttached As Double = Val(row("Qty1")) ' الأقل من المرفقات FLOOR(MIN(qtyav))

                ' ✅ منطق التفعيل
                If Not ClsPer.HasPermission(PermissionString, 283) Then
                    ' Without permission 283, types 1 and 6 with no attached entries are always
                    ' clickable. Other items need stock or attached quantity above zero. With
                    ' permission 283, every button stays enabled.
                    If (TypeItem = 1 Or TypeItem = 6) And AttachedCount = 0 Then
                        BtnRooms.Enabled = True
                    Else
                        BtnRooms.Enabled = (qtyStock > 0 Or qtyAttached > 0)
                    End If
                End If

                ' ✅ منطق النص
                If ClsPer.HasPermission(PermissionString, 496) Then
                    If (TypeItem = 1 Or TypeItem = 6) And AttachedCount = 0 Then
                        BtnRooms.Text = row("ItemName").ToString() & vbNewLine & "( * )"
                    Else
                        ' The larger of stock and attached quantity is shown. For example, stock 2
                        ' and attached minimum 5 show "( 5 )".
                        Dim qtyTotalDisplay As Double = If(qtyStock >= qtyAttached, qtyStock, qtyAttached)
                        BtnRooms.Text = row("ItemName").ToString() & vbNewLine & "( " & qtyTotalDisplay & " )"

                    End If
                Else
                    ' Without permission 496, the button shows the item number and name instead of
                    ' a quantity.
                    BtnRooms.Text = row("ItemID").ToString() & vbNewLine & row("ItemName").ToString()
                End If
                If Not IsDBNull(row("Images")) Then
                    SHOWPHOTO(row("Images"), BtnRooms)
                End If
                AddHandler BtnRooms.Click, AddressOf CmbItemNoAdd
                PanelItem.Controls.Add(BtnRooms)

                CX += PX + 1
            Next I

            PanelItem.ResumeLayout()
            PanelGroup.Enabled = True
        Catch ex As Exception
            PanelItem.ResumeLayout()
            PanelGroup.Enabled = True
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub DisposeItemButtons()
        ' The loop runs backward because disposing a control removes it from PanelItem.Controls,
        ' which would shift the indexes of a forward loop.
        For i As Integer = PanelItem.Controls.Count - 1 To 0 Step -1
            Dim ctl As Control = PanelItem.Controls(i)
            Dim img As Image = If(TypeOf ctl Is ButtonBase, DirectCast(ctl, ButtonBase).Image, Nothing)
            ' A font equal to the panel's own font is skipped, so the shared panel font is never
            ' disposed. Each item button gets its own new Font, and that one is freed.
            Dim fnt As Font = If(ctl.Font IsNot PanelItem.Font, ctl.Font, Nothing)
            ctl.Dispose()
            If img IsNot Nothing Then img.Dispose()
            If fnt IsNot Nothing Then fnt.Dispose()
        Next
    End Sub
    ''' <summary>
    ''' The byte array is turned into a bitmap and assigned to the Image of the late-bound control
    ''' f. An empty array or any decoding error leaves the control without an image.
    ''' </summary>
    Function SHOWPHOTO(ByVal ID As System.Array, ByVal f As Object) As Object
        Try
            Dim imageArray() As Byte = ID
            If imageArray.Length > 0 Then
                Dim ms As New MemoryStream(imageArray, True)
                ms.Write(imageArray, 0, imageArray.Length)
                f.Image = New Bitmap(ms)
                ms.Close()
            End If
        Catch ex As Exception
        End Try
    End Function

    Sub flipflop()
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is Panel Then
                For Each newCtrl As Control In ctl.Controls
                    With newCtrl
                        ' Each control's left edge is mirrored within its panel. For example, in a
                        ' panel 240 pixels wide, a button at Left 1 with Width 75 moves to Left
                        ' 164.
                        .Location = New Point(Val(ctl.Width - (.Left + .Width)), .Top)
                    End With
                Next
            End If
        Next
        ' The grids are set to left-to-right after the panels are mirrored.
        DGVINVOICE.RightToLeft = RightToLeft.No
        DataGridView2.RightToLeft = RightToLeft.No
    End Sub

End Class
