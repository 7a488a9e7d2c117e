' Stand-in for the fingerprint reader SDK (namespace DPUruNet), used by FilesManager (FrmIdentificationIn) to take
' a user's fingerprint. The finger on the reader is a local file, named by the environment variable FINGERPRINT_SCAN,
' else fingerprint-scan.txt in the current folder or the program's folder: its bytes are the captured image (Fid),
' and the fingerprint's template (Fmd) is their SHA-256. Without that file no reader is attached (GetReaders is
' empty).
Imports System.IO

Public Class Constants
    Public Enum ResultCode
        DP_SUCCESS = 0
        DP_DEVICE_FAILURE = 96075786
        DP_NO_DATA = 96075787
    End Enum
    Public Enum CapturePriority
        DP_PRIORITY_COOPERATIVE = 2
        DP_PRIORITY_EXCLUSIVE = 4
    End Enum
    Public Enum CaptureProcessing
        DP_IMG_PROC_DEFAULT = 0
    End Enum
    Public Enum CaptureQuality
        DP_QUALITY_GOOD = 0
        DP_QUALITY_NO_FINGER = 2
    End Enum
    Public Class Formats
        Public Enum Fid
            ANSI = 1
            ISO = 2
        End Enum
        Public Enum Fmd
            ANSI = 1
            ISO = 2
        End Enum
    End Class
End Class

''' <summary>A captured fingerprint image.</summary>
Public Class Fid
    Public ReadOnly Property Bytes As Byte()
    Public Sub New(ByVal Bytes As Byte())
        Me.Bytes = Bytes
    End Sub
End Class

''' <summary>A fingerprint's template, what is kept to compare with.</summary>
Public Class Fmd
    Public ReadOnly Property Bytes As Byte()
    Public ReadOnly Property Format As Constants.Formats.Fmd
    Public Sub New(ByVal Bytes As Byte(), ByVal Format As Constants.Formats.Fmd)
        Me.Bytes = Bytes
        Me.Format = Format
    End Sub
End Class

Public Class CaptureResult
    Public Property ResultCode As Constants.ResultCode
    Public Property Quality As Constants.CaptureQuality
    Public Property Data As Fid
End Class

Public Class DataResult(Of T)
    Public Property ResultCode As Constants.ResultCode
    Public Property Data As T
End Class

Public Class Reader
    Implements IDisposable

    Private opened As Boolean

    Friend Shared Function ScanFile() As String
        Dim named As String = Environment.GetEnvironmentVariable("FINGERPRINT_SCAN")
        If Not String.IsNullOrEmpty(named) Then Return named
        If File.Exists("fingerprint-scan.txt") Then Return "fingerprint-scan.txt"
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "fingerprint-scan.txt")
    End Function

    Public Function Open(ByVal Priority As Constants.CapturePriority) As Constants.ResultCode
        opened = File.Exists(ScanFile())
        Return If(opened, Constants.ResultCode.DP_SUCCESS, Constants.ResultCode.DP_DEVICE_FAILURE)
    End Function

    ''' <summary>Takes the finger on the reader: the scan file's bytes, or no finger when it is empty.</summary>
    Public Function Capture(ByVal Format As Constants.Formats.Fid, ByVal Processing As Constants.CaptureProcessing, ByVal Timeout As Integer, ByVal Resolution As Integer) As CaptureResult
        If Not opened OrElse Not File.Exists(ScanFile()) Then Return New CaptureResult With {.ResultCode = Constants.ResultCode.DP_DEVICE_FAILURE}
        Dim image As Byte() = File.ReadAllBytes(ScanFile())
        If image.Length = 0 Then Return New CaptureResult With {.ResultCode = Constants.ResultCode.DP_SUCCESS, .Quality = Constants.CaptureQuality.DP_QUALITY_NO_FINGER}
        Return New CaptureResult With {.ResultCode = Constants.ResultCode.DP_SUCCESS, .Quality = Constants.CaptureQuality.DP_QUALITY_GOOD, .Data = New Fid(image)}
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        opened = False
    End Sub
End Class

Public Class ReaderCollection
    Inherits List(Of Reader)

    ''' <summary>The readers attached: one while the scan file exists.</summary>
    Public Shared Function GetReaders() As ReaderCollection
        Dim readers As New ReaderCollection
        If File.Exists(Reader.ScanFile()) Then readers.Add(New Reader)
        Return readers
    End Function
End Class

Public Class FeatureExtraction
    Public Shared Function CreateFmdFromFid(ByVal Fid As Fid, ByVal Format As Constants.Formats.Fmd) As DataResult(Of Fmd)
        If Fid Is Nothing OrElse Fid.Bytes Is Nothing OrElse Fid.Bytes.Length = 0 Then Return New DataResult(Of Fmd) With {.ResultCode = Constants.ResultCode.DP_NO_DATA}
        Using sha As Security.Cryptography.SHA256 = Security.Cryptography.SHA256.Create()
            Return New DataResult(Of Fmd) With {.ResultCode = Constants.ResultCode.DP_SUCCESS, .Data = New Fmd(sha.ComputeHash(Fid.Bytes), Format)}
        End Using
    End Function
End Class
