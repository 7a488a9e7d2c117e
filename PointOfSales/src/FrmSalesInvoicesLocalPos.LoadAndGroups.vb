' Sets up the local point-of-sale invoice form. On load it reads company, branch-tax, system and
' scale settings and fills language-specific combos and the printed header; when the form is shown
' it loads the user's permission string, starts a new record and builds one button per item group.
' Clicking a group button rebuilds the item panel with one button per stocked item of that group,
' and clicking an item button runs CmbItemNoAdd. Form fields such as PermissionString, Price3D,
' PortNo and LedType carry settings from the Load and Shown handlers into the later handlers, so
' those handlers rely on Load and Shown having run first.
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class FrmSalesInvoicesLocalPos
    Inherits Form

    Private Sub FrmSalesInvoicesLocalPos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Company and branch details are loaded first because the header text built just below
        ' reads them from ClsCom.
        ClsCom.GetCompanyInfo(ModPointOfSales.BranchID)

        ' The unit and warehouse combos and NameComPrint are filled only for "ar-Sa" or "en-Us";
        ' any other language value leaves the combos empty and NameComPrint unchanged.
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 1, CmbWare)

            ' NameComPrint puts company name, branch name, address, VAT number and commercial
            ' registration number on separate lines, with Arabic labels in this branch and English
            ' labels in the other.
            NameComPrint = ClsCom.CompNameArb + vbCrLf + ClsCom.ComBranchNameArb + vbCrLf + ClsCom.ComBranchAddress + vbCrLf + "رقم السجل الضريبي : " + ClsCom.CompVatNo + vbCrLf + "رقم السجل التجاري : " + ClsCom.CompCRNNo

        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 1, CmbWare)

            NameComPrint = ClsCom.CompNameEng + vbCrLf + ClsCom.ComBranchNameEng + vbCrLf + ClsCom.ComBranchAddress + vbCrLf + "VAT No : " + ClsCom.CompVatNo + vbCrLf + "CRN No : " + ClsCom.CompCRNNo
        End If

        ' GetSetting must run before any price is shown, because it sets Price3D, which decides
        ' how many decimals the grid's money columns display.
        GetBranchTaxable()
        GetSetting()
        Clsmain.SetAutoComplete(CmbItemNo, CmbItemName, ModPointOfSales.BranchID)

        GetScaleSetting()
        DGVINVOICE.Columns("CmbItemNameD").DefaultCellStyle.WrapMode = DataGridViewTriState.True
        DataGridView2.Columns("ItemNameU").DefaultCellStyle.WrapMode = DataGridViewTriState.True
    End Sub
    Public Sub GetBranchTaxable()
        Try
            ' Only the exact string "false" marks the branch as non-taxable; any other value, or a
            ' failed lookup, leaves BranchProTax at 1.
            If Clsmain.GetEnter4("BranchsAndWarehouse", "BWTaxable", "BWCode", BranchID) = "false" Then
                BranchProTax = 0
            Else
                BranchProTax = 1
            End If
        Catch ex As Exception
            BranchProTax = 1
        End Try
    End Sub
    Public Sub GetScaleSetting()
        ' The display and serial-port settings are read only when ZTypeLED is a positive number.
        ' Otherwise LedType "0" and an empty PortNo turn off DisplayLEDCustomerWelcome.
        If Val(Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZTypeLED")) > 0 Then
            LedType = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZTypeLED")
            MSGWelcome = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZMSGWelcome")

            PortNo = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZPortNo")
            Speed = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZSpeed")
            ParityNo = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZParityNo")
            DataBit = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZDataBit")
            StopBit = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZStopBit")
            HandShaking = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ZHandShaking")
        Else
            LedType = "0"
            PortNo = ""
        End If
        ' These scale and barcode settings are read whether or not a customer display is set up.
        POSFlag = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "PostFlag")
        PosCode = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "PosCode")
        TotalPriceCategory = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "Price")
        Weight = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "Weight")
        CheckDigit = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "CheckDigit")
        WeightTax = Clsmain.GetRegValue(Clsmain.GetApplicationName(), "ChTax")

    End Sub
    Private Sub DisplayLEDCustomerWelcome(ByVal TypeShow As String, ByVal amount As String)
        Try
            ' The display is written only when both a port and a display type are set. Errors are
            ' swallowed so a display failure never stops the sale.
            If PortNo <> "" And LedType <> "0" Then
                Clsmain.SendCommDisplayLED(MSGWelcome, LedType, TypeShow, amount, PortNo, Speed, DataBit, StopBit, ParityNo)
            End If
        Catch ex As Exception
        End Try
    End Sub
    Public Sub GetSetting()
        Try

            Using Con = New SqlConnection(SqlConstring)
                Con.Open()
                Using SettingCmd As SqlCommand = New SqlCommand("Select * from SettingSystem", Con)
                    Using Dr As SqlDataReader = SettingCmd.ExecuteReader
                        ' Only the first row of SettingSystem is read. If the query fails, the
                        ' catch leaves the earlier values in place and skips the column formats.
                        If Dr.Read Then
                            ModPointOfSales.CalnderID = Val(Dr("TypeCalendarNo").ToString)
                            BarCodeAdd = Dr("BarcodeInvoice").ToString
                            RoomNo = Dr("TableInvoice").ToString
                            CloseOrder = Dr("CashierUnder").ToString
                            PrintAuto = Dr("ChSelectPrint").ToString
                            ShowDep = Dr("SelectDepPos").ToString
                            ModPointOfSales.TimeClose = Dr("TimeOrder").ToString
                            ModPointOfSales.SelectCostCenterID = Dr("ChCostCenter")
                            ModPointOfSales.Price3 = Dr("PriceDeci")
                            ' Decimal places come from the length of PriceDeci minus two. For
                            ' example, "0.00" has length 4, giving Price3D = 2 and the format "N2"
                            ' below.
                            ModPointOfSales.Price3D = Val(Len(Price3)) - 2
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
        Dim B As Button
        Dim x As Short = 69
        Dim y As Short = 66
        ' Selects groups with MFrmValue 2 that are active in GroupOrder for this branch and that
        ' have at least one item with a Quantity row in the branch. The warehouse filter applies
        ' only when @WarehouseID is not 0. Rows are ordered by GroupIndex.
        Dim sql As String = "SELECT MD.MDCode, MD.MName, MD.MNameEng FROM MainData MD INNER JOIN GroupOrder GO ON MD.MDCode = GO.MDCodeGroup AND GO.Active = 1 AND GO.BranchID = @BranchID WHERE MD.MFrmValue = 2 AND MD.MNotes <> N'1' 
        AND EXISTS (SELECT 1 FROM Items I INNER JOIN Quantity Q ON I.ItemID = Q.ItemID WHERE I.MDCodeGroup = MD.MDCode AND Q.BranchID = @BranchID AND (@WarehouseID = 0 OR Q.WarehouseID = @WarehouseID)) ORDER BY GO.GroupIndex"

        Dim whSQL = ""
        If ModPointOfSales.WarehousePosID <> "0" AndAlso Not String.IsNullOrEmpty(ModPointOfSales.WarehousePosID) Then
            whSQL = " AND Q.WarehouseID = @WarehouseID"
        End If

        sql = String.Format(sql, whSQL)

        Using Ad As SqlDataAdapter = New SqlDataAdapter(sql, SqlConstring)
            Ad.SelectCommand.Parameters.Add("@BranchID", SqlDbType.Int).Value = ModPointOfSales.BranchID
            ' An empty WarehousePosID, or "0", becomes 0, so the query's "@WarehouseID = 0" test
            ' turns off the warehouse filter.
            Ad.SelectCommand.Parameters.Add("@WarehouseID", SqlDbType.Int).Value = If(String.IsNullOrEmpty(ModPointOfSales.WarehousePosID), 0, CInt(ModPointOfSales.WarehousePosID))

            TbG.Clear()
            Ad.Fill(TbG)
        End Using

        PanelGroup.SuspendLayout()
        PanelGroup.Controls.Clear()

        Dim Y1 As Integer = 1
        Dim X1 As Integer = 1
        Dim ItemsPerRow As Short = 3
        ' Lays buttons out three per row. Each button is 75 wide, and X1 moves 77 so a 2-pixel gap
        ' remains. A new row starts 63 pixels lower at indexes 3, 6, 9 and so on.
        For I = 0 To TbG.Rows.Count - 1
            If (I > 0 AndAlso I Mod ItemsPerRow = 0) Then
                Y1 += 63
                X1 = 1
            End If

            B = New Button With {
                .AutoSize = False,
                .Size = New Size(75, 61),
                .Name = TbG.Rows(I)("MDCode").ToString(),
                .Text = If(currentLanguage = "ar-Sa", TbG.Rows(I)("MName").ToString(), TbG.Rows(I)("MNameEng").ToString()),
                .ForeColor = Color.Black,
                .Font = New Font("Helvetica Neue W23 for SKY Bd", 9.5, FontStyle.Bold),
                .TextAlign = ContentAlignment.MiddleCenter,
                .RightToLeft = Windows.Forms.RightToLeft.No,
                .Location = New Point(X1, Y1),
                .BackColor = Color.Wheat,
                .FlatStyle = Windows.Forms.FlatStyle.Flat,
                .Cursor = Cursors.Hand
            }
            AddHandler B.Click, AddressOf ClickRooms
            PanelGroup.Controls.Add(B)

            X1 += 77
        Next

        PanelGroup.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Resets every button in PanelGroup to Wheat, so that only the group just clicked shows the
    ''' highlight colour.
    ''' </summary>
    Public Sub ColorButton()

        For Each C As Control In Me.Controls
            If TypeOf C Is Panel Then
                If C.Name = "PanelGroup" Then
                    For Each комп As Control In C.Controls
                        With комп
                            .BackColor = Color.Wheat
                        End With
                    Next
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Handles a group button click by rebuilding PanelItem with that group's items. PanelGroup is
    ''' disabled while this runs and is re-enabled on both the success and the error path.
    ''' </summary>
    Private Sub ClickRooms(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim nameL As String
            If currentLanguage = "ar-Sa" Then
                nameL = "ItemName"
            Else
                nameL = "ItemNameEng"
            End If

            ClearText()
            PanelGroup.Enabled = False
            DataGridView2.Visible = False
            ' Runs backwards because disposing a child control removes it from PanelItem.Controls,
            ' and a forward index would skip controls. Each button's font and image are disposed
            ' along with it.
            For idx As Integer = PanelItem.Controls.Count - 1 To 0 Step -1
                Dim oldCtl As Control = PanelItem.Controls(idx)
                Dim oldFont As Font = oldCtl.Font
                Dim oldImage As Image = Nothing
                If TypeOf oldCtl Is Button Then oldImage = CType(oldCtl, Button).Image
                oldCtl.Dispose()
                If TypeOf oldCtl Is Button Then oldFont.Dispose()
                If oldImage IsNot Nothing Then oldImage.Dispose()
            Next
            PanelItem.Controls.Clear()

            Dim myBut As Button = CType(sender, Button)
            Dim IDGroupItem As String = myBut.Name

            ColorButton()

            myBut.BackColor = Color.GreenYellow
            Dim whSQL = ""
            Dim whSQL0 = ""

            If ModPointOfSales.WarehousePosID <> "0" AndAlso Not String.IsNullOrEmpty(ModPointOfSales.WarehousePosID) Then
                whSQL = " AND WarehouseID = @WarehouseID"
                whSQL0 = " AND WarehouseID = @WarehouseID"
            End If

            ' Qty is the sum of non-negative QuantityAv per item in this branch, and in the
            ' warehouse when one is set. Qty1 is the floor of the smallest available quantity
            ' among joined components matched on item and unit. AttachedCount is the number of
            ' those component rows. Only items of this group with StatsItems 0 and a Quantity row
            ' with StatusItem 'False' are listed.
            Dim sqlItems = $"SELECT I.Images,I.ItemID,I.{nameL} AS ItemName,I.TypeItems,ISNULL(QtyTbl.TotalQty, 0) AS Qty,ISNULL(VQ.MinQty, 0) AS Qty1,ISNULL(VQ.AttachedCount, 0) AS AttachedCount FROM Items I LEFT JOIN (SELECT ItemID,SUM(QuantityAv) AS TotalQty  FROM Quantity  WHERE BranchID = @BranchID AND QuantityAv >= 0 {whSQL}  GROUP BY ItemID) AS QtyTbl ON I.ItemID = QtyTbl.ItemID
              LEFT JOIN (SELECT JoinItem,JoinUnitID,FLOOR(MIN(qtyav)) AS MinQty,COUNT(*) AS AttachedCount FROM ViewQuantityJoin  WHERE BranchID = @BranchID {whSQL0}  GROUP BY JoinItem, JoinUnitID) AS VQ ON I.ItemID = VQ.JoinItem AND I.MDCodeUnit = VQ.JoinUnitID WHERE I.MDCodeGroup = @MDCodeGroup AND I.StatsItems = 0 AND I.ItemID IN (SELECT ItemID  FROM Quantity WHERE BranchID = @BranchID AND StatusItem = 'False' {whSQL}) ORDER BY I.ID"

            Using DT As SqlDataAdapter = New SqlDataAdapter(sqlItems, SqlConstring)
                With DT
                    .SelectCommand.Parameters.Add("@BranchID", SqlDbType.Int).Value = ModPointOfSales.BranchID
                    .SelectCommand.Parameters.Add("@MDCodeGroup", SqlDbType.Int).Value = IDGroupItem
                    ' @WarehouseID is added only under the same condition that puts the warehouse
                    ' clause into the SQL, so the parameter list always matches the query text.
                    If ModPointOfSales.WarehousePosID <> "0" AndAlso Not String.IsNullOrEmpty(ModPointOfSales.WarehousePosID) Then
                        .SelectCommand.Parameters.Add("@WarehouseID", SqlDbType.Int).Value = ModPointOfSales.WarehousePosID
                    End If
                    TbI.Clear()
                    .Fill(TbI)
                End With
            End Using


            PanelItem.SuspendLayout()


            Dim Y1 As Integer = 1
            Dim X1 As Integer = 1
            Dim btnWidth As Integer = 110
            Dim btnHeight As Integer = 62

            ' Fits as many 110-pixel buttons as the panel width allows, with at least one per row.
            ' For example, a width of 470 gives (470 - 20) / 110 = 4.09, so four buttons per row,
            ' spaced 111 pixels apart, with rows 63 pixels apart.
            Dim itemsPerRow As Integer = CInt(Math.Max(1, Math.Floor((PanelItem.Width - 20) / btnWidth)))
            Dim rowItemsCount As Integer = itemsPerRow

            For I As Integer = 0 To TbI.Rows.Count - 1

                If (I > 0 AndAlso I Mod itemsPerRow = 0) Then
                    Y1 += btnHeight + 1
                    X1 = 1
                End If
                Dim row As DataRow = TbI.Rows(I)
                Dim B As New Button
                With B
                    .AutoSize = False
                    .Size = New Size(btnWidth, btnHeight)
                    .Location = New Point(X1, Y1)
                    .Name = row("ItemID").ToString
                    .RightToLeft = RightToLeft.No
                    .ForeColor = Color.Navy
                    .Font = New Font("Helvetica Neue W23 for SKY Bd", 9.5, FontStyle.Bold)
                    .TextAlign = ContentAlignment.BottomCenter
                    .FlatStyle = Windows.Forms.FlatStyle.Popup
                    .BackColor = Color.LightYellow
                    .Cursor = Cursors.Hand
                    .ImageAlign = ContentAlignment.TopCenter

                    ' The button's Name holds ItemID and its Tag holds AttachedCount, which
                    ' CmbItemNoAdd receives through the clicked button.
                    .Tag = row("AttachedCount")
                End With
                Dim type As Double = CDbl(Val(row("TypeItems")))
                Dim attachedcount As Double = CDbl(Val(row("AttachedCount")))
                Dim qty As Double = CDbl(Val(row("Qty")))
                Dim qty1 As Double = CDbl(Val(row("Qty1")))

                ' Without permission 283, item types 1 and 6 with no attached components stay
                ' clickable, and any other item is enabled only if Qty or Qty1 is above zero. With
                ' that permission, every button keeps its default enabled state.
                If Not ClsPer.HasPermission(PermissionString, 283) Then
                    If (type = 1 Or type = 6) And attachedcount = 0 Then
                        B.Enabled = True
                    Else
                        B.Enabled = qty > 0 Or qty1 > 0
                    End If

                End If


                ' With permission 496, the label shows the name plus the larger of Qty and Qty1;
                ' for example, Qty 5 and Qty1 3 show "( 5 )". Types 1 and 6 with no attached
                ' components show "( * )". Without that permission, the label shows the item ID
                ' and the name.
                If ClsPer.HasPermission(PermissionString, 496) Then
                    If (type = 1 Or type = 6) And attachedcount = 0 Then
                        B.Text = row("ItemName").ToString & vbCrLf & "( * )"
                    Else
                        Dim qtyav As Double
                        If qty >= qty1 Then
                            qtyav = qty
                        Else
                            qtyav = qty1

                        End If
                        B.Text = row("ItemName").ToString & vbCrLf & "( " & qtyav & " )"
                    End If

                Else
                    B.Text = row("ItemID").ToString & vbCrLf & row("ItemName").ToString

                End If
                If Not IsDBNull(row("Images")) Then
                    SHOWPHOTO(row("Images"), B)
                End If

                AddHandler B.Click, AddressOf CmbItemNoAdd
                PanelItem.Controls.Add(B)

                X1 += btnWidth + 1
            Next
            PanelItem.ResumeLayout()


            PanelGroup.Enabled = True

        Catch ex As Exception
            PanelGroup.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Casts the image column to a byte array and places the decoded bitmap on the given control
    ''' through late binding. An empty array leaves the image unchanged, and any error is swallowed.
    ''' </summary>
    Public Function SHOWPHOTO(ByVal ID As Array, ByVal f As Object) As Object
        Try
            Dim data() As Byte
            data = CType(ID, Byte())

            If data.Length > 0 Then
                Dim mstream As New System.IO.MemoryStream(data, True)
                mstream.Write(data, 0, data.Length)
                f.Image = New Bitmap(mstream)
                mstream.Close()
            End If
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Mirrors the horizontal position of every child of each top-level panel, using new Left =
    ''' panel width - (Left + Width). For example, in a 300-wide panel, a control at Left 10 with
    ''' Width 75 moves to Left 215.
    ''' </summary>
    Public Sub flipflop()
        For Each C As Control In Me.Controls
            Dim coD As Control
            coD = C
            coD = Nothing
            If TypeOf C Is Panel Then
                For Each комп As Control In C.Controls
                    With комп

                        .Location = New Point(Val(C.Width - (.Left + .Width)), .Top)
                    End With
                Next
            End If
        Next
        DGVINVOICE.RightToLeft = RightToLeft.No
        DataGridView2.RightToLeft = RightToLeft.No
    End Sub
    ''' <summary>
    ''' Writes the window caption with the form title, the user name looked up from UserIDR, and the
    ''' current date and time. LblInfor shows the branch code, invoice number and the same
    ''' timestamp.
    ''' </summary>
    Public Sub PostGaid(ByVal UserIDR As String)
        Try
            Me.Text = Clsmain.GetMsg("SalesInvoicePOSLocal") & " | " & Clsmain.GetMsg("UserName") & " : " & Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR) & " | " & Clsmain.GetMsg("Date") & " : " & Format(Now, "yyyy/MM/dd") & " | " & Clsmain.GetMsg("Time") & " : " & Format(Now, "hh:mm:ss tt")
            LblInfor.Text = "# " & BranchCodeNo & "-" & TxtInvoiceNo.Text & " # " & Format(Now, "yyyy/MM/dd") & " " & Format(Now, "hh:mm:ss tt") & " #"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SetThisFormPermissions()
        BtnPrintIn.Enabled = ClsPer.HasPermission(PermissionString, 617)
        BtnReturnItems.Enabled = ClsPer.HasPermission(PermissionString, 622)
        BtnFreeItems.Enabled = ClsPer.HasPermission(PermissionString, 626)
        BtnInvoiceDetials.Enabled = ClsPer.HasPermission(PermissionString, 627)

    End Sub
    ''' <summary>
    ''' The permission string must be loaded before SetThisFormPermissions and before any group
    ''' click, because ClickRooms checks permissions 283 and 496 against it.
    ''' </summary>
    Private Sub FrmSalesInvoicesLocalPos_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        SetThisFormPermissions()
        NEWRECORD()


        BuildRoomsPlan()
        CmbItemNo.Focus()
        If ShowDep = "True" Then
            Dim Frm As New FrmShowDepratments
            Frm.ShowDialog()
        End If
        ' A non-"0" SitNo means a table and person count were passed in. They are copied into the
        ' text boxes and loaded through FillGridAdjuSite, then both values are reset to "0" so the
        ' next showing starts clean.
        If SitNo <> "0" Then
            TxtTableNo.Text = SitNo
            TxtPersonNo.Text = PerNo
            FillGridAdjuSite()
            SitNo = "0"
            PerNo = "0"
        End If

    End Sub
    ''' <summary>
    ''' Loads the detail lines of the invoice in TxtID for this branch, keeping only rows with
    ''' ProductItem '0', and binds them to DGVINVOICE. FillData and SUMTotal run after binding so
    ''' they work on the loaded rows.
    ''' </summary>
    Private Sub FillGridAdju()
        Dim nameL As String = ""
        If currentLanguage = "ar-Sa" Then
            nameL = "ItemName"
        ElseIf currentLanguage = "en-Us" Then
            nameL = "ItemNameEng"
        End If

        ' When NotesItem is not empty, the item name shown has " # " and the note appended.
        ' ProductItem and St are returned as the constant 0.
        Ad = New SqlDataAdapter("Select ID,InvoiceCode,ItemID,  Case When Convert(nvarchar(255), NotesItem) ='' then " & nameL _
                                & "  else " & nameL & " +' # '+ Convert(nvarchar(255), NotesItem) end  as CmbItemNameD," & _
                                "UnitID,WarehouseID,Quantity,QuantityBouns,QuantityFull,Price," & _
                                "TotalDetails,DiscountDetails,TaxDetails,NetDetails,CostPrice,OtherPrice,NotesItem,TaxPerItem,0 as ProductItem,OfferItem,EmployeeID,ItemSpID,BatchNo,SpecialNo as SNo,SpeciaQty as QuantityS,SpeciaPrice as PriceS,0 as St,SpeciaState as SGroNo,TaxCode from ViewAllInvoice_InvoiceDetails where InvoiceCode =@InvoiceCode and BranchID=@BranchID and ProductItem='0'", ModPointOfSales.SqlConstring)
        Ad.SelectCommand.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
        Ad.SelectCommand.Parameters.AddWithValue("@BranchID", ModPointOfSales.BranchID)

        ' SqlCommandBuilder lets the adapter generate insert, update and delete commands from this
        ' select when it later saves TbD.
        cmd = New SqlCommandBuilder(Ad)
        TbD.Clear()
        Ad.Fill(TbD)
        DGVINVOICE.DataSource = TbD
        FillData()
        SUMTotal()
    End Sub
End Class
