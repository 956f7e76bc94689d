Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

''' <summary>
''' Complemento carta porte 2.0 (cartaporte20:CartaPorte): ubicaciones, mercancías con su
''' autotransporte o transporte marítimo, aéreo o ferroviario, y figuras del transporte. Los
''' valores van como texto ya formado; uno con xxxSpecified se escribe solo con él en True.
''' </summary>
<System.SerializableAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/CartaPorte20"),
 XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/CartaPorte20", IsNullable:=False)>
Public Class CartaPorte
    ''' <summary>
    ''' With no XmlArray attribute, the array goes inside a wrapper element named after the
    ''' property, Ubicaciones, holding one Ubicacion child per entry. Nothing drops the wrapper, but
    ''' an empty array still writes an empty Ubicaciones element. IsNullable False means Nothing
    ''' entries are skipped rather than written as nil elements.
    ''' </summary>
    <XmlArrayItemAttribute("Ubicacion", IsNullable:=False)>
    Public Property Ubicaciones As CartaPorteUbicacion()
    ''' <summary>
    ''' Child elements are written after the attributes and, with no Order set, in the order the
    ''' properties are declared: Ubicaciones, then Mercancias, then FiguraTransporte. Moving a
    ''' declaration moves its element in the output. A Nothing Mercancias writes no element at all.
    ''' </summary>
    Public Property Mercancias As CartaPorteMercancias
    ''' <summary>
    ''' This is wrapped the same way as Ubicaciones, but the wrapper takes the property name
    ''' FiguraTransporte while each entry is written as a TiposFigura element. The VB name and the
    ''' item's XML name differ on purpose.
    ''' </summary>
    <XmlArrayItemAttribute("TiposFigura", IsNullable:=False)>
    Public Property FiguraTransporte As CartaPorteTiposFigura()
    ''' <summary>
    ''' The initializer fills in the version for every new object, so it is written even if callers
    ''' never touch it. Deserializing a document replaces it with whatever value that document
    ''' carries.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property Version As String = "2.0"
    ''' <summary>
    ''' An unflagged String attribute is written whenever it is not Nothing. Leaving it unset simply
    ''' drops it from the output.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property TranspInternac As String
    <XmlAttributeAttribute()> Public Property EntradaSalidaMerc As String
    ''' <summary>
    ''' XmlIgnore keeps the flag from becoming an attribute of its own, and XmlSerializer pairs it
    ''' with EntradaSalidaMerc by name. When XML is read, the serializer sets it to True if the
    ''' attribute was present.
    ''' </summary>
    <XmlIgnoreAttribute()> Public Property EntradaSalidaMercSpecified As Boolean
    <XmlAttributeAttribute()> Public Property PaisOrigenDestino As String
    <XmlIgnoreAttribute()> Public Property PaisOrigenDestinoSpecified As Boolean
    <XmlAttributeAttribute()> Public Property ViaEntradaSalida As String
    <XmlIgnoreAttribute()> Public Property ViaEntradaSalidaSpecified As Boolean
    ''' <summary>
    ''' Traced: TotalDistRec = "120" with TotalDistRecSpecified left False writes nothing. Setting
    ''' the flag to True writes TotalDistRec="120" exactly as given, with no number formatting
    ''' applied.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property TotalDistRec As String
    <XmlIgnoreAttribute()> Public Property TotalDistRecSpecified As Boolean
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>
Public Class CartaPorteUbicacion
    ''' <summary>
    ''' Domicilio is a child element of each Ubicacion, written only when it is not Nothing. All of
    ''' its address parts are attributes of that single element.
    ''' </summary>
    Public Property Domicilio As CartaPorteUbicacionDomicilio
    <XmlAttributeAttribute()> Public Property TipoUbicacion As String
    <XmlAttributeAttribute()> Public Property IDUbicacion As String
    <XmlAttributeAttribute()> Public Property RFCRemitenteDestinatario As String
    <XmlAttributeAttribute()> Public Property NombreRemitenteDestinatario As String
    <XmlAttributeAttribute()> Public Property NumRegIdTrib As String
    <XmlAttributeAttribute()> Public Property ResidenciaFiscal As String
    ''' <summary>
    ''' Each Ubicacion entry carries its own flags, so turning this on for one location does not
    ''' turn it on for the others in the array.
    ''' </summary>
    <XmlIgnoreAttribute()> Public Property ResidenciaFiscalSpecified As Boolean
    <XmlAttributeAttribute()> Public Property NumEstacion As String
    <XmlIgnoreAttribute()> Public Property NumEstacionSpecified As Boolean
    ''' <summary>
    ''' NombreEstacion has no flag, unlike NumEstacion above. It is written whenever it holds a
    ''' value, even if NumEstacionSpecified is False.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property NombreEstacion As String
    <XmlAttributeAttribute()> Public Property NavegacionTrafico As String
    <XmlIgnoreAttribute()> Public Property NavegacionTraficoSpecified As Boolean
    ''' <summary>
    ''' This is a plain string: no DateTime conversion or time-zone handling happens here, and the
    ''' text is written as the caller set it.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property FechaHoraSalidaLlegada As String
    <XmlAttributeAttribute()> Public Property TipoEstacion As String
    <XmlIgnoreAttribute()> Public Property TipoEstacionSpecified As Boolean
    ''' <summary>
    ''' The per-location DistanciaRecorrida and the root TotalDistRec are independent strings.
    ''' Nothing here sums one into the other, so keeping them consistent is up to the caller.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property DistanciaRecorrida As String
    <XmlIgnoreAttribute()> Public Property DistanciaRecorridaSpecified As Boolean
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>
Public Class CartaPorteUbicacionDomicilio
    ''' <summary>
    ''' Every address part is an optional attribute of Domicilio, and Nothing parts are left out. An
    ''' object with only Estado, Pais and CodigoPostal set writes just those three attributes.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property Calle As String
    <XmlAttributeAttribute()> Public Property NumeroExterior As String
    <XmlAttributeAttribute()> Public Property NumeroInterior As String
    <XmlAttributeAttribute()> Public Property Colonia As String
    <XmlAttributeAttribute()> Public Property Localidad As String
    <XmlAttributeAttribute()> Public Property Referencia As String
    <XmlAttributeAttribute()> Public Property Municipio As String
    <XmlAttributeAttribute()> Public Property Estado As String
    <XmlAttributeAttribute()> Public Property Pais As String
    <XmlAttributeAttribute()> Public Property CodigoPostal As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>
Public Class CartaPorteMercancias
    ''' <summary>
    ''' XmlElement on an array writes each entry as a sibling Mercancia element directly under
    ''' Mercancias, with no wrapper, unlike Ubicaciones. Nothing or an empty array writes no
    ''' Mercancia elements.
    ''' </summary>
    <XmlElementAttribute("Mercancia")>
    Public Property Mercancia As CartaPorteMercanciasMercancia()
    ''' <summary>
    ''' Each transport mode is a separate optional child, written in this order and only when it is
    ''' not Nothing. Leaving the unused modes as Nothing keeps them out of the document.
    ''' </summary>
    Public Property Autotransporte As CartaPorteMercanciasAutotransporte
    Public Property TransporteMaritimo As CartaPorteMercanciasTransporteMaritimo
    Public Property TransporteAereo As CartaPorteMercanciasTransporteAereo
    Public Property TransporteFerroviario As CartaPorteMercanciasTransporteFerroviario
    ''' <summary>
    ''' PesoBrutoTotal and UnidadPeso have no flag, so each is written whenever it is not Nothing.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property PesoBrutoTotal As String
    <XmlAttributeAttribute()> Public Property UnidadPeso As String
    <XmlAttributeAttribute()> Public Property PesoNetoTotal As String
    <XmlIgnoreAttribute()> Public Property PesoNetoTotalSpecified As Boolean
    ''' <summary>
    ''' NumTotalMercancias is an Integer with no flag, so it is always written; an object that never
    ''' sets it produces NumTotalMercancias="0". It is not derived from the Mercancia array, so the
    ''' caller sets it, for example to 3 for three entries.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property NumTotalMercancias As Integer
    <XmlAttributeAttribute()> Public Property CargoPorTasacion As String
    <XmlIgnoreAttribute()> Public Property CargoPorTasacionSpecified As Boolean
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>
Public Class CartaPorteMercanciasMercancia
    ''' <summary>
    ''' Pedimentos, GuiasIdentificacion and CantidadTransporta entries are repeated directly under
    ''' each Mercancia, in that order. The element name is used per entry, so three pedimentos give
    ''' three sibling Pedimentos elements.
    ''' </summary>
    <XmlElementAttribute("Pedimentos")>
    Public Property Pedimentos As CartaPorteMercanciasMercanciaPedimentos()
    <XmlElementAttribute("GuiasIdentificacion")>
    Public Property GuiasIdentificacion As CartaPorteMercanciasMercanciaGuiasIdentificacion()
    <XmlElementAttribute("CantidadTransporta")>
    Public Property CantidadTransporta As CartaPorteMercanciasMercanciaCantidadTransporta()
    ''' <summary>
    ''' DetalleMercancia is a single optional child, written after the repeated groups when it is
    ''' not Nothing.
    ''' </summary>
    Public Property DetalleMercancia As CartaPorteMercanciasMercanciaDetalleMercancia
    <XmlAttributeAttribute()> Public Property BienesTransp As String
    <XmlAttributeAttribute()> Public Property ClaveSTCC As String
    <XmlAttributeAttribute()> Public Property Descripcion As String
    <XmlAttributeAttribute()> Public Property Cantidad As String
    <XmlAttributeAttribute()> Public Property ClaveUnidad As String
    <XmlAttributeAttribute()> Public Property Unidad As String
    <XmlAttributeAttribute()> Public Property Dimensiones As String
    ''' <summary>
    ''' MaterialPeligroso and CveMaterialPeligroso have separate flags. Setting one flag does not
    ''' enable the other; each pair is checked on its own when the object is written.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property MaterialPeligroso As String
    <XmlIgnoreAttribute()> Public Property MaterialPeligrosoSpecified As Boolean
    <XmlAttributeAttribute()> Public Property CveMaterialPeligroso As String
    <XmlIgnoreAttribute()> Public Property CveMaterialPeligrosoSpecified As Boolean
    <XmlAttributeAttribute()> Public Property Embalaje As String
    <XmlIgnoreAttribute()> Public Property EmbalajeSpecified As Boolean
    ''' <summary>
    ''' DescripEmbalaje has no flag, unlike Embalaje above. It is written whenever it is not
    ''' Nothing, even if EmbalajeSpecified is False.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property DescripEmbalaje As String
    <XmlAttributeAttribute()> Public Property PesoEnKg As String
    <XmlAttributeAttribute()> Public Property ValorMercancia As String
    <XmlIgnoreAttribute()> Public Property ValorMercanciaSpecified As Boolean
    <XmlAttributeAttribute()> Public Property Moneda As String
    <XmlIgnoreAttribute()> Public Property MonedaSpecified As Boolean
    <XmlAttributeAttribute()> Public Property FraccionArancelaria As String
    <XmlIgnoreAttribute()> Public Property FraccionArancelariaSpecified As Boolean
    ''' <summary>
    ''' UUIDComercioExt has no flag and is written whenever it is not Nothing.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property UUIDComercioExt As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>
Public Class CartaPorteMercanciasMercanciaPedimentos
    ''' <summary>
    ''' Each Pedimentos element holds only this attribute. An array entry whose Pedimento is Nothing
    ''' still writes a Pedimentos element, just with no attribute.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property Pedimento As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>
