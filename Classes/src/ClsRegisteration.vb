' Checks and records this program's activation on the current machine. GetInformationSystem reads
' stored values through ClsClasses. It encrypts the processor and motherboard serials together
' with TYP and the stored key, invoice number and date, then compares the result with the stored
' check value to set Tocken and Demo. SetInformationDemo advances an encrypted use counter while
' no key is stored, and GetCountDemo reports how many uses remain out of 100. PostRegisteration
' activates online and stores the values that GetInformationSystem later verifies, so both methods
' must build the check string the same way.
Imports System.Data.SqlClient
Imports System.Environment
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Web.UI.WebControls
Imports System.Drawing.Printing
Imports System.Management
Imports System.Security.AccessControl
Public Class ClsRegisteration
    Dim SysInformation As SystemInfo.ClsSystemInfo = New SystemInfo.ClsSystemInfo
    Dim Clsmain As New ClsClasses
    ''' <summary>
    ''' These strings name stored values. ApplicationDemo is the section for most of them and also
    ''' names the encrypted counter. ApplicationDemo1 names a separate section holding the Active
    ''' marker.
    ''' </summary>
    Dim KeySTr As String = "KeyInNor"
    Dim KeySTrSC As String = "KeyInNorSC"
    Dim ApplicationDemo As String = "INNorVD"
    Dim ApplicationDemo1 As String = "WindowSys32"
    Dim DateIn As String = "DateInvoice"
    Dim NumberIn As String = "InvoiceNo"

    ''' <summary>
    ''' Active is only written as-is and compared for equality with the stored value.
    ''' </summary>
    Dim Active As String = "0X000000(1)"
    ''' <summary>
    ''' TYP is part of every check string, so changing it makes every stored check value fail to
    ''' match.
    ''' </summary>
    Dim TYP As String = "INVACCNOR"


    Dim ASH As String = ""
    Dim ASC As String = ""
    ''' <summary>
    ''' CPU and MAT are refreshed before each check and then sent by PostRegisteration. HAD is read
    ''' but is not part of the check string.
    ''' </summary>
    Public CPU As String = ""
    Public MAT As String = ""
    Public HAD As String = ""
    Public InKeyNo As String = ""
    Public InDate As String = ""
    Public InNo As String = ""
    Public Tocken As Boolean = False
    ''' <summary>
    ''' Demo is 1 when the check matches, 0 while unactivated, and 2 once the counter has reached
    ''' 100.
    ''' </summary>
    Public Demo As Integer = 0
    Public Sub GetInformationSystem()
        Try
            ASC = Clsmain.GetRegValueDemo(ApplicationDemo, KeySTrSC)
            InKeyNo = Clsmain.GetRegValueDemo(ApplicationDemo, KeySTr)
            InNo = Clsmain.GetRegValueDemo(ApplicationDemo, NumberIn)
            InDate = Clsmain.GetRegValueDemo(ApplicationDemo, DateIn)
            CPU = SysInformation.GetProcessorSerialNumber()
            MAT = SysInformation.GetMotherboardSerialNumber()
            HAD = SysInformation.GetHardDiskSerialNumber()

            ' The concatenation order must match CreateInformationSystem, or a correctly activated
            ' machine will not match.
            ASH = ClsEncr_Descr.Encrypt(CPU + MAT + TYP + InKeyNo + InNo + InDate)
            If ASH = ASC Then
                Tocken = True
                Demo = 1
            Else
                ' On a mismatch, the stored key, number and date are cleared from the public
                ' fields so callers do not show them.
                Demo = 0
                InNo = ""
                InDate = ""
                InKeyNo = ""
                ' The counter is decrypted and compared with 100. From then on, the Active marker
                ' is written under ApplicationDemo1.
                If ClsEncr_Descr.Decrypt(Clsmain.GetRegValueDemo(ApplicationDemo, ApplicationDemo)) >= 100 Then
                    Clsmain.SetCommCurrentUserVarDemo(ApplicationDemo1.ToString, ApplicationDemo1, Active)
                    Demo = 2
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds the check string from the given key, invoice number and date plus this machine's
    ''' current serials, for PostRegisteration to store under KeySTrSC.
    ''' </summary>
    Public Function CreateInformationSystem(KeyNo As String, InvNo As String, InDate As String)
        CPU = SysInformation.GetProcessorSerialNumber()
        MAT = SysInformation.GetMotherboardSerialNumber()
        HAD = SysInformation.GetHardDiskSerialNumber()
        Dim ASC As String = ClsEncr_Descr.Encrypt(CPU + MAT + TYP + KeyNo + InvNo + InDate)
        Return ASC
    End Function
    ''' <summary>
    ''' If the Active marker is present, the counter is set to 100. While no key is stored, the
    ''' counter starts at 1 and then grows by one per call, for example from 5 to 6. The key and
    ''' check values are also blanked.
    ''' </summary>
    Public Sub SetInformationDemo()
        If Clsmain.GetRegValueDemo(ApplicationDemo1, ApplicationDemo1) = Active Then
            Clsmain.SetCommCurrentUserVarDemo(ApplicationDemo.ToString, ApplicationDemo, ClsEncr_Descr.Encrypt(100))
        End If
        If Clsmain.GetRegValueDemo(ApplicationDemo, KeySTr) = "" Then
            If Clsmain.GetRegValueDemo(ApplicationDemo, ApplicationDemo) = "" Then
                Clsmain.SetCommCurrentUserVarDemo(ApplicationDemo.ToString, ApplicationDemo, ClsEncr_Descr.Encrypt(1))
            Else
                Clsmain.SetCommCurrentUserVarDemo(ApplicationDemo.ToString, ApplicationDemo, ClsEncr_Descr.Encrypt(ClsEncr_Descr.Decrypt(Clsmain.GetRegValueDemo(ApplicationDemo, ApplicationDemo)) + 1))

            End If

            Clsmain.SetCommCurrentUserVarDemo(ApplicationDemo.ToString, KeySTr, "")
            Clsmain.SetCommCurrentUserVarDemo(ApplicationDemo.ToString, KeySTrSC, "")
        End If
    End Sub
    Public Function GetCountDemo()
        ' The remaining count is 100 minus the decrypted counter. A counter of 37 appends 63 to
        ' the message.
        Return Clsmain.GetMsg("DemoNoN") & " " & 100 - ClsEncr_Descr.Decrypt(Clsmain.GetRegValueDemo(ApplicationDemo, ApplicationDemo))

    End Function

    ''' <summary>
    ''' Returns "Ok", "EKey", "EPass" or "NoInt" according to the branch taken, and shows a matching
    ''' message for each outcome.
    ''' </summary>
    Public Function PostRegisteration(KeyNo As String, InvNo As String, InDate As String, InVer As String, InProgName As String)

        If Clsmain.ConnectToInternet() Then

            Dim Uriact As String = Clsmain.GETAPIACTIVATION(KeyNo, InDate, InvNo, 1)
            ' Service replies are compared including their surrounding double quote characters, so
            ' only a reply of "1" in quotes counts as success.
            If Uriact = Chr(34) + "1" + Chr(34) Then
                Dim RandStr As String = Clsmain.RandProduct()
                ' Sends the company name, activation data, machine serials, computer name,
                ' logged-in user, the random code, and counts of items, several invoice and
                ' voucher kinds, and journal moves. The call succeeds only on a quoted True.
                If Clsmain.GETAPISENDACTIVATION(Clsmain.GetEnter2("CompanyInformation", "CINameArb"), InvNo, InDate, KeyNo, InVer, InProgName, CPU, MAT, My.Computer.Name, ModClasses.UserLoginID, RandStr, "D", Clsmain.MaxAccount("Select Count(*) from Items"), Clsmain.MaxAccount("Select Count(*) from AllInvoices where FrmValue=9"), Clsmain.MaxAccount("Select Count(*) from AllInvoices where FrmValue=12"), Clsmain.MaxAccount("Select Count(*) from AllVouchers where FrmValueVoucher=0"), Clsmain.MaxAccount("Select Count(*) from AllVouchers where FrmValueVoucher=1"), Clsmain.MaxAccount("Select Count(*) from MoveGaid"), 1) = Chr(34) + "True" + Chr(34) Then
                    Dim str As String = ""
                    str = InputBox("الرجاء ادخال الرقم السري التشغيلي.. ؟", "تفعيل النظام")
                    ' Activation continues only when the typed text equals the random code
                    ' generated for this attempt.
                    If str = RandStr Then
                        If Clsmain.GETAPIUPDATEACTIVATION(RandStr, CPU, MAT, KeyNo, InDate, InvNo, 1) = Chr(34) + "1" + Chr(34) Then
                            MessageBox.Show(Clsmain.GetMsg("ActivedN"), Clsmain.GetMsg("HeaderRepN"))
                            ' These writes store exactly the inputs that GetInformationSystem
                            ' later reads back. The next check then rebuilds the same string and
                            ' sets Demo to 1.
                            Clsmain.SetCommCurrentUserVarDemo(ApplicationDemo, KeySTrSC, CreateInformationSystem(KeyNo, InvNo, InDate))
                            Clsmain.SetCommCurrentUserVarDemo(ApplicationDemo, KeySTr, KeyNo)
                            Clsmain.SetCommCurrentUserVarDemo(ApplicationDemo, DateIn, InDate)
                            Clsmain.SetCommCurrentUserVarDemo(ApplicationDemo, NumberIn, InvNo)
                            Clsmain.SetCommCurrentUserVarDemo(ApplicationDemo1.ToString, ApplicationDemo1, Active)
                            Clsmain.SaveSettingKeyNo("1")
                            Return "Ok"
                        Else
                            MessageBox.Show(Clsmain.GetMsg("EnterKeyN"), Clsmain.GetMsg("HeaderRepN"))
                            Return "EKey"
                        End If
                    Else
                        MessageBox.Show(Clsmain.GetMsg("PassEnterKeyN"), Clsmain.GetMsg("HeaderRepN"))
                        Return "EPass"
                    End If
                End If
            ElseIf Uriact = Chr(34) + "0" + Chr(34) Then
                MessageBox.Show(Clsmain.GetMsg("EnterKeyN"), Clsmain.GetMsg("HeaderRepN"))
                Return "EKey"
            End If
        Else
            MessageBox.Show(Clsmain.GetMsg("InterntNotfoundN"), Clsmain.GetMsg("HeaderRepN"))
            Return "NoInt"
        End If

    End Function


End Class
