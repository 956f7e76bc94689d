Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

''' <summary>
''' Complemento de nómina 1.2 (nomina12:Nomina): emisor, receptor, percepciones, deducciones,
''' otros pagos e incapacidades. NominaReceptor y las partes de jubilación y separación están en
''' Nomina12.vb. Los importes van como texto ya formado; uno en Nothing no se escribe.
''' </summary>
<System.SerializableAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/nomina12"),
 XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/nomina12", IsNullable:=False)>
Public Class Nomina
    ''' <summary>
    ''' XmlSerializer writes child elements in the order the properties are declared, so the output
    ''' runs Emisor, Receptor, Percepciones, Deducciones, OtrosPagos, Incapacidades. Moving a
    ''' property here changes the element order in the XML. A child left as Nothing produces no
    ''' element at all.
    ''' </summary>
    Public Property Emisor As NominaEmisor
    Public Property Receptor As NominaReceptor
    Public Property Percepciones As NominaPercepciones
    Public Property Deducciones As NominaDeducciones
    ''' <summary>
    ''' XmlArrayItem makes OtrosPagos a wrapper element with one OtroPago child per array entry. A
    ''' Nothing array omits the wrapper, but an empty array still writes an empty OtrosPagos
    ''' element.
    ''' </summary>
    <XmlArrayItemAttribute("OtroPago", IsNullable:=False)>
    Public Property OtrosPagos As NominaOtroPago()
    ''' <summary>
    ''' Incapacidades follows the same wrapper rule as OtrosPagos, with one Incapacidad element per
    ''' entry.
    ''' </summary>
    <XmlArrayItemAttribute("Incapacidad", IsNullable:=False)>
    Public Property Incapacidades As NominaIncapacidad()
    ''' <summary>
    ''' The initializer runs when the object is constructed, so a new instance writes Version="1.2"
    ''' without the caller setting it. When a document is read, its own value replaces this one.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property Version As String = "1.2"
    <XmlAttributeAttribute()> Public Property TipoNomina As String
    <XmlAttributeAttribute()> Public Property FechaPago As String
    <XmlAttributeAttribute()> Public Property FechaInicialPago As String
    <XmlAttributeAttribute()> Public Property FechaFinalPago As String
    ''' <summary>
    ''' Decimal is a value type and has no Specified companion, so this attribute is always written,
    ''' as "0" when unset. The serializer formats it with the invariant culture, so 15.5 is written
    ''' as "15.5" with a dot whatever the machine's regional settings.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property NumDiasPagados As Decimal
    ''' <summary>
    ''' The three totals are strings, so their decimal places and rounding come exactly from the
    ''' text the caller supplies. Nothing here checks them against the sums of the child amounts.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property TotalPercepciones As String
    <XmlAttributeAttribute()> Public Property TotalDeducciones As String
    <XmlAttributeAttribute()> Public Property TotalOtrosPagos As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/nomina12")>
Public Class NominaEmisor
    ''' <summary>
    ''' EntidadSNCF is a child element and is written before any attributes are considered. Leaving
    ''' it Nothing drops the whole element, including OrigenRecurso and MontoRecursoPropio.
    ''' </summary>
    Public Property EntidadSNCF As NominaEmisorEntidadSNCF
    <XmlAttributeAttribute()> Public Property Curp As String
    <XmlAttributeAttribute()> Public Property RegistroPatronal As String
    <XmlAttributeAttribute()> Public Property RfcPatronOrigen As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/nomina12")>
Public Class NominaEmisorEntidadSNCF
    <XmlAttributeAttribute()> Public Property OrigenRecurso As String
    <XmlAttributeAttribute()> Public Property MontoRecursoPropio As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/nomina12")>
Public Class NominaReceptorSubContratacion
    <XmlAttributeAttribute()> Public Property RfcLabora As String
    ''' <summary>
    ''' PorcentajeTiempo is a Decimal and is always written, as "0" if never assigned. For example,
    ''' 50.5 comes out as "50.5".
    ''' </summary>
    <XmlAttributeAttribute()> Public Property PorcentajeTiempo As Decimal
End Class

'''<remarks>Se escribe "Sí" o "No".</remarks>
<XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/nomina12"), System.SerializableAttribute()>
Public Enum NominaReceptorSindicalizado
    ''' <summary>
    ''' The XmlEnum text fixes the output at exactly "Sí" with the accent. When reading, an
    ''' unaccented "Si" does not match any member, so deserialization fails.
    ''' </summary>
    <XmlEnumAttribute("Sí")> Sí
    No
End Enum

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/nomina12")>
Public Class NominaPercepciones
    ''' <summary>
    ''' XmlElement on an array writes each entry as its own Percepcion element directly under
    ''' Percepciones, with no wrapper. Nothing or an empty array writes no Percepcion elements.
    ''' </summary>
    <XmlElementAttribute("Percepcion")>
    Public Property Percepcion As NominaPercepcionesPercepcion()
    Public Property JubilacionPensionRetiro As NominaPercepcionesJubilacionPensionRetiro
    Public Property SeparacionIndemnizacion As NominaPercepcionesSeparacionIndemnizacion
    ''' <summary>
    ''' All five totals are preformatted text. Any one left as Nothing is simply absent from the
    ''' output.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property TotalSueldos As String
    <XmlAttributeAttribute()> Public Property TotalSeparacionIndemnizacion As String
    <XmlAttributeAttribute()> Public Property TotalJubilacionPensionRetiro As String
    <XmlAttributeAttribute()> Public Property TotalGravado As String
    <XmlAttributeAttribute()> Public Property TotalExento As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/nomina12")>
