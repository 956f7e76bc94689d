' Holds the data contracts that carry replies from the licensing web service: a licence string,
' credentials (user, password, phrase), a message with its close flag, a read-message result, a
' route, and a WhatsApp instance with its token. Every class follows one pattern: a private
' backing field per member, a property whose setter stores the value and raises PropertyChanged
' only when it changes, and an ExtensionData slot that keeps unknown reply elements. DataMember
' Order values fix the element sequence on the wire, so renaming or reordering members changes
' what the service must send. Option Strict Off allows implicit narrowing and late binding
' throughout the file.
Option Strict Off
Option Explicit On
Imports System.Runtime.Serialization

Namespace LicenciasManager
''' <summary>
''' DataContract maps this class to the wire name LicenciaReturn, so the class can be renamed only
''' if Name stays. Serializable also allows classic formatter serialization, and DebuggerStepThrough
''' makes the debugger step over these members.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="LicenciaReturn", [Namespace]:="http://servicios.example/"),  _
 System.SerializableAttribute()>  _
Public Class LicenciaReturn
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Kept out of classic serialization. Only the data contract serializer fills and reads it,
    ''' through ExtensionData.
    ''' </summary>
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    ''' <summary>
    ''' With OptionalField, classic deserialization of a stream that lacks this field still succeeds
    ''' and leaves the field as Nothing.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private LicenciaField As String
    
    ''' <summary>
    ''' Raised only from RaisePropertyChanged, after a setter has seen a new value.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' The data contract serializer stores reply elements it does not recognise here and writes
    ''' them back when the object is serialized again, so extra fields from the service survive a
    ''' round trip.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = value
        End Set
    End Property
    
    ''' <summary>
    ''' With EmitDefaultValue false, a Licencia of Nothing is left out of the output entirely rather
    ''' than written as an empty element.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
    Public Property Licencia() As String
        Get
            Return Me.LicenciaField
        End Get
        Set
            ' ReferenceEquals compares instances, not text. Assigning an equal string held in a
            ' different instance stores it and raises the event again, while assigning the same
            ' instance, or Nothing over Nothing, does nothing.
            If (Object.ReferenceEquals(Me.LicenciaField, value) <> true) Then
                Me.LicenciaField = value
                ' The event carries the string held in a.ag.hde as its property name, and
                ' listeners that filter by name depend on that value.
                Me.RaisePropertyChanged(a.ag.hde)
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' If no handler is attached, RaiseEvent does nothing, so setters can call this freely. Being
    ''' Protected, it also lets a derived class signal its own members.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="TokenReturn", [Namespace]:="http://servicios.example/"),  _
 System.SerializableAttribute()>  _
Public Class TokenReturn
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    ''' <summary>
    ''' All three credential fields are OptionalField, so an older classic stream missing any of
    ''' them deserializes with that field left as Nothing.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private UsuarioField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private ContraseñaField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private FraseField As String
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Usuario has no Order, so it is written before the ordered members. The resulting wire
    ''' sequence is Usuario, then Contraseña (Order 1), then Frase (Order 2).
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
    Public Property Usuario() As String
        Get
            Return Me.UsuarioField
        End Get
        Set
            If (Object.ReferenceEquals(Me.UsuarioField, value) <> true) Then
                Me.UsuarioField = value
                Me.RaisePropertyChanged(a.ag.hdf)
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public Property Contraseña() As String
        Get
            Return Me.ContraseñaField
        End Get
        Set
            ' Uses the same reference check as Usuario. A Nothing password is omitted from the
            ' output because EmitDefaultValue is false.
            If (Object.ReferenceEquals(Me.ContraseñaField, value) <> true) Then
                Me.ContraseñaField = value
                Me.RaisePropertyChanged(a.ag.hdg)
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
    Public Property Frase() As String
        Get
            Return Me.FraseField
        End Get
        Set
            If (Object.ReferenceEquals(Me.FraseField, value) <> true) Then
                Me.FraseField = value
                ' Frase closes the sequence at Order 2, so the service must send it after
                ' Contraseña for the serializer to map it.
                Me.RaisePropertyChanged(a.ag.hdh)
            End If
        End Set
    End Property
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="MensajesReturn", [Namespace]:="http://servicios.example/"),  _
 System.SerializableAttribute()>  _
Public Class MensajesReturn
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private IdField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private TítuloField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private ComentarioField As String
    
    ''' <summary>
    ''' Unlike the string fields, this one has no OptionalField. A Boolean always holds a value,
    ''' False by default.
    ''' </summary>
    Private CanCloseField As Boolean
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Id and Título have no Order, so both are written first in alphabetical order (Id, then
    ''' Título). Comentario follows at Order 2 and CanClose at Order 3.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
    Public Property Id() As String
        Get
            Return Me.IdField
        End Get
        Set
            If (Object.ReferenceEquals(Me.IdField, value) <> true) Then
                Me.IdField = value
                Me.RaisePropertyChanged(a.ag.hdi)
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
    Public Property Título() As String
        Get
            Return Me.TítuloField
        End Get
        Set
            If (Object.ReferenceEquals(Me.TítuloField, value) <> true) Then
                Me.TítuloField = value
                Me.RaisePropertyChanged(a.ag.hdj)
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' A Nothing comment is omitted. Since no member uses Order 1, Comentario simply follows the
    ''' unordered pair.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
    Public Property Comentario() As String
        Get
            Return Me.ComentarioField
        End Get
        Set
            If (Object.ReferenceEquals(Me.ComentarioField, value) <> true) Then
                Me.ComentarioField = value
                Me.RaisePropertyChanged(a.ag.hdk)
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' IsRequired true makes deserialization throw if the reply lacks CanClose. It is always
    ''' written, even when False.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true, Order:=3)>  _
    Public Property CanClose() As Boolean
        Get
            Return Me.CanCloseField
        End Get
        Set
            ' Boolean Equals compares values, so the event fires only on a real change. Setting
            ' False on a new instance raises nothing, because the field already starts False.
            If (Me.CanCloseField.Equals(value) <> true) Then
                Me.CanCloseField = value
                Me.RaisePropertyChanged(a.ag.hdl)
            End If
        End Set
    End Property
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="LeerMensajeReturn", [Namespace]:="http://servicios.example/"),  _
 System.SerializableAttribute()>  _
