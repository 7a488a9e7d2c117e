' Prepares an order production form: on load it fills combo boxes from Arabic or English name
' columns depending on the current language, reads system settings to set price decimals on grid
' columns, and loads the branch's cost centers. For English only, it mirrors control positions
' inside tab pages. On closing, it asks for confirmation while the save button is still enabled.
Imports System.Data.SqlClient
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Resources
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.StartPanel

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


Partial Public Class FrmOrderProductionSort
    Inherits System.Windows.Forms.Form

    Private Sub FrmOrderProductionSort_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LblBrCode.Text = BranchCodeNo
        ' The language strings are compared exactly, so any other value fills none of these three
        ' combo boxes and skips flipflop.
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 1, CmbWare)


            Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCName", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 1, CmbNameProvider)


        ElseIf currentLanguage = "en-Us" Then

            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 1, CmbWare)

            Clsmain.FILLCOMBOBOX8("ProviderCustomers", "PCNameEng", "ProviderCustomerID", "BranchID", BranchID, "FrmValueCust", 1, CmbNameProvider)


            flipflop()

        End If


        ' Runs after the language branch, so it applies in every language.
        Clsmain.SetAutoCompleteT(CmbItemNo, CmbItemName, 4, BranchID)
        GetSetting()
        FillComboBoxes()

    End Sub


    'get setting user_dtat_Option and active options
    Sub GetSetting()
        Dim Con As New SqlConnection
        Con.ConnectionString = SqlConstring

        Dim cmd As New SqlCommand
        cmd.Connection = Con

        Dim Resultat As SqlDataReader = Nothing
        Try
        Con.Open()
        ' Only the first row is read; if the table is empty the globals keep their earlier values
        ' and the grids are still formatted with the previous Price3D.
        cmd.CommandText = "SELECT * FROM  SettingSystem"
        Resultat = cmd.ExecuteReader()
        If Resultat.Read Then
            CalnderID = Val(Resultat.Item("TypeCalendarNo"))
            PostDayNo = Val(Resultat.Item("DayNoEditInvoice").ToString)
            ChangeUserNo = Resultat.Item("ChangeUserDoc")
            UpdatePr = Resultat.Item("UpdatePirce")
            SelectCostCenterID = Resultat.Item("ChCostCenter")
            Price3 = Resultat.Item("PriceDeci")
            ' The decimal count is the length of PriceDeci minus two; for example, a value of
            ' "0.000" has length 5, giving 3 and the format "N3".
            Price3D = Val(Len(Price3)) - 2
        End If
        Finally
            cmd.Dispose()
            If Resultat IsNot Nothing Then Resultat.Close()
            Con.Close()
        End Try

        Dim num As String = "N" & Price3D.ToString
        Dim nums As String = "N" & Price3D.ToString

        ' This column uses num, while the other grids use nums, which is built the same way.
        DGVINVOICE.Columns("Price").DefaultCellStyle.Format = num
        DGVINVOICER.Columns("PriceR").DefaultCellStyle.Format = nums
        DGVINVOICER.Columns("TotalDetailsR").DefaultCellStyle.Format = nums
        DGVINVOICER.Columns("OtherPriceR").DefaultCellStyle.Format = nums

        DGVINVOICEC.Columns("TotalDetailsC").DefaultCellStyle.Format = nums
        DGVINVOICEC.Columns("DiscountDetailsC").DefaultCellStyle.Format = nums
        DGVINVOICEC.Columns("OtherPriceC").DefaultCellStyle.Format = nums
        DGVINVOICEC.Columns("NetDetailsC").DefaultCellStyle.Format = nums

    End Sub

    Sub FillComboBoxes()
        Dim sql As String
        Dim ds As New DataSet

        ' Cost centers are the MainData rows with MFrmValue 5 for the current branch.
        sql = "SELECT MDCode,MName,MNameEng FROM MainData where MFrmValue=5 and MBranchID=" & BranchID & ""
        Clsmain.filldataset(CmbCostCenter, ds, sql, 2)
        ' Setting the value to 0 selects the item whose value is 0, if the list contains one.
        CmbCostCenter.SelectedValue = 0

    End Sub

    Sub flipflop()
        For Each octl As Control In Me.Controls
            With octl
            End With
            ' Only two levels are mirrored: the controls directly on TabPages inside top-level
            ' controls, and the children of Panels on those pages.
            For Each ictl As Control In octl.Controls
                If TypeOf ictl Is TabPage Then
                    For Each intctl As Control In ictl.Controls
                        With intctl
                            ' The new left is width minus right edge; for example, in an 800-wide
                            ' page a control at left 100 and width 200 moves to 500.
                            .Location = New Point(Val(ictl.Width - (intctl.Left + intctl.Width)), intctl.Top)
                        End With
                        If TypeOf intctl Is Panel Then
                            For Each pnlctl As Control In intctl.Controls
                                With pnlctl
                                    .Location = New Point(Val(intctl.Width - (pnlctl.Left + pnlctl.Width)), pnlctl.Top)
                                End With
                            Next
                        End If
                    Next
                End If
            Next
        Next
        ' This grid is kept left-to-right after the mirroring.
        DGVINVOICE.RightToLeft = RightToLeft.No
    End Sub

    Private Sub FrmOrderProductionSort_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' The prompt appears only while saving is still possible, and No is the default button.
        If BtnSave.Enabled = True Then
            Dim Msgs As String = MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
            If Msgs = vbYes Then
            Else
                ' Any answer other than Yes cancels the close and keeps the form open.
                e.Cancel = True
            End If
        End If
    End Sub

End Class
