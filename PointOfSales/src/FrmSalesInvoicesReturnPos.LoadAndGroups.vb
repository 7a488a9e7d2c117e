' Builds the startup state of the sales-return point-of-sale form and its touch-button menus. On
' load it reads company, branch-tax, system-setting, scale and local-currency data into shared
' fields, fills combos in the current language, and formats the grid's price columns. The group
' panel holds one button per product group, and each button's Name carries the group code.
' Clicking a group rebuilds the item panel: it lists either the items of the return invoice typed
' in TxtReturnNo or the items stocked in the branch. Helpers mirror panel layout for right-to-left
' use, set the title bar, and confirm closing while unsaved rows exist.
Imports System.Data.SqlClient
Imports System.IO
Imports Classes.ClsMain.ClsConnectionString
Imports Classes.ClsMain.Temptables
Imports Classes.ClsMain


Partial Public Class FrmSalesInvoicesReturnPos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Company info is loaded first because NameComPrint is built from it below. Only "ar-Sa" and
    ''' "en-Us" are handled; any other language leaves these combos unfilled and NameComPrint unset.
    ''' </summary>
    Private Sub FrmSalesInvoicesReturnPos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ClsCom.GetCompanyInfo(BranchID)
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 1, CmbWare)
            Clsmain.FILLCOMBOBOX4("InvoiceSubType", "TypeInvoiceVatArb", "TypeInvoiceCode", CmbTypeInvoiceVat)
            NameComPrint = ClsCom.CompNameArb + vbCrLf + ClsCom.ComBranchNameArb + vbCrLf + ClsCom.ComBranchAddress + vbCrLf + "رقم السجل الضريبي : " + ClsCom.CompVatNo + vbCrLf + "رقم السجل التجاري : " + ClsCom.CompCRNNo
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 1, CmbWare)
            Clsmain.FILLCOMBOBOX4("InvoiceSubType", "TypeInvoiceVatEng", "TypeInvoiceCode", CmbTypeInvoiceVat)
            NameComPrint = ClsCom.CompNameEng + vbCrLf + ClsCom.ComBranchNameEng + vbCrLf + ClsCom.ComBranchAddress + vbCrLf + "VAT No : " + ClsCom.CompVatNo + vbCrLf + "CRN No : " + ClsCom.CompCRNNo
        End If

        ' GetSetting must run before anything that uses Price3D, because it sets that value and
        ' applies it to the grid's column formats.
        GetBranchTaxable()
        GetSetting()
        ' Selecting index 0 relies on the InvoiceSubType fill above having produced at least one
        ' entry.
        CmbTypeInvoiceVat.SelectedIndex = 0
        Clsmain.SetAutoComplete(CmbItemNo, CmbItemName, BranchID)
        GetScaleSetting()
        GetCurrency()

        DGVINVOICE.Columns("CmbItemNameD").DefaultCellStyle.WrapMode = DataGridViewTriState.True
        DataGridView2.Columns("ItemNameU").DefaultCellStyle.WrapMode = DataGridViewTriState.True
    End Sub

    ''' <summary>
    ''' Sets the branch tax flag BranchProTax. Only the exact text "false" from the lookup gives 0.
    ''' Any other value, and any exception, gives 1, so the branch is treated as taxable by default.
    ''' </summary>
    Public Sub GetBranchTaxable()
        Try
            If Clsmain.GetEnter4("BranchsAndWarehouse", "BWTaxable", "BWCode", BranchID) = "false" Then
                BranchProTax = 0
            Else
                BranchProTax = 1
            End If
        Catch ex As Exception
            BranchProTax = 1
        End Try

    End Sub



    ''' <summary>
    ''' Loads the name, part name and code of the local currency (LocalOrForiegn = 0) in the current
    ''' language. Only the first matching row is read, and if there is none the fields keep their
    ''' previous values.
    ''' </summary>
    Sub GetCurrency()
        'كود لاضهار اسم بلد العملة
        Using con2 As New SqlConnection
        con2.ConnectionString = SqlConstring
        Dim cmd2 As New SqlCommand
        cmd2.Connection = con2
        con2.Open()
        cmd2.CommandText = "SELECT * FROM  Currency where LocalOrForiegn=0"
        Dim rrrr2 As SqlDataReader
        rrrr2 = cmd2.ExecuteReader
        If rrrr2.Read Then

            If currentLanguage = "ar-Sa" Then
                CurrName = rrrr2("CurrencyName")
                PartCurr = rrrr2("CurrencyPart")
                CurrCode = rrrr2("CurrencyCode")
            ElseIf currentLanguage = "en-Us" Then
                CurrName = rrrr2("CurrencyNameEng")
                PartCurr = rrrr2("CurrencyPartEng")
                CurrCode = rrrr2("CurrencyCodeEng")
            End If

        End If
        cmd2.Dispose()
        rrrr2.Close()
        con2.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Copies the single SettingSystem row into shared form fields. If the table is empty, every
    ''' field keeps its earlier value, and the column formats below still use the current Price3D.
    ''' </summary>
    Sub GetSetting()
        Try
            Using con2 As New SqlConnection(SqlConstring)
                con2.Open()
                Using cmd2 As SqlCommand = New SqlCommand("Select * from SettingSystem", con2)
                    Using rrrr As SqlDataReader = cmd2.ExecuteReader()
                        If rrrr.Read Then
                            CalnderID = Val(rrrr("TypeCalendarNo").ToString)
                            BarCodeAdd = (rrrr("BarcodeInvoice").ToString)
                            SMSSend = (rrrr("SendSMSCusto").ToString)
                            RoomNo = (rrrr("TableInvoice").ToString)
                            CloseOrder = (rrrr("CashierUnder").ToString)
                            PrintAuto = (rrrr("ChSelectPrint").ToString)
                            SelectCostCenterID = rrrr("ChCostCenter")
                            CloseOrderPos = (rrrr("CloseOrderPos").ToString)
                            Price3 = rrrr("PriceDeci")
                            ' The number of decimals comes from the text length of PriceDeci minus
                            ' 2. For example, a value whose text is "0.000" (5 characters) gives
                            ' 3, and the price columns then use the format "N3".
                            Price3D = Val(Len(Price3)) - 2
                            ZacatApprovedInvoice = rrrr("ZacatApproved")
                            ZacatApprovedTypeInvoice = CShort(Val(rrrr("ZacatTypeApproved")))
                        End If
                    End Using
                End Using
            End Using
            ' These column formats are set only when the read above succeeds. Any exception skips
            ' them, and the catch below shows it.
            DGVINVOICE.Columns("Price").DefaultCellStyle.Format = "N" & Price3D
            DGVINVOICE.Columns("DiscountDetails").DefaultCellStyle.Format = "N" & Price3D
            DGVINVOICE.Columns("TaxDetails").DefaultCellStyle.Format = "N" & Price3D
            DGVINVOICE.Columns("NetDetails").DefaultCellStyle.Format = "N" & Price3D
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds PanelGroup with one button per product group. A group is listed when it is active
    ''' in GroupOrder for this branch and at least one of its items has a Quantity row in the
    ''' branch. Groups are sorted by GroupIndex.
    ''' </summary>
    Private Sub BuildRoomsPlan()
        DataGridView2.Visible = False
        TbG.Clear()
        Dim sqlString As String = "SELECT MD.MDCode, MD.MName, MD.MNameEng FROM MainData MD INNER JOIN GroupOrder GO ON MD.MDCode = GO.MDCodeGroup AND GO.Active = 1 AND GO.BranchID = @BranchID WHERE MD.MFrmValue = 2 AND MD.MNotes <> N'1' 
        AND EXISTS (SELECT 1 FROM Items I INNER JOIN Quantity Q ON I.ItemID = Q.ItemID WHERE I.MDCodeGroup = MD.MDCode AND Q.BranchID = @BranchID AND (@WarehouseID = 0 OR Q.WarehouseID = @WarehouseID)) ORDER BY GO.GroupIndex"


        Dim whereW As String = ""
        If WarehousePosID <> "0" AndAlso Not String.IsNullOrEmpty(WarehousePosID) Then
            whereW = " AND Q.WarehouseID = @WarehouseID"
        End If
        sqlString = String.Format(sqlString, whereW)

        Using sda As New SqlDataAdapter(sqlString, SqlConstring)
            sda.SelectCommand.Parameters.Add("@BranchID", SqlDbType.Int).Value = BranchID
            ' An empty warehouse id is sent as 0, and the query's "@WarehouseID = 0" test then
            ' drops the warehouse filter.
            sda.SelectCommand.Parameters.Add("@WarehouseID", SqlDbType.Int).Value = If(String.IsNullOrEmpty(WarehousePosID), 0, CInt(WarehousePosID))
            TbG.Clear() ' مسح أي بيانات قديمة
            sda.Fill(TbG)
        End Using

        ' ?? بناء الأزرار
        PanelGroup.SuspendLayout()
        PanelGroup.Controls.Clear()
        Dim startY As Integer = 1
        Dim startX As Integer = 1
        Dim btnWidth As Integer = 75
        Dim btnHeight As Integer = 61
        Dim colCount As Integer = 3
        ' Buttons are laid out 3 per row, 75x61 with a 2-pixel gap. For example, i = 3 starts a
        ' second row at y = 1 + 61 + 2 = 64, x = 1, and i = 4 sits at x = 78.
        For i As Integer = 0 To TbG.Rows.Count - 1
            If i > 0 AndAlso i Mod colCount = 0 Then
                startY += btnHeight + 2
                startX = 1
            End If

            Dim row As DataRow = TbG.Rows(i)
            Dim btn As New Button With {
        .AutoSize = False,
        .Size = New Size(btnWidth, btnHeight),
        .Location = New Point(startX, startY),
        .Name = row("MDCode").ToString(),
        .Text = If(currentLanguage = "ar-Sa", row("MName").ToString(), row("MNameEng").ToString()),
        .ForeColor = Color.Black,
        .Font = New Font("Helvetica Neue W23 for SKY Bd", 9.5, FontStyle.Bold),
        .TextAlign = ContentAlignment.MiddleCenter,
        .RightToLeft = RightToLeft.No,
        .BackColor = Color.Wheat,
        .FlatStyle = FlatStyle.Flat,
        .Cursor = Cursors.Hand
    }
            ' Each group button shares the same handler, which tells the groups apart by the
            ' sender's Name.
            AddHandler btn.Click, AddressOf ClickRooms
            PanelGroup.Controls.Add(btn)

            startX += btnWidth + 2
        Next

        PanelGroup.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Resets every button in PanelGroup to the default Wheat color so that only the newly clicked
    ''' group is highlighted. PanelGroup is found by name among the form's own top-level controls.
    ''' </summary>
    Public Sub ColorButton()
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is Panel Then
                If ctrl.Name = "PanelGroup" Then
                    For Each item As Control In ctrl.Controls
                        With item
                            .BackColor = Color.Wheat
                        End With
                    Next
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Fills PanelItem with the items of the clicked group. PanelGroup stays disabled while the
    ''' panel is rebuilt so a second click cannot start another rebuild, and it is re-enabled on
    ''' success and on error alike.
    ''' </summary>
    Private Sub ClickRooms(sender As Object, e As EventArgs)
        Try
            Dim itemNameNo As String
            If currentLanguage = "ar-Sa" Then
                itemNameNo = "ItemName"
            Else
                itemNameNo = "ItemNameEng"
            End If

            PanelGroup.Enabled = False
            DataGridView2.Visible = False
            ' The old controls are copied to an array before Clear, so they can still be disposed
            ' after they leave the collection. Each button owns its own Font and image, so both
            ' are disposed with it.
            Dim oldItems(PanelItem.Controls.Count - 1) As Control
            PanelItem.Controls.CopyTo(oldItems, 0)
            PanelItem.Controls.Clear()
            For Each oldItem As Control In oldItems
                Dim oldBtn As Button = TryCast(oldItem, Button)
                If oldBtn IsNot Nothing Then
                    If oldBtn.Image IsNot Nothing Then oldBtn.Image.Dispose()
                    oldBtn.Font.Dispose()
                    oldBtn.Dispose()
                End If
            Next

            Dim rBTn As Button = CType(sender, Button)
            Dim MDCODE As String = rBTn.Name

            ColorButton()
            rBTn.BackColor = Color.GreenYellow

            Dim WhereW As String = ""
            If Not WarehousePosID = "0" AndAlso Not String.IsNullOrEmpty(WarehousePosID) Then
                WhereW = " AND WarehouseID = @WarehouseID"
            End If
            ''Stock Balance Quantity
            Dim sqlString As String
            ' When a return number is entered, only items from that invoice (FrmValue 9 in this
            ' branch) are offered. Otherwise the items offered are those with a Quantity row in
            ' the branch whose StatusItem is 'False', further limited to the POS warehouse when
            ' one is set.
            If TxtReturnNo.Text.Trim <> "" Then
                sqlString = "SELECT I.Images, I.ItemID, I." & itemNameNo & " AS ItemName FROM Items I  WHERE I.MDCodeGroup = @MDCodeGroup AND I.StatsItems = 0 AND I.ItemID 
                      IN (SELECT ItemID FROM ViewAllInvoice_InvoiceDetails  WHERE InvoiceID = @InvoiceID AND FrmValue = 9 AND BranchID = @BranchID AND (ProductItem='0' OR Price<>0))"
            Else
                sqlString = "SELECT I.Images, I.ItemID, I." & itemNameNo & " AS ItemName FROM Items I  WHERE I.MDCodeGroup = @MDCodeGroup AND I.StatsItems = 0  AND I.ItemID 
                      IN (SELECT ItemID FROM Quantity WHERE BranchID = @BranchID AND StatusItem='False' " & WhereW & ") ORDER BY I.ID"
            End If


            TbI.Clear() ' مسح أي بيانات قديمة
            Using sda As New SqlDataAdapter(sqlString, SqlConstring)
                ' The group code is taken as text from the button Name and sent as an Int
                ' parameter, so it must hold a numeric code.
                sda.SelectCommand.Parameters.Add("@MDCodeGroup", SqlDbType.Int).Value = MDCODE
                sda.SelectCommand.Parameters.Add("@BranchID", SqlDbType.Int).Value = BranchID
                If TxtReturnNo.Text.Trim <> "" Then
                    sda.SelectCommand.Parameters.Add("@InvoiceID", SqlDbType.Int).Value = Val(TxtReturnNo.Text)
                Else
                    ' @WarehouseID is added only when WhereW put it into the query text, so the
                    ' parameter list matches the SQL.
                    If Not WarehousePosID = "0" AndAlso Not String.IsNullOrEmpty(WarehousePosID) Then
                        sda.SelectCommand.Parameters.Add("@WarehouseID", SqlDbType.Int).Value = WarehousePosID
                    End If
                End If
                sda.Fill(TbI)
            End Using

            ' ?? بناء الأزرار
            PanelItem.SuspendLayout()
            Dim startY As Integer = 1
            Dim startX As Integer = 1
            Dim btnWidth As Integer = 110
            Dim btnHeight As Integer = 62

            ' The number of columns fits the panel width minus 20 pixels, and is at least 1. For
            ' example, a width of 460 gives floor(440 / 110) = 4 columns, and item 4 starts the
            ' second row at y = 64.
            Dim maxCols As Integer = CInt(Math.Max(1, Math.Floor((PanelItem.Width - 20) / btnWidth)))
            For i As Integer = 0 To TbI.Rows.Count - 1
                If i > 0 AndAlso i Mod maxCols = 0 Then
                    startY += btnHeight + 1
                    startX = 1
                End If

                Dim row As DataRow = TbI.Rows(i)
                Dim btn1 As New Button With {
                .AutoSize = False,
                .Size = New Size(btnWidth, btnHeight),
                .Location = New Point(startX, startY),
                .Name = row("ItemID").ToString(),
                .Text = row("ItemID").ToString() & vbCrLf & row("ItemName").ToString(),
                .ForeColor = Color.Navy,
                .Font = New Font("Helvetica Neue W23 for SKY Bd", 9.5, FontStyle.Bold),
                .TextAlign = ContentAlignment.BottomCenter,
                .FlatStyle = FlatStyle.Popup,
                .BackColor = Color.LightYellow,
                .Cursor = Cursors.Hand,
                .ImageAlign = ContentAlignment.TopCenter
            }

                ' Only non-null images are decoded. SHOWPHOTO ignores empty arrays and decoding
                ' errors, so such a button shows only its text.
                If Not IsDBNull(row("Images")) Then SHOWPHOTO(row("Images"), btn1)
                AddHandler btn1.Click, AddressOf CmbItemNoAdd
                PanelItem.Controls.Add(btn1)


                startX += btnWidth + 1
            Next
            PanelItem.ResumeLayout()
            PanelGroup.Enabled = True

        Catch ex As Exception
            PanelGroup.Enabled = True
        End Try

    End Sub

    ''' <summary>
    ''' Applies the same size, text layout, font and colors that ClickRooms gives item buttons. It
    ''' sets neither the location nor the Name.
    ''' </summary>
    Private Sub SetupButton(btn As Button, itemID As String, itemName As String)
        btn.AutoSize = False
        btn.Size = New Size(110, 62)
        btn.Text = itemID & vbCrLf & itemName
        btn.Font = New Font("Helvetica Neue W23 for SKY Bd", 9.5, FontStyle.Bold)
        btn.TextAlign = ContentAlignment.BottomCenter
        btn.FlatStyle = FlatStyle.Popup
        btn.BackColor = Color.LightYellow
        btn.ForeColor = Color.Navy
        btn.Cursor = Cursors.Hand
        btn.ImageAlign = ContentAlignment.TopCenter
    End Sub

    ''' <summary>
    ''' Turns a byte array into a Bitmap and assigns it through late binding to the Image property
    ''' of f. Empty arrays and any exception leave the target unchanged.
    ''' </summary>
    Public Function SHOWPHOTO(ID As Array, f As Object) As Object
        Try
            Dim frm() As Byte
            frm = ID
            If frm.Length > 0 Then
                Dim ms As New MemoryStream(frm, True)
                ms.Write(frm, 0, frm.Length)
                f.Image = New Bitmap(ms)
                ms.Close()
            Else
            End If

        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Mirrors each control inside the form's top-level panels horizontally and switches it to
    ''' right-to-left. New left = panel width - (left + width). For example, a 75-wide button at
    ''' left 1 in a 300-wide panel moves to 224. Running it twice restores the original positions.
    ''' </summary>
    Sub flipflop()  ''For RightToLeft Sales Control
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is Panel Then

                For Each item As Control In ctrl.Controls

                    With item
                        .Location = New Point(Val(ctrl.Width - (.Left + .Width)), .Top)
                        .RightToLeft = RightToLeft.Yes
                    End With

                Next
            End If
        Next
        ' Both grids are set back to left-to-right after the mirroring.
        DGVINVOICE.RightToLeft = RightToLeft.No
        DataGridView2.RightToLeft = RightToLeft.No
    End Sub

    ''' <summary>
    ''' Writes the form title (user name looked up from UserIDR, plus the current date and time) and
    ''' the info label. The label reads like "# &lt;branch code&gt;-&lt;invoice no&gt; # yyyy/MM/dd
    ''' hh:mm:ss tt #". Errors are ignored.
    ''' </summary>
    Sub PostGaid(UserIDR As String)
        Try

            Text = Clsmain.GetMsg("ReturnSalesInvoicePOS") + " | " + Clsmain.GetMsg("UserName") + " : " + Clsmain.GetEnter4("UsersData", "UserName", "UserID", UserIDR) + " | " + Clsmain.GetMsg("Date") + " : " + Format(Now, "yyyy/MM/dd") + " | " + Clsmain.GetMsg("Time") + " : " + Format(Now, "hh:mm:ss tt")
            LblInfor.Text = "# " + BranchCodeNo + "-" + TxtInvoiceNo.Text + " # " + Format(Now, "yyyy/MM/dd") + " " + Format(Now, "hh:mm:ss tt") + " #"
        Catch ex As Exception
        End Try
    End Sub
    Private Sub FrmSalesInvoicesReturnPos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The LED display call runs before the confirmation, so it also happens when the user
            ' cancels the close.
            DisplayLEDCustomerWelcome("N", "0")
            ' A confirmation is asked only while saving is still possible and the invoice grid has
            ' rows. Answering No cancels the close and returns focus to the item number box.
            If BtnSave.Enabled Then
                If DGVINVOICE.Rows.Count > 0 Then
                    Dim result As String = MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign)
                    If result = vbYes Then

                    Else
                        e.Cancel = True
                        CmbItemNo.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
