Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>The updater's images (blank placeholders).</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ZenriTor.JALRINIX.Updater.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property Lateral() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Lateral"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property Superior() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("Superior"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
