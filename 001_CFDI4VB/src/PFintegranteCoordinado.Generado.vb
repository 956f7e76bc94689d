''' <summary>
''' Holds the four attributes of a root element in the pfic namespace, so XmlSerializer can write or
''' read it as a single element that carries version, ClaveVehicular, Placa and RFCPF. Each property
''' stores and returns its string unchanged, with no checks. A property left as Nothing is left out
''' of the XML.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.8.3928.0"),  _
 Global.System.SerializableAttribute(),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.sat.gob.mx/pfic"),  _
 Global.System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.sat.gob.mx/pfic", IsNullable:=false)>  _
Public Class PFintegranteCoordinado
    
    ''' <summary>
    ''' Starts at "1.0", so a new instance writes version="1.0" without being set. On reading, this
    ''' initializer runs first and the serializer replaces the value only when the input carries a
    ''' version attribute.
    ''' </summary>
    Private versionField As String = "1.0"
    
    Private claveVehicularField As String
    
    Private placaField As String
    
    Private rFCPFField As String
    
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property version() As String
        Get
            Return Me.versionField
        End Get
        Set
            Me.versionField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ClaveVehicular() As String
        Get
            Return Me.claveVehicularField
        End Get
        Set
            Me.claveVehicularField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Placa() As String
        Get
            Return Me.placaField
        End Get
        Set
            Me.placaField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property RFCPF() As String
        Get
            Return Me.rFCPFField
        End Get
        Set
            Me.rFCPFField = value
        End Set
    End Property
End Class
