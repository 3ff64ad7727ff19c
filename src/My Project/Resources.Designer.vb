'------------------------------------------------------------------------------
' Strongly typed access to the images of My Project/Resources.resx.
'------------------------------------------------------------------------------

Namespace My.Resources

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("Gostream_vezerles.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property button_alap() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("button_alap", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property button_preview() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("button_preview", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property button_program() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("button_program", resourceCulture), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
