' Stand-in for Stimulsoft.Base.Json (the JSON library bundled with Stimulsoft Reports): JsonConvert and
' the tokens JObject, JArray and JValue, with the members that ZenriTor.JALRINIX (007) calls:
' SerializeObject(objeto), DeserializeObject(texto) (a JObject, JArray or JValue), DeserializeObject(Of
' DataTable)(texto), Item(clave) / Item(índice), Count, ToString and CInt(token).
Imports System.Globalization
Imports System.Reflection
Imports System.Text

Namespace Stimulsoft.Base.Json

    Public NotInheritable Class JsonConvert

        Private Sub New()
        End Sub

        ''' <summary>Escribe el objeto como JSON: propiedades y campos públicos, colecciones como arreglos.</summary>
        Public Shared Function SerializeObject(value As Object) As String
            Dim Texto As New StringBuilder
            Escribir(Texto, value, New List(Of Object))
            Return Texto.ToString
        End Function

        ''' <summary>Lee el texto JSON y devuelve un JObject, un JArray o un JValue.</summary>
        Public Shared Function DeserializeObject(value As String) As Object
            If value Is Nothing Then Throw New ArgumentNullException(NameOf(value))
            ' Empty or all-blank text raises FormatException from the reader here. The library's
            ' untyped DeserializeObject returns Nothing for it.
            Dim Lector As New Linq.LectorJson(value)
            Dim Resultado As Linq.JToken = Lector.LeerDocumento()
            ' A simple value (number, string, Boolean) comes back wrapped in a JValue here. The
            ' library's untyped DeserializeObject returns the bare Long, Double, String or Boolean
            ' instead.
            If TypeOf Resultado Is Linq.JValue AndAlso DirectCast(Resultado, Linq.JValue).Value Is Nothing Then Return Nothing
            Return Resultado
        End Function

        ''' <summary>Lee el texto JSON como T (DataTable desde un arreglo de objetos, tokens o valores simples).</summary>
        Public Shared Function DeserializeObject(Of T)(value As String) As T
            Dim Token As Linq.JToken = New Linq.LectorJson(value).LeerDocumento()
            If GetType(Linq.JToken).IsAssignableFrom(GetType(T)) Then Return CType(CObj(Token), T)
            If GetType(T) Is GetType(DataTable) Then Return CType(CObj(ATabla(Token)), T)
            If TypeOf Token Is Linq.JValue Then
                Dim Valor As Object = DirectCast(Token, Linq.JValue).Value
                If Valor Is Nothing Then Return Nothing
                Return CType(Convert.ChangeType(Valor, If(Nullable.GetUnderlyingType(GetType(T)), GetType(T)), CultureInfo.InvariantCulture), T)
            End If
            ' Any target other than a token, a DataTable or a convertible simple type fails here.
            ' The library would fill an ordinary class from a JSON object.
            Throw New NotSupportedException("No se puede convertir JSON al tipo " & GetType(T).FullName)
        End Function

        ' Un arreglo de objetos se vuelve una tabla: una columna por propiedad, del tipo de su primer valor.
        Private Shared Function ATabla(Token As Linq.JToken) As DataTable
            Dim Tabla As New DataTable
            If TypeOf Token Is Linq.JValue AndAlso DirectCast(Token, Linq.JValue).Value Is Nothing Then Return Tabla
            Dim Arreglo As Linq.JArray = TryCast(Token, Linq.JArray)
            If Arreglo Is Nothing Then Throw New FormatException("Se esperaba un arreglo JSON para leer una tabla.")
            For Each Elemento As Linq.JToken In Arreglo.Elementos
                Dim Objeto As Linq.JObject = TryCast(Elemento, Linq.JObject)
                If Objeto Is Nothing Then Throw New FormatException("Se esperaba un objeto JSON en cada renglón.")
                Dim Renglón As DataRow = Tabla.NewRow()
                For Each Par In Objeto.Propiedades
                    Dim Valor As Object = Nothing
                    Dim Simple As Linq.JValue = TryCast(Par.Value, Linq.JValue)
                    If Simple IsNot Nothing Then Valor = Simple.Value Else Valor = Par.Value.ToString
                    If Not Tabla.Columns.Contains(Par.Key) Then
                        Tabla.Columns.Add(Par.Key, If(Valor Is Nothing, GetType(String), Valor.GetType))
                    End If
                    Dim Columna As DataColumn = Tabla.Columns(Par.Key)
                    If Valor Is Nothing Then
                        Renglón(Columna) = DBNull.Value
                    Else
                        Renglón(Columna) = Convert.ChangeType(Valor, Columna.DataType, CultureInfo.InvariantCulture)
                    End If
                Next
                Tabla.Rows.Add(Renglón)
            Next
            Return Tabla
        End Function

        Friend Shared Sub Escribir(Texto As StringBuilder, Valor As Object, Pila As List(Of Object))
            If Valor Is Nothing OrElse TypeOf Valor Is DBNull Then Texto.Append("null") : Return
            If TypeOf Valor Is Linq.JToken Then DirectCast(Valor, Linq.JToken).EscribirJson(Texto, -1) : Return
            Dim Tipo As Type = Valor.GetType
            Select Case True
                Case TypeOf Valor Is String, TypeOf Valor Is Char, TypeOf Valor Is Guid
                    EscribirCadena(Texto, Valor.ToString)
                Case TypeOf Valor Is Boolean
                    Texto.Append(If(CBool(Valor), "true", "false"))
                Case TypeOf Valor Is Date
                    ' No time-zone suffix is written. The library appends "Z" for UTC dates and an
                    ' offset for local ones.
                    EscribirCadena(Texto, CDate(Valor).ToString("yyyy-MM-dd\THH:mm:ss.FFFFFFF", CultureInfo.InvariantCulture))
                Case Tipo.IsEnum
                    Texto.Append(Convert.ToInt64(Valor, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture))
                Case TypeOf Valor Is Double, TypeOf Valor Is Single
                    Dim Número As Double = Convert.ToDouble(Valor, CultureInfo.InvariantCulture)
                    Dim Cadena As String = Número.ToString("R", CultureInfo.InvariantCulture)
                    If Not Cadena.Contains(".") AndAlso Not Cadena.Contains("E") Then Cadena &= ".0"
                    Texto.Append(Cadena)
                Case Tipo.IsPrimitive, TypeOf Valor Is Decimal
                    Texto.Append(Convert.ToString(Valor, CultureInfo.InvariantCulture))
                Case TypeOf Valor Is Byte()
                    EscribirCadena(Texto, Convert.ToBase64String(DirectCast(Valor, Byte())))
                Case Else
                    ' A loop raises InvalidOperationException here. The library raises
                    ' JsonSerializationException.
                    If Pila.Contains(Valor) Then Throw New InvalidOperationException("Self referencing loop detected for type " & Tipo.FullName)
                    Pila.Add(Valor)
                    If TypeOf Valor Is DataTable Then
                        Dim Tabla As DataTable = DirectCast(Valor, DataTable)
                        Texto.Append("[")
                        For r As Integer = 0 To Tabla.Rows.Count - 1
                            If r > 0 Then Texto.Append(",")
                            Texto.Append("{")
                            For c As Integer = 0 To Tabla.Columns.Count - 1
                                If c > 0 Then Texto.Append(",")
                                EscribirCadena(Texto, Tabla.Columns(c).ColumnName)
                                Texto.Append(":")
                                Escribir(Texto, Tabla.Rows(r)(c), Pila)
                            Next
                            Texto.Append("}")
                        Next
                        Texto.Append("]")
                    ElseIf TypeOf Valor Is IDictionary Then
                        Texto.Append("{")
                        Dim Primero As Boolean = True
                        For Each Entrada As DictionaryEntry In DirectCast(Valor, IDictionary)
                            If Not Primero Then Texto.Append(",")
                            Primero = False
                            EscribirCadena(Texto, Convert.ToString(Entrada.Key, CultureInfo.InvariantCulture))
                            Texto.Append(":")
                            Escribir(Texto, Entrada.Value, Pila)
                        Next
                        Texto.Append("}")
                    ElseIf TypeOf Valor Is IEnumerable Then
                        Texto.Append("[")
                        Dim Primero As Boolean = True
                        For Each Elemento As Object In DirectCast(Valor, IEnumerable)
                            If Not Primero Then Texto.Append(",")
                            Primero = False
                            Escribir(Texto, Elemento, Pila)
                        Next
                        Texto.Append("]")
                    Else
                        Texto.Append("{")
                        Dim Primero As Boolean = True
                        ' Attributes are not read here, so members marked JsonIgnore are still
                        ' written and JsonProperty names are not applied, unlike the library.
                        For Each Propiedad As PropertyInfo In Tipo.GetProperties(BindingFlags.Public Or BindingFlags.Instance)
                            If Not Propiedad.CanRead OrElse Propiedad.GetIndexParameters.Length > 0 Then Continue For
                            If Not Primero Then Texto.Append(",")
                            Primero = False
                            EscribirCadena(Texto, Propiedad.Name)
                            Texto.Append(":")
                            Escribir(Texto, Propiedad.GetValue(Valor, Nothing), Pila)
                        Next
                        For Each Campo As FieldInfo In Tipo.GetFields(BindingFlags.Public Or BindingFlags.Instance)
                            If Not Primero Then Texto.Append(",")
                            Primero = False
                            EscribirCadena(Texto, Campo.Name)
                            Texto.Append(":")
                            Escribir(Texto, Campo.GetValue(Valor), Pila)
                        Next
                        Texto.Append("}")
                    End If
                    Pila.Remove(Valor)
            End Select
        End Sub

        Friend Shared Sub EscribirCadena(Texto As StringBuilder, Cadena As String)
            Texto.Append(""""c)
            For Each Carácter As Char In Cadena
                Select Case Carácter
                    Case """"c : Texto.Append("\""")
                    Case "\"c : Texto.Append("\\")
                    Case ControlChars.Lf : Texto.Append("\n")
                    Case ControlChars.Cr : Texto.Append("\r")
                    Case ControlChars.Tab : Texto.Append("\t")
                    Case ControlChars.Back : Texto.Append("\b")
                    Case ControlChars.FormFeed : Texto.Append("\f")
                    Case Else
                        If AscW(Carácter) < 32 Then Texto.Append("\u" & AscW(Carácter).ToString("x4")) Else Texto.Append(Carácter)
                End Select
            Next
            Texto.Append(""""c)
        End Sub
    End Class

End Namespace

Namespace Stimulsoft.Base.Json.Linq

    ''' <summary>Un valor JSON: objeto, arreglo o valor simple.</summary>
    Public MustInherit Class JToken

        ''' <summary>El hijo con esa clave (objeto) o índice (arreglo); Nothing si el objeto no la tiene.</summary>
        Default Public Overridable ReadOnly Property Item(key As Object) As JToken
            Get
                Throw New InvalidOperationException("Cannot access child value on " & Me.GetType.Name & ".")
            End Get
        End Property

        ''' <summary>Número de hijos (propiedades de un objeto, elementos de un arreglo).</summary>
        Public Overridable ReadOnly Property Count As Integer
            Get
                Return 0
            End Get
        End Property

        ''' <summary>El JSON del token con sangría; un valor simple da su texto.</summary>
        Public Overrides Function ToString() As String
            Dim Texto As New StringBuilder
            EscribirJson(Texto, 0)
            Return Texto.ToString
        End Function

        ''' <summary>Escribe el JSON; Nivel -1 lo escribe sin sangría.</summary>
        Friend MustOverride Sub EscribirJson(Texto As StringBuilder, Nivel As Integer)

        Friend Shared Sub Sangría(Texto As StringBuilder, Nivel As Integer)
            If Nivel < 0 Then Return
            Texto.Append(ControlChars.CrLf)
            Texto.Append(" "c, Nivel * 2)
        End Sub

        Public Shared Narrowing Operator CType(value As JToken) As Integer
            Return Convert.ToInt32(ValorDe(value), CultureInfo.InvariantCulture)
        End Operator
        Public Shared Narrowing Operator CType(value As JToken) As Long
            Return Convert.ToInt64(ValorDe(value), CultureInfo.InvariantCulture)
        End Operator
        Public Shared Narrowing Operator CType(value As JToken) As Double
            Return Convert.ToDouble(ValorDe(value), CultureInfo.InvariantCulture)
        End Operator
        Public Shared Narrowing Operator CType(value As JToken) As Boolean
            Return Convert.ToBoolean(ValorDe(value), CultureInfo.InvariantCulture)
        End Operator
        Public Shared Narrowing Operator CType(value As JToken) As String
            If value Is Nothing Then Return Nothing
            If TypeOf value Is JValue Then Return Convert.ToString(DirectCast(value, JValue).Value, CultureInfo.InvariantCulture)
            ' A JObject or JArray gives its JSON text here. The library raises ArgumentException
            ' when a non-simple token is cast to String.
            Return value.ToString
        End Operator

        ''' <summary>
        ''' A JValue holding null reaches Convert, which gives 0 or False, and a non-simple token
        ''' raises InvalidCastException. The library raises ArgumentException in both cases.
        ''' </summary>
        Private Shared Function ValorDe(value As JToken) As Object
            Dim Simple As JValue = TryCast(value, JValue)
            If Simple Is Nothing Then Throw New InvalidCastException("Can not convert " & If(value Is Nothing, "Null", value.GetType.Name) & " to a simple value.")
            Return Simple.Value
        End Function
    End Class

    ''' <summary>Un objeto JSON: propiedades en el orden en que llegaron.</summary>
    Public Class JObject
        Inherits JToken

        Friend ReadOnly Propiedades As New List(Of KeyValuePair(Of String, JToken))

        Default Public Overrides ReadOnly Property Item(key As Object) As JToken
            Get
                ' Any key is turned into text here. The library's JObject indexer raises
                ' ArgumentException for a key that is not a String.
                Dim Nombre As String = Convert.ToString(key, CultureInfo.InvariantCulture)
                For Each Par In Propiedades
                    If Par.Key = Nombre Then Return Par.Value
                Next
                Return Nothing
            End Get
        End Property

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return Propiedades.Count
            End Get
        End Property

        Friend Sub Agregar(Nombre As String, Valor As JToken)
            For i As Integer = 0 To Propiedades.Count - 1
                If Propiedades(i).Key = Nombre Then Propiedades(i) = New KeyValuePair(Of String, JToken)(Nombre, Valor) : Return
            Next
            Propiedades.Add(New KeyValuePair(Of String, JToken)(Nombre, Valor))
        End Sub

        Friend Overrides Sub EscribirJson(Texto As StringBuilder, Nivel As Integer)
            Texto.Append("{")
            For i As Integer = 0 To Propiedades.Count - 1
                If i > 0 Then Texto.Append(",")
                Sangría(Texto, If(Nivel < 0, -1, Nivel + 1))
                JsonConvert.EscribirCadena(Texto, Propiedades(i).Key)
                Texto.Append(If(Nivel < 0, ":", ": "))
                Propiedades(i).Value.EscribirJson(Texto, If(Nivel < 0, -1, Nivel + 1))
            Next
            If Propiedades.Count > 0 Then Sangría(Texto, Nivel)
            Texto.Append("}")
        End Sub
    End Class

    ''' <summary>Un arreglo JSON.</summary>
    Public Class JArray
        Inherits JToken

        Friend ReadOnly Elementos As New List(Of JToken)

        Default Public Overrides ReadOnly Property Item(key As Object) As JToken
            Get
                If TypeOf key Is String Then Throw New ArgumentException("Accessed JArray values with invalid key value: """ & CStr(key) & """. Int32 array index expected.")
                Return Elementos(Convert.ToInt32(key, CultureInfo.InvariantCulture))
            End Get
        End Property

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return Elementos.Count
            End Get
        End Property

        Friend Overrides Sub EscribirJson(Texto As StringBuilder, Nivel As Integer)
            Texto.Append("[")
            For i As Integer = 0 To Elementos.Count - 1
                If i > 0 Then Texto.Append(",")
                Sangría(Texto, If(Nivel < 0, -1, Nivel + 1))
                Elementos(i).EscribirJson(Texto, If(Nivel < 0, -1, Nivel + 1))
            Next
            If Elementos.Count > 0 Then Sangría(Texto, Nivel)
            Texto.Append("]")
        End Sub
    End Class

    ''' <summary>Un valor simple: cadena, número (Long o Double), lógico o nulo.</summary>
    Public Class JValue
        Inherits JToken

        Friend Sub New(Valor As Object)
            Me.Value = Valor
        End Sub

        Public ReadOnly Property Value As Object

        ''' <summary>El texto del valor (sin comillas); nulo da "".</summary>
        Public Overrides Function ToString() As String
            If Value Is Nothing Then Return String.Empty
            Return Convert.ToString(Value, CultureInfo.CurrentCulture)
        End Function

        Friend Overrides Sub EscribirJson(Texto As StringBuilder, Nivel As Integer)
            JsonConvert.Escribir(Texto, Value, New List(Of Object))
        End Sub
    End Class

    ''' <summary>Lector de texto JSON (RFC 8259).</summary>
    Friend Class LectorJson
        Private ReadOnly Texto As String
        Private Posición As Integer

        Sub New(Texto As String)
            Me.Texto = If(Texto, String.Empty)
        End Sub

        Function LeerDocumento() As JToken
            Dim Resultado As JToken = LeerValor()
            Espacios()
            If Posición < Texto.Length Then Falla("Additional text encountered after finished reading JSON content")
            Return Resultado
        End Function

        Private Sub Falla(Mensaje As String)
            ' Read errors are FormatException here, with the path always reported as ''. The
            ' library throws JsonReaderException.
            Throw New FormatException(Mensaje & ". Path '', position " & Posición & ".")
        End Sub

        Private Sub Espacios()
            While Posición < Texto.Length AndAlso Char.IsWhiteSpace(Texto(Posición))
                Posición += 1
            End While
        End Sub

        Private Function LeerValor() As JToken
            Espacios()
            If Posición >= Texto.Length Then Falla("Unexpected end while parsing JSON")
            Select Case Texto(Posición)
                Case "{"c
                    Posición += 1
                    Dim Objeto As New JObject
                    Espacios()
                    If Posición < Texto.Length AndAlso Texto(Posición) = "}"c Then Posición += 1 : Return Objeto
                    Do
                        Espacios()
                        ' Property names must be in double quotes here. The library also reads
                        ' single-quoted and unquoted names.
                        If Posición >= Texto.Length OrElse Texto(Posición) <> """"c Then Falla("Invalid property identifier character")
                        Dim Nombre As String = LeerCadena()
                        Espacios()
                        If Posición >= Texto.Length OrElse Texto(Posición) <> ":"c Then Falla("Invalid character after parsing property name")
                        Posición += 1
                        Objeto.Agregar(Nombre, LeerValor())
                        Espacios()
                        If Posición >= Texto.Length Then Falla("Unexpected end while parsing JSON")
                        If Texto(Posición) = ","c Then Posición += 1 : Continue Do
                        If Texto(Posición) = "}"c Then Posición += 1 : Return Objeto
                        Falla("Unexpected character while parsing object")
                    Loop
                Case "["c
                    Posición += 1
                    Dim Arreglo As New JArray
                    Espacios()
                    If Posición < Texto.Length AndAlso Texto(Posición) = "]"c Then Posición += 1 : Return Arreglo
                    Do
                        Arreglo.Elementos.Add(LeerValor())
                        Espacios()
                        If Posición >= Texto.Length Then Falla("Unexpected end while parsing JSON")
                        If Texto(Posición) = ","c Then Posición += 1 : Continue Do
                        If Texto(Posición) = "]"c Then Posición += 1 : Return Arreglo
                        Falla("Unexpected character while parsing array")
                    Loop
                Case """"c
                    ' Strings that look like ISO dates stay strings here. The library's default
                    ' date handling turns them into Date values.
                    Return New JValue(LeerCadena())
                Case Else
                    If Coincide("true") Then Return New JValue(True)
                    If Coincide("false") Then Return New JValue(False)
                    If Coincide("null") Then Return New JValue(Nothing)
                    Return LeerNúmero()
            End Select
            Return Nothing
        End Function

        Private Function Coincide(Palabra As String) As Boolean
            If String.CompareOrdinal(Texto, Posición, Palabra, 0, Palabra.Length) = 0 Then
                Posición += Palabra.Length
                Return True
            End If
            Return False
        End Function

        Private Function LeerNúmero() As JToken
            Dim Inicio As Integer = Posición
            While Posición < Texto.Length AndAlso "+-0123456789.eE".IndexOf(Texto(Posición)) >= 0
                Posición += 1
            End While
            Dim Cadena As String = Texto.Substring(Inicio, Posición - Inicio)
            Dim Entero As Long
            If Long.TryParse(Cadena, NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture, Entero) Then Return New JValue(Entero)
            Dim Real As Double
            ' An integer too large for Long falls through to Double here, losing digits. The
            ' library gives a BigInteger.
            If Cadena.Length > 0 AndAlso Double.TryParse(Cadena, NumberStyles.Float, CultureInfo.InvariantCulture, Real) Then Return New JValue(Real)
            Posición = Inicio
            Falla("Unexpected character encountered while parsing value: " & Texto(Posición))
            Return Nothing
        End Function

        Private Function LeerCadena() As String
            Posición += 1
            Dim Resultado As New StringBuilder
            While Posición < Texto.Length
                Dim Carácter As Char = Texto(Posición)
                Posición += 1
                If Carácter = """"c Then Return Resultado.ToString
                If Carácter <> "\"c Then Resultado.Append(Carácter) : Continue While
                If Posición >= Texto.Length Then Exit While
                Dim Escape As Char = Texto(Posición)
                Posición += 1
                Select Case Escape
                    Case "n"c : Resultado.Append(ControlChars.Lf)
                    Case "r"c : Resultado.Append(ControlChars.Cr)
                    Case "t"c : Resultado.Append(ControlChars.Tab)
                    Case "b"c : Resultado.Append(ControlChars.Back)
                    Case "f"c : Resultado.Append(ControlChars.FormFeed)
                    Case "u"c
                        If Posición + 4 > Texto.Length Then Exit While
                        Resultado.Append(ChrW(Integer.Parse(Texto.Substring(Posición, 4), NumberStyles.HexNumber, CultureInfo.InvariantCulture)))
                        Posición += 4
                    ' An unknown escape letter is kept as itself here; for example "\q" gives "q".
                    ' The library raises an error for a bad escape sequence.
                    Case Else : Resultado.Append(Escape)
                End Select
            End While
            Falla("Unterminated string")
            Return Nothing
        End Function
    End Class

End Namespace
