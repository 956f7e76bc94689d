' Holds the fields of one result as strings, so a caller can fill whichever ones a given reply
' carries and leave the rest unset. Each property is a bare Get/Set over its own private field,
' with no checks, conversion or shared state between properties. Unset properties read as Nothing,
' which Module1.Main treats like an empty string when it chooses what to show from
' EstatusCancelacion, EsCancelable, CodigoEstatus and Estado.
Imports System.Web.Services.Protocols

''' <summary>
''' The class has no constructor of its own, so New param gives an object whose fields are all
''' Nothing; Main discards its own New instance for the one getSatStatus returns.
''' </summary>
Public Class param

    ''' <summary>
    ''' Properties declared without an access modifier, like this one, are Public, so every field
    ''' here can be read and written from outside the class.
    ''' </summary>
    Property message() As String
        Get
            Return _message
        End Get
        Set(ByVal value As String)
            _message = value
        End Set
    End Property
    Private _message As String

    Property success() As String
        Get
            Return _success
        End Get
        Set(ByVal value As String)
            _success = value
        End Set
    End Property
    Private _success As String

    Property incidence() As String
        Get
            Return _incidence
        End Get
        Set(ByVal value As String)
            _incidence = value
        End Set
    End Property
    Private _incidence As String

    Property status() As String
        Get
            Return _status
        End Get
        Set(ByVal value As String)
            _status = value
        End Set
    End Property
    Private _status As String

    ''' <summary>
    ''' Count-like values such as counter, credit, attempts and total are stored as text; nothing
    ''' here parses or validates them, so a caller needing numbers must convert them and handle bad
    ''' input itself.
    ''' </summary>
    Property counter() As String
        Get
            Return _counter
        End Get
        Set(ByVal value As String)
            _counter = value
        End Set
    End Property
    Private _counter As String

    Property taxpayer_id() As String
        Get
            Return _taxpayer_id
        End Get
        Set(ByVal value As String)
            _taxpayer_id = value
        End Set
    End Property
    Private _taxpayer_id As String

    Property credit() As String
        Get
            Return _credit
        End Get
        Set(ByVal value As String)
            _credit = value
        End Set
    End Property
    Private _credit As String

    ''' <summary>
    ''' CodEstatus and CodigoEstatus are separate fields; setting one leaves the other unchanged,
    ''' and Main reads only CodigoEstatus.
    ''' </summary>
    Property CodEstatus() As String
        Get
            Return _CodEstatus
        End Get
        Set(ByVal value As String)
            _CodEstatus = value
        End Set
    End Property
    Private _CodEstatus As String

    ''' <summary>
    ''' CodigoError, errorV, IdIncidencia and MensajeIncidencia each keep their own value; none is
    ''' derived from another.
    ''' </summary>
    Property CodigoError() As String
        Get
            Return _CodigoError
        End Get
        Set(ByVal value As String)
            _CodigoError = value
        End Set
    End Property
    Private _CodigoError As String

    Property xml() As String
        Get
            Return _xml
        End Get
        Set(ByVal value As String)
            _xml = value
        End Set
    End Property
    Private _xml As String

    ''' <summary>
    ''' UUID, EstatusUUID and uuid_status are three independent strings, so code reading one will
    ''' not see a value written to another.
    ''' </summary>
    Property UUID() As String
        Get
            Return _UUID
        End Get
        Set(ByVal value As String)
            _UUID = value
        End Set
    End Property
    Private _UUID As String

    ''' <summary>
    ''' Date-like values (Fecha, FechaRegistro, dateV, datetime, next_attempt) stay as raw strings
    ''' in whatever format the writer used; no parsing or time-zone handling happens here.
    ''' </summary>
    Property Fecha() As String
        Get
            Return _Fecha
        End Get
        Set(ByVal value As String)
            _Fecha = value
        End Set
    End Property
    Private _Fecha As String

    ''' <summary>
    ''' SatSeal, sello and sello_sat hold separate values, as do NoCertificadoSAT and
    ''' NoCertificadoPac.
    ''' </summary>
    Property SatSeal() As String
        Get
            Return _SatSeal
        End Get
        Set(ByVal value As String)
            _SatSeal = value
        End Set
    End Property
    Private _SatSeal As String

    Property NoCertificadoSAT() As String
        Get
            Return _NoCertificadoSAT
        End Get
        Set(ByVal value As String)
            _NoCertificadoSAT = value
        End Set
    End Property
    Private _NoCertificadoSAT As String

    Property IdIncidencia() As String
        Get
            Return _IdIncidencia
        End Get
        Set(ByVal value As String)
            _IdIncidencia = value
        End Set
    End Property
    Private _IdIncidencia As String

    Property WorkProcessId() As String
        Get
            Return _WorkProcessId
        End Get
        Set(ByVal value As String)
            _WorkProcessId = value
        End Set
    End Property
    Private _WorkProcessId As String

    Property MensajeIncidencia() As String
        Get
            Return _MensajeIncidencia
        End Get
        Set(ByVal value As String)
            _MensajeIncidencia = value
        End Set
    End Property
    Private _MensajeIncidencia As String

    Property RfcEmisor() As String
        Get
            Return _RfcEmisor
        End Get
        Set(ByVal value As String)
            _RfcEmisor = value
        End Set
    End Property
    Private _RfcEmisor As String

    Property FechaRegistro() As String
        Get
            Return _FechaRegistro
        End Get
        Set(ByVal value As String)
            _FechaRegistro = value
        End Set
    End Property
    Private _FechaRegistro As String

    Property EstatusUUID() As String
        Get
            Return _EstatusUUID
        End Get
        Set(ByVal value As String)
            _EstatusUUID = value
        End Set
    End Property
    Private _EstatusUUID As String

    ''' <summary>
    ''' Acuse and receipt are two independent fields; writing a value into one does not fill the
    ''' other.
    ''' </summary>
    Property Acuse() As String
        Get
            Return _Acuse
        End Get
        Set(ByVal value As String)
            _Acuse = value
        End Set
    End Property
    Private _Acuse As String

    Property errorV() As String
        Get
            Return _errorV
        End Get
        Set(ByVal value As String)
            _errorV = value
        End Set
    End Property
    Private _errorV As String

    ''' <summary>
    ''' This setter and a few others omit ByVal; Visual Basic passes by value by default, so they
    ''' behave the same as the ByVal setters.
    ''' </summary>
    Property sello() As String
        Get
            Return _sello
        End Get
        Set(value As String)
            _sello = value
        End Set
    End Property

    Private _sello As String

    Property sello_sat() As String
        Get
            Return _sello_sat
        End Get
        Set(value As String)
            _sello_sat = value
        End Set
    End Property

    Private _sello_sat As String

    Property total() As String
        Get
            Return _total
        End Get
        Set(ByVal value As String)
            _total = value
        End Set
    End Property

    Private _total As String

    Property dateV() As String
        Get
            Return _dateV
        End Get
        Set(ByVal value As String)
            _dateV = value
        End Set
    End Property

    Private _dateV As String

    Property uuid_status() As String
        Get
            Return _uuid_status
        End Get
        Set(value As String)
            _uuid_status = value
        End Set
    End Property

    Private _uuid_status As String

    Property attempts() As String
        Get
            Return _attempts
        End Get
        Set(value As String)
            _attempts = value
        End Set
    End Property
    Private _attempts As String

    Property receipt() As String
        Get
            Return _receipt
        End Get
        Set(ByVal value As String)
            _receipt = value
        End Set
    End Property

    Private _receipt As String

    Property NoCertificadoPac() As String
        Get
            Return _NoCertificadoPac
        End Get
        Set(ByVal value As String)
            _NoCertificadoPac = value
        End Set
    End Property
    Private _NoCertificadoPac As String

    ''' <summary>
    ''' The explicit Public here grants the same access as the unmarked properties around it.
    ''' </summary>
    Public Property next_attempt() As String
        Get
            Return _next_attempt
        End Get
        Set(ByVal value As String)
            _next_attempt = value
        End Set
    End Property
    Private _next_attempt As String

    Property datetime() As String
        Get
            Return _datetime
        End Get
        Set(ByVal value As String)
            _datetime = value
        End Set
    End Property
    Private _datetime As String


    ''' <summary>
    ''' Main shows EsCancelable and EstatusCancelacion only when they are non-empty, so leaving them
    ''' Nothing or "" selects its shorter message paths.
    ''' </summary>
    Property EstatusCancelacion() As String
        Get
            Return _EstatusCancelacion
        End Get
        Set(ByVal value As String)
            _EstatusCancelacion = value
        End Set
    End Property
    Private _EstatusCancelacion As String

    Property EsCancelable() As String
        Get
            Return _EsCancelable
        End Get
        Set(ByVal value As String)
            _EsCancelable = value
        End Set
    End Property
    Private _EsCancelable As String

    ''' <summary>
    ''' CodigoEstatus and Estado are passed to MsgBox by Main on every path, whether set or not.
    ''' </summary>
    Property CodigoEstatus() As String
        Get
            Return _CodigoEstatus
        End Get
        Set(ByVal value As String)
            _CodigoEstatus = value
        End Set
    End Property
    Private _CodigoEstatus As String

    Property Estado() As String
        Get
            Return _Estado
        End Get
        Set(ByVal value As String)
            _Estado = value
        End Set
    End Property
    Private _Estado As String

    'EFOS
    Property ValidacionEFOS() As String
        Get
            Return _ValidacionEFOS
        End Get
        Set(ByVal value As String)
            _ValidacionEFOS = value
        End Set
    End Property
    Private _ValidacionEFOS As String


    ''' <summary>
    ''' DetallesValidacionEFOS is stored apart from ValidacionEFOS; neither is read in Main, and
    ''' nothing here ties the detail text to the validation value.
    ''' </summary>
    Property DetallesValidacionEFOS() As String
        Get
            Return _DetallesValidacionEFOS
        End Get
        Set(value As String)
            _DetallesValidacionEFOS = value
        End Set
    End Property
    Private _DetallesValidacionEFOS As String
End Class
