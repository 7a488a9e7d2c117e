''' <summary>
''' The FilesManager part's entry class; the main window holds one, as it does for each part.
''' </summary>
Public Class ClsFiles
End Class
