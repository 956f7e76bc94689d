Imports sistema = ZenriTor.Infraestructura.Sistema
Imports ZenriTor.Core.Enumeraciones

Namespace Funciones
    ''' <summary>
    ''' Keys are never stored or decoded by this class. Validation rebuilds the key from the same
    ''' inputs and compares the text, so creation and validation must receive identical arguments,
    ''' including CadenaSeguridad.
    ''' </summary>
    Public Class Licencias

#Region "Miembros"

#Region "Crear licencia"
        ''' <summary>
        ''' Método que crea una licencia
        ''' </summary>
        ''' <param name="Empresa">Empresa asociada al software que solicita el reemplazo</param>
        ''' <param name="Sistema">Nombre del software a validad</param>
        ''' <param name="SerieSistema">Serie del software que se va a validar</param>
        ''' <param name="SerieDiscoDuro">Serie del disco duro (en aquellos casos donde el usuario solicite la licencia vinculada a un hardware. Si es null se considerará el disco físico principal de la computadora</param>
        ''' <param name="CadenaSeguridad">Cadena de seguridad personalizada que debe conocer el creador de la licencia y quien la va a validar. Es lo que hace única a la clave</param>
        ''' <param name="TipoLicencia">Tipo de licencia y mes de expiración</param>
        ''' <returns>Cadena de Licencia</returns>
        Public Shared Function Crear(ByVal Empresa As String, ByVal Sistema As String, ByVal SerieSistema As String,
                                     ByVal SerieDiscoDuro As String, ByVal CadenaSeguridad As String, ByVal TipoLicencia As TiposLicenciaEnum) As String
            Dim vLicencia As String = Global.ZenriTor.Infraestructura.Sistema.Strings.Vacio

            ' Encriptar una serie que contenga y asegure, empresa, sistema, serie sistema y cadena de seguridad
            Dim key As String = Seguridad.Cifrar(
            Empresa + Sistema + SerieSistema + SerieDiscoDuro + TipoLicencia.ToString, CadenaSeguridad, Seguridad.CifrarTypeEnum.Full)

            ' Creo un objeto que maneje bytes de 16 bits (Unicode)
            Dim encoder As New System.Text.UnicodeEncoding()

            ' Convierto las cadenas de textos a bytes para poder usar el objeto SHA1
            Dim bytesClave() As Byte = encoder.GetBytes(key)
            ' GetBytes throws on Nothing, so Empresa and SerieSistema must not be Nothing.
            Dim bytesEmpresa() As Byte = encoder.GetBytes(Empresa)
            ' Incluyo la serie del sistema para que modifique el hash y dificulte que creen otras licencias
            Dim bytesSerieSistema() As Byte = encoder.GetBytes(SerieSistema)

            Dim sha As New System.Security.Cryptography.SHA1Managed()
            ' Calculo el hash de la llave encriptada, de la empresa y de la serie del sistema
            Dim hashClave() As Byte = sha.ComputeHash(bytesClave)
            Dim hashEmpresa() As Byte = sha.ComputeHash(bytesEmpresa)
            Dim hashSerieSistema() As Byte = sha.ComputeHash(bytesSerieSistema)

            ' Every combination of the three 20-byte SHA-1 hashes is written out: 20 × 20 × 20 =
            ' 8000 steps. Each step adds three bytes as decimal text of 1 to 3 digits, so a key is
            ' 24,000 to 72,000 characters long. The digits are neither padded nor separated, so
            ' only the whole string has meaning.
            For Each numClave As Byte In hashClave
                For Each numLetraEmpresa As Byte In hashEmpresa
                    For Each numSerieSistema As Byte In hashSerieSistema
                        vLicencia += numClave.ToString() + numLetraEmpresa.ToString() + numSerieSistema.ToString()
                    Next
                Next
            Next
            Return vLicencia
        End Function

        '''<summary>
        ''' Crea una licencia a partir de varios datos y la guarda en un archivo que se pasa por parámetro.
        ''' </summary>
        ''' <param name="Archivo">Ubicación y nombre del archivo donde se va a guardar la licencia generada</param><param name="Empresa">Empresa que solicita o licenció el sistema</param><param name="Sistema">Nombre del administrador o módulo del sistema</param><param name="SerieSistema">Serie asignada por el proveedor del software</param><param name="SerieDiscoDuro">Serie que identifique al hardware</param><param name="CadenaSeguridad">Cadena de seguridad personalizada.</param><param name="TipoLicencia">Tipo de licencia solicitada
        ''' </param>
        ''' <returns>Licencia generada</returns>
        ''' <remarks>Si la cadena de seguridad no es la misma, no se podrá validar.</remarks>
        Public Shared Function CrearToFile(ByVal Archivo As String, ByVal Empresa As String, ByVal Sistema As String, ByVal SerieSistema As String,
                                           ByVal SerieDiscoDuro As String, ByVal CadenaSeguridad As String, ByVal TipoLicencia As TiposLicenciaEnum) As String
            Dim vLicencia As String = Licencias.Crear(Empresa, Sistema, SerieSistema,
                                                      SerieDiscoDuro, CadenaSeguridad, TipoLicencia)
            Try
                ' WriteAllText replaces any existing file. If writing fails, the exception reaches
                ' the caller and no key is returned.
                System.IO.File.WriteAllText(Archivo, vLicencia)
            Catch ex As Exception
                Throw ex
            End Try
            Return vLicencia
        End Function
#End Region

#Region "Validar licencia"
        ''' <summary>
        ''' Valida la licencia del sistema
        ''' </summary>
        ''' <param name="Licencia">Código de licencia a validar</param>
        ''' <param name="Empresa">Empresa asociada al software que solicita el reemplazo</param>
        ''' <param name="Sistema">Nombre del software a validad</param>
        ''' <param name="SerieSistema">Serie del software que se va a validar</param>
        ''' <param name="SerieDiscoDuro">Serie del disco duro (en aquellos casos donde el usuario solicite la licencia vinculada a un hardware. Si es null se considerará el disco físico principal de la computadora</param>
        ''' <param name="CadenaSeguridad">Cadena de seguridad personalizada que debe conocer el creador de la licencia y quien la va a validar. Es lo que hace única a la clave
        ''' </param>
        ''' <param name="TipoLicencia">Tipo de licencia y mes de expiración</param>
        ''' <returns>True o False</returns>
        Public Shared Function Validar(ByVal Licencia As String, ByVal Empresa As String, ByVal Sistema As String,
                                               ByVal SerieSistema As String, ByVal SerieDiscoDuro As String, ByVal CadenaSeguridad As String, ByVal TipoLicencia As TiposLicenciaEnum) As Boolean
            ' The key is compared exactly as given. Unlike ValidarFromFile, a trailing line break
            ' makes this return False.
            Return Licencias.Crear(Empresa, Sistema, SerieSistema,
                                            SerieDiscoDuro, CadenaSeguridad, TipoLicencia) = Licencia
        End Function
        ''' <summary>
        ''' Valida una Licencia en base a un archivo.
        ''' </summary>
        ''' <param name="Archivo">Archivo que contiene la licencia.</param><param name="Empresa">Empresa que solicita validar la licencia del sistema</param><param name="Sistema">Nombre del Módulo o sistema</param><param name="SerieSistema">Serie del módulo o sistema</param><param name="SerieDiscoDuro">Serie que identifique al hardware</param><param name="CadenaSeguridad">Cadena de seguridad personalizada.</param><param name="TipoLicencia">Tipo de licencia a validar
        ''' </param>
        ''' <returns>True o False</returns>
        Public Shared Function ValidarFromFile(ByVal Archivo As String, ByVal Empresa As String, ByVal Sistema As String,
                                               ByVal SerieSistema As String, ByVal SerieDiscoDuro As String, ByVal CadenaSeguridad As String, ByVal TipoLicencia As TiposLicenciaEnum) As Boolean
            ' A missing file returns False without generating a key.
            If Not System.IO.File.Exists(Archivo) Then Return False

            Dim LicenciaNueva As String = Licencias.Crear(Empresa, Sistema, SerieSistema,
                                                          SerieDiscoDuro, CadenaSeguridad, TipoLicencia)
            Dim LicenciaActual As String = Global.ZenriTor.Infraestructura.Sistema.Strings.Vacio
            Try
                ' Obtengo la licencia actual desde el Archivo
                LicenciaActual = System.IO.File.ReadAllText(Archivo)
            Catch ex As Exception
                ' A read failure is not reported. Both values are replaced with placeholders, and
                ' the result comes from comparing them below.
                LicenciaNueva = Global.ZenriTor.Infraestructura.Sistema.Numeros.Nulos
                LicenciaActual = Global.ZenriTor.Infraestructura.Sistema.Strings.Vacio
            End Try
            ' An empty stored or generated key takes the same placeholder path as a read failure.
            If LicenciaNueva = Global.ZenriTor.Infraestructura.Sistema.Strings.Vacio OrElse LicenciaActual = Global.ZenriTor.Infraestructura.Sistema.Strings.Vacio Then
                LicenciaNueva = Global.ZenriTor.Infraestructura.Sistema.Numeros.Nulos
                LicenciaActual = Global.ZenriTor.Infraestructura.Sistema.Strings.Vacio
            End If
            ' Only Caracteres.NuevaLinea sequences are removed, so a key saved with a trailing
            ' line break still matches. Spaces or other whitespace in the file still make the
            ' comparison fail.
            LicenciaActual = LicenciaActual.Replace(Global.ZenriTor.Infraestructura.Sistema.Caracteres.NuevaLinea, Global.ZenriTor.Infraestructura.Sistema.Strings.Vacio)
            Return LicenciaNueva = LicenciaActual
        End Function
#End Region

#End Region

    End Class
End Namespace
