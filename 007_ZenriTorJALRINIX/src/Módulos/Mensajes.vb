Imports ZenriTor.Core.Forms
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core

Namespace Módulos
    ''' <summary>
    ''' Every helper here ends by setting EstructuraGlobal.MensajesExpandidos back to True after its
    ''' dialog closes, so whichever message is shown next starts expanded. Helpers that accept
    ''' HelpId treat 0 as "no page given" and substitute their own default page.
    ''' </summary>
    Partial Public Module Mensajes

        ''' <summary>
        ''' Muestra un mensaje de diferentes tipos según del mensaje del que se trate.
        ''' </summary>
        ''' <param name="Mensaje">Texto del mensaje a mostrar.</param>
        ''' <param name="ParentForm">Formulario que es utilizado como dueño.</param>
        ''' <param name="Encabezado">Título que se mostrará en la parte superior del mensaje.</param>
        ''' <param name="Expandido">Indica si se muestra en el momento del llamado el mensaje expandido o resumido.</param>
        ''' <param name="Botones">Vales dentro del mensaje son: MessageBoxButtons.OK, MessageBoxButtons.OCCancel, MessageBoxButtons.AbortRetryInnore, MessageBoxButtons.YesNoCancel, MessageBoxButtons.YesNo, MessageBoxButtons.RetryCancel.</param>
        ''' <param name="BotónDefault">Indica cual será el botón que por default tendrá el enfoque.</param>
        ''' <param name="ShowCheckBox">Indica si muestra el cuadro de opción.</param>
        ''' <param name="CheckBoxText">Texto que se mostrara junto con el cuadro de opción, cuando éste se habilita.</param>
        ''' <param name="UseIconoCorporativo">Indica si incluye el icono corporativo en lugar de alguno de los predeterminados por .NET</param>
        ''' <param name="Icono">Indica la imagen del icono a mostrar, sobre quedando por debajo del icono corporativo o de .NET</param>
        ''' <param name="HelpId">Indica el número de la página de ayuda a mostrar. La forma correcta de codificar el valor a asignar es la siguente ''LINEA_A_MOSTRAR;;PÁGINA_DE_AYUDA''. Ejemplo: Me.HelpId = "1194;;JALRINIX.Compras.htm"</param>
        Public Function Show(ByVal Mensaje As String, Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal Encabezado As String = "Mensaje...", Optional ByVal Expandido As Boolean = True, Optional ByVal Botones As MessageBoxButtons = MessageBoxButtons.OK, Optional ByVal BotónDefault As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1, Optional ByVal ShowCheckBox As Boolean = False, Optional ByVal CheckBoxText As String = "NO VOLVER A PREGUNTAR", Optional UseIconoCorporativo As Boolean = True, Optional Icono As Image = Nothing, Optional ByVal HelpId As Object = 0) As Mensaje.MensajeResultStruct
            ' The Global prefix is required because the parameter named Mensaje (a String) hides
            ' the Mensaje class inside this function. Note that the argument order differs between
            ' the two: this module's Show takes the text first, while the Core Show takes the
            ' owner first.
            Dim TmpMensajesExpandidos = Global.ZenriTor.Core.Forms.Mensaje.Show(ParentForm, Mensaje, Encabezado, Expandido,
                           Botones, BotónDefault, ShowCheckBox, CheckBoxText, UseIconoCorporativo, Icono, HelpId,
                           NO_SHOW_FECHA_HORA, NO_SHOW_MÁQUINA, NO_SHOW_USUARIO, NO_SHOW_DETALLES)
            ' This is set only after the dialog has closed, so the flag does not affect the dialog
            ' just shown. It only affects the next caller that reads it.
            EstructuraGlobal.MensajesExpandidos = True
            Return TmpMensajesExpandidos
        End Function

        ''' <summary>
        ''' Muestra un mensaje de error controlado en cualquier lugar de la aplicación. Adicionalmente se puede invocar para mostrar un mensaje nuevamente, cuando el 
        ''' usuario no ha seleccionado "NO VOLVER A PREGUNTAR AL CERRAR EL MENSAJE DE ERROR".
        ''' </summary>
        Public Function ShowErrorMessage(ByVal Exception As Exception, Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal Encabezado As String = "Se ha detectado un error inesperado...", Optional ByVal Expandido As Boolean = True, Optional ByVal Botones As MessageBoxButtons = MessageBoxButtons.OK, Optional ByVal BotónDefault As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1, Optional ByVal ShowCheckBox As Boolean = False, Optional ByVal CheckBoxText As String = "NO VOLVER A PREGUNTAR", Optional UseIconoCorporativo As Boolean = True, Optional Icono As Image = Nothing, Optional ByVal HelpId As Object = 0) As Mensaje.MensajeResultStruct
            ' The fixed generic text comes first, then CRLF2, then the exception's own message.
            ' The stack trace is not part of the text; it goes into the details field below.
            Dim TmpMensaje As String = ErrorGenérico1 & CRLF2 & Exception.Message
            ' Date/time, machine and user are hidden. The stack trace is passed as details, which
            ' the general messages replace with NO_SHOW_DETALLES.
            Dim TmpMensajesExpandidos = Mensaje.Show(ParentForm, TmpMensaje, Encabezado, Expandido,
                           Botones, BotónDefault, ShowCheckBox, CheckBoxText, UseIconoCorporativo, Icono, HelpId,
                           NO_SHOW_FECHA_HORA, NO_SHOW_MÁQUINA, NO_SHOW_USUARIO, Exception.StackTrace)
            EstructuraGlobal.MensajesExpandidos = True
            Return TmpMensajesExpandidos
        End Function

        ''' <summary>
        ''' MySqlException derives from Exception, so this overload is chosen only when the
        ''' argument's static type is MySqlException. An exception caught as plain Exception goes to
        ''' the generic overload, even if it comes from MySQL.
        ''' </summary>
        Public Function ShowErrorMessage(ByVal Exception As MySqlException, Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal Encabezado As String = "Se ha detectado un error inesperado...", Optional ByVal Expandido As Boolean = True, Optional ByVal Botones As MessageBoxButtons = MessageBoxButtons.OK, Optional ByVal BotónDefault As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1, Optional ByVal ShowCheckBox As Boolean = False, Optional ByVal CheckBoxText As String = "NO VOLVER A PREGUNTAR", Optional UseIconoCorporativo As Boolean = True, Optional Icono As Image = Nothing, Optional ByVal HelpId As Object = 0) As Mensaje.MensajeResultStruct
            ' The server error number is mapped to the application's own description.
            Dim TmpDescripción = MySqlConexión.GetErrorDescription(Exception.Number)
            ' When there is no description for that number, the driver's message is shown instead,
            ' so the text never ends after the label.
            If TmpDescripción = NO_EXISTE Then TmpDescripción = Exception.Message
            ' The result has the form ErrorCódigo + number, then CRLF2, then ErrorDescripción +
            ' description. For example, number 42 with description "X" reads ErrorCódigo & "42" &
            ' CRLF2 & ErrorDescripción & "X".
            Dim TmpMensaje As String = ErrorCódigo & Exception.Number & CRLF2 & ErrorDescripción & TmpDescripción
            Dim TmpMensajesExpandidos = Mensaje.Show(ParentForm, TmpMensaje, Encabezado, Expandido,
                           Botones, BotónDefault, ShowCheckBox, CheckBoxText, UseIconoCorporativo, Icono, HelpId,
                           NO_SHOW_FECHA_HORA, NO_SHOW_MÁQUINA, NO_SHOW_USUARIO, Exception.StackTrace)
            EstructuraGlobal.MensajesExpandidos = True
            Return TmpMensajesExpandidos
        End Function

        ''' <summary>
        ''' Muestra el mensaje de herramienta no finalizada.
        ''' </summary>
        Public Function ShowNotFinishMessage(ByVal Acción As String, Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal Encabezado As String = "Herramienta no finalizada...", Optional ByVal Expandido As Boolean = True, Optional ByVal Botones As MessageBoxButtons = MessageBoxButtons.OK, Optional ByVal BotónDefault As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1, Optional ByVal ShowCheckBox As Boolean = False, Optional ByVal CheckBoxText As String = "NO VOLVER A PREGUNTAR", Optional UseIconoCorporativo As Boolean = True, Optional Icono As Image = Nothing, Optional ByVal HelpId As Object = 0) As Mensaje.MensajeResultStruct
            ' Acción is inserted between the two fixed halves of the sentence, so it should read
            ' as a phrase inside that sentence.
            Dim TmpMensaje As String = HerramientaNoFinalizada1 & Acción & HerramientaNoFinalizada2
            Dim TmpMensajesExpandidos = Mensaje.Show(ParentForm, TmpMensaje, Encabezado, Expandido,
                           Botones, BotónDefault, ShowCheckBox, CheckBoxText, UseIconoCorporativo, Icono, HelpId,
                           NO_SHOW_FECHA_HORA, NO_SHOW_MÁQUINA, NO_SHOW_USUARIO, NO_SHOW_DETALLES)
            EstructuraGlobal.MensajesExpandidos = True
            Return TmpMensajesExpandidos
        End Function

        ''' <summary>
        ''' Muestra el mensaje de actualizaciones no disponibles.
        ''' </summary>
        Public Function ShowNotUpdatesMessage(ByVal ParentForm As IWin32Window, Optional ByVal Encabezado As String = "Actualizaciones no disponibles...", Optional ByVal Expandido As Boolean = True, Optional ByVal Botones As MessageBoxButtons = MessageBoxButtons.OK, Optional ByVal BotónDefault As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1, Optional ByVal ShowCheckBox As Boolean = False, Optional ByVal CheckBoxText As String = "NO VOLVER A PREGUNTAR", Optional UseIconoCorporativo As Boolean = True, Optional Icono As Image = Nothing, Optional ByVal HelpId As Object = 0) As Mensaje.MensajeResultStruct
            ' The contact address is appended after the fixed text, with no separator added here.
            Dim TmpMensaje As String = ActualizacionesNoDisponibles1 & Core.Aplicación.Contacto.EMailVentas
            Dim TmpMensajesExpandidos = Mensaje.Show(ParentForm, TmpMensaje, Encabezado, Expandido,
                           Botones, BotónDefault, ShowCheckBox, CheckBoxText, UseIconoCorporativo, Icono, HelpId,
                           NO_SHOW_FECHA_HORA, NO_SHOW_MÁQUINA, NO_SHOW_USUARIO, NO_SHOW_DETALLES)
            EstructuraGlobal.MensajesExpandidos = True
            Return TmpMensajesExpandidos
        End Function

        ''' <summary>
        ''' Muestra el mensaje de error si no se pueden salvar los datos.
        ''' </summary>
        Public Function ShowNotSaveMessage(Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal Encabezado As String = "Posible pérdida de datos...", Optional ByVal Expandido As Boolean = True, Optional ByVal Botones As MessageBoxButtons = MessageBoxButtons.YesNo, Optional ByVal BotónDefault As MessageBoxDefaultButton = MessageBoxDefaultButton.Button2, Optional ByVal ShowCheckBox As Boolean = False, Optional ByVal CheckBoxText As String = "NO VOLVER A PREGUNTAR", Optional UseIconoCorporativo As Boolean = True, Optional Icono As Image = Nothing, Optional ByVal HelpId As Object = 0) As Mensaje.MensajeResultStruct
            ' HelpId is Object, so this comparison is resolved at run time. Only a value equal to
            ' 0 is replaced by the default page.
            If HelpId = 0 Then HelpId = HELP_JALRINIX_NOVEDADES
            ' The defaults are Yes/No with Button2 (No) focused, so pressing Enter does not accept
            ' losing data.
            Dim TmpMensaje As String = PosiblePérdidaDeDatos1
            Dim TmpMensajesExpandidos = Mensaje.Show(ParentForm, TmpMensaje, Encabezado, Expandido,
                           Botones, BotónDefault, ShowCheckBox, CheckBoxText, UseIconoCorporativo, Icono, HelpId,
                           NO_SHOW_FECHA_HORA, NO_SHOW_MÁQUINA, NO_SHOW_USUARIO, NO_SHOW_DETALLES)
            EstructuraGlobal.MensajesExpandidos = True
            Return TmpMensajesExpandidos
        End Function

        ''' <summary>
        ''' Muestra el mensaje de registro ya existe.
        ''' </summary>
        Public Sub ShowRegistroYaExiste(Optional ByVal CampoLlave As String = "Código", Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal ChangeMinúsculas As Boolean = True, Optional ByVal HelpId As Object = 0)
            ' CampoLlave appears twice: lowered in the body and unchanged in the title. For
            ' example, "Código" produces the body "El registro con el código proporcionado ya
            ' existe." and the title "Código registrado...".
            If HelpId = 0 Then HelpId = HELP_JALRINIX_REGISTROS
            Dim CampoLlaveMinúscula = CampoLlave
            ' ToLower uses the current culture. Pass ChangeMinúsculas = False when the field name
            ' must keep its capitals, such as an acronym.
            If ChangeMinúsculas Then CampoLlaveMinúscula = CampoLlaveMinúscula.ToLower
            ' The expanded state comes from the shared flag, so the dialog opens however the
            ' previous message left it. Only OK is offered, and the check box is off.
            Dim TmpMensajesExpandidos = Mensaje.Show(ParentForm, "El registro con el " & CampoLlaveMinúscula & " proporcionado ya existe." & CRLF2 & "Cambie el " & CampoLlaveMinúscula & "." & CRLF2 & "Esta acción no se llevó a cabo.", CampoLlave & " registrado...", EstructuraGlobal.MensajesExpandidos,
                          MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, MSG_NO_VOLVER_A_PREGUNTAR, True, Nothing, HelpId)
            EstructuraGlobal.MensajesExpandidos = TmpMensajesExpandidos.Expandido
            EstructuraGlobal.MensajesExpandidos = True
        End Sub

        ''' <summary>
        ''' Muestra el mensaje de error si no existe.
        ''' </summary>
        Public Sub ShowRegistroNoExiste(Optional ByVal CampoLlave As String = "Código", Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal ChangeMinúsculas As Boolean = True, Optional ByVal HelpId As Object = 0)
            ' This uses the same help page and the same text layout as ShowRegistroYaExiste; only
            ' the wording and the title change.
            If HelpId = 0 Then HelpId = HELP_JALRINIX_REGISTROS
            Dim CampoLlaveMinúscula = CampoLlave
            If ChangeMinúsculas Then CampoLlaveMinúscula = CampoLlaveMinúscula.ToLower
            Dim TmpMensajesExpandidos = Mensaje.Show(ParentForm, "El registro con el " & CampoLlaveMinúscula & " proporcionado no existe." & CRLF2 & "Cambie el " & CampoLlaveMinúscula & "." & CRLF2 & "Esta acción no se llevó a cabo.", CampoLlave & " no existe...", EstructuraGlobal.MensajesExpandidos,
                          MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, MSG_NO_VOLVER_A_PREGUNTAR, True, Nothing, HelpId)
            EstructuraGlobal.MensajesExpandidos = TmpMensajesExpandidos.Expandido
            EstructuraGlobal.MensajesExpandidos = True
        End Sub

        ''' <summary>
        ''' Muestra el mensaje de error si no se puede borrar el registro debido algún conflicto.
        ''' </summary>
        Public Function ShowEliminarRegistro(ByVal Registro As Object, Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal HelpId As Object = 0) As Mensaje.MensajeResultStruct
            ' Select Case True runs the first Case whose condition is True, so list order matters
            ' if a type ever matches more than one branch.
            If HelpId = 0 Then HelpId = HELP_JALRINIX_ELIMINANDO_REGISTROS
            ' Construimos el identificador del registro que está siendo eliminado.
            Dim TmpCampoLlave = NO_EXISTE
            Select Case True
                Case TypeOf Registro Is JALRINIX.Database.Módulos.Generales.Usuarios.Registro,
                     TypeOf Registro Is JALRINIX.Database.Módulos.Generales.Sucursales.Registro,
                     TypeOf Registro Is JALRINIX.Database.Módulos.Bancos.Configuración.Rubros.Registro,
                     TypeOf Registro Is JALRINIX.Database.Módulos.Bancos.Acreedores.Registro,
                     TypeOf Registro Is JALRINIX.Database.Módulos.Bancos.Cuentas.Registro,
                     TypeOf Registro Is JALRINIX.Database.Módulos.Inventarios.Clasificaciones.Registro,
                     TypeOf Registro Is JALRINIX.Database.Módulos.Inventarios.Artículos.Registro,
                     TypeOf Registro Is JALRINIX.Database.Módulos.Compras.Configuración.Tipos.Registro,
                     TypeOf Registro Is JALRINIX.Database.Módulos.Compras.Configuración.Giros.Registro,
                     TypeOf Registro Is JALRINIX.Database.Módulos.Ventas.Configuración.Tipos.Registro,
                     TypeOf Registro Is JALRINIX.Database.Módulos.Ventas.Configuración.Giros.Registro,
                     TypeOf Registro Is JALRINIX.Database.Módulos.Ventas.Vendedores.Registro,
                     TypeOf Registro Is JALRINIX.Database.Módulos.Comunes.Reportes.Registro
                    ' For example, Código "A01" and Nombre "CENTRO" give "Código A01 y Nombre
                    ' CENTRO del registro". That completes the sentence "No se puede eliminar el
                    ' ...".
                    TmpCampoLlave = "Código " & Registro.Código & " y " & "Nombre " & Registro.Nombre & " del registro"

                ' Suppliers and customers have two names, so both the legal name and the trade
                ' name are shown next to the code.
                Case TypeOf Registro Is JALRINIX.Database.Módulos.Compras.Proveedores.Registro
                    TmpCampoLlave = "Código " & Registro.Código & " y " &
                                    "Razón Social  " & Registro.NombreLegal &
                                    " y " & "Nombre Comercial " & Registro.NombreComercial &
                                    " del registro"

                Case TypeOf Registro Is JALRINIX.Database.Módulos.Ventas.Clientes.Registro
                    TmpCampoLlave = "Código " & Registro.Código & " y " &
                                    "Razón Social  " & Registro.NombreLegal &
                                    " y " & "Nombre Comercial " & Registro.NombreComercial &
                                    " del registro"

                ' A plain String is taken as the record's name, for callers that have no record
                ' object.
                Case TypeOf Registro Is String
                    TmpCampoLlave = "Nombre " & Registro & " del registro"
            End Select

            ' The dialog offers Yes/No with No focused, so a stray Enter does not confirm. The
            ' caller reads Resultado to decide.
            Dim TmpMensajesExpandidos = Mensaje.Show(ParentForm, "No se puede eliminar el " & TmpCampoLlave, ErrorAlEliminarElRegistro, EstructuraGlobal.MensajesExpandidos,
                          MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, MSG_NO_VOLVER_A_PREGUNTAR, True, Nothing, HelpId)
            EstructuraGlobal.MensajesExpandidos = True
            Return TmpMensajesExpandidos
        End Function

        ''' <summary>
        ''' Confirma si se desean eliminar los renglones seleccionados desde un DataGridView
        ''' </summary>
        ''' <param name="ParentForm">Formulario que es utilizado como dueño.</param>
        ''' <param name="HelpId">Indica el número de la página de ayuda a mostrar. La forma correcta de codificar el valor a asignar es la siguente ''LINEA_A_MOSTRAR;;PÁGINA_DE_AYUDA''. Ejemplo: Me.HelpId = "1194;;JALRINIX.Compras.htm"</param>
        ''' <remarks>Muy util para alertar al usuario que la solicitud de borrado de renglones aplica a todos aquellos que han sido seleccionados.</remarks>
        Public Function ShowEliminarRenglonesSeleccionados(ByVal HelpId As Object, Optional ByVal ParentForm As IWin32Window = Nothing) As Mensaje.MensajeResultStruct
            Dim TmpCampoLlave = NO_EXISTE
            ' The dialog offers Yes/No with Button2 (No) focused. This function has no default
            ' help page, so HelpId is passed exactly as received.
            Dim TmpMensajesExpandidos = Mensaje.Show(ParentForm, "Por favor confirme la eliminación de todos los renglones seleccionados." & CRLF2 &
                "Esta acción es irreversible." & CRLF2 &
                "Cuando se da aceptar, todos los renglones seleccionadas serán eliminados definitivamente." & TmpCampoLlave, "Confirmar eliminación de renglones seleccionados...", EstructuraGlobal.MensajesExpandidos,
                          MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, MSG_NO_VOLVER_A_PREGUNTAR, True, Nothing, HelpId)
            EstructuraGlobal.MensajesExpandidos = True
            Return TmpMensajesExpandidos
        End Function

        ''' <summary>
        ''' Muestra el mensaje para confirmar la cancelación total de un registro.
        ''' </summary>
        Public Function ShowCancelarRegistro(Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal HelpId As Object = 0) As Mensaje.MensajeResultStruct
            ' This shares its default help page with the record-deletion messages.
            If HelpId = 0 Then HelpId = HELP_JALRINIX_ELIMINANDO_REGISTROS
            ' Yes/No with No focused. Because this is a total cancellation with no recovery, the
            ' safe answer is the default.
            Dim TmpMensajesExpandidos = Mensaje.Show(ParentForm, "Por favor confirme la eliminación total del registro, se eliminará toda la información asociada con éste." & _
                CRLF2 & _
                "Esta acción es irrecuperable. No se podrán dar seguimiento a las cancelaciones o modificaciones." & _
                CRLF2 & _
                "Cuando se da aceptar, la cancelación se realiza automáticamente, sin posibilidad de recuperar la información anterior y se eliminará definitivamente, todo lo relacionado con éste.", DEFINIR_CANCELACIÓN_TOTAL_DEL_REGISTRO, EstructuraGlobal.MensajesExpandidos,
                          MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, MSG_NO_VOLVER_A_PREGUNTAR, True, Nothing, HelpId)
            EstructuraGlobal.MensajesExpandidos = True
            Return TmpMensajesExpandidos
        End Function

        ''' <summary>
        ''' Muestra el mensaje de error si no se puede borrar el registro debido algún conflicto.
        ''' </summary>
        Public Function ShowImposibleEliminarRegistro(ByVal Registro As Object, Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal HelpId As Object = 0) As Mensaje.MensajeResultStruct
            ' This is informational, with OK only. The returned Resultado cannot be Yes, so
            ' callers must not treat it as a confirmation. Registro is not used in the text.
            If HelpId = 0 Then HelpId = HELP_JALRINIX_ELIMINANDO_REGISTROS
            Dim TmpMensajesExpandidos = Mensaje.Show(ParentForm, "No es posible eliminar el registro proporcionado, debido a que tiene movimientos asociados." & CRLF2 &
                "Si se desea efectuar una baja, cambie el status del registro a 'BAJA'.", "No está permitido eliminar el registro...", EstructuraGlobal.MensajesExpandidos,
                          MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, MSG_NO_VOLVER_A_PREGUNTAR, True, Nothing, HelpId)
            EstructuraGlobal.MensajesExpandidos = True
            Return TmpMensajesExpandidos
        End Function

        ''' <summary>
        ''' Muestra el mensaje para informar de que no existe suficiente existencia del artículo para ser vendido.
        ''' </summary>
        Public Function ShowExistenciaInsuficiente(Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal TipoValidación As TipoValidaciónEnum = TipoValidaciónEnum.Bloquear, Optional ByVal HelpId As Object = 0, Optional ByVal DescripciónArticulo As String = "") As Boolean
            ' With Bloquear, only OK is shown, so the function always returns False and the sale
            ' must be stopped. With Avisar, the user may choose to continue.
            If HelpId = 0 Then HelpId = HELP_JALRINIX_EXISTENCIA_INSUFICIENTE
            Dim TmpMensaje = "No existe suficiente existencia del artículo para ser vendida."
            ' Only a description different from NO_EXISTE is quoted in the text; otherwise the
            ' generic sentence stays.
            If DescripciónArticulo <> NO_EXISTE Then TmpMensaje = "No existe suficiente existencia del artículo '" & DescripciónArticulo & "' para ser vendida."
            Dim TmpButtons As MessageBoxButtons = MessageBoxButtons.OK
            Dim TmpButtonDefault As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1
            ' Avisar adds the DESEA_CONTINUAR question and switches to Yes/No with No focused, so
            ' continuing takes a deliberate choice.
            If TipoValidación = TipoValidaciónEnum.Avisar Then
                TmpMensaje &= CRLF2 & DESEA_CONTINUAR
                TmpButtons = MessageBoxButtons.YesNo
                TmpButtonDefault = MessageBoxDefaultButton.Button2
            End If
            Dim TmpMensajesExpandidos = Mensaje.Show(ParentForm, TmpMensaje, "Existencia insuficiente...", EstructuraGlobal.MensajesExpandidos,
                          TmpButtons, TmpButtonDefault, False, MSG_NO_VOLVER_A_PREGUNTAR, True, Nothing, HelpId)
            EstructuraGlobal.MensajesExpandidos = True
            ' The result is True only when the user chose Yes, which can happen only in Avisar
            ' mode.
            Return TmpMensajesExpandidos.Resultado = Windows.Forms.DialogResult.Yes
        End Function
        ''' <summary>
        ''' Muestra el mensaje para informar de que no existe suficiente saldo del cliente para ser vendido.
        ''' </summary>
        Public Function ShowSaldoInsuficiente(Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal TipoValidación As TipoValidaciónEnum = TipoValidaciónEnum.Bloquear, Optional ByVal HelpId As Object = 0) As Boolean
            If HelpId = 0 Then HelpId = HELP_JALRINIX_VENTAS_EXISTENCIA_INSUFICIENTE
            Dim TmpMensaje = "No existe suficiente saldo del cliente para realizar esta venta..."
            Dim TmpButtons As MessageBoxButtons = MessageBoxButtons.OK
            Dim TmpButtonDefault As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1
            ' This works the same as the stock message: Bloquear always returns False, and Avisar
            ' returns True only on Yes.
            If TipoValidación = TipoValidaciónEnum.Avisar Then
                TmpMensaje &= CRLF2 & DESEA_CONTINUAR
                TmpButtons = MessageBoxButtons.YesNo
                TmpButtonDefault = MessageBoxDefaultButton.Button2
            End If
            Dim TmpMensajesExpandidos = Mensaje.Show(ParentForm, TmpMensaje, "Saldo insuficiente...", EstructuraGlobal.MensajesExpandidos,
                          TmpButtons, TmpButtonDefault, False, MSG_NO_VOLVER_A_PREGUNTAR, True, Nothing, HelpId)
            EstructuraGlobal.MensajesExpandidos = True
            Return TmpMensajesExpandidos.Resultado = Windows.Forms.DialogResult.Yes
        End Function

        ''' <summary>
        ''' Muestra el mensaje para confirmar si se detiene la búsqueda masiva cuando no se localiza ningún registro.
        ''' </summary>
        Public Function ShowConfirmarBúsquedaMasiva(Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal HelpId As Object = 0) As Mensaje.MensajeResultStruct
            If HelpId = 0 Then HelpId = HELP_JALRINIX_BÚSQUEDA_MÚLTIPLE_DETENER
            ' Yes means stop the mass update. No is focused, so by default the process continues
            ' after a lookup that found nothing.
            Dim TmpMensajesExpandidos = Mensaje.Show(ParentForm, "No se ha encontrado ningún registro con los datos proporcionados. Revise el criterio de búsqueda proporcionado." & CRLF2 &
                "¿Desea detener el proceso de actualización de datos masivo?", "Ningún registro fué localizado...", EstructuraGlobal.MensajesExpandidos,
                          MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, MSG_NO_VOLVER_A_PREGUNTAR, True, Nothing, HelpId)
            EstructuraGlobal.MensajesExpandidos = True
            Return TmpMensajesExpandidos
        End Function

        ''' <summary>
        ''' Muestra el mensaje para advercir que no fue posible encontrar la clave LADA seleccionada.
        ''' </summary>
        Public Sub ShowClaveLadaNoLocalizada(Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal HelpId As Object = 0)
            If HelpId = 0 Then HelpId = HELP_CONTACTO_ACTUALIZAR_CÓDIGO_POSTAL
            Dim TmpMensaje = "No se ha encontrado el distrito de teléfono asociado."
            ' This calls this module's own Show, which takes the text first and the owner second.
            ' It does not call the Core Show.
            EstructuraGlobal.MensajesExpandidos = Show(TmpMensaje, ParentForm, "Distrito no encontrado...", EstructuraGlobal.MensajesExpandidos,
                          MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, MSG_NO_VOLVER_A_PREGUNTAR, True, Nothing, HelpId).Expandido
            EstructuraGlobal.MensajesExpandidos = True
        End Sub

        ''' <summary>
        ''' Muestra el mensaje de error si no se encuentra el código postal correspondiente y describe claramente si desea actualizar el código postal.
        ''' </summary>
        Public Function ShowCódigoPostalNoLocalizado(Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal HelpId As Object = 0) As Mensaje.MensajeResultStruct
            If HelpId = 0 Then HelpId = HELP_CONTACTO_ACTUALIZAR_CÓDIGO_POSTAL
            ' Yes means the user wants to update the postal code. No is focused by default.
            Dim TmpMensajesExpandidos = Mensaje.Show(ParentForm, "No se encontró el código postal proporcionado." & CRLF2 &
                "Por favor confirme que el código postal es el correcto." & CRLF2 &
                "¿Desea efectuar la actualización del código postal??", "Código Postal no encontrado...", EstructuraGlobal.MensajesExpandidos,
                          MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, MSG_NO_VOLVER_A_PREGUNTAR, True, Nothing, HelpId)
            EstructuraGlobal.MensajesExpandidos = True
            Return TmpMensajesExpandidos
        End Function

        ''' <summary>
        ''' Muestra el mensaje de error si el formato de correo electrónico no es válido.
        ''' </summary>
        Public Sub ShowCorreoElectrónicoError(ByVal CorreoElectrónico As String, Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal HelpId As Object = 0)
            If HelpId = 0 Then HelpId = HELP_FORMATO_DE_CONTACTO
            ' The address is shown exactly as received, with no trimming or quoting, so the user
            ' sees the value that failed.
            Dim TmpMensaje = "El correo electrónico " & CorreoElectrónico & " no tiene un formato válido."
            EstructuraGlobal.MensajesExpandidos = Show(TmpMensaje, ParentForm, "Error en el formato del Correo Electrónico...", EstructuraGlobal.MensajesExpandidos,
                          MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, MSG_NO_VOLVER_A_PREGUNTAR, True, Nothing, HelpId).Expandido
            EstructuraGlobal.MensajesExpandidos = True
        End Sub

        ''' <summary>
        ''' Muestra el mensaje de error si se encontraron referencias al mismo registro.
        ''' </summary>
        Public Sub ShowErrorRegistroDuplicado(Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal HelpId As Object = 0)
            If HelpId = 0 Then HelpId = HELP_FORMATO_DE_CONTACTO
            Dim TmpMensaje = "Se encontraron referencias al mismo registro."
            EstructuraGlobal.MensajesExpandidos = Show(TmpMensaje, ParentForm, Registro_Duplicado, EstructuraGlobal.MensajesExpandidos,
                          MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, MSG_NO_VOLVER_A_PREGUNTAR, True, Nothing, HelpId).Expandido
            EstructuraGlobal.MensajesExpandidos = True
        End Sub

        ''' <summary>
        ''' Muestra el mensaje de error si el se presentan códigos con renglones consecutivos duplicados.
        ''' </summary>
        Public Sub ShowErrorSeriesEnDuplicados(Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal HelpId As Object = 0)
            If HelpId = 0 Then HelpId = HELP_JALRINIX_ERROR_EN_RENGLON
            Dim TmpMensaje = "Se ha detectado que en renglones consecutivos se tiene el mismo artículo. Todos los artículos deben ser únicos en el mismo renglón."
            EstructuraGlobal.MensajesExpandidos = Show(TmpMensaje, ParentForm, "Error en renglones consecutivos...", EstructuraGlobal.MensajesExpandidos,
                          MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, MSG_NO_VOLVER_A_PREGUNTAR, True, Nothing, HelpId).Expandido
            EstructuraGlobal.MensajesExpandidos = True
        End Sub

        ''' <summary>
        ''' Muestra el mensaje de error si el se presentan códigos con renglones repetidos en memoria.
        ''' </summary>
        Public Sub ShowErrorSeriesEnMemoria(Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal HelpId As Object = 0)
            If HelpId = 0 Then HelpId = HELP_JALRINIX_EDITAR_RENGLON
            ' The text is joined with line continuations, and CRLF2 separates its three
            ' paragraphs. The title is the same one used by ShowErrorSeriesEnDuplicados.
            Dim TmpMensaje = "Se ha detectado que en renglones repetidos (" & _
                "porque otro renglón ya tiene el código de barras) no se actualizaron los precios." & CRLF2 & _
                "Antes de guardar el comprobante es recomendable que revise los renglones repetidos " & _
                "y editelos para hacer que sean únicos." & CRLF2 &
                "Para verificar esto, en cada renglon revise la existencia y el precio unitario."
            EstructuraGlobal.MensajesExpandidos = Show(TmpMensaje, ParentForm, "Error en renglones consecutivos...", EstructuraGlobal.MensajesExpandidos,
                          MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, MSG_NO_VOLVER_A_PREGUNTAR, True, Nothing, HelpId).Expandido
            EstructuraGlobal.MensajesExpandidos = True
        End Sub

        ''' <summary>
        ''' Muestra el mensaje de error si se trata de almacenar dos veces en el mismo renglón del comprobante.
        ''' </summary>
        Public Sub ShowArtículoRedundante(Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal HelpId As Object = 0)
            If HelpId = 0 Then HelpId = HELP_JALRINIX_ARTÍCULO_RENGLÓN
            Dim TmpMensaje = "Se ha localizado un artículo ya registrado. Por favor abrir el renglón seleccionado para efectuar cambios o, en caso de que sean por otro artículo, usar uno nuevo renglón."
            EstructuraGlobal.MensajesExpandidos = Show(TmpMensaje, ParentForm, "Artículo Ya registrado...", EstructuraGlobal.MensajesExpandidos,
                          MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, MSG_NO_VOLVER_A_PREGUNTAR, True, Nothing, HelpId).Expandido
            EstructuraGlobal.MensajesExpandidos = True
        End Sub

        ''' <summary>
        ''' Muestra el mensaje de error si el artículo seleccionado no tiene control de existencias.
        ''' </summary>
        Public Sub ShowArtículoSinControlDeExistencias(Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal HelpId As Object = 0)
            If HelpId = 0 Then HelpId = HELP_JALRINIX_ARTÍCULOS_SERVICIOS
            Dim TmpMensaje = "El artículo seleccionado no es controlable, o bien tiene prohibido su manejo. No puede ser manejado con esa cantidad."
            EstructuraGlobal.MensajesExpandidos = Show(TmpMensaje, ParentForm, "Artículo Sin Control de Existencias...", EstructuraGlobal.MensajesExpandidos,
                          MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, MSG_NO_VOLVER_A_PREGUNTAR, True, Nothing, HelpId).Expandido
            EstructuraGlobal.MensajesExpandidos = True
        End Sub

        ''' <summary>
        ''' Muestra el mensaje de error si el artículo sin control de existencias ya existe en el paquete.
        ''' </summary>
        Public Sub ShowArtículoSinControlDeExistenciasParaPaquete(Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal HelpId As Object = 0)
            If HelpId = 0 Then HelpId = HELP_JALRINIX_ARTÍCULOS_SERVICIOS
            Dim TmpMensaje = "El artículo seleccionado ya existe en el paquete y es no controlable, o bien tiene prohibido su manejo. No puede agregarse nuevamente."
            EstructuraGlobal.MensajesExpandidos = Show(TmpMensaje, ParentForm, "Artículo Sin Control de Existencias...", EstructuraGlobal.MensajesExpandidos,
                          MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, MSG_NO_VOLVER_A_PREGUNTAR, True, Nothing, HelpId).Expandido
            EstructuraGlobal.MensajesExpandidos = True
        End Sub

        ''' <summary>
        ''' Muestra el mensaje informativo de "SIN MOVIMIENTOS AUTORIZADOS" para los permisos y accesos al sistema.
        ''' </summary>
        Public Sub ShowSinMovimientosAutorizados(Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal HelpId As Object = 0)
            If HelpId = 0 Then HelpId = HELP_JALRINIX_USUARIOS_DETALLES
            Dim TmpMensaje = "Aún cuando el sistema permite este movimiento a los usuarios limitados (MANTENIMIENTOS Limitados en el perfil del usuario). " & _
                "Se le ha restringido debido a la configuración establecida. Por favor contacte al administrador de su sistema para efectuar cambios en los movimientos autorizados."
            EstructuraGlobal.MensajesExpandidos = Show(TmpMensaje, ParentForm, "Sin movimientos autorizados...", EstructuraGlobal.MensajesExpandidos,
                          MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, MSG_NO_VOLVER_A_PREGUNTAR, True, Nothing, HelpId).Expandido
            EstructuraGlobal.MensajesExpandidos = True
        End Sub

        ''' <summary>
        ''' Muestra el mensaje de error si el artículo ha sido seleccionado por dos o más veces para el mismo comprobante.
        ''' </summary>
        Public Sub ShowAplicacionesDiversas(Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal HelpId As Object = 0)
            If HelpId = 0 Then HelpId = HELP_JALRINIX_ERROR_APLICACION_DIVERSAS
            Dim TmpMensaje = "Los datos de los renglones seleccionados aplican para más de un artículo. Se requiere que realice aplicaciones diversas por uno solo e intente de nuevo."
            EstructuraGlobal.MensajesExpandidos = Show(TmpMensaje, ParentForm, "Error en aplicaciones diversas...", EstructuraGlobal.MensajesExpandidos,
                          MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, MSG_NO_VOLVER_A_PREGUNTAR, True, Nothing, HelpId).Expandido
            EstructuraGlobal.MensajesExpandidos = True
        End Sub

        ''' <summary>
        ''' Muestra el mensaje de error cuando el nombre del reporte ya existe y no se puede tener duplicados.
        ''' </summary>
        Public Sub ShowNombreReferenciaYaExiste(Optional ByVal NombreReferencia As String = "", Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal HelpId As Object = 0)
            If HelpId = 0 Then HelpId = HELP_SUPERVISOR_REPORTES_ESPECIALES
            ' NombreReferencia defaults to an empty value, so callers should pass the report name
            ' for the message to identify it.
            EstructuraGlobal.MensajesExpandidos = Mensaje.Show(ParentForm, "Ya existe un reporte llamado " & NombreReferencia & "." & CRLF2 &
                "Cambie el nombre del reporte o espefifique otro nombre.", "Nombre de reporte ya existe...", EstructuraGlobal.MensajesExpandidos,
                          MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, MSG_NO_VOLVER_A_PREGUNTAR, True, Nothing, HelpId).Expandido
            EstructuraGlobal.MensajesExpandidos = True
        End Sub

        ''' <summary>
        ''' Muestra el mensaje para confirmar si desea generar el corte de caja del usuario.
        ''' </summary>
        Public Function ShowGenerarCorteDeCaja(Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal HelpId As Object = 0) As Boolean
            ' No default help page is set here, so HelpId is passed as received, including 0.
            Dim TmpMensaje = "Generar el corte de caja del usuario es un paso muy importante, ya que asegura que los datos sean validados y posteriormente auditados." & CRLF2 &
                "No olvide realizar siempre el corte de caja de cada usuario. ¿Desea generarlo ahora?"
            Dim TmpButtons As MessageBoxButtons = MessageBoxButtons.YesNo
            ' Unlike the other confirmations, Button1 (Yes) is focused, so pressing Enter
            ' generates the cash cut.
            Dim TmpButtonDefault As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1
            Dim TmpResultado = Mensaje.Show(ParentForm, TmpMensaje, "Corte de caja del usuario...", EstructuraGlobal.MensajesExpandidos,
                          TmpButtons, TmpButtonDefault, False, MSG_NO_VOLVER_A_PREGUNTAR, True, Nothing, HelpId)
            EstructuraGlobal.MensajesExpandidos = True
            ' This returns True only on Yes. Closing the dialog any other way counts as not
            ' generating the cut.
            Return TmpResultado.Resultado = Windows.Forms.DialogResult.Yes
        End Function

        ''' <summary>
        ''' Muestra el mensaje para confirmar si desea dar de alta el nuevo ticket.
        ''' </summary>
        Public Function ShowTicketEnMemoria(Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal HelpId As Object = 0) As Boolean
            Dim TmpMensaje = "Al sobreescribir el ticket se perderá la información existente. ¿Desea borrar el ticket pendiente de venta?"
            Dim TmpButtons As MessageBoxButtons = MessageBoxButtons.YesNo
            ' No is focused because Yes discards the ticket that is still pending. The function
            ' returns True only when the user agrees to overwrite it.
            Dim TmpButtonDefault As MessageBoxDefaultButton = MessageBoxDefaultButton.Button2
            Dim TmpResultado = Mensaje.Show(ParentForm, TmpMensaje, "Ticket Pendiente de Vida...", EstructuraGlobal.MensajesExpandidos,
                          TmpButtons, TmpButtonDefault, False, MSG_NO_VOLVER_A_PREGUNTAR, True, Nothing, HelpId)
            EstructuraGlobal.MensajesExpandidos = True
            Return TmpResultado.Resultado = Windows.Forms.DialogResult.Yes
        End Function

    End Module
End Namespace
