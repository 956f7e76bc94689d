Namespace Formularios
''' <summary>
''' Wizard form that runs the update in one pass: page 1 waits for Siguiente, then page 2 runs the
''' task list, moves the files and closes the application.
''' </summary>
Public Class Principal

    'Aquí tendré en qué carpeta buscare el origen de la copia
    Private _CarpetaOrigen As String = ""
    'Aquí tendré en qué carpeta quiero que se copien los archivos
    Private _CarpetaDestino As String = ""
    'Esto es para almacenar el ejecutable que se deberá de correr luego de reemplazar los archivos
    Private _Ejecutable As String = ""
    ''' <summary>
    ''' Pause in milliseconds after each shown step; Esperar turns 100 into 0.1 seconds.
    ''' </summary>
    Private _TiempoEspera As Double = 100

    Private Sub Principal_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Leemos los argumentos de la llamada y obtenemos la información para saber qué carpeta es el origen y cuál es la carpeta de destino
        For Each Argumento As String In My.Application.CommandLineArgs
            ' Select Case True takes the first prefix that matches. Prefixes are compared in lower
            ' case, so /ORIGEN= also works. A repeated argument overwrites the earlier value.
            Select Case True
                Case Argumento.ToLower.StartsWith("/origen=")
                    'Este es la carpeta de donde sacaremos los archivos
                    _CarpetaOrigen = Argumento.Split("=")(1).Trim
                Case Argumento.ToLower.StartsWith("/destino=")
                    'Esta es la carpeta que se reemplazará con los archivos
                    _CarpetaDestino = Argumento.Split("=")(1).Trim
                Case Argumento.ToLower.StartsWith("/exe=")
                    'Este es el ejecutable a rodar luego de reemplazar los archivos
                    _Ejecutable = Argumento.Split("=")(1).Trim
            End Select
        Next


        ' The program to start is optional; only source and destination are required.
        If _CarpetaOrigen = "" OrElse _CarpetaDestino = "" Then
            MessageBox.Show(Me, "Hubo un error al obtener los argumentos necesarios para la ejecución de la actualización.", "Error en argumentos", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Application.Exit()
            Exit Sub
        End If

        'Colocamos el foco en el botón siguiente
        ctrSiguiente.Focus()

    End Sub

    Private Sub Botones_Click(sender As Object, e As EventArgs) Handles ctrAtrás.Click, ctrSiguiente.Click, ctrCancelar.Click

        Select Case True
            Case sender Is ctrAtrás 'Si es sender "Atrás" reducimos la opción del wizard.
                If ctrWizardControl.Progreso > 1 Then
                    ctrWizardControl.Progreso -= 1
                End If

                'Como estamos en la opción 1, entonces desactivamos el botón atrás
                ctrAtrás.Enabled = False

                'Activamos los botones siguiente y cancelar
                ctrSiguiente.Enabled = (ctrWizardControl.Progreso = 1)
                ctrCancelar.Enabled = (ctrWizardControl.Progreso = 1)
            Case sender Is ctrSiguiente 'Si es sender "Siguiente" aumentamos la opción del wizard.
                ' Progreso never goes past 2, so the update runs at most once per session.
                If ctrWizardControl.Progreso < 2 Then
                    ctrWizardControl.Progreso += 1
                    ctrAtrás.Enabled = False
                    ' Progreso is now 2, so Siguiente and Cancelar are turned off before any
                    ' message pumping. This stops a second click from starting the update again
                    ' while Esperar or DoEvents runs.
                    ctrSiguiente.Enabled = (ctrWizardControl.Progreso = 1)
                    ctrCancelar.Enabled = (ctrWizardControl.Progreso = 1)

                    'Para hacer la simulación del time real
                    Application.DoEvents()

                    ' A cancelled update returns False. The program is then not started, but the
                    ' application still exits.
                    If RealizaActualización() Then 'Todo se sale bien en la actualización

                        'Una vez que se hayan copiado los archivos, ahora procedemos a iniciar la aplicación actualizada
                        If _Ejecutable.Trim <> "" Then
                            'Verificamos si existe el ejecutable para poderlo correr
                            If IO.File.Exists(_Ejecutable) Then
                                ctrWizardControl.AddMensaje("Ejecutando aplicación...")
                                ' The pause lets the message paint before the process starts.
                                Esperar(_TiempoEspera)
                                Process.Start(_Ejecutable)
                            End If
                        End If

                        'Para hacer la simulación del time real
                        Application.DoEvents()

                    End If

                    'Cerramos la aplicación
                    Application.Exit()

                End If
            Case sender Is ctrCancelar 'Si es sender "Cancelar" cerramos el formulario.
                Close()
        End Select


    End Sub

    ''' <summary>
    ''' Returns False only when the user answers Cancel to a retry prompt. Everything done up to
    ''' then stays done, and files already moved are not put back. The result of the final cleanup
    ''' of the source folder is not checked.
    ''' </summary>
    Private Function RealizaActualización() As Boolean

        'Esto solo lo ponemos para identificar que todo salió bien en la actualización
        Dim todobien As Boolean = True
        Dim cancelar As Boolean = False
        Dim operacionExitosa As Boolean = False

        'Limpiamos los mensajes
        ctrWizardControl.LimpiarMensajes()

        'En la carpeta Origen, buscamos el archivo Iniciar.ini en donde está la lista de tareas a ejecutar
        'Estas tareas son: Eliminar archivo, Eliminar carpeta
        'El formato de las tareas es el siguiente:
        'Tipo-Contenido
        'Por ejemplo: DelFile-C:\Miarchivo.txt
        'En el contenido va lo que se necesita hacer, por ejemplo, en DEL Archivo, se necesita la ruta para eliminarlo.
        'En DELCON es lo mismo, se necesita la ruta de donde se va a eliminar el contenido.
        'En DELDIR también es lo mismo, se necesita la ruta del directorio para eliminarlo.
        'En el caso de MSG, Esto es para indicar que hay que mostrar un mensaje en la pantalla.
        Dim _ArchivoIniciar As String = _CarpetaOrigen & "\Iniciar.ini"

        'Verificamos que exista el archivo
        If IO.File.Exists(_ArchivoIniciar) Then
            'Procedemos a leer la información del archivo de iniciar.ini
            For Each Linea As String In IO.File.ReadAllLines(_ArchivoIniciar)
                'Verificamos que la línea no esté en blanco o comentada (Si lo está, pasamos a la siguente)
                If Linea.Trim = "" Then Continue For
                ' Only a quote in the very first column marks a comment; with leading spaces the
                ' line is read as a task.
                If Linea.StartsWith("'") Then Continue For

                'Si no está en blanco o comentada, entonces la linea tiene que tener un formato "Tarea"-"Contenido"
                Dim _Linea As String() = Linea.Split(New Char() {"-"c}, 2)
                ' Only the first "-" splits the line, so the content may contain dashes. For
                ' example, "DelFile-C:\Mi-archivo.txt" yields two parts.
                If _Linea.Length <> 2 Then Continue For

                Dim _Tarea As String = _Linea(0)
                Dim _Contenido As String = _Linea(1)

                ' Task names ignore case but are not trimmed, so "MSG -x" does not match. The
                ' content is used exactly as written.
                Select Case _Tarea.ToUpper
                    Case "MSG"
                        ctrWizardControl.AddMensaje(_Contenido)
                        Esperar(_TiempoEspera)
                    Case "DELFILE"
                        'Procedemos a eliminar el archivo solo si existe
                        If IO.File.Exists(_Contenido) Then
                            ctrWizardControl.AddMensaje("Eliminando archivo: " & _Contenido)
                            Esperar(_TiempoEspera)
                            'Eliminación del archivo
                            'Bucle para volver a intentar cuanto falle con posiblidad a cancelar la actualización
                            operacionExitosa = False
                            ' Retry repeats without limit. The loop ends on success, or when the
                            ' user picks Cancel, which also sets cancelar.
                            While Not operacionExitosa
                                Try
                                    IO.File.Delete(_Contenido)
                                    operacionExitosa = True
                                Catch ex As Exception
                                    If MessageBox.Show(Me, ex.Message, "Error inesperado", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error) <> DialogResult.Retry Then
                                        'Activamos que necesitamos cancelar la actualización
                                        cancelar = True
                                        'Y salimos
                                        operacionExitosa = True
                                    End If
                                End Try
                            End While
                        End If
                        If cancelar = True Then Exit For
                    ' EliminarContenido keeps the folder itself and returns True when the folder
                    ' does not exist, so only a user cancel stops the task list here.
                    Case "DELCON"
                        'Crearemos una función para eliminar el contenido de una carpeta, incluyendo subcarpetas y sus contenidos
                        'La carpeta quedará, pero su contenido será eliminado incluyendo las subcarpetas y su información.
                        cancelar = (Not EliminarContenido(_Contenido))
                        If cancelar = True Then Exit For
                    Case "DELDIR"
                        'Procedemos a eliminar la carpeta completa (incluyendo sus subecarpetas y el contenido de las mismas y la propia carpeta)
                        If IO.Directory.Exists(_Contenido) Then
                            ctrWizardControl.AddMensaje("Eliminando carpeta: " & _Contenido)
                            Esperar(_TiempoEspera)
                            'Eliminación de la carpeta
                            'Bucle para volver a intentar cuanto falle con posiblidad a cancelar la actualización
                            operacionExitosa = False
                            While Not operacionExitosa
                                Try
                                    IO.Directory.Delete(_Contenido, True)
                                    operacionExitosa = True
                                Catch ex As Exception
                                    If MessageBox.Show(Me, ex.Message, "Error inesperado", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error) <> DialogResult.Retry Then
                                        'Activamos que necesitamos cancelar la actualización
                                        cancelar = True
                                        'Y salimos
                                        operacionExitosa = True
                                    End If
                                End Try
                            End While
                        End If
                        If cancelar = True Then Exit For
                    ' Unknown task names are ignored.
                    Case Else
                        Continue For
                End Select
            Next
            ' Returning here leaves Iniciar.ini in the source folder, so the whole task list runs
            ' again on the next attempt.
            If cancelar = True Then Return False
            'Una vez leido el archivo procedemos a eliminarlo
            'Siempre y cuando no se haya cancelado la actualización por algún error no esperado.
            'Bucle para volver a intentar cuanto falle con posiblidad a cancelar la actualización
            operacionExitosa = False
            ' Iniciar.ini has to be deleted before the move loop, otherwise GetFiles would pick it
            ' up and move it into the destination.
            While Not operacionExitosa
                Try
                    IO.File.Delete(_ArchivoIniciar)
                    Esperar(_TiempoEspera)
                    operacionExitosa = True
                Catch ex As Exception
                    If MessageBox.Show(Me, ex.Message, "Error inesperado", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error) <> DialogResult.Retry Then
                        'Activamos que necesitamos cancelar la actualización
                        cancelar = True
                        'Y salimos
                        operacionExitosa = True
                    End If
                End Try
            End While
            'Si se requiere cancelar, se sale con falso en la actualización.
            If cancelar = True Then Return False
        End If

        'Para hacer la simulación del time real
        Application.DoEvents()

        'Una vez terminado la lectura del archivo de iniciar.ini, procedemos a pasar los archivos de la carpeta origen a la carpeta
        'de destino.
        'Si hay subcarpetas se tienen que crear primero.
        'Luego se copian los archivos y lo realizamos así hasta llegar al detino final (Destino+subcarpeta)
        For Each ArchivoOrigen As String In IO.Directory.GetFiles(_CarpetaOrigen, "*.*", IO.SearchOption.AllDirectories)

            'Extraemos la ruta del archivo
            Dim CarpetaArchivoOrigen As String = IO.Path.GetDirectoryName(ArchivoOrigen)
            Dim ArchivoDestino As String = IO.Path.GetFileName(ArchivoOrigen)

            'Ruta relativa al archivo
            Dim rutaRelativaDestino As String = CarpetaArchivoOrigen.Replace(_CarpetaOrigen, "")
            ' Files at the root of the source go straight into the destination folder. That folder
            ' is not created here, so it must already exist or Move fails and prompts.
            Dim CarpetaArchivoDestino As String = _CarpetaDestino
            ' Example: source C:\Tmp and file C:\Tmp\Bin\a.dll give "\Bin", then "Bin", and the
            ' file goes to destino\Bin. Replace is case sensitive and removes every occurrence of
            ' the source text, not only the leading one.
            If rutaRelativaDestino <> "" Then
                If rutaRelativaDestino.StartsWith("\") Then
                    rutaRelativaDestino = rutaRelativaDestino.Substring(1)
                End If
                CarpetaArchivoDestino = _CarpetaDestino & "\" & rutaRelativaDestino

                'Si la ruta no existe en el destino, entonces creamos la ruta, siempre y cuando no haya un error o entonces se
                'haya cancelado la actualización
                If Not IO.Directory.Exists(CarpetaArchivoDestino) Then
                    'Bucle para volver a probar si no se pudo crear la carpeta
                    operacionExitosa = False
                    While Not operacionExitosa
                        Try
                            IO.Directory.CreateDirectory(CarpetaArchivoDestino)
                            Esperar(_TiempoEspera)
                            operacionExitosa = True
                        Catch ex As Exception
                            If MessageBox.Show(Me, ex.Message, "Error inesperado", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error) <> DialogResult.Retry Then
                                'Activamos que necesitamos cancelar la actualización
                                cancelar = True
                                'Y salimos
                                operacionExitosa = True
                            End If
                        End Try
                    End While
                End If
            End If

            'Si se requiere cancelar, se sale con falso en la actualización.
            If cancelar = True Then Return False

            'Verificamos si el archivo a copiar, existe en el destino. En caso de ser así, entonces lo eliminamos
            Dim ArchivoDestinoFinal As String = CarpetaArchivoDestino & "\" & ArchivoDestino
            ' File.Move throws when the target already exists, so the older copy is deleted first.
            If IO.File.Exists(ArchivoDestinoFinal) Then
                'Bucle para volver a probar si no se pudo borrar
                operacionExitosa = False
                While Not operacionExitosa
                    Try
                        IO.File.Delete(ArchivoDestinoFinal)
                        Esperar(_TiempoEspera)
                        operacionExitosa = True
                    Catch ex As Exception
                        If MessageBox.Show(Me, ex.Message, "Error inesperado", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error) <> DialogResult.Retry Then
                            'Activamos que necesitamos cancelar la actualización
                            cancelar = True
                            'Y salimos
                            operacionExitosa = True
                        End If
                    End Try
                End While
            End If

            'Si se requiere cancelar, se sale con falso en la actualización.
            If cancelar = True Then Return False

            'Ahora procedemos a copiar el archivo
            ctrWizardControl.AddMensaje("Moviendo el archivo: " & IO.Path.GetFileName(ArchivoDestinoFinal))
            ' Each file costs at least one pause: 50 files at 100 ms add 5 seconds, more when an
            ' older copy is deleted.
            Esperar(_TiempoEspera)

            'Bucle para volver a probar si no se pudo mover
            operacionExitosa = False
            While Not operacionExitosa
                Try
                    ' Moving empties the source of files. The empty subfolders left behind are
                    ' removed by EliminarContenido after the loop.
                    IO.File.Move(ArchivoOrigen, ArchivoDestinoFinal)
                    operacionExitosa = True
                Catch ex As Exception
                    If MessageBox.Show(Me, ex.Message, "Error inesperado", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error) <> DialogResult.Retry Then
                        'Activamos que necesitamos cancelar la actualización
                        cancelar = True
                        'Y salimos
                        operacionExitosa = True
                    End If
                End Try
            End While

            'Si se requiere cancelar, se sale con falso en la actualización.
            If cancelar = True Then Return False
        Next

        'Al final eliminamos la carpetas temporales creadas incluyendo las subcarpetas virtuales
        EliminarContenido(_CarpetaOrigen)

        Return todobien

    End Function

    ''' <summary>
    ''' Deletes every file and subfolder under Directorio but keeps Directorio itself. Returns True
    ''' when the folder is missing, and False if the user cancelled any deletion.
    ''' </summary>
    Public Function EliminarContenido(Directorio As String) As Boolean

        Dim todobien As Boolean = True
        Dim cancelar As Boolean = False
        'Verificamos que la carpeta exista
        If Not IO.Directory.Exists(Directorio) Then Return todobien

        'Buscamos todos los archivos que hay en el directorio incluyendo subcarpetas y los eliminamos
        For Each Archivo As String In IO.Directory.GetFiles(Directorio, "*.*", IO.SearchOption.AllDirectories)
            'Este archivo se elimina
            ctrWizardControl.AddMensaje("Eliminando archivo: " & Archivo)
            Esperar(_TiempoEspera)
            If IO.File.Exists(Archivo) Then
                'Procedemos a eliminar el archivo
                'Eliminación del archivo
                'Bucle para volver a intentar cuanto falle con posiblidad a cancelar la actualización
                cancelar = False
                Do
                    Try
                        IO.File.Delete(Archivo)
                        cancelar = True
                    Catch ex As Exception
                        If MessageBox.Show(Me, ex.Message, "Error inesperado", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error) <> DialogResult.Retry Then
                            'Activamos que necesitamos cancelar la actualización
                            cancelar = True
                            'Notificamos que no hubo un deleteo completo
                            todobien = False
                            Return todobien
                        End If
                    End Try
                Loop While Not cancelar AndAlso todobien
            End If
        Next

        'Buscamos todas las subcarpetas y las eliminamos, empezando por las más profundas
        Dim Carpetas As String() = IO.Directory.GetDirectories(Directorio, "*.*", IO.SearchOption.AllDirectories)
        ' Directory.Delete without the recursive flag removes only empty folders, so nested
        ' folders have to be deleted before their parents.
        Array.Reverse(Carpetas)
        For Each Carpeta As String In Carpetas
            'Esta carpeta se elimina
            ctrWizardControl.AddMensaje("Eliminando carpeta: " & Carpeta)
            Esperar(_TiempoEspera)
            If IO.Directory.Exists(Carpeta) Then
                'Procedemos a eliminar la carpeta
                'Eliminación de la carpeta
                'Bucle para volver a intentar cuanto falle con posiblidad a cancelar la actualización
                cancelar = False
                Do
                    Try
                        IO.Directory.Delete(Carpeta)
                        cancelar = True
                    Catch ex As Exception
                        If MessageBox.Show(Me, ex.Message, "Error inesperado", MessageBoxButtons.RetryCancel, MessageBoxIcon.Error) <> DialogResult.Retry Then
                            'Activamos que necesitamos cancelar la actualización
                            cancelar = True
                            'Notificamos que no hubo un deleteo completo
                            todobien = False
                            Return todobien
                        End If
                    End Try
                Loop While Not cancelar AndAlso todobien
            End If
        Next

        'Terminamos de leer todas las carpetas y archivos, por tanto procedemos a retornar el valor de terminado
        Return todobien

    End Function

    ''' <summary>
    ''' Waits Tiempo milliseconds while pumping window messages, so added messages repaint and the
    ''' form stays responsive. Tiempo must be from 0 to under 60000 because it becomes the seconds
    ''' field of "0.00:00:ss". For example, 100 gives "0.00:00:0.1", and 60 seconds or more makes
    ''' TimeSpan.Parse throw.
    ''' </summary>
    Public Sub Esperar(Tiempo As Double)

        'Creamos el intervalo
        Dim Intervalo As TimeSpan = TimeSpan.Parse("0.00:00:" & (Tiempo / 1000))

        'Al tiempo actual le agregamos el tiempo de espera
        Dim TiempoFinal As DateTime = DateTime.Now.Add(Intervalo)
        'Colocamos el tiempo actual
        Dim TiempoCorrerReal As DateTime = DateTime.Now

        ' This loop keeps a core busy for the whole wait, and clicks and other input are handled
        ' while it runs.
        While TiempoCorrerReal < TiempoFinal
            Application.DoEvents()
            'A final, calculamos el tiempo actual
            TiempoCorrerReal = DateTime.Now
        End While

    End Sub

End Class
End Namespace
