' Looks up one item from a typed or scanned code and shows its ID, name, unit, group, prices and
' picture. Load reads the scale-label layout once, and each time focus leaves the code box
' ShowItems runs. ShowItems tries the text as an item ID, then by UnitBarcode or BatchNo depending
' on GetUnitBarcode. After a failed BatchNo search it parses the text as a scale label in
' GetItemWeight. ShowAllItems fills the fields from ViewIndexOfItems, PlayBackgroundSoundFile
' clears them with a sound, and the picture comes from the item, else the company record, else a
' built-in logo.
Imports System
Imports System.IO
Imports System.Drawing
Imports Microsoft.SqlServer.Server
Imports System.IO.Ports
Imports System.Data.SqlClient
Public Class FrmShowItemBarCode

    Dim Clsmain As New Classes.ClsClasses

    Private ParitySelected As Parity
    Private DataSelected As Parity
    Private StopSelected As Parity

    ''' <summary>
    ''' Scale-label layout as raw setting text; each holds a 1-based character position and is read
    ''' through Val, so an empty or non-numeric value counts as 0 and adds no split.
    ''' </summary>
    Dim POSFlag As String
    Dim PosCode As String
    Dim TotalPriceCategory As String
    Dim Weight As String
    Dim CheckDigit As String

    ''' <summary>
    ''' Fields cut from the most recent scale-label barcode by GetItemWeight.
    ''' </summary>
    Dim POSFlagValue As String
    Dim PosCodeValue As String
    Dim TotalPriceCategoryValue As String
    Dim WeightValue As String
    Dim CheckDigitValue As String
    Dim ClsPer As New Classes.ClsPermissions

    Private Sub FrmShowItemBarCode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Loads the permission string for this user and branch, which BtnBrowseItems_Click later
        ' checks for permission 22.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        GetScaleSetting()
        TxtBarcodeNo.Focus()
    End Sub
    Sub GetScaleSetting()
        ' Must run before any scan, because GetItemWeight cuts the barcode after each of these
        ' positions.
        POSFlag = Clsmain.GetRegValue(Clsmain.GetApplicationName, "PostFlag")
        PosCode = Clsmain.GetRegValue(Clsmain.GetApplicationName, "PosCode")
        TotalPriceCategory = Clsmain.GetRegValue(Clsmain.GetApplicationName, "Price")
        Weight = Clsmain.GetRegValue(Clsmain.GetApplicationName, "Weight")
        CheckDigit = Clsmain.GetRegValue(Clsmain.GetApplicationName, "CheckDigit")
    End Sub
    Private Sub TxtBarcodeNo_Leave(sender As Object, e As EventArgs) Handles TxtBarcodeNo.Leave

        ' Runs on every focus loss, including the Tab that ProcessCmdKey sends for Enter, so each
        ' scan ends in a lookup.
        ShowItems()

        ' Focus is pulled back and the text selected so the next scan replaces the old code
        ' instead of appending to it.
        TxtBarcodeNo.Focus()
        TxtBarcodeNo.SelectAll()
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' Enter becomes Tab, which moves focus off TxtBarcodeNo and fires its Leave handler. The
        ' function never sets its result, so it returns False and the key still goes through
        ' normal processing.
        If keyData = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
        If keyData = Keys.Escape Then
            Me.Close()
        End If
    End Function
    Sub PlayBackgroundSoundFile()
        ' Shared not-found path: plays the sound, blanks every field, hides the browse button and
        ' removes the picture.
        My.Computer.Audio.Play(Application.StartupPath & "\POS1.wav", AudioPlayMode.Background)
        TxtBarcodeNo.Text = ""
        ItemNo.Text = ""
        ItemName.Text = ""
        Unit.Text = ""
        Group.Text = ""
        PriceNotTax.Text = ""
        PriceWithTax.Text = ""
        BtnBrowseItems.Visible = False
        Images.Image = Nothing
    End Sub
    ''' <summary>
    ''' Splits a scale-label barcode into fields at the character positions read by GetScaleSetting,
    ''' then looks the first field after the flag up as an item ID. Any error clears the form and plays the
    ''' not-found sound.
    ''' </summary>
    Sub GetItemWeight(BarCode As String)
        Try
            Dim Counter As Integer
            Dim Test1 As String = ""
            WeightValue = 0
            ' Puts a "." after each configured position. Example: positions 2, 7 and 12 on
            ' "2100123004505" give "21.00123.00450.5". The ElseIf chain adds only one dot when two
            ' settings name the same position.
            For Counter = 1 To BarCode.Length
                Test1 = Test1 & BarCode.Chars(Counter - 1)
                If Counter = Val(POSFlag) And Val(POSFlag) > 0 Then
                    Test1 = Test1 & "."
                Else
                    If Counter = Val(PosCode) And Val(PosCode) > 0 Then
                        Test1 = Test1 & "."
                    Else
                        If Counter = Val(TotalPriceCategory) And Val(TotalPriceCategory) > 0 Then
                            Test1 = Test1 & "."
                        Else
                            If Counter = Val(Weight) And Val(Weight) > 0 Then
                                Test1 = Test1 & "."
                            Else
                                If Counter = Val(CheckDigit) And Val(CheckDigit) > 0 Then
                                    Test1 = Test1 & "."
                                Else

                                End If
                            End If
                        End If
                    End If
                End If
            Next Counter

            ' Reset so a label without a price field does not keep the previous scan's value.
            TotalPriceCategoryValue = 0

            Dim sep As Char() = {"."c}
            Dim files As String() = Test1.Split(sep)
            If Val(POSFlag) > 0 AndAlso files.Length > 1 Then
                ' With a flag position set, the text before the first dot is dropped, so the
                ' example becomes 00123, 00450 and 5. Values are assigned by order, so when a
                ' setting is 0 the later fields move into the earlier slots.
                files = Test1.Substring(Test1.IndexOf("."c) + 1).Split(sep)
            End If
            If files.Length > 0 Then
                PosCodeValue = files(0)
            End If
            If files.Length > 1 Then
                TotalPriceCategoryValue = files(1)
            End If
            If files.Length > 2 Then
                WeightValue = files(2)
            End If
            If files.Length > 3 Then
                CheckDigitValue = files(3)
            End If
            ' The item code is used as cut, leading zeros included, so "00123" only matches an
            ' ItemID stored that way.
            ItemNo.Text = PosCodeValue
            Dim Test11 As String = ""

            ' Only these two culture names pick a name column; any other leaves Test11 empty and
            ' the code is treated as not found.
            If currentLanguage = "ar-Sa" Then
                Test11 = Clsmain.GetEnter4("Items", "ItemName", "ItemID", ItemNo.Text)
            ElseIf currentLanguage = "en-Us" Then
                Test11 = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", ItemNo.Text)
            End If


            If Test11 = "" Then
                PlayBackgroundSoundFile()
            Else
                ShowAllItems(ItemNo.Text, 0)
                ' Overwrites the pre-tax price from ShowAllItems with the price for the item's
                ' MDCodeUnit, rounded to 3 and then 2 places; PriceWithTax keeps the view's value.
                Dim OrigPrice As Double = Math.Round(Val(Clsmain.PricsItems(ItemNo.Text, Clsmain.GetEnter4("Items", "MDCodeUnit", "ItemID", ItemNo.Text), BranchID, 0)), 3)
                PriceNotTax.Text = Clsmain.GetDis(Math.Round(Val(OrigPrice), 2))
            End If


        Catch ex As Exception
            ' Any failure while splitting or looking up ends in the cleared form and the not-found
            ' sound.
            PlayBackgroundSoundFile()
        End Try


    End Sub

    Sub ShowItems()


        ' Blank input does nothing, so the previous item stays on screen.
        If TxtBarcodeNo.Text.Trim <> "" Then

            Dim Test As String = ""

            If currentLanguage = "ar-Sa" Then
                Test = Clsmain.GetEnter4("Items", "ItemName", "ItemID", TxtBarcodeNo.Text)
            ElseIf currentLanguage = "en-Us" Then
                Test = Clsmain.GetEnter4("Items", "ItemNameEng", "ItemID", TxtBarcodeNo.Text)
            End If


            ' No item has this ID, so the text is tried as a unit barcode or, when GetUnitBarcode
            ' does not return 1, as a batch number followed by scale-label parsing.
            If Test = "" Then
                If Clsmain.GetUnitBarcode(TxtBarcodeNo.Text) = 1 Then
                    If ShowAllItems(TxtBarcodeNo.Text, 1) Then
                        PlayBackgroundSoundFile()
                    End If
                Else
                    If ShowAllItems(TxtBarcodeNo.Text, 2) Then
                        GetItemWeight(TxtBarcodeNo.Text)
                    End If

                End If
            Else
                If ShowAllItems(TxtBarcodeNo.Text, 0) Then
                    PlayBackgroundSoundFile()
                End If
            End If
            ' The picture is refreshed after every non-blank lookup, found or not.
            SHOWPHOTOITEMS()
        End If

    End Sub
    ''' <summary>
    ''' Returns False when a row was found or when the query throws, which is reported, and True
    ''' otherwise. TyB "0", "1" and "2" search by ItemID, UnitBarcode and
    ''' BatchNo. Callers pass integers, which convert to these strings.
    ''' </summary>
    Function ShowAllItems(ItemNoR As String, TyB As String) As Boolean
        Try
            ShowAllItems = True
            Dim COLNAME As String = ""
            Dim COLNAME2 As String = ""
            Dim COLNAMEUNIT As String = ""

            ' Column names follow the UI language; with any other language they stay empty.
            If currentLanguage = "ar-Sa" Then
                COLNAME = "ItemName"
                COLNAME2 = "Groups"
                COLNAMEUNIT = "Units"
            ElseIf currentLanguage = "en-Us" Then
                COLNAME = "ItemNameEng"
                COLNAME2 = "GroupsEng"
                COLNAMEUNIT = "UnitsEng"
            End If
            Using MyConnection As New SqlConnection
            MyConnection.ConnectionString = SqlConstring
            Dim MyCommand As New SqlCommand
            MyCommand.Connection = MyConnection
            MyConnection.Open()
            If TyB = "0" Then
                MyCommand.CommandText = "SELECT ItemID," & COLNAME & " as ItemName,PriceSales," & COLNAME2 & " as Groups," & COLNAMEUNIT & " as Units,AmountVan,BatchNo FROM ViewIndexOfItems WHERE  ItemID=@ItemNoR and BranchID=@BranchID"
            ElseIf TyB = "1" Then
                MyCommand.CommandText = "SELECT ItemID," & COLNAME & " as ItemName,PriceSales," & COLNAME2 & " as Groups," & COLNAMEUNIT & " as Units,AmountVan,BatchNo FROM ViewIndexOfItems WHERE  UnitBarcode=@ItemNoR and BranchID=@BranchID"
            ElseIf TyB = "2" Then
                MyCommand.CommandText = "SELECT ItemID," & COLNAME & " as ItemName,PriceSales," & COLNAME2 & " as Groups," & COLNAMEUNIT & " as Units,AmountVan,BatchNo FROM ViewIndexOfItems WHERE  BatchNo=@ItemNoR and BranchID=@BranchID"
            End If
            ' The code and branch are sent as parameters, so scanned text never becomes part of
            ' the SQL.
            MyCommand.Parameters.AddWithValue("@ItemNoR", ItemNoR)
            MyCommand.Parameters.AddWithValue("@BranchID", BranchID)

            Dim MyReader As SqlDataReader = MyCommand.ExecuteReader
            ' Only the first matching row is shown.
            If MyReader.Read Then
                ItemNo.Text = MyReader("ItemID").ToString
                ItemName.Text = MyReader("ItemName").ToString
                Unit.Text = MyReader("Units").ToString
                Group.Text = MyReader("Groups").ToString
                PriceNotTax.Text = Clsmain.GetDis(Math.Round(Val(MyReader("PriceSales")), 2))
                ' Adds AmountVan as a percentage: PriceSales 100 with AmountVan 15 gives 100 + 100
                ' × 0.15 = 115.00.
                PriceWithTax.Text = Clsmain.GetDis(Math.Round((Val(MyReader("PriceSales")) + (Val(MyReader("PriceSales"))) * Val(MyReader("AmountVan") * 0.01)), 2))
                BtnBrowseItems.Visible = True
                ShowAllItems = False
            End If
            MyReader.Close()
            MyConnection.Close()
            End Using
        Catch ex As Exception
            ShowAllItems = False
            MessageBox.Show(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Shows the item's stored picture. With no item number it uses the company picture, and a
    ''' missing or NULL image or an error reaches the same fallback through the Catch.
    ''' </summary>
    Private Sub SHOWPHOTOITEMS()
        Try
            If ItemNo.Text.Trim <> "" Then
                Using MyConnection As New SqlConnection
                MyConnection.ConnectionString = SqlConstring
                Dim strSQL As String = "SELECT Images FROM Items WHERE ItemID = @ItemID"
                If MyConnection.State = ConnectionState.Open Then
                    MyConnection.Close()
                End If
                MyConnection.Open()

                Dim sqlComm As New SqlCommand(strSQL, MyConnection)
                sqlComm.Parameters.AddWithValue("@ItemID", ItemNo.Text)

                ' A NULL column fails the cast and no row gives Nothing, whose Length throws; both
                ' land in the Catch below.
                Dim bytes() As Byte = CType(sqlComm.ExecuteScalar(), Byte())

                ' A zero-length image leaves the current picture in place.
                If bytes.Length > 0 Then
                    Dim ms As New MemoryStream(bytes, True)
                    ms.Write(bytes, 0, bytes.Length)

                    Images.Image = New Bitmap(ms)
                    ms.Close()
                End If
                MyConnection.Close()
                End Using
            Else
                SHOWPHOTOCOMPANY()
            End If

        Catch ex As Exception
            SHOWPHOTOCOMPANY()
        End Try
    End Sub
    ''' <summary>
    ''' Shows the CIImage of the first CompanyInformation row, or the LogoIn resource when it is
    ''' empty or cannot be read.
    ''' </summary>
    Private Sub SHOWPHOTOCOMPANY()
        Try
            Using MyConnection As New SqlConnection
            MyConnection.ConnectionString = SqlConstring
            Dim strSQL As String = "SELECT CIImage FROM CompanyInformation"
            If MyConnection.State = ConnectionState.Open Then
                MyConnection.Close()
            End If
            MyConnection.Open()

            Dim sqlComm As New SqlCommand(strSQL, MyConnection)

            Dim bytes() As Byte = CType(sqlComm.ExecuteScalar(), Byte())

            If bytes.Length > 0 Then
                Dim ms As New MemoryStream(bytes, True)
                ms.Write(bytes, 0, bytes.Length)

                Images.Image = New Bitmap(ms)
                ms.Close()
            Else
                Images.Image = My.Resources.LogoIn
            End If
            MyConnection.Close()
            End Using

        Catch ex As Exception
            Images.Image = My.Resources.LogoIn
        End Try
    End Sub

    Private Sub TxtBarcodeNo_TextChanged(sender As Object, e As EventArgs) Handles TxtBarcodeNo.TextChanged

    End Sub

    Private Sub BtnBrowseItems_Click(sender As Object, e As EventArgs) Handles BtnBrowseItems.Click
        ' Without permission 22 the click does nothing. With it, the item editor opens in the same
        ' MDI parent on the shown item number.
        If ClsPer.HasPermission(PermissionString, 22) = True Then
            Dim frm As New BasicData.FrmItems()
            frm.MdiParent = Me.MdiParent
            frm.GetItemNo(ItemNo.Text)
            frm.Show()
        End If
    End Sub

    Private Sub TxtBarcodeNo_GotFocus(sender As Object, e As EventArgs) Handles TxtBarcodeNo.GotFocus
        Try
            ' Switches input to English whenever the code box gets focus; any error is ignored so
            ' focus handling never fails.
            Clsmain.SetKeyboardLanguage("EN")
        Catch ex As Exception
        End Try
    End Sub
End Class
