Imports ZenriTor.Core
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Templates.CatalogForm

Namespace Módulos
Partial Public Module Aplicaciones
    ''' <summary>
    ''' Looks the screen up by the enum member's name. Renaming a member changes the key searched in
    ''' VariablesGlobales.Aplicaciones, and that screen then reads as unavailable.
    ''' </summary>
    Public Function TieneAcceso(Aplicación As AplicacionesEnum) As Aplicación
        Return TieneAcceso(Aplicación.ToString())
    End Function

    ''' <summary>
    ''' Returns the registered Aplicación when the licence allows it, otherwise Nothing. A name
    ''' missing from VariablesGlobales.Aplicaciones also gives Nothing, so callers cannot tell an
    ''' unknown screen from one the licence does not cover.
    ''' </summary>
    Public Function TieneAcceso(Aplicación As String) As Aplicación
        Dim resultado As Aplicación = Nothing
        Dim app As Aplicación = Nothing
        If VariablesGlobales.Aplicaciones.ContainsKey(Aplicación.ToString()) Then
            app = VariablesGlobales.Aplicaciones(Aplicación.ToString())
        End If
        ' An Aplicación with an empty TipoSistema list is not tied to any system type and is
        ' returned whatever the licence holds.
        If app IsNot Nothing AndAlso app.TipoSistema.Count > 0 Then
            ' One match is enough. The screen is granted if any of its system types appears in the
            ' licence's Especiales, so the order of entries in TipoSistema does not change the
            ' result.
            For Each tipo As String In app.TipoSistema
                If VariablesGlobales.EstructuraGlobal.Licencia.Especiales.Contains(tipo) Then
                    resultado = app
                    ' Stops at the first match because the result is the same app whichever type
                    ' matched.
                    Exit For
                End If
            Next
        Else
            ' Reached both for a found app with no system types and for an unknown name, where app
            ' is still Nothing.
            resultado = app
        End If
        Return resultado
    End Function

    ''' <summary>
    ''' Member names double as the keys of VariablesGlobales.Aplicaciones through
    ''' TieneAcceso(AplicacionesEnum), so each name must match its registered key exactly, letter
    ''' for letter.
    ''' </summary>
    Public Enum AplicacionesEnum
        '-----------------------------------------------------------------------------------------------
        '----Agregado en Licencia
        '-----------------------------------------------------------------------------------------------
        NPABOUT
        NPESTILO
        NPIRWEB
        NPCHANGEPASSWORD
        NPAVISOS
        NPCOMENTARIOS
        NPDESCRIPCION
        NPSQLPERSONALIADO

        '-----------------------------------------------------------------------------------------------
        'Aquí configuramos los permisos de los módulos. Se guarda en esta llave: HKEY_CURRENT_USER\Software\ZenriTor\1__ZenriTor_JALRINIX
        'Todos los valores se leen en un Integer, https://referencedesigner.com/cmos/cd4066a-quad-analog-switch/140
        'N = 0 | C = 1 | R = 2 | U = 4 | D = 8
        'Ej. (1+2+4) = 7 Para tener acceso a: Crear, Revisar y Utilizar
        '-----------------------------------------------------------------------------------------------

        'Aquí configuramos las APLICACIONES. Se guarda en esta otra llave: HKEY_CURRENT_USER\Software\ZenriTor\1__ZenriTor_JALRINIX\System\Aplicaciones
        'Todos los valores se leen en un Integer https://referencedesigner.com/cmos/cd4066a-quad-analog-switch/140

        '-----------------------------------------------------------------------------------------------
        '----SECCIÓN: Bancos --------------------------------------------------------------------------
        '-----------------------------------------------------------------------------------------------
        BAN

        'Aquí se configuran los catálogos y proceso de configuración
        BANCFG
        BANCFGPAR

        'Configuración de aplicaciones (directorio principal)
        BANCFGMOV
        'Configuración de rubros
        BANCFGRUB

        'Aquí se configuran los catálogos y proceso de configuración
        BANACR
        BANACRAVI

        'BancoE
        BANCTA
        BANDOC
        BANMOV
        BANCON
        BANREP

        '-----------------------------------------------------------------------------------------------
        '----SECCIÓN: Compras -------------------------------------------------------------------------
        '-----------------------------------------------------------------------------------------------
        COM

        'Aquí se configuran los catálogos y proceso de configuración
        COMCFG
        COMCFGPAR

        'Configuración de monedas (directorio principal)
        COMCFGMOV
        'Configuración de giros
        COMCFGTIP
        COMCFGGIR

        'Proveedores
        COMPRO
        'Avisos de proveedores
        COMPROAVI
        'Proveedores mantenimiento
        COMPROCOM

        'CompraR
        COMDOC
        COMMOV
        COMCON
        COMREP

        '-----------------------------------------------------------------------------------------------
        '----SECCIÓN: Contabilidad---------------------------------------------------------------------
        '-----------------------------------------------------------------------------------------------
        COO

        'Aquí se configuran los catálogos y proceso de configuración
        COOCFG
        COOCFGPAR

        'CatálogoS y Movimientos
        COOPES
        COOTRAN

        'CoontaR
        COOCON
        COOREP
        '-----------------------------------------------------------------------------------------------
        '----SECCIÓN: Configuración--------------------------------------------------------------------
        '-----------------------------------------------------------------------------------------------
        GEN

        'Aquí se configuran los catálogos y proceso de configuración
        GENCFG
        GENCFGPAR

        'Aquí se configuran los catálogos y proceso de configuración
        GENGPOUSU
        GENUSU
        GENEMP
        GENSUC
        GENIMP

        '-----------------------------------------------------------------------------------------------
        '----SECCIÓN: Inventarios----------------------------------------------------------------------
        '-----------------------------------------------------------------------------------------------
        INV

        'Aquí se configuran los catálogos y proceso de configuración
        INVCFG
        INVCFGPAR


        'Configuración de monedas (Directorio principal)
        INVCFGMOV
        'Configuración de precios
        INVCFGPRE

        'Clasificacion
        INVCLF
        'Clasificacion Mantenimientos
        INVCLFMAR

        'Artículos Tabs Generales
        INVART
        INVARTPRE
        INVARTPRENOM
        INVARTSUC
        INVARTKIT
        INVARTDES
        INVARTPARESP
        INVARTMAR

        'Número de serie
        INVNUMSER

        'Descuentos
        INVDESC

        'InvenR
        INVDOC
        INVAJU
        INVCON
        INVREP
        INVVERPRE

        INVEXIGLO

        '-----------------------------------------------------------------------------------------------
        '----SECCIÓN: Remisiones y Facturas------------------------------------------------------------
        '-----------------------------------------------------------------------------------------------

        'Utilerias
        PACUTIS

        PVTA
        'Aquí se configuran los catálogos y proceso de configuración
        PVTACFG
        PVTACFGPAR


        'Configuración de monedas (Directorio principal)
        PVTACFGMOV

        'Ventas
        PVTADOC

        PVTAREITIC
        PVTAREICOR
        PVTAREIPAG
        PVTAFAC
        PVTAFACEMI
        PVTAFACCAN

        PVTATICCAN


        'VentaE
        PVTAEFE

        PVTAEFEING
        PVTAEFERET

        PVTACON
        PVTAREP

        '-----------------------------------------------------------------------------------------------
        '----SECCIÓN: Rest Restaurante-----------------------------------------------------------------
        '-----------------------------------------------------------------------------------------------
        RES

        'Aquí se configuran los catálogos y proceso de configuración
        RESCFG
        RESCFGPAR
        RESREP

        '-----------------------------------------------------------------------------------------------
        '----SECCIÓN: Sat ------------------------------------------------------------------------------
        '-----------------------------------------------------------------------------------------------
        SAT

        SATCAT
        SATADU
        SATBAN
        SATFORPAG
        SATMETPAG
        SATPRO
        SATREGFIS
        SATTIPCOM
        SATTIPREL
        SATUNI
        SATUSO

        '-----------------------------------------------------------------------------------------------
        '----SECCIÓN: Ventas---------------------------------------------------------------------------
        '-----------------------------------------------------------------------------------------------
        VEN

        'Aquí se configuran los catálogos y proceso de configuración
        VENCFG
        VENCFGPAR

        'Configuración de monedas (directorio principal)
        VENCFGMOV
        'Configuración de rubros
        VENCFGTIP
        VENCFGGIR

        'Clientes
        VENCLI
        VENCLISMALL
        VENCLIAVI
        'Clientes Mantenimiento
        VENCLICOM
        VENCLIPARESP
        VENCLIHIS

        'VentaS
        VENDOC
        VENMOV
        VENCON
        VENREP

        'Vendedores
        VENVEN

        '-----------------------------------------------------------------------------------------------
        '----SECCIÓN: ToolS----------------------------------------------------------------------------
        '-----------------------------------------------------------------------------------------------
        TOOLSERIAL

        'Aquí se configuran los catálogos y proceso de configuración
        TOOLINT
        TOOLINTINV
        TOOLINTINVCLF
        TOOLINTINVART
        TOOLINTINVKIT
        TOOLINTINVPRE
        TOOLINTINVNIV
        TOOLINTINVMOV
        TOOLINTCOM
        TOOLINTCOMPRO
        TOOLINTVEN
        TOOLINTVENCLI


        'Aquí se configuran los catálogos y proceso de configuración
        TOOLUTI
        TOOLUTIINV
        TOOLUTIINVPRE
        TOOLUTIINVIF

        'Aquí se configuran los catálogos y proceso de configuración
        TOOLGER
        TOOLGERREP

        TOOLDASH

        TOOLWHATSAPP
        TOOLWHATSAPPCFG
        TOOLWHATSAPPADM
        TOOLWHATSAPPMASIVO

        '-----------------------------------------------------------------------------------------------
        '----SECCIÓN: Dash ----------------------------------------------------------------------------
        '-----------------------------------------------------------------------------------------------
        DASH

        '-----------------------------------------------------------------------------------------------
        '----SECCIÓN: LlaveS Todas -------------------------------------------------------------------
        '-----------------------------------------------------------------------------------------------
        CONCONFIG
        CONFILTRO
        REPCONFIG
        REPFILTRO
        EDITORTEXTO = NPDESCRIPCION ' Ventas Documentos (007): the editable description of an article is edited as NPDESCRIPCION does
        MERMAT = NPDESCRIPCION ' Compras Documentos (007): the editable description of a purchased article is edited as NPDESCRIPCION does
        INVARTCLO ' Artículos (007): special action "clone an article" (Artículos.Estados reads it from the user's special actions)

    End Enum


    ''' <summary>
    ''' Per-screen action flags. AddNew, Edit and Delete all start False, so a new Acciones allows
    ''' none of them until each is set, and Especiales starts as an empty list.
    ''' </summary>
    Public Class Acciones
        Public AddNew As Boolean 'Dar de Alta
        Public Edit As Boolean 'Cambiar
        Public Delete As Boolean 'Borrar
        Public Especiales As New List(Of String)
    End Class

    'Variable que utilizaermos para las aplicaciones
    Public Class Aplicación
        Public Acciones As New Acciones
        Public DatabaseAcción As DatabaseAcciónEnum = DatabaseAcciónEnum.Todos
        Public HelpID As String
        Public Formulario As String
        Public Modal As Boolean = True 'Modal
        Public RutinaEspecial As String = "" 'CUstomAction
        ''' <summary>
        ''' TieneAcceso reads this list. Empty means no licence restriction, otherwise at least one
        ''' entry must be present in the licence's Especiales.
        ''' </summary>
        Public TipoSistema As List(Of String) 'Contiene una lista de los tipos de asistema que 
        Public Visible As Boolean = True 'El valor de True se toma como default.
    End Class

    ''' <summary>
    ''' Nombre starts as "" and the three object slots as Nothing; what each slot holds is decided
    ''' by whoever fills it.
    ''' </summary>
    Public Class Referencias
        Public Nombre As String = ""
        Public Objeto As Object = Nothing
        Public ObjetoAdicional As Object = Nothing
        Public ObjetoAdicional2 As Object = Nothing
    End Class

    ''' <summary>
    ''' Text fields start as "" rather than Nothing, so an unset filter or query can be compared
    ''' with "" or joined to other text without a Nothing check.
    ''' </summary>
    Public Class FiltrosReturn
        Public ConsultaSql As String = ""
        Public ConsultaInicial As String = ""
        ''' <summary>
        ''' Each FiltrosReturn gets its own Parámetros instance, so parameters added for one report
        ''' never leak into another.
        ''' </summary>
        Public Parámetros As New Core.Database.Parámetros
        Public IncluirNúmerosDeSerie As Boolean = False
        ''' <summary>
        ''' Starts at 0 when not set.
        ''' </summary>
        Public IniciarEnEtiqueta As Integer
        Public FechaInicial As String = ""
        Public FechaFinal As String = ""
        Public RegistroInicial As String = ""
        Public RegistroFinal As String = ""
        Public FiltroSucursal As String = ""
        Public FiltroCliente As String = ""
        Public FiltroVendedor As String = ""
        Public FiltroArtículo As String = ""
    End Class

    Public Structure AccionEspecialInformaciónStruct
        Public Título As String 'VisibleApp
        Public ToolTip As String
    End Structure

End Module
End Namespace
