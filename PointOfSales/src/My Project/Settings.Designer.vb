Option Strict On
Option Explicit On

Namespace My
    ''' <summary>The part's user settings (Settings.settings).</summary>
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("100")>
        Public Property ItemW() As String
            Get
                Return CType(Me("ItemW"), String)
            End Get
            Set(ByVal value As String)
                Me("ItemW") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("100")>
        Public Property UnitW() As String
            Get
                Return CType(Me("UnitW"), String)
            End Get
            Set(ByVal value As String)
                Me("UnitW") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property TimeIn() As String
            Get
                Return CType(Me("TimeIn"), String)
            End Get
            Set(ByVal value As String)
                Me("TimeIn") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property X() As String
            Get
                Return CType(Me("X"), String)
            End Get
            Set(ByVal value As String)
                Me("X") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property y() As String
            Get
                Return CType(Me("y"), String)
            End Get
            Set(ByVal value As String)
                Me("y") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property X1() As String
            Get
                Return CType(Me("X1"), String)
            End Get
            Set(ByVal value As String)
                Me("X1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public Property Y1() As String
            Get
                Return CType(Me("Y1"), String)
            End Get
            Set(ByVal value As String)
                Me("Y1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public Property OrderNo() As String
            Get
                Return CType(Me("OrderNo"), String)
            End Get
            Set(ByVal value As String)
                Me("OrderNo") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>
    Friend Module MySettingsProperty
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>
        Friend ReadOnly Property Settings() As Global.PointOfSales.My.MySettings
            Get
                Return Global.PointOfSales.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
