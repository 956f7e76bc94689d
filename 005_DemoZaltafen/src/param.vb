''' <summary>
''' Carries one service response as plain strings. Each private field backs exactly one public
''' read/write property, whose getter returns the stored reference and whose setter replaces it.
''' Nothing is parsed, validated or converted, so numbers, dates and flags all stay text. A property
''' never set reads as Nothing, which MsgBox in Module1 shows as an empty dialog.
''' </summary>
Public Class param

    ''' <summary>
    ''' Every backing field starts as Nothing and is changed only by its own property setter. No
    ''' other code in the class reads or writes these fields.
    ''' </summary>
    Private _message As String
    Private _success As String
    Private _incidence As String
    Private _status As String
    Private _counter As String
    Private _taxpayer_id As String

    Private _credit As String
    ''' <summary>
    ''' This field is independent of _CodigoEstatus further down. Setting CodEstatus leaves
    ''' CodigoEstatus untouched, and Module1 displays both separately.
    ''' </summary>
    Private _CodEstatus As String

    Private _CodigoError As String

    Private _xml As String

    ''' <summary>
    ''' Because Visual Basic names are case-insensitive, this field can be referred to as _uuid from
    ''' inside the class. It is still distinct from _uuid_status.
    ''' </summary>
    Private _UUID As String
    Private _Fecha As String
    Private _SatSeal As String
    Private _NoCertificadoSAT As String
    Private _IdIncidencia As String
    Private _WorkProcessId As String
    Private _MensajeIncidencia As String
    Private _RfcEmisor As String
    Private _FechaRegistro As String
    Private _EstatusUUID As String
    Private _Acuse As String

    ''' <summary>
    ''' The name ends in V, and dateV below does the same. Code that reads these values must use the
    ''' names exactly as written here.
    ''' </summary>
    Private _errorV As String
    Private _sello As String
    Private _sello_sat As String
    Private _total As String

    Private _dateV As String
    Private _uuid_status As String
    Private _attempts As String
    Private _receipt As String
    Private _NoCertificadoPac As String
    Private _next_attempt As String
    ''' <summary>
    ''' This field sits beside _Fecha, _FechaRegistro and _dateV. All four are separate strings, and
    ''' the class never keeps them consistent with one another.
    ''' </summary>
    Private _datetime As String


    'cancelar Cancel 


    Private _EstatusCancelacion As String
    ''' <summary>
    ''' Stored as text like every other field here, so any yes/no meaning is left to whoever reads
    ''' it.
    ''' </summary>
    Private _EsCancelable As String


    '-----------------------
    Private _CodigoEstatus As String
    ''' <summary>
    ''' This value is not derived from, or linked to, any of the status fields above.
    ''' </summary>
    Private _Estado As String


    Private _DetallesValidacionEFOS As String
    Private _ValidacionEFOS As String

    ''' <summary>
    ''' A standard property with a backing field. An auto-property would behave identically, since
    ''' neither accessor adds any logic.
    ''' </summary>
    Public Property message As String
        Get
            Return _message
        End Get
        Set(ByVal value As String)
            _message = value
        End Set
    End Property
    Public Property success As String
        Get
            Return _success
        End Get
        Set(ByVal value As String)
            _success = value
        End Set
    End Property

    ''' <summary>
    ''' Module1 reads this property last. Its value is whatever the caller assigned, or Nothing if
    ''' it was never assigned.
    ''' </summary>
    Public Property incidence As String
        Get
            Return _incidence
        End Get
        Set(ByVal value As String)
            _incidence = value
        End Set
    End Property
    Public Property status As String
        Get
            Return _status
        End Get
        Set(ByVal value As String)
            _status = value
        End Set
    End Property

    Public Property counter As String
        Get
            Return _counter
        End Get
        Set(ByVal value As String)
            _counter = value
        End Set
    End Property

    Public Property taxpayer_id As String
        Get
            Return _taxpayer_id
        End Get
        Set(ByVal value As String)
            _taxpayer_id = value
        End Set
    End Property

    Public Property credit As String
        Get
            Return _credit
        End Get
        Set(ByVal value As String)
            _credit = value
        End Set
    End Property

    ''' <summary>
    ''' The getter returns _CodEstatus only. It never falls back to CodigoEstatus when this one is
    ''' empty.
    ''' </summary>
    Public Property CodEstatus As String
        Get
            Return _CodEstatus
        End Get
        Set(ByVal value As String)
            _CodEstatus = value
        End Set
    End Property


    ''' <summary>
    ''' Module1 shows this value right after CodEstatus. Nothing here ties the two together, so a
    ''' caller must set each one separately.
    ''' </summary>
    Public Property CodigoError As String
        Get
            Return _CodigoError
        End Get
        Set(ByVal value As String)
            _CodigoError = value
        End Set
    End Property

    '-------

    Public Property xml As String
        Get
            Return _xml
        End Get
        Set(ByVal value As String)
            _xml = value
        End Set
    End Property

    ''' <summary>
    ''' Module1 shows this value first after Cancel returns. The setter accepts any string, so
    ''' nothing here checks the GUID format used in Module1.
    ''' </summary>
    Public Property UUID As String
        Get
            Return _UUID
        End Get
        Set(ByVal value As String)
            _UUID = value
        End Set
    End Property
    Public Property Fecha As String
        Get
            Return _Fecha
        End Get
        Set(ByVal value As String)
            _Fecha = value
        End Set
    End Property
    Public Property SatSeal As String
        Get
            Return _SatSeal
        End Get
        Set(ByVal value As String)
            _SatSeal = value
        End Set
    End Property
    Public Property NoCertificadoSAT As String
        Get
            Return _NoCertificadoSAT
        End Get
        Set(ByVal value As String)
            _NoCertificadoSAT = value
        End Set
    End Property

    Public Property IdIncidencia As String
        Get
            Return _IdIncidencia
        End Get
        Set(ByVal value As String)
            _IdIncidencia = value
        End Set
    End Property

    Public Property WorkProcessId As String
        Get
            Return _WorkProcessId
        End Get
        Set(ByVal value As String)
            _WorkProcessId = value
        End Set
    End Property

    Public Property MensajeIncidencia As String
        Get
            Return _MensajeIncidencia
        End Get
        Set(ByVal value As String)
            _MensajeIncidencia = value
        End Set
    End Property

    Public Property RfcEmisor As String
        Get
            Return _RfcEmisor
        End Get
        Set(ByVal value As String)
            _RfcEmisor = value
        End Set
    End Property

    Public Property FechaRegistro As String
        Get
            Return _FechaRegistro
        End Get
        Set(ByVal value As String)
            _FechaRegistro = value
        End Set
    End Property

    ''' <summary>
    ''' This property is separate from uuid_status. Assigning one does not update the other.
    ''' </summary>
    Public Property EstatusUUID As String
        Get
            Return _EstatusUUID
        End Get
        Set(ByVal value As String)
            _EstatusUUID = value
        End Set
    End Property

    Public Property Acuse As String
        Get
            Return _Acuse
        End Get
        Set(ByVal value As String)
            _Acuse = value
        End Set
    End Property


    ''' <summary>
    ''' Read by Module1 alongside CodigoError. The two hold independent strings, and either one may
    ''' be Nothing.
    ''' </summary>
    Public Property errorV As String
        Get
            Return _errorV
        End Get
        Set(ByVal value As String)
            _errorV = value
        End Set
    End Property
    Public Property sello As String
        Get
            Return _sello
        End Get
        Set(ByVal value As String)
            _sello = value
        End Set
    End Property
    Public Property sello_sat As String
        Get
            Return _sello_sat
        End Get
        Set(ByVal value As String)
            _sello_sat = value
        End Set
    End Property
    Public Property total As String
        Get
            Return _total
        End Get
        Set(ByVal value As String)
            _total = value
        End Set
    End Property

    Public Property dateV As String
        Get
            Return _dateV
        End Get
        Set(ByVal value As String)
            _dateV = value
        End Set
    End Property
    Public Property uuid_status As String
        Get
            Return _uuid_status
        End Get
        Set(ByVal value As String)
            _uuid_status = value
        End Set
    End Property

    Public Property attempts As String
        Get
            Return _attempts
        End Get
        Set(ByVal value As String)
            _attempts = value
        End Set
    End Property

    Public Property receipt As String
        Get
            Return _receipt
        End Get
        Set(ByVal value As String)
            _receipt = value
        End Set
    End Property

    Public Property NoCertificadoPac As String
        Get
            Return _NoCertificadoPac
        End Get
        Set(ByVal value As String)
            _NoCertificadoPac = value
        End Set
    End Property

    Public Property next_attempt As String
        Get
            Return _next_attempt
        End Get
        Set(ByVal value As String)
            _next_attempt = value
        End Set
    End Property

    ''' <summary>
    ''' Inside this class, an unqualified DateTime binds to this property rather than the System
    ''' type. Write System.DateTime if the type is ever needed here.
    ''' </summary>
    Public Property datetime As String
        Get
            Return _datetime
        End Get
        Set(ByVal value As String)
            _datetime = value
        End Set
    End Property


    'cancelar Cancel 


    Public Property EstatusCancelacion As String
        Get
            Return _EstatusCancelacion
        End Get
        Set(ByVal value As String)
            _EstatusCancelacion = value
        End Set
    End Property

    ''' <summary>
    ''' This value has no link to EstatusCancelacion. Each holds its own text.
    ''' </summary>
    Public Property EsCancelable As String
        Get
            Return _EsCancelable
        End Get
        Set(ByVal value As String)
            _EsCancelable = value
        End Set
    End Property


    '------------

    Public Property CodigoEstatus As String
        Get
            Return _CodigoEstatus
        End Get
        Set(ByVal value As String)
            _CodigoEstatus = value
        End Set
    End Property

    Public Property Estado As String
        Get
            Return _Estado
        End Get
        Set(ByVal value As String)
            _Estado = value
        End Set
    End Property

    ''' <summary>
    ''' This property and DetallesValidacionEFOS are assigned independently. Setting one leaves the
    ''' other as it was, including Nothing.
    ''' </summary>
    Public Property ValidacionEFOS As String
        Get
            Return _ValidacionEFOS
        End Get
        Set(ByVal value As String)
            _ValidacionEFOS = value
        End Set
    End Property
    ''' <summary>
    ''' This property is the last in the class and reads only _DetallesValidacionEFOS.
    ''' </summary>
    Public Property DetallesValidacionEFOS As String
        Get
            Return _DetallesValidacionEFOS
        End Get
        Set(ByVal value As String)
            _DetallesValidacionEFOS = value
        End Set
    End Property

  
End Class
