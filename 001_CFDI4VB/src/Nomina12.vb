' Maps parts of a payroll complement in the nomina12 XML namespace onto classes that XmlSerializer
' reads and writes: the receiver's employment data, and the retirement-pension and
' separation-indemnity summaries of perceptions. Each class holds only private backing fields
' behind public properties, with no logic or validation, so whatever a caller stores is written
' out as-is. Attributes on the properties decide the XML shape: most become XML attributes named
' after the property, while SubContratacion becomes repeated child elements. Callers fill the
' properties before serializing. On deserialization the serializer sets them, including the
' Specified flag that records whether Sindicalizado was present.
Imports System.Xml
Imports System.Xml.Serialization
<Serializable(), _
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"), _
  System.Diagnostics.DebuggerStepThroughAttribute(), _
  System.ComponentModel.DesignerCategoryAttribute("code"), _
  System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://www.sat.gob.mx/nomina12")> _
Partial Public Class NominaReceptor

    ''' <summary>
    ''' Serialized through the SubContratacion property as zero or more sibling SubContratacion
    ''' elements with no wrapper element, so a Nothing or empty array writes no elements at all.
    ''' </summary>
    Private subContratacionField() As NominaReceptorSubContratacion

    ''' <summary>
    ''' Like the other String attributes below, a Nothing value is left out of the output entirely,
    ''' while an empty string is written as an empty attribute, so use Nothing for an absent
    ''' optional value.
    ''' </summary>
    Private curpField As String

    Private numSeguridadSocialField As String

    Private fechaInicioRelLaboralField As String

    ''' <summary>
    ''' The XML attribute takes its name from the property, including the ü, so renaming the
    ''' property changes the attribute name in the document and stops existing XML from being read
    ''' into it.
    ''' </summary>
    Private antigüedadField As String

    Private tipoContratoField As String

    Private sindicalizadoField As NominaReceptorSindicalizado

    ''' <summary>
    ''' Gates Sindicalizado: the serializer writes that attribute only while this is True, and sets
    ''' it True when it reads a document that has the attribute. Leaving it False drops
    ''' Sindicalizado even if a value was assigned.
    ''' </summary>
    Private sindicalizadoFieldSpecified As Boolean

    Private tipoJornadaField As String

    Private tipoRegimenField As String

    Private numEmpleadoField As String

    Private departamentoField As String

    Private puestoField As String

    Private riesgoPuestoField As String

    Private periodicidadPagoField As String

    Private bancoField As String

    Private cuentaBancariaField As String

    ''' <summary>
    ''' Monetary amounts are kept as String, so the text appears in the XML exactly as assigned.
    ''' Number formatting, such as the count of decimal places and the period separator, is up to
    ''' the caller, and no range or format check happens here.
    ''' </summary>
    Private salarioBaseCotAporField As String

    Private salarioDiarioIntegradoField As String

    Private claveEntFedField As String

    ''' <summary>
    ''' XmlElementAttribute on an array flattens it, so an array of two items gives two consecutive
    ''' SubContratacion elements directly inside the receiver element.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("SubContratacion")> _
    Public Property SubContratacion() As NominaReceptorSubContratacion()
        Get
            Return Me.subContratacionField
        End Get
        Set(ByVal value As NominaReceptorSubContratacion())
            ' Stores the caller's array reference without copying it, so changes made to that
            ' array after assignment show up in a later serialization.
            Me.subContratacionField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlAttributeAttribute with no name argument uses the property name as the attribute name,
    ''' which holds for every attribute property in this file.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Curp() As String
        Get
            Return Me.curpField
        End Get
        Set(ByVal value As String)
            Me.curpField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property NumSeguridadSocial() As String
        Get
            Return Me.numSeguridadSocialField
        End Get
        Set(ByVal value As String)
            Me.numSeguridadSocialField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property FechaInicioRelLaboral() As String
        Get
            Return Me.fechaInicioRelLaboralField
        End Get
        Set(ByVal value As String)
            Me.fechaInicioRelLaboralField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Antigüedad() As String
        Get
            Return Me.antigüedadField
        End Get
        Set(ByVal value As String)
            Me.antigüedadField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TipoContrato() As String
        Get
            Return Me.tipoContratoField
        End Get
        Set(ByVal value As String)
            Me.tipoContratoField = value
        End Set
    End Property

    ''' <summary>
    ''' Only written when SindicalizadoSpecified is True, so the default value of this property
    ''' never reaches the output on its own.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Sindicalizado() As NominaReceptorSindicalizado
        Get
            Return Me.sindicalizadoField
        End Get
        Set(ByVal value As NominaReceptorSindicalizado)
            Me.sindicalizadoField = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnoreAttribute keeps the flag itself out of the XML. XmlSerializer links it to
    ''' Sindicalizado by the Specified suffix on the name, so both names must change together.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property SindicalizadoSpecified() As Boolean
        Get
            Return Me.sindicalizadoFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.sindicalizadoFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TipoJornada() As String
        Get
            Return Me.tipoJornadaField
        End Get
        Set(ByVal value As String)
            Me.tipoJornadaField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TipoRegimen() As String
        Get
            Return Me.tipoRegimenField
        End Get
        Set(ByVal value As String)
            Me.tipoRegimenField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property NumEmpleado() As String
        Get
            Return Me.numEmpleadoField
        End Get
        Set(ByVal value As String)
            Me.numEmpleadoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Departamento() As String
        Get
            Return Me.departamentoField
        End Get
        Set(ByVal value As String)
            Me.departamentoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Puesto() As String
        Get
            Return Me.puestoField
        End Get
        Set(ByVal value As String)
            Me.puestoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property RiesgoPuesto() As String
        Get
            Return Me.riesgoPuestoField
        End Get
        Set(ByVal value As String)
            Me.riesgoPuestoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property PeriodicidadPago() As String
        Get
            Return Me.periodicidadPagoField
        End Get
        Set(ByVal value As String)
            Me.periodicidadPagoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property Banco() As String
        Get
            Return Me.bancoField
        End Get
        Set(ByVal value As String)
            Me.bancoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property CuentaBancaria() As String
        Get
            Return Me.cuentaBancariaField
        End Get
        Set(ByVal value As String)
            Me.cuentaBancariaField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property SalarioBaseCotApor() As String
        Get
            Return Me.salarioBaseCotAporField
        End Get
        Set(ByVal value As String)
            Me.salarioBaseCotAporField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property SalarioDiarioIntegrado() As String
        Get
            Return Me.salarioDiarioIntegradoField
        End Get
        Set(ByVal value As String)
            Me.salarioDiarioIntegradoField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property ClaveEntFed() As String
        Get
            Return Me.claveEntFedField
        End Get
        Set(ByVal value As String)
            Me.claveEntFedField = value
        End Set
    End Property