Public Class CartaPorteMercanciasMercanciaGuiasIdentificacion
    ''' <summary>
    ''' All three guide values are unflagged strings, each written when it is not Nothing.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property NumeroGuiaIdentificacion As String
    <XmlAttributeAttribute()> Public Property DescripGuiaIdentificacion As String
    <XmlAttributeAttribute()> Public Property PesoGuiaIdentificacion As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>
Public Class CartaPorteMercanciasMercanciaCantidadTransporta
    ''' <summary>
    ''' IDOrigen and IDDestino are plain strings. No match against Ubicacion.IDUbicacion is checked
    ''' here, so keeping them aligned falls to the caller.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property Cantidad As String
    <XmlAttributeAttribute()> Public Property IDOrigen As String
    <XmlAttributeAttribute()> Public Property IDDestino As String
    <XmlAttributeAttribute()> Public Property CvesTransporte As String
    <XmlIgnoreAttribute()> Public Property CvesTransporteSpecified As Boolean
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>
Public Class CartaPorteMercanciasMercanciaDetalleMercancia
    ''' <summary>
    ''' Every value in DetalleMercancia depends on its own flag. A detail object with no flags set
    ''' still writes a DetalleMercancia element, but an empty one.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property UnidadPesoMerc As String
    <XmlIgnoreAttribute()> Public Property UnidadPesoMercSpecified As Boolean
    <XmlAttributeAttribute()> Public Property PesoBruto As String
    <XmlIgnoreAttribute()> Public Property PesoBrutoSpecified As Boolean
    <XmlAttributeAttribute()> Public Property PesoNeto As String
    <XmlIgnoreAttribute()> Public Property PesoNetoSpecified As Boolean
    <XmlAttributeAttribute()> Public Property PesoTara As String
    <XmlIgnoreAttribute()> Public Property PesoTaraSpecified As Boolean
    ''' <summary>
    ''' Because NumPiezas is an Integer, setting NumPiezasSpecified without a value writes
    ''' NumPiezas="0". The flag is what keeps that default zero out of the output.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property NumPiezas As Integer
    <XmlIgnoreAttribute()> Public Property NumPiezasSpecified As Boolean
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>
Public Class CartaPorteMercanciasAutotransporte
    ''' <summary>
    ''' IdentificacionVehicular, Seguros and the Remolques wrapper are written in this order, after
    ''' the PermSCT and NumPermisoSCT attributes. Remolques follows the same rules for Nothing and
    ''' empty arrays as Ubicaciones.
    ''' </summary>
    Public Property IdentificacionVehicular As CartaPorteMercanciasAutotransporteIdentificacionVehicular
    Public Property Seguros As CartaPorteMercanciasAutotransporteSeguros
    <XmlArrayItemAttribute("Remolque", IsNullable:=False)>
    Public Property Remolques As CartaPorteMercanciasAutotransporteRemolque()
    ''' <summary>
    ''' PermSCT here has no flag, unlike TransporteMaritimo.PermSCT, so it is written whenever it is
    ''' not Nothing.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property PermSCT As String
    <XmlAttributeAttribute()> Public Property NumPermisoSCT As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>
Public Class CartaPorteMercanciasAutotransporteIdentificacionVehicular
    <XmlAttributeAttribute()> Public Property ConfigVehicular As String
    <XmlAttributeAttribute()> Public Property PlacaVM As String
    ''' <summary>
    ''' AnioModeloVM is an Integer with no flag, so it is always written. An unset value produces
    ''' AnioModeloVM="0", while 2020 gives AnioModeloVM="2020".
    ''' </summary>
    <XmlAttributeAttribute()> Public Property AnioModeloVM As Integer
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>
Public Class CartaPorteMercanciasAutotransporteSeguros
    ''' <summary>
    ''' The insurer and policy values are unflagged strings, each written when it is not Nothing.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property AseguraRespCivil As String
    <XmlAttributeAttribute()> Public Property PolizaRespCivil As String
    <XmlAttributeAttribute()> Public Property AseguraMedAmbiente As String
    <XmlAttributeAttribute()> Public Property PolizaMedAmbiente As String
    <XmlAttributeAttribute()> Public Property AseguraCarga As String
    <XmlAttributeAttribute()> Public Property PolizaCarga As String
    ''' <summary>
    ''' PrimaSeguro is the only insurance value behind a flag; the others ignore
    ''' PrimaSeguroSpecified.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property PrimaSeguro As String
    <XmlIgnoreAttribute()> Public Property PrimaSeguroSpecified As Boolean
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>
Public Class CartaPorteMercanciasAutotransporteRemolque
    ''' <summary>
    ''' Each Remolque entry writes both attributes when they are not Nothing.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property SubTipoRem As String
    <XmlAttributeAttribute()> Public Property Placa As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>
