Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Namespace Funciones
Public Class Sockets

    ''' <summary>
    ''' Estructura del Servidor. Agrupa las conexiones asignando un ID unico
    ''' Cada conexión requiere tener un thread. Se utiliza para esperar un mensaje que el cliente envíe
    ''' </summary>
    ''' <remarks></remarks>
    Public Class Servidor
        ''' <summary>
        ''' Objeto TCP usado para manejar las conexiones a los clientes
        ''' </summary>
        ''' <remarks></remarks>
        Private myServer As TcpListener

        ''' <summary>
        ''' Objeto thread usado para manejar el servidor en modo asincrono.
        ''' Evita hacer la aplicacion depende totalmente en el servidor
        ''' </summary>
        ''' <remarks></remarks>
        Private TServer As Thread

        ''' <summary>
        ''' Estructura para agrupar la información del cliente
        ''' </summary>
        ''' <remarks></remarks>
        Friend Structure Cliente
            Dim Socket As Net.Sockets.Socket
            Dim Hilo As Thread
            Dim UltimoMensajeRecibido As String
        End Structure

        Private TerminalRemota As IPEndPoint
        Private TerminalLeida As New AutoResetEvent(False)

        ''' <summary>
        ''' Evento lanzado cuando llega un mensaje al servidor
        ''' </summary>
        ''' <param name="IDTerminal"></param>
        ''' <param name="Mensaje"></param>
        ''' <remarks></remarks>
        Event MensajeRecibido(ByVal IDTerminal As IPEndPoint, ByVal Mensaje As String)
        ''' <summary>
        ''' Evento generado cuando se conecta un nuevo cliente, o se desconecta del servidor
        ''' </summary>
        ''' <param name="ClientesConectados">ClientesConectados.</param>
        ''' <remarks></remarks>
        Event ClientesChanged(ByVal ClientesConectados As Hashtable)

        ''' <summary>
        ''' Puerto asignado al servidor
        ''' </summary>
        ''' <remarks></remarks>
        Private _IPPuerto As Integer

        ''' <summary>
        ''' Puerto donde el servidor espera comunicación
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Puerto() As Integer
            Get
                Return Me._IPPuerto
            End Get
            Set(ByVal value As Integer)
                Me._IPPuerto = value
            End Set
        End Property

        ''' <summary>
        ''' Estado de la coleccion de clientes conectados
        ''' </summary>
        ''' <remarks></remarks>
        Private _ClientesConectados As New Hashtable

        ''' <summary>
        ''' Coleccion de clientes conectados al servidor
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property ClientesConectados() As Hashtable
            Get
                Return Me._ClientesConectados
            End Get
            Set(ByVal value As Hashtable)
                Me._ClientesConectados = value
            End Set
        End Property

        ''' <summary>
        ''' Función que inicia el servidor y espera conexiones (Acepta multiples conexiones. Utiliza un thread por cliente)
        ''' </summary>
        ''' <param name="Puerto">Puerto que el servidor utilizará para escuchar por conexiones.</param>
        ''' <returns>El servidor ya fué iniciado y se encuentra escuchando conexiones?</returns>
        ''' <remarks></remarks>
        Public Function Iniciar(Optional ByVal Puerto As Integer = 55555) As Boolean
            Try
                Me._IPPuerto = Puerto
                Me.myServer = New TcpListener(IPAddress.Any, Me._IPPuerto)
                Me.myServer.Start()
                TServer = New Thread(AddressOf MonitorearConexiones)
                TServer.Start()
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Función para detener el servidor. Desconecta a los clientes.
        ''' </summary>
        ''' <returns>Siempre devuelve False.</returns>
        ''' <remarks></remarks>
        Public Function Detener() As Boolean
            EnviarATodos("MensajeBorrarTodo")
            Threading.Thread.Sleep(1000)
            CerrarTodos()
            Me.myServer.Stop()
            Me.TServer.Abort()
        End Function


        ''' <summary>
        ''' Función asíncrona que espera por nuevas conexiones y crea un objeto, de ClienteConectado, por conexión
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub MonitorearConexiones()
            Dim ConectandoCliente As New Cliente
            While True
                Dim Aceptado As Net.Sockets.Socket = Nothing
                Try
                    Aceptado = Me.myServer.AcceptSocket
                    ConectandoCliente.Socket = Aceptado
                    TerminalRemota = ConectandoCliente.Socket.RemoteEndPoint
                    ConectandoCliente.Hilo = New Thread(AddressOf clientes)
                    Me._ClientesConectados.Add(TerminalRemota, ConectandoCliente)
                    Aceptado = Nothing
                    ConectandoCliente.Hilo.Start()
                    TerminalLeida.WaitOne()
                    RaiseEvent ClientesChanged(Me._ClientesConectados)
                Catch ex As Exception
                    If Aceptado IsNot Nothing Then Aceptado.Close()
                    If Not Me.Estatus() Then Exit While
                End Try
            End While
        End Sub

        ''' <summary>
        ''' Esta función espera y lee el flujo del cliente por una respuesta. Al llegar un mensaje, se lanza el evento.
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub clientes()

            Dim Cliente As New Cliente
            Dim buffer() As Byte
            Dim CTRemota As IPEndPoint = TerminalRemota
            TerminalLeida.Set()
            Cliente = Me.ClientesConectados(CTRemota)

            While True
                If Cliente.Socket.Connected Then
                    buffer = New Byte(1024) {}
                    Try
                        If Cliente.Socket.Receive(buffer, buffer.Length, SocketFlags.None) > 0 Then

                            ' Obtenemos el mensaje recibido
                            Dim MensajeRecibido As String = System.Text.Encoding.UTF8.GetString(buffer)
                            ' Eliminamos los carateres extraños que ensucian el mensaje
                            Dim SoloTexto As String = String.Empty
                            For i As Integer = 0 To MensajeRecibido.Length - 1
                                Dim Caracter As Char = MensajeRecibido(i)
                                If Not Asc(Caracter) = 0 Then
                                    SoloTexto = SoloTexto & Caracter
                                End If
                            Next
                            ' Asignamos al cliente el último mensaje que ha recibido
                            Cliente.UltimoMensajeRecibido = SoloTexto
                            ' y lo actualizamos en la tabla de clientes conectados
                            Me.ClientesConectados(CTRemota) = Cliente
                            ' Lanzamos el evento de mensaje recibido
                            LanzarMensajeRecibido(CTRemota)
                        Else
                            Exit While
                        End If
                    Catch ex As Exception
                        Exit While
                    End Try
                Else
                    Exit While
                End If
            End While
            ' Salimos del While porque el socket esta cerrado
            Me.CerrarCliente(CTRemota)
        End Sub

        ''' <summary>
        ''' Lanza el evento de mensaje recibido con el último mensaje del cliente
        ''' </summary>
        ''' <param name="IDTerminal">IDTerminal.</param>
        ''' <remarks></remarks>
        Private Sub LanzarMensajeRecibido(IDTerminal As IPEndPoint)
            RaiseEvent MensajeRecibido(IDTerminal, ObtenerUltimoMensaje(IDTerminal))
        End Sub

        ''' <summary>
        ''' Devuelve el último mensaje recibido por el cliente
        ''' </summary>
        ''' <param name="IDTerminal">IDTerminal.</param>
        ''' <returns>Último mensaje recibido</returns>
        ''' <remarks></remarks>
        Private Function ObtenerUltimoMensaje(IDTerminal As IPEndPoint) As String
            Return CType(Me.ClientesConectados(IDTerminal), Cliente).UltimoMensajeRecibido
        End Function

        ''' <summary>
        ''' Enviar un mensaje a un cliente. La función cambiara de tipo string a usar Array de bytes.
        ''' </summary>
        ''' <param name="IDTerminal">Identificador de la Terminal</param>
        ''' <param name="Mensaje">Mensaje de texto</param>
        ''' <remarks></remarks>
        Public Sub Enviar(ByVal IDTerminal As IPEndPoint, ByVal Mensaje As String)
            Dim Cliente As Cliente = CType(Me.ClientesConectados(IDTerminal), Cliente)
            Cliente.Socket.Send(System.Text.Encoding.UTF8.GetBytes(Mensaje))
        End Sub

        ''' <summary>
        ''' Enviar mensaje a todos los clientes conectados
        ''' </summary>
        ''' <param name="Mensaje">Mensaje de texto. En caso de error lanza la excepción.</param>
        ''' <remarks></remarks>
        Public Sub EnviarATodos(ByVal Mensaje As String)
            For Each obj As Object In Me.ClientesConectados.Values
                Dim Cliente As Cliente = CType(obj, Cliente)
                Cliente.Socket.Send(System.Text.Encoding.UTF8.GetBytes(Mensaje))
            Next
        End Sub

        ''' <summary>
        ''' Cerrar conexión a un cliente determinado y elimina el Id del cliente de la colección.
        ''' </summary>
        ''' <param name="IDTerminal">Identificador de terminal</param>
        ''' <remarks></remarks>
        Public Sub CerrarCliente(IDTerminal As IPEndPoint)
            Dim clienteActual As Cliente
            SyncLock Me.ClientesConectados.SyncRoot
                If Not Me.ClientesConectados.ContainsKey(IDTerminal) Then Exit Sub
                clienteActual = CType(Me.ClientesConectados(IDTerminal), Cliente)
                Me.ClientesConectados.Remove(IDTerminal)
            End SyncLock
            clienteActual.Socket.Close()
            RaiseEvent ClientesChanged(Me._ClientesConectados)
            Try
                clienteActual.Hilo.Abort()
            Catch exp As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Cierra las conexiones de todos los clientes conectados al servidor
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub CerrarTodos()
            Dim clienteActual As Cliente
            Dim Copia As ArrayList

            SyncLock Me.ClientesConectados.SyncRoot
                Copia = New ArrayList(Me.ClientesConectados.Values)
                Me.ClientesConectados.Clear()
            End SyncLock
            For Each obj As Object In Copia
                clienteActual = CType(obj, Cliente)
                clienteActual.Socket.Close()
                clienteActual.Hilo.Abort()
            Next
            RaiseEvent ClientesChanged(Me._ClientesConectados)

        End Sub

        ''' <summary>
        ''' Indica si el servidor esta escuchando por conexiones
        ''' </summary>
        ''' <returns>True si esta escuchado, de lo contrario falso</returns>
        ''' <remarks></remarks>
        Public Function Estatus() As Boolean
            Try
                Return myServer.Server.IsBound()
            Catch
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Obtiene la IP del servidor
        ''' </summary>
        ''' <returns>IP del servidor o falso si fallo</returns>
        ''' <remarks></remarks>
        Public Function GetLocalIP() As String
            Try
                Dim sIP As String = Nothing

                For Each IP As IPAddress In System.Net.Dns.GetHostEntry(System.Net.Dns.GetHostName).AddressList
                    If IP.AddressFamily.ToString() = "InterNetwork" Then
                        sIP = IP.ToString()
                    End If
                Next

                Return sIP
            Catch
                Return False
            End Try
        End Function

    End Class
End Class
End Namespace
