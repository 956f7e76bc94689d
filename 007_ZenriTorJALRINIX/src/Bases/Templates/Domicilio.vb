Namespace Bases.Templates
''' <summary>
''' Representa los datos de un domicilio.
''' </summary>
Public Class Domicilio

#Region "Atributos"

    ''' <summary>
    ''' The constructor sets every field, so reading an address part from a new instance never
    ''' returns Nothing.
    ''' </summary>
    Private zCalle As String
    Private zNúmeroExterior As String
    Private zNúmeroInterior As String
    Private zColonia As String
    Private zCódigoPostal As String
    Private zCiudad As String
    Private zMunicipio As String
    Private zEstado As String
    ''' <summary>
    ''' Unlike the other fields, País starts non-empty.
    ''' </summary>
    Private zPaís As String

#End Region

#Region "Propiedades"
    ''' <summary>
    ''' Propiedad Calle.
    ''' </summary>
    ''' <value>Nombre de la calle del domicilio.</value>
    Property Calle() As String
        Get
            Return zCalle
        End Get
        Set(ByVal Value As String)
            zCalle = Value
        End Set
    End Property
    ''' <summary>
    ''' Propiedad NúmeroExterior.
    ''' </summary>
    ''' <value>Número exterior del domicilio.</value>
    Property NúmeroExterior() As String
        Get
            Return zNúmeroExterior
        End Get
        Set(ByVal Value As String)
            zNúmeroExterior = Value
        End Set
    End Property
    ''' <summary>
    ''' Propiedad NúmeroInterior.
    ''' </summary>
    ''' <value>Número interior del domicilio.</value>
    Property NúmeroInterior() As String
        Get
            Return zNúmeroInterior
        End Get
        Set(ByVal Value As String)
            zNúmeroInterior = Value
        End Set
    End Property
    ''' <summary>
    ''' Propiedad Colonia.
    ''' </summary>
    ''' <value>Colonia del domicilio.</value>
    Property Colonia() As String
        Get
            Return zColonia
        End Get
        Set(ByVal Value As String)
            zColonia = Value
        End Set
    End Property
    ''' <summary>
    ''' Propiedad CódigoPostal.
    ''' </summary>
    ''' <value>Código postal del domicilio.</value>
    Property CódigoPostal() As String
        Get
            Return zCódigoPostal
        End Get
        Set(ByVal Value As String)
            zCódigoPostal = Value
        End Set
    End Property
    ''' <summary>
    ''' Propiedad Ciudad.
    ''' </summary>
    ''' <value>Ciudad del domicilio.</value>
    Property Ciudad() As String
        Get
            Return zCiudad
        End Get
        Set(ByVal Value As String)
            zCiudad = Value
        End Set
    End Property
    ''' <summary>
    ''' Propiedad Municipio.
    ''' </summary>
    ''' <value>Municipio del domicilio.</value>
    Property Municipio() As String
        Get
            Return zMunicipio
        End Get
        Set(ByVal Value As String)
            zMunicipio = Value
        End Set
    End Property
    ''' <summary>
    ''' Propiedad Estado.
    ''' </summary>
    ''' <value>Estado del domicilio.</value>
    Property Estado() As String
        Get
            Return zEstado
        End Get
        Set(ByVal Value As String)
            zEstado = Value
        End Set
    End Property
    ''' <summary>
    ''' Propiedad País.
    ''' </summary>
    ''' <value>País del domicilio.</value>
    Property País() As String
        Get
            Return zPaís
        End Get
        Set(ByVal Value As String)
            zPaís = Value
        End Set
    End Property


#End Region
#Region "Constructores"

    ''' <summary>
    ''' All parts start as empty strings except País, which starts as "MÉXICO". A test for a blank
    ''' address must therefore ignore País.
    ''' </summary>
    Public Sub New()

        ' Inicializa las variables.
        Me.Calle = ""
        Me.NúmeroExterior = ""
        Me.NúmeroInterior = ""
        Me.Colonia = ""
        Me.CódigoPostal = ""
        Me.Ciudad = ""
        Me.Municipio = ""
        Me.Estado = ""
        Me.País = "MÉXICO"

    End Sub


#End Region


    ''' <summary>
    ''' Destino is ByRef and is always replaced by a new instance. Whatever the caller passed,
    ''' including Nothing, is discarded, and the caller's variable ends up pointing at the copy.
    ''' </summary>
    Public Sub Clonar(ByRef Destino As Domicilio)
        ' Crea una nueva instancia del Domicilio.
        Destino = New Domicilio

        ' Strings are immutable, so copying the references gives an independent clone. A property
        ' added to the class must also be copied here, or clones will silently lose it.
        With Destino
            .Calle = Me.Calle
            .NúmeroExterior = Me.NúmeroExterior
            .NúmeroInterior = Me.NúmeroInterior
            .Colonia = Me.Colonia
            .CódigoPostal = Me.CódigoPostal
            .Ciudad = Me.Ciudad
            .Municipio = Me.Municipio
            .Estado = Me.Estado
            .País = Me.País
        End With


    End Sub

End Class
End Namespace
