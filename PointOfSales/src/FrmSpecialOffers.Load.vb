' Prepares the special-offers form on load by filling lookup combos, applying system settings and
' adding autocomplete. The language setting chooses the Arabic or English name columns, and
' English also mirrors the layout horizontally. GetSetting reads the settings row and uses the
' price-decimals value to set the number format of the invoice grid's money columns.
Imports PointOfSales.Classes.ClsClasses
Imports System.Data.SqlClient
Partial Public Class FrmSpecialOffers
    Inherits System.Windows.Forms.Form

    Private Sub FrmSpecialOffers_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LblBrCode.Text = BranchCodeNo
        ' The match is exact, so any other language value leaves both combos unfilled and skips
        ' the mirroring.
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 1, CmbWare)
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 1, CmbWare)
            flipflop()
        End If
        '======================================
        GetSetting()
        Clsmain.SetAutoComplete(CmbItemNo, CmbItemName, BranchID)
        Clsmain.SetAutoComplete(CmbItemSpNo, CmbItemSpName, BranchID)
        '' END LOAD 
        CmbTypeInvoice.SelectedIndex = 0
    End Sub
    Sub GetSetting()
        Using SqlConn As New SqlClient.SqlConnection(SqlConstring)
            SqlConn.Open()
            Using cmd As New SqlClient.SqlCommand("SELECT * FROM SettingSystem", SqlConn)
                Using REaderSales As SqlClient.SqlDataReader = cmd.ExecuteReader()
                    ' Only the first settings row is used. If there is no row, the shared values
                    ' keep whatever they held before.
                    If (REaderSales.Read()) Then
                        CalnderID = Val(REaderSales("TypeCalendarNo").ToString)
                        PriceSalesman = REaderSales("SalesmanPrice").ToString
                        ChangeUserNo = REaderSales("ChangeUserDoc").ToString
                        '====================================================================
                        Price3 = REaderSales("PriceDeci").ToString
                        ' The decimal count is the string's length minus two. For example, "0.000"
                        ' has length 5, which gives 3 and the format "N3".
                        Price3D = Val(Len(Price3)) - 2
                    End If
                End Using
            End Using
        End Using
        '==========================================================================================
        DGVINVOICE.Columns("Price").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns("DiscountDetails").DefaultCellStyle.Format = "N" & Price3D
        DGVINVOICE.Columns("NetDetails").DefaultCellStyle.Format = "N" & Price3D
    End Sub
    Sub flipflop()
        ' Only controls placed directly inside top-level panels are moved. Controls in nested
        ' containers keep their positions.
        For Each C As Control In Me.Controls
            With C
                If TypeOf C Is Panel Then
                    For Each g As Control In C.Controls
                        With g
                            ' Mirrors the control's position: with a panel width of 400, a control
                            ' at left 10 with width 100 moves to 290.
                            .Location = New Point(Val(C.Width - (g.Left + g.Width)), g.Top)
                        End With
                    Next
                End If
            End With
        Next
    End Sub
End Class
