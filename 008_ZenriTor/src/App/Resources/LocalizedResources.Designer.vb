Option Strict On
Option Explicit On

Imports System

Namespace App.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module LocalizedResources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceSource() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("ZenriTor.JALRINIX.Empresas.Resources", GetType(LocalizedResources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property LocalizedText01() As String
            Get
                Return ResourceSource.GetString(UiResources.hx(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText02() As String
            Get
                Return ResourceSource.GetString(UiResources.hy(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText03() As String
            Get
                Return ResourceSource.GetString(UiResources.hz(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText04() As String
            Get
                Return ResourceSource.GetString(UiResources.ia(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText05() As String
            Get
                Return ResourceSource.GetString(UiResources.ib(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText06() As String
            Get
                Return ResourceSource.GetString(UiResources.ic(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText07() As String
            Get
                Return ResourceSource.GetString(UiResources.id(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText08() As String
            Get
                Return ResourceSource.GetString(UiResources.ie(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText09() As String
            Get
                Return ResourceSource.GetString(UiResources.ig(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes01() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.ih(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedText10() As String
            Get
                Return ResourceSource.GetString(UiResources.ii(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes02() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.ij(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedText11() As String
            Get
                Return ResourceSource.GetString(UiResources.ik(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes03() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.il(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedText12() As String
            Get
                Return ResourceSource.GetString(UiResources.im(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText13() As String
            Get
                Return ResourceSource.GetString(UiResources.io(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedIcon01() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.ip(), resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        Friend ReadOnly Property LocalizedBitmap01() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.iq(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LocalizedBitmap02() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.ir(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LocalizedBitmap03() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.it(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LocalizedBitmap04() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.iu(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LocalizedBitmap05() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.iv(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LocalizedBitmap06() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.iw(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LocalizedBitmap07() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.ix(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LocalizedBitmap08() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.iy(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LocalizedBitmap09() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.iz(), resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes04() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.ja(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes05() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.jb(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes06() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.jc(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes07() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.jd(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes08() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.je(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes09() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.jf(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes10() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.jg(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes11() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.jh(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes12() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.ji(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes13() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.jj(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes14() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.jk(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes15() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.jl(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes16() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.jm(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes17() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.jn(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes18() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.jo(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes19() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.jp(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes20() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.jq(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes21() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.jr(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes22() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.js(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes23() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.jt(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes24() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.ju(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedText14() As String
            Get
                Return ResourceSource.GetString(UiResources.jv(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes25() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.jw(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes26() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.jx(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes27() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.jy(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes28() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.jz(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes29() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.ka(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes30() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.kb(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes31() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.kc(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes32() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.kd(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes33() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.ke(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes34() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.kf(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes35() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.kg(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes36() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.kh(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes37() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.ki(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes38() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.kj(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes39() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.kk(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes40() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.kl(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedText15() As String
            Get
                Return ResourceSource.GetString(UiResources.km(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes41() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.kn(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes42() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.ko(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes43() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.kp(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes44() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.kq(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes45() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.kr(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes46() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.ks(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes47() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.kt(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes48() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.ku(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes49() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.kv(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes50() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.kw(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes51() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.kx(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes52() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.ky(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes53() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.kz(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes54() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.la(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes55() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.lb(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedText16() As String
            Get
                Return ResourceSource.GetString(UiResources.lc(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes56() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.ld(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedBytes57() As Byte()
            Get
                Dim obj As Object = ResourceSource.GetObject(UiResources.le(), resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        Friend ReadOnly Property LocalizedText17() As String
            Get
                Return ResourceSource.GetString(UiResources.lf(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText18() As String
            Get
                Return ResourceSource.GetString(UiResources.lg(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText19() As String
            Get
                Return ResourceSource.GetString(UiResources.lh(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText20() As String
            Get
                Return ResourceSource.GetString(UiResources.li(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText21() As String
            Get
                Return ResourceSource.GetString(UiResources.lj(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText22() As String
            Get
                Return ResourceSource.GetString(UiResources.lk(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText23() As String
            Get
                Return ResourceSource.GetString(UiResources.ll(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText24() As String
            Get
                Return ResourceSource.GetString(UiResources.lm(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText25() As String
            Get
                Return ResourceSource.GetString(UiResources.ln(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText26() As String
            Get
                Return ResourceSource.GetString(UiResources.lo(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText27() As String
            Get
                Return ResourceSource.GetString(UiResources.lp(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText28() As String
            Get
                Return ResourceSource.GetString(UiResources.lq(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText29() As String
            Get
                Return ResourceSource.GetString(UiResources.lr(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText30() As String
            Get
                Return ResourceSource.GetString(UiResources.ls(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText31() As String
            Get
                Return ResourceSource.GetString(UiResources.lt(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText32() As String
            Get
                Return ResourceSource.GetString(UiResources.lu(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText33() As String
            Get
                Return ResourceSource.GetString(UiResources.lv(), resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property LocalizedText34() As String
            Get
                Return ResourceSource.GetString(UiResources.lw(), resourceCulture)
            End Get
        End Property

    End Module
End Namespace