Public Class NominaPercepcionesPercepcion
    Public Property AccionesOTitulos As NominaPercepcionesPercepcionAccionesOTitulos
    ''' <summary>
    ''' These HorasExtra elements are repeated directly inside Percepcion. The class they hold also
    ''' has an integer attribute named HorasExtra; the two do not clash because one is an element
    ''' and the other an attribute of the nested element.
    ''' </summary>
    <XmlElementAttribute("HorasExtra")>
    Public Property HorasExtra As NominaPercepcionesPercepcionHorasExtra()
    <XmlAttributeAttribute()> Public Property TipoPercepcion As String
    <XmlAttributeAttribute()> Public Property Clave As String
    <XmlAttributeAttribute()> Public Property Concepto As String
    <XmlAttributeAttribute()> Public Property ImporteGravado As String
    <XmlAttributeAttribute()> Public Property ImporteExento As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/nomina12")>
Public Class NominaPercepcionesPercepcionAccionesOTitulos
    ''' <summary>
    ''' Both values are Decimals without Specified flags, so an AccionesOTitulos element always
    ''' carries both attributes, "0" for any that were not set.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property ValorMercado As Decimal
    <XmlAttributeAttribute()> Public Property PrecioAlOtorgarse As Decimal
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/nomina12")>
Public Class NominaPercepcionesPercepcionHorasExtra
    ''' <summary>
    ''' Dias and HorasExtra are integers, so they are always written, as "0" when unset. Only
    ''' TipoHoras and ImportePagado can be omitted, by leaving them Nothing.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property Dias As Integer
    <XmlAttributeAttribute()> Public Property TipoHoras As String
    <XmlAttributeAttribute()> Public Property HorasExtra As Integer
    <XmlAttributeAttribute()> Public Property ImportePagado As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/nomina12")>
Public Class NominaDeducciones
    ''' <summary>
    ''' Each entry becomes a Deduccion element placed directly under Deducciones, without a wrapper.
    ''' </summary>
    <XmlElementAttribute("Deduccion")>
    Public Property Deduccion As NominaDeduccionesDeduccion()
    <XmlAttributeAttribute()> Public Property TotalOtrasDeducciones As String
    <XmlAttributeAttribute()> Public Property TotalImpuestosRetenidos As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/nomina12")>
Public Class NominaDeduccionesDeduccion
    <XmlAttributeAttribute()> Public Property TipoDeduccion As String
    <XmlAttributeAttribute()> Public Property Clave As String
    <XmlAttributeAttribute()> Public Property Concepto As String
    <XmlAttributeAttribute()> Public Property Importe As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/nomina12")>
Public Class NominaOtroPago
    ''' <summary>
    ''' The two optional child elements are written in this order, and each is left out when
    ''' Nothing.
    ''' </summary>
    Public Property SubsidioAlEmpleo As NominaOtroPagoSubsidioAlEmpleo
    Public Property CompensacionSaldosAFavor As NominaOtroPagoCompensacionSaldosAFavor
    <XmlAttributeAttribute()> Public Property TipoOtroPago As String
    <XmlAttributeAttribute()> Public Property Clave As String
    <XmlAttributeAttribute()> Public Property Concepto As String
    <XmlAttributeAttribute()> Public Property Importe As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/nomina12")>
Public Class NominaOtroPagoSubsidioAlEmpleo
    <XmlAttributeAttribute()> Public Property SubsidioCausado As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/nomina12")>
Public Class NominaOtroPagoCompensacionSaldosAFavor
    <XmlAttributeAttribute()> Public Property SaldoAFavor As String
    ''' <summary>
    ''' The attribute name is taken from the property name, so it is written as Año with the ñ.
    ''' Renaming the property would rename the attribute.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property Año As String
    <XmlAttributeAttribute()> Public Property RemanenteSalFav As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/nomina12")>
Public Class NominaIncapacidad
    ''' <summary>
    ''' DiasIncapacidad is an Integer and always appears, as "0" if never assigned.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property DiasIncapacidad As Integer
    <XmlAttributeAttribute()> Public Property TipoIncapacidad As String
    <XmlAttributeAttribute()> Public Property ImporteMonetario As String
End Class
