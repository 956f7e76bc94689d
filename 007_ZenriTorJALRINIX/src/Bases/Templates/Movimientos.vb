Imports ZenriTor.JALRINIX.Módulos.Enumeraciones

Namespace Bases.Templates
''' <summary>
''' Estructura los datos de cada movimiento del sistema.
''' </summary>
Public Class Movimientos

#Region "Atributos"

    ''' <summary>
    ''' Database key of the movement. It is 0 on a new instance, so an unsaved movement looks like
    ''' one stored with code 0.
    ''' </summary>
    Private zCódigo As Integer
    Private zNombre As String
    Private zAbreviatura As String
    ''' <summary>
    ''' Starts as Ninguno until a type is assigned.
    ''' </summary>
    Private zTipo As TipoMovimientosEnum
    Private zFolio As String
    Private zReporte As Integer

#End Region
#Region "Constructores"

    ''' <summary>
    ''' Only Tipo is initialized. Nombre, Abreviatura and Folio start as Nothing, and Código and
    ''' Reporte start as 0, so callers must handle Nothing strings.
    ''' </summary>
    Public Sub New()
        ' Inicializa las variables.
        Tipo = TipoMovimientosEnum.Ninguno

    End Sub


#End Region

#Region "Propiedades"

    ''' <summary>
    ''' Propiedad Código.
    ''' </summary>
    ''' <value>Código interno de la base de datos para el movimiento.</value>
    Property Código() As Integer
        Get
            Return zCódigo
        End Get
        Set(ByVal Value As Integer)
            zCódigo = Value
        End Set
    End Property
    ''' <summary>
    ''' Propiedad Nombre.
    ''' </summary>
    ''' <value>Nombre del movimiento.</value>
    Property Nombre() As String
        Get
            Return zNombre
        End Get
        Set(ByVal Value As String)
            zNombre = Value
        End Set
    End Property
    ''' <summary>
    ''' Propiedad Abreviatura.
    ''' </summary>
    ''' <value>Abreviatura del movimiento.</value>
    Property Abreviatura() As String
        Get
            Return zAbreviatura
        End Get
        Set(ByVal Value As String)
            zAbreviatura = Value
        End Set
    End Property
    ''' <summary>
    ''' Propiedad Tipo.
    ''' </summary>
    ''' <value>Si es un cargo, abono o transferencia.</value>
    Property Tipo() As TipoMovimientosEnum
        Get
            Return zTipo
        End Get
        Set(ByVal Value As TipoMovimientosEnum)
            zTipo = Value
        End Set
    End Property
    ''' <summary>
    ''' Propiedad Folio.
    ''' </summary>
    ''' <value>Si maneja folios o no.</value>
    Property Folio() As String
        Get
            Return zFolio
        End Get
        Set(ByVal Value As String)
            zFolio = Value
        End Set
    End Property
    ''' <summary>
    ''' Propiedad Reporte.
    ''' </summary>
    ''' <value>Número de reporte asociado.</value>
    Property Reporte() As Integer
        Get
            Return zReporte
        End Get
        Set(ByVal Value As Integer)
            zReporte = Value
        End Set
    End Property


#End Region

End Class
End Namespace
