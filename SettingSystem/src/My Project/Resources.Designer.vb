Option Strict On
Option Explicit On

Namespace My.Resources
    ''' <summary>
    ''' The part's resources (Resources.resx). Images are kept there as base64 PNG text, so the
    ''' build needs no binary resource serialization; each property turns its text into a Bitmap.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("SettingSystem.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Private Function GetImage(Name As String) As System.Drawing.Bitmap
            Dim Data As String = ResourceManager.GetString(Name, resourceCulture)
            Using Stream As New Global.System.IO.MemoryStream(Convert.FromBase64String(Data)), Image As New System.Drawing.Bitmap(Stream)
                Return New System.Drawing.Bitmap(Image)
            End Using
        End Function

        ''' <summary>The image delete_32x32 (a blank placeholder).</summary>
        Friend ReadOnly Property delete_32x32() As System.Drawing.Bitmap
            Get
                Return GetImage("delete_32x32")
            End Get
        End Property

        ''' <summary>The image Exit_32x32 (a blank placeholder).</summary>
        Friend ReadOnly Property Exit_32x32() As System.Drawing.Bitmap
            Get
                Return GetImage("Exit_32x32")
            End Get
        End Property

        ''' <summary>The image save_32x32 (a blank placeholder).</summary>
        Friend ReadOnly Property save_32x32() As System.Drawing.Bitmap
            Get
                Return GetImage("save_32x32")
            End Get
        End Property

    End Module
End Namespace