Public Class CartaPorteMercanciasTransporteMaritimo
    ''' <summary>
    ''' Contenedor entries are repeated Contenedor elements directly inside TransporteMaritimo, with
    ''' no wrapper element.
    ''' </summary>
    <XmlElementAttribute("Contenedor")>
    Public Property Contenedor As CartaPorteMercanciasTransporteMaritimoContenedor()
    ''' <summary>
    ''' Unlike the road and air classes, this PermSCT is flagged: setting it alone writes nothing
    ''' until PermSCTSpecified is True. NumPermisoSCT next to it has no flag.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property PermSCT As String
    <XmlIgnoreAttribute()> Public Property PermSCTSpecified As Boolean
    <XmlAttributeAttribute()> Public Property NumPermisoSCT As String
    <XmlAttributeAttribute()> Public Property NombreAseg As String
    <XmlAttributeAttribute()> Public Property NumPolizaSeguro As String
    <XmlAttributeAttribute()> Public Property TipoEmbarcacion As String
    <XmlAttributeAttribute()> Public Property Matricula As String
    <XmlAttributeAttribute()> Public Property NumeroOMI As String
    ''' <summary>
    ''' The Integer default of 0 stays out of the XML unless AnioEmbarcacionSpecified is True. With
    ''' the flag set and the value 2015, it writes AnioEmbarcacion="2015".
    ''' </summary>
    <XmlAttributeAttribute()> Public Property AnioEmbarcacion As Integer
    <XmlIgnoreAttribute()> Public Property AnioEmbarcacionSpecified As Boolean
    <XmlAttributeAttribute()> Public Property NombreEmbarc As String
    <XmlAttributeAttribute()> Public Property NacionalidadEmbarc As String
    <XmlAttributeAttribute()> Public Property UnidadesDeArqBruto As String
    <XmlAttributeAttribute()> Public Property TipoCarga As String
    <XmlAttributeAttribute()> Public Property NumCertITC As String
    ''' <summary>
    ''' Eslora, Manga and Calado each need their own flag. Setting all three values but only
    ''' EsloraSpecified writes Eslora alone.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property Eslora As String
    <XmlIgnoreAttribute()> Public Property EsloraSpecified As Boolean
    <XmlAttributeAttribute()> Public Property Manga As String
    <XmlIgnoreAttribute()> Public Property MangaSpecified As Boolean
    <XmlAttributeAttribute()> Public Property Calado As String
    <XmlIgnoreAttribute()> Public Property CaladoSpecified As Boolean
    ''' <summary>
    ''' LineaNaviera through NumConocEmbarc are unflagged strings, each written whenever it is not
    ''' Nothing.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property LineaNaviera As String
    <XmlAttributeAttribute()> Public Property NombreAgenteNaviero As String
    <XmlAttributeAttribute()> Public Property NumAutorizacionNaviero As String
    <XmlAttributeAttribute()> Public Property NumViaje As String
    <XmlAttributeAttribute()> Public Property NumConocEmbarc As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>
Public Class CartaPorteMercanciasTransporteMaritimoContenedor
    ''' <summary>
    ''' This maritime container class is separate from the rail container further down, even though
    ''' both are written as Contenedor elements; their attributes differ.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property MatriculaContenedor As String
    <XmlAttributeAttribute()> Public Property TipoContenedor As String
    <XmlAttributeAttribute()> Public Property NumPrecinto As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>
