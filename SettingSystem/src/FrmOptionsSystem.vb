' Declares the controls the Windows Form Designer wires into the system options form, including
' labels, combo boxes, check boxes and data grid columns, all with WithEvents so their handlers
' can attach, plus three private fields held beside them.
Imports Classes

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOptionsSystem
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label10 As Label
    Friend WithEvents CmbTypePayCash As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents MDDValueNo As DataGridViewTextBoxColumn
    Friend WithEvents MDDCode As DataGridViewTextBoxColumn
    Friend WithEvents MDDName As DataGridViewTextBoxColumn
    Friend WithEvents MDDNameEng As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Unlike the four text columns above, this column shows a check box in each cell.
    ''' </summary>
    Friend WithEvents PostAuto As DataGridViewCheckBoxColumn
    Friend WithEvents ChCostCenter As CheckBox
    Friend WithEvents CmbTypeApprovedTax As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents ChkZacatApproved As CheckBox

    Private Clsmain As Classes.ClsClasses
    Private X As Boolean
    Private t As Integer

End Class
