Imports Microsoft.Win32
Imports System.Runtime.InteropServices.Marshal

Namespace Funciones
''' <summary>
''' Proporciona las operaciones necesarias con el Registro de Windows
''' </summary>
''' <remarks></remarks>
Public Class Registro

    ''' <summary>
    ''' Funciones para trabajar con el Log del sistema
    ''' </summary>
    ''' <remarks></remarks>
    Public Class Log

        ''' <summary>
        ''' Insertar un mensaje en el log del sistema (abre, escribe y cierra el archivo)
        ''' </summary>
        ''' <param name="Archivo">Ruta del archivo de log</param>
        ''' <param name="Mensaje">Mensaje a ser ingresado en el log de texto</param>
        ''' <returns>La ruta del archivo escrito, o una cadena vacía si el mensaje está vacío. En caso de error se lanza la excepción.</returns>
        ''' <remarks></remarks>
        Overloads Shared Function Insertar(ByVal Archivo As String, ByVal Mensaje As String) As String
            Dim Resultado As String = ""
            If Mensaje <> "" Then
                Dim intFileNumber As Integer

                Resultado = Archivo

                intFileNumber = FreeFile()
                Try
                    FileOpen(intFileNumber, Archivo, OpenMode.Append)
                    Print(intFileNumber, Mensaje & vbCrLf)
                Catch Err As Exception
                    Resultado = ""
                    Throw Err
                Finally
                    FileClose(intFileNumber)
                End Try

                Return Resultado
            End If
            Return ""
        End Function
    End Class

    Public Class Windows
        ''' <summary>
        ''' Guardar un valor en el registro de Windows
        ''' </summary>
        ''' <param name="Seccion">Sección donde guardar este valor</param>
        ''' <param name="Clave">Nombre de la clave</param>
        ''' <param name="Valor">Valor a guardar</param>
        ''' <remarks></remarks>
        Public Shared Sub Grabar(ByVal Seccion As String, ByVal Clave As String, ByVal Valor As Object)
            Dim putsubKey As RegistryKey
            putsubKey = Registry.CurrentUser.CreateSubKey(Seccion)
            Try
                ' Se guarda el valor tal cual para evitar errores con los separadores decimales de algunas culturas
                putsubKey.SetValue(Clave, Valor)
            Finally
                putsubKey.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Leer una valor
        ''' </summary>
        ''' <param name="Seccion"></param>
        ''' <param name="Clave"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Leer(ByVal Seccion As String, ByVal Clave As String) As Object
            Return Leer(Seccion, Clave, Nothing)
        End Function

        ''' <summary>
        ''' Leer una clave del registro de Windows 
        ''' </summary>
        ''' <param name="Seccion">Sección donde se buscará la clave</param>
        ''' <param name="Clave">Nombre de la clave</param>
        ''' <param name="ValorDefault">Valor default devuelto si no existe la clave</param>
        ''' <returns>Devuelve el valor leido del registro, o el valor default si no existe.</returns>
        ''' <remarks></remarks>
        Public Shared Function Leer(ByVal Seccion As String, ByVal Clave As String, ByVal ValorDefault As Object) As Object
            Dim rsubKey As RegistryKey
            rsubKey = Registry.CurrentUser.OpenSubKey(Seccion)
            If Not rsubKey Is Nothing Then
                Try
                    Return rsubKey.GetValue(Clave, ValorDefault)
                Finally
                    rsubKey.Close()
                End Try
            End If
            Return ValorDefault
        End Function

    End Class
End Class
End Namespace
