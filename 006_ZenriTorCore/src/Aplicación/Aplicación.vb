Imports System.Reflection
Imports ZenriTor.Core.Enumeraciones

Namespace Aplicación

    ''' <summary>
    ''' Datos del ensamblado en ejecución (el programa que usa la biblioteca), leídos de sus
    ''' atributos: Marca de AssemblyCompany y Nombre de AssemblyProduct. Cuando esos atributos no
    ''' se dieron (el SDK les pone el nombre del ensamblado), se toman del nombre "Marca.Nombre".
    ''' </summary>
    Public NotInheritable Class Ensamblado
        ''' <summary>
        ''' Backing value for RootNameSpace; while it is Nothing or empty the getter rebuilds the
        ''' default, so assigning "" restores Marca &amp; "." &amp; Nombre.
        ''' </summary>
        Private Shared mRootNameSpace As String = Nothing

        ''' <summary>
        ''' Evaluated on every access. When GetEntryAssembly returns Nothing, as under a host with
        ''' no managed entry point, this library's own assembly is used, so names, versions and
        ''' titles then describe the library.
        ''' </summary>
        Friend Shared ReadOnly Property Ejecutable As Assembly
            Get
                Return If(Assembly.GetEntryAssembly(), Assembly.GetExecutingAssembly())
            End Get
        End Property

        ''' <summary>
        ''' Returns Nothing without calling Valor when Ejecutable lacks attribute T; callers treat
        ''' Nothing like an empty value.
        ''' </summary>
        Friend Shared Function Atributo(Of T As Attribute)(Valor As Func(Of T, String)) As String
            Dim A As T = Ejecutable.GetCustomAttribute(Of T)()
            If A Is Nothing Then Return Nothing
            Return Valor(A)
        End Function

        Public Shared ReadOnly Property Marca As String
            Get
                ' Company wins only when it is non-empty and differs from the assembly name, which
                ' the SDK puts there by default; otherwise the text before the first dot is used.
                ' Example: "Xyz.Ventas" whose Company is "Xyz.Ventas" gives "Xyz", and a name
                ' without dots is returned whole.
                Dim Nombre As String = Ejecutable.GetName.Name
                Dim Compañía As String = Atributo(Of AssemblyCompanyAttribute)(Function(a) a.Company)
                If Not String.IsNullOrEmpty(Compañía) AndAlso Compañía <> Nombre Then Return Compañía
                Return Nombre.Split("."c)(0)
            End Get
        End Property

        Public Shared ReadOnly Property Nombre As String
            Get
                ' The fallback keeps everything after the first dot: "Xyz.Ventas.Pro" gives
                ' "Ventas.Pro", "Xyz.Ventas" gives "Ventas", and a dotless name is returned
                ' unchanged.
                Dim NombreEnsamblado As String = Ejecutable.GetName.Name
                Dim Producto As String = Atributo(Of AssemblyProductAttribute)(Function(a) a.Product)
                If Not String.IsNullOrEmpty(Producto) AndAlso Producto <> NombreEnsamblado Then Return Producto
                Dim Punto As Integer = NombreEnsamblado.IndexOf("."c)
                Return If(Punto < 0, NombreEnsamblado, NombreEnsamblado.Substring(Punto + 1))
            End Get
        End Property

        ''' <summary>Espacio de nombres raíz del programa; por omisión Marca.Nombre.</summary>
        Public Shared Property RootNameSpace As String
            Get
                ' With both fallbacks in effect the default rejoins the assembly name, e.g.
                ' "Xyz.Ventas" gives "Xyz.Ventas", while a dotless "Ventas" gives "Ventas.Ventas".
                If String.IsNullOrEmpty(mRootNameSpace) Then Return Marca & "." & Nombre
                Return mRootNameSpace
            End Get
            Set(value As String)
                mRootNameSpace = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Versión del ensamblado en ejecución. Personalizado/Custom usa CustomFormat con {0} mayor,
    ''' {1} menor, {2} compilación y {3} revisión.
    ''' </summary>
    Public NotInheritable Class Versión
        ''' <summary>
        ''' Pattern for VersiónFormatEnum.Custom, shared by the whole process; VersiónArchivo keeps
        ''' its own.
        ''' </summary>
        Public Shared Property CustomFormat As String = ""

        Public Shared Function GetVersión(Optional Formato As VersiónFormatEnum = VersiónFormatEnum.Full) As String
            Return Formatear(Ensamblado.Ejecutable.GetName.Version, Formato, CustomFormat)
        End Function

        Friend Shared Function Formatear(V As System.Version, Formato As VersiónFormatEnum, Personalizado As String) As String
            Dim Compilación As Integer = Math.Max(V.Build, 0), Revisión As Integer = Math.Max(V.Revision, 0)
            Select Case Formato
                Case VersiónFormatEnum.Compact, VersiónFormatEnum.NumeroPunto
                    Return $"{V.Major}.{V.Minor}.{Compilación}"
                Case VersiónFormatEnum.SoloDosDígitos
                    Return $"{V.Major}.{V.Minor}"
                Case VersiónFormatEnum.Custom
                    ' An empty pattern falls through to the full form, and placeholders above {3}
                    ' make String.Format throw FormatException. Example: "v{0}.{1} r{3}" gives
                    ' "v3.1 r42".
                    If Not String.IsNullOrEmpty(Personalizado) Then Return String.Format(Personalizado, V.Major, V.Minor, Compilación, Revisión)
            End Select
            Return $"{V.Major}.{V.Minor}.{Compilación}.{Revisión}"
        End Function
    End Class

    ''' <summary>Versión de archivo (AssemblyFileVersion) del ensamblado en ejecución.</summary>
    Public NotInheritable Class VersiónArchivo
        Public Shared Property CustomFormat As String = ""

        Public Shared Function GetVersión(Optional Formato As VersiónFormatEnum = VersiónFormatEnum.Full) As String
            Dim Archivo As AssemblyFileVersionAttribute = Ensamblado.Ejecutable.GetCustomAttribute(Of AssemblyFileVersionAttribute)()
            Dim V As System.Version = Nothing
            ' When the attribute is absent or its text is rejected by TryParse, the assembly
            ' version is used instead, so a version is still produced.
            If Archivo Is Nothing OrElse Not System.Version.TryParse(Archivo.Version, V) Then V = Ensamblado.Ejecutable.GetName.Version
            Return Versión.Formatear(V, Formato, CustomFormat)
        End Function
    End Class

    ''' <summary>
    ''' Título de los formularios. Custom/TítuloPersonalizado usa CustomFormat con {0} marca,
    ''' {1} nombre y {2} versión.
    ''' </summary>
    Public NotInheritable Class TítuloFormularios
        Public Shared Property TítuloFormat As TítuloFormatEnum = TítuloFormatEnum.Full
        Public Shared Property CustomFormat As String = ""
        ''' <summary>Separa el título del texto adicional de cada formulario.</summary>
        Public Shared Property TítuloAdicionalSeparador As String = " - "

        Public Shared Function GetTítulo() As String
            Select Case TítuloFormat
                Case TítuloFormatEnum.Compact
                    Return Ensamblado.Nombre
                Case TítuloFormatEnum.MarcaVersiónNombre
                    Return $"{Ensamblado.Marca} {Versión.GetVersión(VersiónFormatEnum.SoloDosDígitos)} - {Ensamblado.Nombre}"
                Case TítuloFormatEnum.Custom
                    Return String.Format(If(CustomFormat, ""), Ensamblado.Marca, Ensamblado.Nombre, Versión.GetVersión(VersiónFormatEnum.Full)).Replace("[Marca]", Ensamblado.Marca).Replace("[Nombre]", Ensamblado.Nombre).Replace("[Descripción]", Ensamblado.Atributo(Of AssemblyDescriptionAttribute)(Function(a) a.Description)).Replace("[Versión]", Versión.GetVersión(VersiónFormatEnum.Full))
                Case Else
                    Return $"{Ensamblado.Marca} {Ensamblado.Nombre} {Versión.GetVersión(VersiónFormatEnum.Full)}"
            End Select
        End Function
    End Class

    Public NotInheritable Class RegistroWindows
        ''' <summary>Clave, bajo HKEY_CURRENT_USER, donde los programas guardan su configuración.</summary>
        Public Shared Property Path As String = "Software\"
    End Class

    Public NotInheritable Class Ayuda
        Public Shared Property ArchivoChm As String = ""
    End Class

    Public NotInheritable Class Contacto
        Public Shared Property EMailVentas As String = ""
        Public Shared Property EMailSoporte As String = ""
        Public Shared Property PáginaWeb As String = ""
    End Class

    ''' <summary>Piezas del pie publicitario de los correos y de los reportes de demostración.</summary>
    Public NotInheritable Class Publicidad
        ''' <summary>
        ''' The default email footer opens with a blank line and then a "--" line; Firma and Fin
        ''' default to one line break each.
        ''' </summary>
        Public Shared Property EMail As String = vbCrLf & vbCrLf & "--" & vbCrLf
        Public Shared Property Firma As String = vbCrLf
        Public Shared Property Fin As String = vbCrLf
        Public Shared Property ReporteDemo As String = " - DEMOSTRACIÓN"
    End Class

    Public NotInheritable Class Cadenas
    End Class

End Namespace
