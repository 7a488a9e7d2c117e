''' <summary>
''' Fixed asset card, opened on an asset from the lines of a journal entry (FrmMovementsEntry).
''' </summary>
Public Class FrmFxiedAsset
    Inherits System.Windows.Forms.Form

    ''' <summary>The AssetID the screen opens on.</summary>
    Public AssetIDR As String = ""

    Public Sub GetTypeAddjR(ByVal ValueID As String)
        AssetIDR = ValueID
    End Sub

    Public Sub New()
        Me.Name = "FrmFxiedAsset"
    End Sub
End Class
