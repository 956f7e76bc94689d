Namespace Funciones
    Public Class Objetos


        ''' <summary>
        ''' Función que clona las propiedades de un objeto ObjetoOrigen a ObjetoDestino.
        ''' Utiliza reflejo para modificar el objeto sin definir el tipo.
        ''' </summary>
        ''' <param name="ObjetoOrigen">El Objeto que se va a usar de plantilla. No se modifica</param>
        ''' <param name="ObjetoDestino">El objeto que se espera que tenga al menos algunas propiedades o campos del objeto Origen para asignarlos. Se utiliza como referencia de tipo para el nuevo objeto creado.-</param>
        Public Shared Sub ClonarObjeto(ObjetoOrigen As Object, ObjetoDestino As Object)

            'Obtener las propiedades del objeto Propiedades.
            Dim propiedades As System.Reflection.PropertyInfo() = ObjetoOrigen.GetType().GetProperties()

            ' Each PropertyInfo comes from the source type, so ObjetoDestino must be that type or
            ' derive from the property's declaring type, or SetValue throws. Read-only and
            ' indexed properties are skipped. Nothing is caught, so an exception stops the copy and
            ' leaves the destination partly updated.
            For Each propiedad As System.Reflection.PropertyInfo In propiedades

                If propiedad.CanWrite AndAlso propiedad.GetIndexParameters().Length = 0 Then
                    propiedad.SetValue(ObjetoDestino, propiedad.GetValue(ObjetoOrigen, Nothing), Nothing)
                End If

            Next
        End Sub

        ''' <summary>
        ''' Función para verificar si dos objetos son idénticos.
        ''' Para esto se verifican los valores de las propiedades que contengan. (No se verifican los campos actualmente)
        ''' </summary>
        Public Shared Function SonIdénticos(ObjetoOrigen As Object, ObjetoDestino As Object) As Boolean
            Dim iguales As Boolean = True
            If ObjetoOrigen Is Nothing AndAlso ObjetoDestino IsNot Nothing Then Return False
            If ObjetoOrigen IsNot Nothing AndAlso ObjetoDestino Is Nothing Then Return False
            If ObjetoOrigen Is Nothing AndAlso ObjetoDestino Is Nothing Then Return True
            ' Types must match exactly, so an instance of a derived type is never identical to its
            ' base.
            If ObjetoOrigen.GetType IsNot ObjetoDestino.GetType Then Return False

            'Obtener las propiedades del objeto Propiedades.
            For Each propiedad As System.Reflection.PropertyInfo In ObjetoOrigen.GetType().GetProperties()

                ' The late-bound <> compares numbers, strings and dates by value; property types it
                ' does not support are compared with Object.Equals. Only public properties are
                ' compared, not fields.
                Dim valorOrigen As Object = propiedad.GetValue(ObjetoOrigen, Nothing)
                Dim valorDestino As Object = propiedad.GetValue(ObjetoDestino, Nothing)
                Dim distintos As Boolean
                Try
                    distintos = valorOrigen <> valorDestino
                Catch ex As InvalidCastException
                    distintos = Not Object.Equals(valorOrigen, valorDestino)
                End Try
                If distintos Then
                    Return False
                End If
            Next

            Return iguales
        End Function


        ''' <summary>
        ''' Asigna un valor a una propiedad del objeto especificada por un texto. También puede asignarse en base a una propiedad de un objeto hijo.
        ''' </summary>
        ''' <param name="Objeto">Objeto que contiene la propiedad a asignar valor.-</param>
        ''' <param name="Propiedad">Nombre de la propiedad a asignar. También puede ser la ruta. Ej: "Persona.Nombre.Primero"</param>
        ''' <param name="Valor">Valor de la propiedad a ser modificado.</param>
        ''' <returns>true si se pudo asignar el valor, false en caso contrario.</returns>
        Public Shared Function AsignarPropiedadPorNombre(Objeto As Object, Propiedad As String, Valor As Object) As Boolean
            ' Any exception returns False instead of propagating. This covers a Nothing Objeto or
            ' Propiedad, a name missing along the path, and a value of the wrong type.
            Try

                ' Names are matched case-sensitively and only against public instance properties.
                If Not Propiedad.Contains(".") Then
                    'Buscar por Objeto.GetType().GetProperty:

                    Dim Prop As System.Reflection.PropertyInfo =
                    Objeto.GetType().GetProperty(Propiedad, System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

                    'Validar si existe la Propiedad en el Objeto...
                    If Prop Is Nothing OrElse Not Prop.CanWrite Then Return False

                    'Asignar el valor indicado:
                    Prop.SetValue(Objeto, Valor, Nothing)
                    Return True

                End If

                'Ejemplo propiedad como ruta: "Persona.Nombre.Primero"
                Dim Arr() As String = Propiedad.Split("."c)

                'Este ciclo va a buscar cualquier objeto Padre utilizando las rutas. La compontente que será asignada está al final
                For i As Integer = 0 To Arr.Length - 2
                    ' For "Persona.Nombre.Primero" this walks Persona, then Nombre, and Primero is
                    ' set on the object Nombre returned. Intermediate steps are only read, so they
                    ' need a getter but not a setter.
                    Objeto = Objeto.GetType().GetProperty(Arr(i), System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance).GetValue(Objeto, Nothing)
                Next

                Dim Prop2 As System.Reflection.PropertyInfo =
                    Objeto.GetType().GetProperty(Arr.Last, System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance)

                If Prop2 Is Nothing OrElse Not Prop2.CanWrite Then Return False
                Prop2.SetValue(Objeto, Valor, Nothing)
                Return True

            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Función que retorna un listado de todos los nombre de las propiedades que contenga el objeto.
        ''' </summary>
        ''' <param name="Objeto">Objeto del cual leer las propiedades.-</param>
        Public Shared Function ObtenerPropiedades(Objeto As Object) As List(Of String)
            Dim Lista As New List(Of String)
            ' Nothing gives an empty list, not Nothing.
            If Objeto Is Nothing Then Return Lista
            Dim propiedades As System.Reflection.PropertyInfo() = Objeto.GetType().GetProperties()

            ' GetProperties includes inherited public properties and returns them in no guaranteed
            ' order.
            For Each propiedad As System.Reflection.PropertyInfo In propiedades
                Lista.Add(propiedad.Name)
            Next

            Return Lista

        End Function


    End Class
End Namespace
