' Stand-in for the Windows Script runtime's FileSystemObject (COM, namespace Scripting), which
' BasicData (FrmItems.EditingAndDeleting.vb) and Inventory_Account (FrmSettingSetup) use to copy a chosen
' image into the program's Images folder. Paths written with "\" are taken as this system's paths.
Imports System.IO

Public Class FileSystemObject
    ''' <summary>
    ''' Copies a file. A destination that ends in a separator (or is a folder) receives the file
    ''' under its own name; without OverWriteFiles an existing file is an error.
    ''' </summary>
    Public Sub CopyFile(ByVal Source As String, ByVal Destination As String, Optional ByVal OverWriteFiles As Boolean = True)
        Dim src As String = Local(Source), dst As String = Local(Destination)
        If dst.EndsWith(Path.DirectorySeparatorChar.ToString()) OrElse Directory.Exists(dst) Then
            dst = Path.Combine(dst, Path.GetFileName(src))
        End If
        File.Copy(src, dst, OverWriteFiles)
    End Sub

    Private Shared Function Local(p As String) As String
        If Path.DirectorySeparatorChar <> "\"c Then Return p.Replace("\"c, Path.DirectorySeparatorChar)
        Return p
    End Function
End Class
