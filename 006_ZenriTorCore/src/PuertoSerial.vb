Imports System.IO.Ports

Namespace Funciones

''' <summary>
''' Clase para enviar y recibir datos por medio de un puerto serial
''' </summary>
''' <remarks></remarks>
Public Class PuertoSerial

    Private m_objSP As New SerialPort
    Private m_iBaudRate As Integer = 9600
    Private m_Paridad As Parity = Parity.None
    Private m_BitsParada As StopBits = StopBits.One
    Private m_iBitsDatos As Integer = 8
    Private m_sPuerto As String = String.Empty
    Private m_iCaracteresInicialesSinUso As Integer = 0
    Private m_iCaracteresFinalesSinUso As Integer = 0

    ' Declaramos un evento para lanzar cuando se reciben datos en el puerto serie
    ' Si se recibe un mensaje, lanzamos un evento publico para que el 
    ' formulario que utilice esta clase pueda capturarlo
    Public Event DatosRecibidos(sender As Object, Mensaje As String)

    ' Evento para notificar que ha habido algún problema con el puerto serie
    Public Event ErrorRecibido(sender As Object, [Error] As System.Exception)

    Public Property BaudRate() As Integer
        Get
            Return m_iBaudRate
        End Get
        Set(ByVal value As Integer)
            m_iBaudRate = value
        End Set
    End Property

    Public Property Paridad() As Parity
        Get
            Return m_Paridad
        End Get
        Set(ByVal value As Parity)
            m_Paridad = value
        End Set
    End Property

    Public Property BitsParada() As StopBits
        Get
            Return m_BitsParada
        End Get
        Set(ByVal value As StopBits)
            m_BitsParada = value
        End Set
    End Property

    Public Property BitsDatos() As Integer
        Get
            Return m_iBitsDatos
        End Get
        Set(ByVal value As Integer)
            m_iBitsDatos = value
        End Set
    End Property

    Public Property Puerto() As String
        Get
            Return m_sPuerto
        End Get
        Set(ByVal value As String)
            m_sPuerto = value
        End Set
    End Property

    Public Property CaracteresInicialesSinUso() As Integer
        Get
            Return m_iCaracteresInicialesSinUso
        End Get
        Set(ByVal value As Integer)
            m_iCaracteresInicialesSinUso = value
        End Set
    End Property

    Public Property CaracteresFinalesSinUso() As Integer
        Get
            Return m_iCaracteresFinalesSinUso
        End Get
        Set(ByVal value As Integer)
            m_iCaracteresFinalesSinUso = value
        End Set
    End Property
    Public Sub New(ByVal Baudios As Integer, ByVal Paridad As Parity, ByVal BitsParada As StopBits, ByVal BitsDatos As Integer, ByVal Puerto As String)
        Me.BaudRate = Baudios
        Me.Paridad = Paridad
        Me.BitsParada = BitsParada
        Me.BitsDatos = BitsDatos
        Me.Puerto = Puerto
        AddHandler Me.m_objSP.DataReceived, New SerialDataReceivedEventHandler(AddressOf objSP_DataReceived)
    End Sub

    Public Sub New()
        AddHandler Me.m_objSP.DataReceived, New SerialDataReceivedEventHandler(AddressOf objSP_DataReceived)
    End Sub

    ''' <summary>
    ''' Abrir el puerto serie
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function AbrirPuerto() As Boolean
        Try

            ' Cerramos el puerto serie si por algún casual estuviera abierto
            If m_objSP.IsOpen Then
                m_objSP.Close()
            End If

            ' Configuramos el puerto serie
            Me.m_objSP.BaudRate = Me.BaudRate
            Me.m_objSP.DataBits = Me.BitsDatos
            Me.m_objSP.StopBits = Me.BitsParada
            Me.m_objSP.Parity = Me.Paridad

            ' Nombre del puerto al que esta conectada la impresora
            Me.m_objSP.PortName = Me.Puerto

            ' Abrimos el puerto
            m_objSP.Open()

            Return True
        Catch ex As Exception
            ' Si hay un error lanzamos el evento
            RaiseEvent ErrorRecibido(Me, ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Cerrar el puerto serie
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CerrarPuerto()
        If m_objSP.IsOpen Then
            m_objSP.Close()
        End If
    End Sub

    ''' <summary>
    ''' Devuelve un valor booleano indicando si el puerto serie ya ha sido abierto
    ''' </summary>
    ''' <returns>True si esta abierto, false en caso contrario</returns>
    ''' <remarks></remarks>
    Public Function IsOpen() As Boolean
        Dim bReturn As Boolean = False
        Try
            bReturn = m_objSP.IsOpen
        Catch ex As Exception
        End Try
        Return bReturn
    End Function

    ''' <summary>
    ''' Enviar los datos a la impresora serie
    ''' </summary>
    ''' <param name="Datos">Datos a enviar</param>
    ''' <remarks></remarks>
    Public Sub EnviarDatos(ByVal Datos As String)
        Try
            If m_objSP.IsOpen = False Then
                If Not AbrirPuerto() Then Return
            End If

            ' Enviamos los datos al puesto serie, caracter a caracter

            For Each Caracter As String In Datos.Split(","c)


                Caracter = Caracter.Trim
                If Not (Caracter = String.Empty) Then
                    m_objSP.Write(Chr(CInt(Caracter)))
                End If

            Next

        Catch ex As Exception
            ' Si hay un error lanzamos el evento
            RaiseEvent ErrorRecibido(Me, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Evento generado cuando se recibe información desde la impresora serie
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub objSP_DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs)
        ' Leemos en buffer
        Dim sMensaje As String = m_objSP.ReadExisting().Trim()

        ' si hay algo que eliminar al principio de la cadena, lo eliminamos
        sMensaje = sMensaje.Substring(Math.Min(CaracteresInicialesSinUso, sMensaje.Length))

        ' si hay algo que eliminar al final de la cadena, lo eliminamos
        sMensaje = sMensaje.Substring(0, Math.Max(0, sMensaje.Length - CaracteresFinalesSinUso)).Trim

        ' Lanzamos el evento
        RaiseEvent DatosRecibidos(Me, sMensaje)
    End Sub

    ''' <summary>
    ''' Convertir un string a array de bytes
    ''' </summary>
    ''' <param name="input">string en formato hex "0F 1B 13"</param>
    ''' <returns>Devuelve un array de bytes</returns>
    ''' <remarks></remarks>
    Private Function SerialPortHexStringToByteArray(ByVal input As String) As Byte()
        If (input.Replace(" ", String.Empty).Length Mod 2) = 0 Then
            Dim newString As String = String.Empty
            newString = input
            newString = input.Replace(" ", String.Empty)

            ' recorremos la longitud de la cadena dada, avanzando de 2 en dos
            Dim retVal(newString.Length / 2 - 1) As Byte
            For i As Integer = 0 To newString.Length - 1 Step 2
                ' Obtenemos los caracteres de dos en dos y lo convertimos a byte
                retVal(i / 2) = Convert.ToByte(newString.Substring(i, 2), 16)
            Next
            Return retVal
        Else

            ' No era una cadena con multiplo de dos
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Convertir un array de bytes a string
    ''' </summary>
    ''' <param name="byDatos">Array de bytes a convetir</param>
    ''' <returns>String hex "0F 3A 2B"</returns>
    ''' <remarks></remarks>
    Private Function SerialPortByteArrayToHexString(byDatos As Byte()) As String
        Dim sb As New System.Text.StringBuilder(byDatos.Length * 3)
        For Each b As Byte In byDatos
            ' formateamos en hex
            sb.Append(Convert.ToString(b, 16).PadLeft(2, "0"c).PadRight(3, " "c))
        Next
        ' devolvemos la cadena
        Return sb.ToString().ToUpper()
    End Function

    ''' <summary>
    ''' Devuelve el listado de paridades al que se le pueden asignar un determinado puerto serie
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetParidadesList() As List(Of String)
        Dim retVal As New List(Of String)
        For Each sVal As String In System.Enum.GetNames(GetType(Parity))
            retVal.Add(sVal)
        Next
        Return retVal
    End Function

    ''' <summary>
    ''' Devuelve el listado de bits de paradas al que se le pueden asignar un determinado puerto serie
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetBitsParadaList() As List(Of String)
        Dim retVal As New List(Of String)
        For Each sVal As String In System.Enum.GetNames(GetType(StopBits))
            retVal.Add(sVal)
        Next
        Return retVal
    End Function

    ''' <summary>
    ''' Devuelve el listado de puertos serie disponibles
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetPuertosList() As List(Of String)
        Dim retVal As New List(Of String)
        For Each sVal As String In System.IO.Ports.SerialPort.GetPortNames
            retVal.Add(sVal)
        Next
        Return retVal
    End Function

End Class
End Namespace
