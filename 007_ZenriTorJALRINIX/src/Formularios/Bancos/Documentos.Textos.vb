Imports ZenriTor.Core.Forms.Templates

Namespace Formularios.Bancos
Partial Public Class Documentos

    ' Documentos de bancos (007): nombres que las piezas llaman, unidos a la pieza que hace
    ' el trabajo, y textos que leen sin calificar.

    ''' <summary>Mensajes de lectura (.Operaciones: la cuenta, el folio o el rubro tecleados no se encontraron).</summary>
    Private NotInheritable Class SQL
        Friend NotInheritable Class Mensajes
            Friend Const ErrorSinRegistro As String = "No se encontró el registro"
        End Class
    End Class

    ''' <summary>Textos comunes (.Operaciones): la cadena vacía y los estatus que muestra el documento.</summary>
    Private NotInheritable Class Comunes
        Friend NotInheritable Class Constantes
            Friend Const CadenaVacía As String = ""
        End Class
        Friend Const CadenaEstatusActivo As String = "ACTIVO"
        Friend Const CadenaEstatusCancelado As String = "CANCELADO"
    End Class

    ''' <summary>Atributos de la barra (.Formulario): grupo de opciones de Nuevo/Editar/Eliminar y el texto de Eliminar (cancela el documento).</summary>
    Private NotInheritable Class ConstantesComunes
        Friend NotInheritable Class AtributosFormulario
            Friend Const Grupo As String = "Acciones"
            Friend Const Texto As String = "Cancelar"
        End Class
    End Class

    ''' <summary>Atributo de estilo con el color de la marca de agua (.Formulario tiñe con él los íconos).</summary>
    Private NotInheritable Class ClavesEstilosProvider
        Friend Const MarcaAgua As String = "WatermarkColor"
    End Class

    ''' <summary>Validación del saldo de bancos (.Operaciones): Nunca = no se valida (Permitir).</summary>
    Private Enum ValidarSaldoEnum
        Nunca = Módulos.Enumeraciones.TipoValidaciónEnum.Permitir
    End Enum

    ''' <summary>Los parámetros de bancos que carga el proceso (.Formulario objConfiguraciónBancos).</summary>
    Private ReadOnly Property objConfiguración As Database.Módulos.Bancos.Configuración.Parámetros.Registro
        Get
            Return objConfiguraciónBancos
        End Get
    End Property

    ''' <summary>El registro de parámetros que .Botones lee (FillRecord).</summary>
    Private ReadOnly Property CtrlNodoBD As Database.Módulos.Bancos.Configuración.Parámetros.Registro
        Get
            Return objConfiguraciónBancos
        End Get
    End Property

    ''' <summary>Los tipos de movimiento (.Botones los lee, .Resultados los pone en la lista): .Formulario objConfiguraciónMovimientos.</summary>
    Private ReadOnly Property ColecciónMovimientos As Database.Módulos.Bancos.Configuración.Movimientos.Colección
        Get
            Return objConfiguraciónMovimientos
        End Get
    End Property

    Private ReadOnly Property lstTipos As Database.Módulos.Bancos.Configuración.Movimientos.Colección
        Get
            Return objConfiguraciónMovimientos
        End Get
    End Property

    ''' <summary>Guarda el objeto de configuración que .Botones crea para llenarlo.</summary>
    Private Sub FillControl(Objeto As Object)
        If TypeOf Objeto Is Database.Módulos.Bancos.Configuración.Parámetros.Registro Then
            objConfiguraciónBancos = CType(Objeto, Database.Módulos.Bancos.Configuración.Parámetros.Registro)
        ElseIf TypeOf Objeto Is Database.Módulos.Bancos.Configuración.Movimientos.Colección Then
            objConfiguraciónMovimientos = CType(Objeto, Database.Módulos.Bancos.Configuración.Movimientos.Colección)
        End If
    End Sub

    ''' <summary>.Botones: el saldo de la cuenta alcanza para el importe (.Operaciones ValidarSaldoDisponible).</summary>
    Private Function ValidarSaldo(Cuenta As Database.Módulos.Bancos.Cuentas.Registro, Importe As Double) As Boolean
        Return ValidarSaldoDisponible(Cuenta, Importe)
    End Function

    ''' <summary>
    ''' .Formulario y .Resultados ponen el estado y piden mostrarlo; .Operaciones Comandos lo muestra. El inicio tras la carga (.Resultados Inicio),
    ''' y el limpiar tras grabar, con derecho a agregar, es el primer paso de .Operaciones: escoger el tipo (Agregar); el
    ''' documento leído (.Resultados Edición) se muestra como .Operaciones Navegacion.
    ''' </summary>
    Private Sub ActualizarControles()
        If (FormularioAcción = CatalogForm.FormularioAcciónEnum.Inicio OrElse FormularioAcción = CatalogForm.FormularioAcciónEnum.Limpiar) AndAlso CanAddNew AndAlso DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Agregar Then
            FormularioAcción = CatalogForm.FormularioAcciónEnum.Agregar
        ElseIf FormularioAcción = CatalogForm.FormularioAcciónEnum.Edición Then
            FormularioAcción = CatalogForm.FormularioAcciónEnum.Navegacion
        End If
        Comandos()
    End Sub

    ''' <summary>.Formulario: al cargar (Normal) los campos quedan en blanco (None); después, como ActualizarControles.</summary>
    Private Sub RefreshWindow()
        If FormularioAcción = CatalogForm.FormularioAcciónEnum.Normal Then
            InicializarControles()
        Else
            ActualizarControles()
        End If
    End Sub

    ''' <summary>Deja los campos en blanco (.Operaciones Comandos, estado None).</summary>
    Private Sub InicializarControles()
        FormularioAcción = CatalogForm.FormularioAcciónEnum.None
        Comandos()
    End Sub

    ''' <summary>
    ''' Al dejar un campo (y tras cada paso de .Operaciones): en la captura, Guardar se habilita cuando hay cuenta,
    ''' folio, rubro, importe y concepto.
    ''' </summary>
    Private Sub ctrLeave_Handler(sender As Object, e As EventArgs)
        If FormularioAcción <> CatalogForm.FormularioAcciónEnum.Captura Then Exit Sub
        Dim Completo As Boolean = ctrCtaContable.RegistroSeleccionado IsNot Nothing AndAlso ctrFolio.Text.Trim <> "" AndAlso
            ctrCtaContableImporte.RegistroSeleccionado IsNot Nothing AndAlso ctrImporte.Value > 0 AndAlso ctrConceptoGeneral.Text.Trim <> ""
        ctrToolItemSave.Enabled = Completo
        btnGuardar.Enabled = Completo
        Modificado = True
    End Sub

    ''' <summary>
    ''' .Resultados (y RegistroChanged de la lista de resultados): la cuenta o el rubro se encontraron. Con la cuenta se pasa al
    ''' folio (.Operaciones EditarDetalle); con el rubro se revisa si la captura está completa. (.Operaciones ctrLostFocus_Handler lee
    ''' Valor/RegistroRemoto/RazónSocial, miembros de otro diseño que estos controles no tienen.)
    ''' </summary>
    Private Sub SearchTextBox_RegistroSeleccionado(sender As Object, Registro As Object)
        If Registro Is Nothing Then Exit Sub
        If sender Is ctrCtaContable AndAlso FormularioAcción = CatalogForm.FormularioAcciónEnum.Editar Then
            ctrNombreCuenta.Text = Registro.Nombre
            FormularioAcción = CatalogForm.FormularioAcciónEnum.EditarDetalle
            Comandos()
            ctrFolio.Focus()
        ElseIf sender Is ctrCtaContableImporte Then
            ctrLeave_Handler(sender, EventArgs.Empty)
            ctrConceptoGeneral.Focus()
        End If
    End Sub

    ''' <summary>Con el tipo elegido (.Operaciones Agregar) se pide la cuenta (.Operaciones Editar).</summary>
    Private Sub TipoElegido(sender As Object, e As EventArgs)
        If FormularioAcción <> CatalogForm.FormularioAcciónEnum.Agregar OrElse cboTipo.SelectedItem Is Nothing Then Exit Sub
        FormularioAcción = CatalogForm.FormularioAcciónEnum.Editar
        Comandos()
        ctrCtaContable.Focus()
    End Sub

    ''' <summary>
    ''' Enter en la lista elige el tipo que muestra, también el que ya mostraba (el primero tras la carga, el anterior tras
    ''' grabar). Al soltar la tecla: su KeyPress (.Formulario ctrControles_KeyPress) ya pasó, y no sigue a la cuenta.
    ''' </summary>
    Private Sub TipoTecleado(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then TipoElegido(sender, e)
    End Sub

    ''' <summary>
    ''' Los botones de búsqueda piden al proceso (.Botones) lo que .Resultados recibe: la cuenta y el rubro tecleados (F6), el documento
    ''' del folio tecleado (F6 del folio) y, con el primer botón del folio (F2), el siguiente folio.
    ''' </summary>
    Private Sub Buscar_Click(sender As Object, e As EventArgs)
        Dim Operación As Clases.BackgroundWorker.OperacionesEnum = Clases.BackgroundWorker.OperacionesEnum.GetRegistro
        If sender Is ctrCtaContable Then
            Operación = Clases.BackgroundWorker.OperacionesEnum.GetCuenta
        ElseIf sender Is ctrCtaContableImporte Then
            Operación = Clases.BackgroundWorker.OperacionesEnum.GetRubro
        End If
        Solicitar(sender, Operación)
    End Sub

    Private Sub SiguienteFolio_Click(sender As Object, e As EventArgs)
        Solicitar(sender, Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio)
    End Sub

    Private Sub Solicitar(sender As Object, Operación As Clases.BackgroundWorker.OperacionesEnum)
        If Not sender.Enabled OrElse objBackgroundWorker.IsBusy Then Exit Sub
        BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(Módulos.Constantes.MensajeBuscandoInformación)
        objBackgroundWorker.RunWorkerAsync(New Clases.BackgroundWorker.Argumentos With {.Operación = Operación})
    End Sub

End Class
End Namespace
