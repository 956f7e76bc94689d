Namespace Funciones
''' <summary>
''' Funciones para cifrado y descifrado de cadenas (1 sentido y 2 sentidos)
''' </summary>
''' <remarks></remarks>
Public Class Seguridad


    ''' <summary>
    ''' Tipo de cifrado
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum CifrarTypeEnum
        Full
        SoloLetras
        LetrasYNúmeros
        SHA256 = Full ' Usuarios (007): la contraseña se guarda como la compara el acceso (Cifrar con el alfabeto completo)
    End Enum

    ''' <summary>
    ''' Cifrar una cadena de texto usando una cadena como referencia para el cifrado y posteriormente autentificar.
    ''' NOTA: Esta cifrado es irrecuperable sin el diccionario claro (2 sentidos)
    ''' </summary>
    ''' <param name="Texto">Cadena de texto a cifrar</param>
    ''' <param name="CadenaDeSeguridad">Diccionario clave usado para cifrar y luego descifrar</param>
    ''' <returns>Cadena cifrada</returns>
    ''' <remarks></remarks>
    Public Shared Function Cifrar(ByVal Texto As String, ByVal CadenaDeSeguridad As String, Optional ByVal TipoCifrado As CifrarTypeEnum = CifrarTypeEnum.Full) As String
        Cifrar = ""
        Dim cadena As String = "abcdefghijklmnñopqrstuvwxyz0123456789!#$%&()*+/=?@[]^_{}"
        Select Case TipoCifrado
            Case CifrarTypeEnum.SoloLetras
                cadena = "abcdefghijklmnñopqrstuvwxyz"
            Case CifrarTypeEnum.LetrasYNúmeros
                cadena = "abcdefghijklmnñopqrstuvwxyz0123456789"
            Case CifrarTypeEnum.Full
        End Select

        cadena += cadena & cadena

        Dim cst As String = ""
        If Len(CadenaDeSeguridad) > 0 Then
            Dim dl As Integer = CadenaDeSeguridad.Length

            Dim inicioCad As Integer = cadena.IndexOf(CadenaDeSeguridad.Substring(0, 1))
            If inicioCad <= 0 Then
                inicioCad = Cifrar.Length + 1
            End If

            cst = cadena.Substring(inicioCad) & Left(cadena, inicioCad)
            cst = cst + cst + cst

            Dim i As Integer

            For i = 0 To Len(Texto) - 1
                Dim c As Integer = cadena.IndexOf(Texto.Substring(i, 1))

                If c <= 0 Then
                    c = Cifrar.Length + 1
                End If
                Cifrar = Cifrar & cst.Substring(inicioCad + dl + i + c, 1)
            Next
        Else
            Cifrar = Texto
        End If
    End Function

    ''' <summary>
    ''' Encriptación ASCII
    ''' </summary>
    ''' <param name="Texto">Cadena a Cifrar</param>
    ''' <param name="CadenaDeSeguridad">Cadena de seguridad</param>
    ''' <returns>Cadena cifrada</returns>
    ''' <remarks>Se aplica &amp;HFF para dejar el ascii como máximo en 255</remarks>
    Public Shared Function CifrarAscii(ByVal Texto As String, ByVal CadenaDeSeguridad As String) As String
        ' Traer variables privadas del componente/modulo
        Dim x As Integer = 0
        Dim i As Integer = 0

        ' Cadenas en mayusculas
        CadenaDeSeguridad = CadenaDeSeguridad.ToUpper()

        ' Inicializar valor a retornar
        CifrarAscii = String.Empty

        ' No existe forma de que este vacio, siempre se asignará un 1 que saldria conModulo de la longitud de la cadena
        If Len(CadenaDeSeguridad) > 0 Then

            ' Recorrer el texto original
            For x = 1 To Len(Texto)

                ' Conserva el valor pasado
                i = Asc(Mid(Texto, x, 1))

                ' Sumamos a la cadena original
                i += Asc(Mid(CadenaDeSeguridad, (x Mod Len(CadenaDeSeguridad)) + 1, 1))

                CifrarAscii += Chr(i And &HFF)
            Next
        Else
            ' No se puede cifrar con ascii esta CadenaDeSeguridad
            CifrarAscii = Texto
        End If
    End Function

    ''' <summary>
    ''' Desencriptación ASCII
    ''' </summary>
    ''' <param name="Texto">Cadena a Descifrar</param>
    ''' <param name="CadenaDeSeguridad">Cadena de seguridad</param>
    ''' <returns>Cadena descifrada</returns>
    ''' <remarks></remarks>
    Public Shared Function DescifrarAscii(ByVal Texto As String, ByVal CadenaDeSeguridad As String) As String
        ' Traer variables privadas del componente/modulo
        Dim x As Integer = 0
        Dim i As Integer = 0

        ' Cadenas en mayusculas
        CadenaDeSeguridad = CadenaDeSeguridad.ToUpper()

        ' Inicializar valor a retornar
        DescifrarAscii = String.Empty

        ' No existe forma de que este vacio, siempre se asignará un 1 que saldria conModulo de la longitud de la cadena
        If Len(CadenaDeSeguridad) > 0 Then

            ' Recorrer el texto cifrado
            For x = 1 To Len(Texto)

                ' Conserva el valor pasado
                i = Asc(Mid(Texto, x, 1))

                ' Restamos a la cadena original
                i -= Asc(Mid(CadenaDeSeguridad, (x Mod Len(CadenaDeSeguridad)) + 1, 1))

                DescifrarAscii += Chr(i And &HFF)
            Next
        Else
            ' No se puede descifrar con ascii esta CadenaDeSeguridad
            DescifrarAscii = Texto
        End If
    End Function

    ''' <summary>
    ''' Cifrar una cadena de texto con una cadena de seguridad por SUSTITUCION
    ''' </summary>
    ''' <param name="Texto">Cadena a cifrar</param>
    ''' <param name="CadenaDeSeguridad">Cadena de seguridad</param>
    ''' <returns>Cadena cifrada</returns>
    ''' <remarks></remarks>
    Public Shared Function CifrarSustitutivo(ByVal Texto As String, ByVal CadenaDeSeguridad As String) As String
        ' Asumir valor de retorno
        Dim cadenaCifrada As String = String.Empty

        ' Válidar cadenas
        If Len(CadenaDeSeguridad) > 0 AndAlso Len(Texto) > 0 Then
            CadenaDeSeguridad = CadenaDeSeguridad.ToUpper()

            Dim cadena As String = "@,O.L#AÑB!*CDZ?EF+McñG^HHK=IJQ{WX&UYN(V]PR/ST_$éóáådef%ghijk0123456789)uvíwxlqýz@[øßæáñç"
            ' Prepara datos consolidando 2 veces la cadena inicial
            cadena = cadena + cadena

            ' Genera el indice
            Dim indice As Integer = 0
            For Each Letra As Char In CadenaDeSeguridad
                indice += Asc(Letra)
            Next

            Do
                ' Checa el tamaño del texto a codificar
                indice = indice \ Texto.Length
                If indice <= cadena.Length \ 2 Then
                    Exit Do
                Else
                    ' Redefine el indice
                    indice = indice \ CadenaDeSeguridad.Length
                    If Texto.Length = 1 AndAlso CadenaDeSeguridad.Length = 1 Then indice = indice \ 2
                End If

            Loop While indice > cadena.Length \ 2

            ' Cifra el texto
            Dim indiceP As Integer = 0
            Dim iCadDesp As Integer = 0
            For Each Letra As Char In Texto
                iCadDesp += 1

                indiceP = cadena.IndexOf(Letra)
                If indiceP = -1 Then
                    ' Si no se encuentra dentro del diccionario para cifrar
                    cadenaCifrada += Letra
                Else

                    indiceP += indice + iCadDesp
                    cadenaCifrada += cadena.Substring(indiceP Mod cadena.Length, 1)
                End If
            Next
        Else
            Return Texto
        End If
        Return cadenaCifrada
    End Function

    ''' <summary>
    ''' Descifrar una cadena de texto donde el cifrado se haya generado con el método Sustitutivo
    ''' </summary>
    ''' <param name="Texto">Cadena a descifrar</param>
    ''' <param name="CadenaDeSeguridad">Cadena de seguridad a usar</param>
    ''' <returns>Cadena descifrada</returns>
    ''' <remarks></remarks>
    Public Shared Function DescifrarSustitutivo(ByVal Texto As String, ByVal CadenaDeSeguridad As String) As String

        ' Asumir valor de retorno
        Dim cadenaDescifrada As String = String.Empty

        ' Válidar cadena
        If Len(CadenaDeSeguridad) > 0 AndAlso Len(Texto) > 0 Then
            CadenaDeSeguridad = CadenaDeSeguridad.ToUpper()

            Dim cadena As String = "@,O.L#AÑB!*CDZ?EF+McñG^HHK=IJQ{WX&UYN(V]PR/ST_$éóáådef%ghijk0123456789)uvíwxlqýz@[øßæáñç"

            ' Prepara datos consolidando 2 veces la cadena inicial
            cadena = cadena + cadena

            ' Genera el indice
            Dim indice As Integer = 0
            For Each Letra As Char In CadenaDeSeguridad
                indice += Asc(Letra)
            Next

            Do
                ' Checa el tamaño del texto a codificar
                indice = indice \ Texto.Length
                If indice <= cadena.Length \ 2 Then
                    Exit Do
                Else
                    ' Redefine el indice
                    indice = indice \ CadenaDeSeguridad.Length
                    If Texto.Length = 1 AndAlso CadenaDeSeguridad.Length = 1 Then indice = indice \ 2
                End If

            Loop While indice > cadena.Length \ 2

            ' Descifra el texto
            Dim indiceP As Integer = 0
            Dim iCadDesp As Integer = 0
            For Each Letra As Char In Texto
                iCadDesp += 1

                indiceP = cadena.LastIndexOf(Letra)
                If indiceP = -1 Then
                    ' Si no se encuentra dentro del diccionario para cifrar
                    cadenaDescifrada += Letra
                Else

                    indiceP -= (indice + iCadDesp)
                    cadenaDescifrada += cadena.Substring(((indiceP Mod cadena.Length) + cadena.Length) Mod cadena.Length, 1)
                End If

            Next
        Else
            Return Texto
        End If
        Return cadenaDescifrada
    End Function
End Class
End Namespace