Public Class LeerMensajeReturn
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    ''' <summary>
    ''' A required value member, so it carries no OptionalField. An instance built in code starts
    ''' with Resultado as False.
    ''' </summary>
    Private ResultadoField As Boolean
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private MensajeField As String
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = value
        End Set
    End Property
    
    ''' <summary>
    ''' IsRequired: a reply without Resultado fails to deserialize instead of silently reading
    ''' False. No Order puts it before Mensaje.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
    Public Property Resultado() As Boolean
        Get
            Return Me.ResultadoField
        End Get
        Set
            If (Me.ResultadoField.Equals(value) <> true) Then
                Me.ResultadoField = value
                Me.RaisePropertyChanged(a.ag.hdm)
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Order 1 places Mensaje after Resultado. A Nothing message is not emitted.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public Property Mensaje() As String
        Get
            Return Me.MensajeField
        End Get
        Set
            ' The same reference check as the other strings: a distinct but equal string still
            ' counts as a change.
            If (Object.ReferenceEquals(Me.MensajeField, value) <> true) Then
                Me.MensajeField = value
                Me.RaisePropertyChanged(a.ag.hdn)
            End If
        End Set
    End Property
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="DNSReturn", [Namespace]:="http://servicios.example/"),  _
 System.SerializableAttribute()>  _
Public Class DNSReturn
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    ''' <summary>
    ''' OptionalField keeps classic streams without a route readable, with Ruta left as Nothing.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private RutaField As String
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The single member of DNSReturn. When it is Nothing, nothing but the container element is
    ''' written.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
    Public Property Ruta() As String
        Get
            Return Me.RutaField
        End Get
        Set
            If (Object.ReferenceEquals(Me.RutaField, value) <> true) Then
                Me.RutaField = value
                ' The event name comes from a.ag.hdo. Each property in this file passes its own
                ' distinct a.ag member.
                Me.RaisePropertyChanged(a.ag.hdo)
            End If
        End Set
    End Property
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="WhatsAppReturn", [Namespace]:="http://servicios.example/"),  _
 System.SerializableAttribute()>  _
Public Class WhatsAppReturn
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private InstanciaField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private TokenField As String
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Instancia and Token both lack Order, so they are written in alphabetical order: Instancia
    ''' first, then Token.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
    Public Property Instancia() As String
        Get
            Return Me.InstanciaField
        End Get
        Set
            If (Object.ReferenceEquals(Me.InstanciaField, value) <> true) Then
                Me.InstanciaField = value
                Me.RaisePropertyChanged(a.ag.hdp)
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false)>  _
    Public Property Token() As String
        Get
            Return Me.TokenField
        End Get
        Set
            ' A change of token raises PropertyChanged only when a different string instance is
            ' assigned. Setting Nothing is omitted from output because EmitDefaultValue is false.
            If (Object.ReferenceEquals(Me.TokenField, value) <> true) Then
                Me.TokenField = value
                Me.RaisePropertyChanged(a.ag.hdq)
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Each class declares its own copy of this helper, because the classes share no base type
    ''' beyond Object.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

End Namespace