Public Class CartaPorteMercanciasTransporteAereo
    ''' <summary>
    ''' Air transport has no child elements, so everything is an attribute. This PermSCT is
    ''' unflagged.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property PermSCT As String
    <XmlAttributeAttribute()> Public Property NumPermisoSCT As String
    <XmlAttributeAttribute()> Public Property MatriculaAeronave As String
    <XmlAttributeAttribute()> Public Property NombreAseg As String
    <XmlAttributeAttribute()> Public Property NumPolizaSeguro As String
    <XmlAttributeAttribute()> Public Property NumeroGuia As String
    <XmlAttributeAttribute()> Public Property LugarContrato As String
    <XmlAttributeAttribute()> Public Property CodigoTransportista As String
    <XmlAttributeAttribute()> Public Property RFCEmbarcador As String
    <XmlAttributeAttribute()> Public Property NumRegIdTribEmbarc As String
    <XmlAttributeAttribute()> Public Property ResidenciaFiscalEmbarc As String
    ''' <summary>
    ''' Only ResidenciaFiscalEmbarc is flagged in this class. NombreEmbarcador and the other values
    ''' are written whenever they are not Nothing.
    ''' </summary>
    <XmlIgnoreAttribute()> Public Property ResidenciaFiscalEmbarcSpecified As Boolean
    <XmlAttributeAttribute()> Public Property NombreEmbarcador As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>
Public Class CartaPorteMercanciasTransporteFerroviario
    ''' <summary>
    ''' DerechosDePaso entries are written before Carro entries, both repeated directly under
    ''' TransporteFerroviario with no wrapper.
    ''' </summary>
    <XmlElementAttribute("DerechosDePaso")>
    Public Property DerechosDePaso As CartaPorteMercanciasTransporteFerroviarioDerechosDePaso()
    <XmlElementAttribute("Carro")>
    Public Property Carro As CartaPorteMercanciasTransporteFerroviarioCarro()
    ''' <summary>
    ''' The rail attributes are unflagged strings, each written when it is not Nothing.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property TipoDeServicio As String
    <XmlAttributeAttribute()> Public Property TipoDeTrafico As String
    <XmlAttributeAttribute()> Public Property NombreAseg As String
    <XmlAttributeAttribute()> Public Property NumPolizaSeguro As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>
Public Class CartaPorteMercanciasTransporteFerroviarioDerechosDePaso
    ''' <summary>
    ''' Both values are unflagged text, and KilometrajePagado is written as given, with no numeric
    ''' formatting.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property TipoDerechoDePaso As String
    <XmlAttributeAttribute()> Public Property KilometrajePagado As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>
