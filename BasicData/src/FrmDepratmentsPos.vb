''' <summary>
''' The points of sale's departments of the branch (MainData, MFrmValue 14), the buttons that FrmShowDepratments
''' shows in the colour kept in MNotes (main menu item FrmDepratmentsPos).
''' </summary>
Public Class FrmDepratmentsPos
    Inherits FrmMainDataList

    Public CmbColor As New ComboBox

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmDepratmentsPos"
        Me.Text = "Depratments Pos"
        FrmValue = 14
        ByBranch = True
        CmbColor.Items.AddRange([Enum].GetNames(GetType(KnownColor)))
        AddField("MNotes", "Colour", CmbColor)
    End Sub
End Class
