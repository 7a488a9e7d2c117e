''' <summary>
''' The SettingSystem part as MainMDI holds it (Regi, Setting); the screens of this part are opened
''' through MainMDI's menus.
''' </summary>
Public Class ClsSetting

End Class
