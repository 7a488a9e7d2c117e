Imports System.Management
Namespace SystemInfo
    ''' <summary>
    ''' Serial numbers of this machine's processor, motherboard and first hard disk, which tie the
    ''' licence to the machine: from WMI on Windows; elsewhere from the machine's identity files.
    ''' </summary>
    Public Class ClsSystemInfo
        ''' <summary>
        ''' Returns the trimmed value from the first WMI instance whose property is non-blank. Any
        ''' failure, including WMI being unavailable, yields "".
        ''' </summary>
        Private Function Wmi(ByVal WmiClass As String, ByVal Prop As String) As String
            Try
                Using searcher As New ManagementObjectSearcher("SELECT " & Prop & " FROM " & WmiClass)
                    For Each mo As ManagementObject In searcher.Get()
                        Dim v As Object = mo(Prop)
                        If v IsNot Nothing AndAlso v.ToString.Trim <> "" Then Return v.ToString.Trim
                    Next
                End Using
            Catch ex As Exception
            End Try
            Return ""
        End Function

        ''' <summary>
        ''' Paths are tried in order, and the first existing file with non-blank trimmed text wins.
        ''' A file that cannot be read is skipped, and "" means none qualified.
        ''' </summary>
        Private Function FileText(ParamArray Paths() As String) As String
            For Each p As String In Paths
                Try
                    If IO.File.Exists(p) Then
                        Dim s As String = IO.File.ReadAllText(p).Trim
                        If s <> "" Then Return s
                    End If
                Catch ex As Exception
                End Try
            Next
            Return ""
        End Function

        Public Function GetProcessorSerialNumber() As String
            Dim s As String = Wmi("Win32_Processor", "ProcessorId")
            ' When WMI gives nothing, the machine-id files stand in for the processor identifier.
            If s = "" Then s = FileText("/etc/machine-id", "/var/lib/dbus/machine-id")
            Return s
        End Function

        Public Function GetMotherboardSerialNumber() As String
            Dim s As String = Wmi("Win32_BaseBoard", "SerialNumber")
            ' The board serial is tried first, then the product UUID, then the board name.
            If s = "" Then s = FileText("/sys/class/dmi/id/board_serial", "/sys/class/dmi/id/product_uuid", "/sys/class/dmi/id/board_name")
            Return s
        End Function

        Public Function GetHardDiskSerialNumber() As String
            Dim s As String = Wmi("Win32_PhysicalMedia", "SerialNumber")
            ' The sda, vda and nvme0n1 device serial files are tried in that order, and the first
            ' non-blank one is used.
            If s = "" Then s = FileText("/sys/block/sda/device/serial", "/sys/block/vda/serial", "/sys/block/nvme0n1/device/serial")
            Return s
        End Function
    End Class
End Namespace