End Class

<Serializable(), _
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"), _
  System.Diagnostics.DebuggerStepThroughAttribute(), _
  System.ComponentModel.DesignerCategoryAttribute("code"), _
  System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://www.sat.gob.mx/nomina12")> _
Partial Public Class NominaPercepcionesJubilacionPensionRetiro

    ''' <summary>
    ''' The amounts here are strings as well, each written verbatim and omitted when Nothing, so the
    ''' class can carry either the one-payment total or the instalment fields by leaving the unused
    ''' ones unset.
    ''' </summary>
    Private totalUnaExhibicionField As String

    Private totalParcialidadField As String

    Private montoDiarioField As String

    Private ingresoAcumulableField As String

    Private ingresoNoAcumulableField As String

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TotalUnaExhibicion() As String
        Get
            Return Me.totalUnaExhibicionField
        End Get
        Set(ByVal value As String)
            Me.totalUnaExhibicionField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TotalParcialidad() As String
        Get
            Return Me.totalParcialidadField
        End Get
        Set(ByVal value As String)
            Me.totalParcialidadField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property MontoDiario() As String
        Get
            Return Me.montoDiarioField
        End Get
        Set(ByVal value As String)
            Me.montoDiarioField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property IngresoAcumulable() As String
        Get
            Return Me.ingresoAcumulableField
        End Get
        Set(ByVal value As String)
            Me.ingresoAcumulableField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property IngresoNoAcumulable() As String
        Get
            Return Me.ingresoNoAcumulableField
        End Get
        Set(ByVal value As String)
            Me.ingresoNoAcumulableField = value
        End Set
    End Property
End Class

<Serializable(), _
  System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"), _
  System.Diagnostics.DebuggerStepThroughAttribute(), _
  System.ComponentModel.DesignerCategoryAttribute("code"), _
  System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="http://www.sat.gob.mx/nomina12")> _
Partial Public Class NominaPercepcionesSeparacionIndemnizacion

    Private totalPagadoField As String

    ''' <summary>
    ''' Integer with no Specified companion, so this attribute is always serialized. An unset value
    ''' appears as 0 rather than being left out, unlike the String amounts around it.
    ''' </summary>
    Private numAñosServicioField As Integer

    Private ultimoSueldoMensOrdField As String

    Private ingresoAcumulableField As String

    Private ingresoNoAcumulableField As String

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property TotalPagado() As String
        Get
            Return Me.totalPagadoField
        End Get
        Set(ByVal value As String)
            Me.totalPagadoField = value
        End Set
    End Property

    ''' <summary>
    ''' The attribute name is the property name, including the ñ. Reading throws an error if the
    ''' document's value is not a valid integer, whereas the String attributes accept any text.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property NumAñosServicio() As Integer
        Get
            Return Me.numAñosServicioField
        End Get
        Set(ByVal value As Integer)
            Me.numAñosServicioField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property UltimoSueldoMensOrd() As String
        Get
            Return Me.ultimoSueldoMensOrdField
        End Get
        Set(ByVal value As String)
            Me.ultimoSueldoMensOrdField = value
        End Set
    End Property

    ''' <summary>
    ''' Shares its attribute name with the retirement-pension class, but it belongs to a separate
    ''' anonymous type, so each perception block keeps its own value.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property IngresoAcumulable() As String
        Get
            Return Me.ingresoAcumulableField
        End Get
        Set(ByVal value As String)
            Me.ingresoAcumulableField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()> _
    Public Property IngresoNoAcumulable() As String
        Get
            Return Me.ingresoNoAcumulableField
        End Get
        Set(ByVal value As String)
            Me.ingresoNoAcumulableField = value
        End Set
    End Property
End Class
