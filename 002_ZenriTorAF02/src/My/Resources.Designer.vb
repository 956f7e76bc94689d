Option Strict On
Option Explicit On

Namespace My.Resources

    '''<summary>Recursos de ZenriTor.AF02: imágenes (marcadores en blanco) y el estilo por omisión.</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ZenriTor.AF02.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>Estilo visual por omisión (XML que lee ImagenCorporativa.InicializaEstilo); se graba como &lt;aplicación&gt;.est.</summary>
        Friend ReadOnly Property EstiloDefault() As String
            Get
                Return ResourceManager.GetString("EstiloDefault")
            End Get
        End Property

        Friend ReadOnly Property ZenriTor() As System.Drawing.Icon
            Get
                Return CType(ResourceManager.GetObject("ZenriTor"), System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property ZenriTorAF02_16() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ZenriTorAF02_16"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ZenriTorAF02_32() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ZenriTorAF02_32"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ZenriTorAF02_72() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ZenriTorAF02_72"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property ZenriTorAF02FullWithMargen_128() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("ZenriTorAF02FullWithMargen_128"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property SplashScreen() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("SplashScreen"), System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property VersiónDemostrativa() As System.Drawing.Bitmap
            Get
                Return CType(ResourceManager.GetObject("VersiónDemostrativa"), System.Drawing.Bitmap)
            End Get
        End Property
    End Module
End Namespace