Public Class CartaPorteMercanciasTransporteFerroviarioCarro
    ''' <summary>
    ''' Each Carro can hold its own repeated Contenedor elements. These use the rail container
    ''' class, not the maritime one.
    ''' </summary>
    <XmlElementAttribute("Contenedor")>
    Public Property Contenedor As CartaPorteMercanciasTransporteFerroviarioCarroContenedor()
    <XmlAttributeAttribute()> Public Property TipoCarro As String
    <XmlAttributeAttribute()> Public Property MatriculaCarro As String
    <XmlAttributeAttribute()> Public Property GuiaCarro As String
    <XmlAttributeAttribute()> Public Property ToneladasNetasCarro As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>
Public Class CartaPorteMercanciasTransporteFerroviarioCarroContenedor
    ''' <summary>
    ''' The container weights are text written as set; nothing here computes PesoNetoMercancia from
    ''' the other weights.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property TipoContenedor As String
    <XmlAttributeAttribute()> Public Property PesoContenedorVacio As String
    <XmlAttributeAttribute()> Public Property PesoNetoMercancia As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>
Public Class CartaPorteTiposFigura
    ''' <summary>
    ''' Within each TiposFigura, PartesTransporte entries are written before Domicilio, and each
    ''' entry becomes one PartesTransporte element.
    ''' </summary>
    <XmlElementAttribute("PartesTransporte")>
    Public Property PartesTransporte As CartaPorteTiposFiguraPartesTransporte()
    ''' <summary>
    ''' CartaPorteTiposFiguraDomicilio inherits every address attribute of
    ''' CartaPorteUbicacionDomicilio and adds none. Changing that base class changes both kinds of
    ''' address.
    ''' </summary>
    Public Property Domicilio As CartaPorteTiposFiguraDomicilio
    <XmlAttributeAttribute()> Public Property TipoFigura As String
    <XmlAttributeAttribute()> Public Property RFCFigura As String
    <XmlAttributeAttribute()> Public Property NumLicencia As String
    <XmlAttributeAttribute()> Public Property NombreFigura As String
    <XmlAttributeAttribute()> Public Property NumRegIdTribFigura As String
    ''' <summary>
    ''' ResidenciaFiscalFigura is the only flagged value of a figure. RFCFigura, NumLicencia and the
    ''' rest are written whenever they are not Nothing.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property ResidenciaFiscalFigura As String
    <XmlIgnoreAttribute()> Public Property ResidenciaFiscalFiguraSpecified As Boolean
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>
Public Class CartaPorteTiposFiguraPartesTransporte
    ''' <summary>
    ''' Each PartesTransporte element holds only this attribute.
    ''' </summary>
    <XmlAttributeAttribute()> Public Property ParteTransporte As String
End Class

'''<remarks/>
<System.SerializableAttribute(), XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/CartaPorte20")>
Public Class CartaPorteTiposFiguraDomicilio
    Inherits CartaPorteUbicacionDomicilio
End Class
