' Loads a saved return invoice, the one with FrmValue 26, into this form and shows it. On Load the
' form fills the unit and warehouse lists in the current language, sets up autocomplete and reads
' the system settings. On Shown it reads the user's permission string and fills the invoice list.
' It then opens either the document number that GetTypeAddj stored in DocNoR or the last record.
' GetInvoiceShow loads the header, the grid and the permissions, then the record count, and only
' after that lets ArchiveFiles disable the editing buttons.
Imports System.Data.SqlClient
Partial Public Class FrmReturnOrderComplex
    Inherits System.Windows.Forms.Form

    Private Sub FrmReturnOrderComplex_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LblBrCode.Text = BranchCodeNo
        ' Only the exact strings "ar-Sa" and "en-Us" match, so any other language leaves both
        ' combo boxes empty and skips the mirroring.
        If currentLanguage = "ar-Sa" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MName", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaName", "BWCode", "BWType", 1, CmbWare)
        ElseIf currentLanguage = "en-Us" Then
            Clsmain.FILLCOMBOBOX4("ViewUnitItems", "MNameEng", "MDCode", CmbUnitD)
            Clsmain.FILLCOMBOBOX6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", "BWType", 1, CmbWare)
            ' Mirroring runs only for English, flipping a layout that was built right-to-left.
            flipflop()
        End If
        Clsmain.SetAutoCompleteT(CmbItemNo, CmbItemName, "5", BranchID)
        ' This is only a default, which LoadDispayInvoices replaces with the stored PayType.
        CmbTypeInvoice.SelectedIndex = 1
        GetSetting()
    End Sub
    Public Sub GetSetting()
        Dim CnnMain5 As New SqlConnection
        CnnMain5.ConnectionString = SqlConstring
        Dim CmdMain5 As New SqlCommand
        CmdMain5.Connection = CnnMain5
        CnnMain5.Open()
        CmdMain5.CommandText = "SELECT * FROM  SettingSystem"
        Dim DR5 As SqlDataReader
        DR5 = CmdMain5.ExecuteReader

        ' Only the first settings row is read, and if the table is empty CalnderID and
        ' ChangeUserNo keep their earlier values.
        If DR5.Read = True Then
            CalnderID = Val(DR5("TypeCalendarNo"))
            ChangeUserNo = DR5("ChangeUserDoc")
        Else
        End If
        CmdMain5.Dispose()
        DR5.Close()
        CnnMain5.Close()
    End Sub
    Public Sub flipflop()
        ' Only controls placed directly on a TabPage, and the direct children of Panels on it, are
        ' moved; all other controls keep their positions.
        For Each C As Control In Controls
            Dim j = C
            j = Nothing
            For Each c2 As Control In C.Controls
                If TypeOf (c2) Is TabPage Then
                    For Each C3 As Control In c2.Controls
                        Dim f = C3
                        ' New Left is the parent width minus the control's right edge; for
                        ' example, with a page width of 800 and Left 50, Width 100, the new Left
                        ' is 650.
                        f.Location = New Point(Val(c2.Width - (C3.Left + C3.Width)), C3.Top)
                        f = Nothing
                        If TypeOf (C3) Is Panel Then
                            For Each C4 As Control In C3.Controls
                                Dim F2 = C4
                                F2.Location = New Point(Val(C3.Width - (C4.Left + C4.Width)), C4.Top)
                                F2 = Nothing
                            Next
                        End If
                    Next
                End If
            Next
        Next
        DGVINVOICE.RightToLeft = Windows.Forms.RightToLeft.No
    End Sub
    Private Sub FrmReturnOrderComplex_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' An enabled Save button is read as unsaved work, so the user must confirm before the form
        ' closes.
        If BtnSave.Enabled = True Then
            Dim CloseQ As String = MessageBox.Show(Clsmain.GetMsg("CloseFormN"), Clsmain.GetMsg("HeaderRepN"), MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                               MessageBoxDefaultButton.Button2, MessageBoxOptions.RightAlign)
            ' Button2 (No) is the default, and any answer other than Yes cancels the close.
            If CloseQ = vbYes Then
            Else
                e.Cancel = True
            End If
        End If
    End Sub
    Private Sub FrmReturnOrderComplex_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The permission string must be read here, before the invoice list is filled, because both
        ' that fill and SetThisFormPermissions use it.
        PermissionString = Clsmain.GetEnter6("UserDataPermission", "PermssisonString", "UserID", UserLoginID, "BranchID", BranchID)
        BTNENABLEDTRUE()
        Clsmain.FILLCOMBOBOXUSER8("AllInvoices", "InvoiceID", "InvoiceCode", "BranchID", BranchID, "FrmValue", "26", LisNo, DocNoR, PermissionString)
        If DocNoR.ToString <> "" Then
            LisNo.Text = DocNoR
            TxtID.Text = LisNo.SelectedValue
            ' The requested document opens only if its number matched an entry in the list that
            ' has a value; otherwise a message appears and the last record is shown.
            If LisNo.Text.ToString = DocNoR.ToString And TxtID.Text <> "" Then
                GetInvoiceShow()
            Else
                MessageBox.Show(Clsmain.GetMsg("NotShowInvoie"), Clsmain.GetMsg("HeaderRepN"))
                BTNLASTRECORD()
            End If
        Else
            BTNLASTRECORD()
        End If
        ' DocNoR is cleared so that a later Shown event does not reopen the same document.
        DocNoR = ""
    End Sub

    Public Sub GetInvoiceShow()
        ' Any other error while loading is swallowed, which leaves the form partly filled.
        Try

            ' The selected value becomes the InvoiceCode parameter in LoadDispayInvoices.
            TxtID.Text = LisNo.SelectedValue
            LoadDispayInvoices()
            RecordCount()
            ArchiveFiles()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub ArchiveFiles()
        ' Because this runs after permissions are applied, it overrides buttons that those
        ' permissions had just enabled.
        If FYear = True Then
            BtnUndo.Enabled = False
            BtnSave.Enabled = False
            BtnNew.Enabled = False
            BtnEdit.Enabled = False
            BtnDelete.Enabled = False
        End If
    End Sub

    Private Sub SetThisFormPermissions()
        BtnNew.Enabled = ClsPer.HasPermission(PermissionString, 514)
        BtnEdit.Enabled = ClsPer.HasPermission(PermissionString, 515)
        BtnDelete.Enabled = ClsPer.HasPermission(PermissionString, 516)
        BtnPrint.Enabled = ClsPer.HasPermission(PermissionString, 517)
        BtnFind.Enabled = ClsPer.HasPermission(PermissionString, 509)
    End Sub
    Public Function GetTypeAddj(Addj As String, DocNo As String)
        ' Stores the document number for the Shown handler to open, so it must be called before
        ' the form is shown.
        DocNoR = DocNo
    End Function
    Private Sub LoadDispayInvoices()
        Dim CnnMainSt As New SqlConnection
        Try
            Dim STOCK As String = ""
            CnnMainSt.ConnectionString = SqlConstring
            CnnMainSt.Open()
            Dim CmSt As New SqlCommand
            CmSt.Connection = CnnMainSt
            Dim I As Int16 = 0
            ' If no row matches, the header fields keep their old values, but the grid is still
            ' filled and the permissions are still applied.
            CmSt.CommandText = "Select * from AllInvoices where BranchID=@BranchID and FinancialID=@FinancialID and FrmValue=26 and InvoiceCode=@InvoiceCode"
            CmSt.Parameters.AddWithValue("@BranchID", BranchID)
            CmSt.Parameters.AddWithValue("@FinancialID", FinancialID)
            CmSt.Parameters.AddWithValue("@InvoiceCode", TxtID.Text)
            Dim dR As SqlDataReader
            dR = CmSt.ExecuteReader
            If dR.Read Then
                TxtID.Text = dR("InvoiceCode").ToString
                TxtInvoiceNo.Text = dR("InvoiceID").ToString
                CmbTypeInvoice.SelectedIndex = dR("PayType").ToString
                DTInvoice.Text = dR("DateGr").ToString
                TxtNote.Text = dR("Note").ToString
                TxtTime.Text = dR("TimeIN").ToString
                ' Val turns an empty or non-numeric order number into 0.
                TxtQutNo.Text = Val(dR("OrderPurchase").ToString)
                UserOldNo = dR("UserID").ToString
            End If
            dR.Close()
            FillGridAdju()
            SetThisFormPermissions()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        Finally
            ' The connection is closed even when loading fails.
            CnnMainSt.Close()
        End Try
    End Sub

End Class
