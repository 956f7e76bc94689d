' Runs the customer catalog form's toolbar actions and its background database work. The click
' handler copies the on-screen fields into the customer record, opens the notices, notes and
' special-parameters dialogs, and starts a save on a background worker. The DoWork handler picks
' its task from the Argumentos object it receives: loading defaults and price lists, fetching the
' next code, looking up customers, types, business lines and tax regimes, or adding, updating and
' deleting the record. The handler returns that same object through e.Result, with a result or an
' exception. objRegistro, CorreoAviso and ComentariosCliente carry state from the click handler to
' the worker.
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.JALRINIX.Database.Módulos.Comunes
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios.Ventas
Partial Public Class Clientes
  Inherits CatalogForm

#Region " Declaraciones "

#End Region ' Declaraciones

#Region " Eventos "

#Region " Clientes "

  Private Sub _Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click, ctrToolAvisos.Click, ctrToolComentarios.Click, ctrToolEspeciales.Click

    ' sender is read late-bound, so a click raised by a disabled button is ignored before any case
    ' runs.
    If Not sender.Enabled Then Exit Sub

    ' Select Case True checks the cases in order against the toolbar button that raised the click.
    Select Case True
      Case sender Is tlbbarButtonGuardar

        ' The controls are locked, the progress indicator and a message are shown, and the form
        ' repaints before the worker starts, so no field changes while the record is being filled
        ' and saved.
        Call BloquearControles(True)
        Call ChangeProgresoControl(True, True)
        Call ChangeNotificación(Constantes.MensajeGrabandoInformación)
        Call Refresh()

        ' A record is created only when none is loaded, which means a new customer. The code is
        ' set only here, so an existing record keeps its code whatever the code box shows.
        If objRegistro Is Nothing Then

          objRegistro = New Database.Módulos.Ventas.Clientes.Registro

          ' Only when this form is owned by a PuntoDeVenta.Documentos form and is adding a
          ' customer is the typed code replaced by the next code from the database.
          If Owner IsNot Nothing AndAlso TypeOf Owner Is PuntoDeVenta.Documentos AndAlso DatabaseAcción = DatabaseAcciónEnum.Alta Then

            txtCódigo.Text = Database.Módulos.Ventas.Clientes.Registro.GetSiguienteCódigo

          End If

          objRegistro.Código = txtCódigo.Text.Trim

        End If

        With objRegistro
          .NombreFiscal = txtNombreFiscal.Text.Trim
          .NombreComercial = txtNombreComercial.Text.Trim

          .Domicilio.Calle = txtCalle.Text.Trim
          .Domicilio.NúmeroExterior = txtNúmeroExterior.Text.Trim
          .Domicilio.NúmeroInterior = txtNúmeroInterior.Text.Trim
          .Domicilio.Colonia = txtColonia.Text.Trim
          ' The postal code comes from the numeric control's Value, formatted with the
          ' CódigoPostal format, not from typed text.
          .Domicilio.CódigoPostal = Format(txtCodigoPostal.Value, FormatosDatosEnum.CódigoPostal)
          .Domicilio.Ciudad = txtCiudad.Text.Trim
          .Domicilio.Municipio = txtMunicipio.Text.Trim
          .Domicilio.Estado = txtEstado.Text.Trim
          .Domicilio.País = txtPaís.Text.Trim

          .Teléfono1 = txtTeléfono1.Text.Trim
          .Teléfono2 = txtTeléfono2.Text.Trim

          .RFC = txtRFC.Text.Trim

          .DíasDeCrédito = cntlDíasCrédito.Value

          ' A price list must be selected. SelectedItem.Precio is read late-bound and narrowed to
          ' Short.
          .ListaDePrecios = CShort(cmbListaDePrecios.SelectedItem.Precio)
          .Tipo = cntlTipoCliente.RegistroSeleccionado
          .Giro = cntlGiro.RegistroSeleccionado

          .RetenciónISR = cntrRISR.Value
          .RetenciónIVA = cntrRIVA.Value

          .RégimenFiscal = cntlRégimenFiscal.RegistroSeleccionado

          ' Comments come from ComentariosCliente, which only the Notes dialog changes. No control on the form
          ' edits them.
          .Comentarios = ComentariosCliente

        End With

        ' The save runs on bgwGrabando with the GrabandoInformación operation. While that worker
        ' is busy, a further click starts nothing.
        Dim _argumento As _
        New Argumentos _
        With {
                  .Operación = OperacionesEnum.GrabandoInformación
               }
        If Not bgwGrabando.IsBusy Then
          bgwGrabando.RunWorkerAsync(_argumento)
        End If

      ' Setting DialogResult on a modal form closes it with Cancel.
      Case sender Is tlbbarButtonCancelar
        DialogResult = DialogResult.Cancel

      Case sender Is tlbbarAvisos

        ' In Alta mode the customer is not stored yet, so the e-mail returned by the notices
        ' dialog is kept in CorreoAviso. The worker writes it after AddRecord. In Edición mode the dialog
        ' gets the existing record and its return value is not used.
        If DatabaseAcción = DatabaseAcciónEnum.Alta Then

          ' The dialog's return value is stored only in Alta mode. If the user sets no address, it
          ' stays equal to the null-email marker, and the save then skips the notice.
          CorreoAviso _
          = EjecutaAplicación(AplicacionesEnum.NPAVISOS,
                              DatoNuloEnum.CorreoElectrónico,
                              Me,
                              DatabaseAcciónEnum.Alta,
                              False,
                              _
          New Módulos.Aplicaciones.Referencias _
          With {
                   .Objeto = objRegistro,
                   .ObjetoAdicional = 1000,
                   .ObjetoAdicional2 = Enumeraciones.TipoCondiciónAvisoEnum.AlGenerarCFDI,
                   .Nombre = txtNombreFiscal.Text
               }
              )
        ElseIf DatabaseAcción = DatabaseAcciónEnum.Edición Then

          EjecutaAplicación(AplicacionesEnum.NPAVISOS,
                            DatoNuloEnum.CorreoElectrónico,
                            Me,
                            DatabaseAcciónEnum.Edición,
                            False,
                            _
                              New Módulos.Aplicaciones.Referencias _
                              With {
                                       .Objeto = objRegistro,
                                       .ObjetoAdicional = 1000,
                                       .ObjetoAdicional2 = Enumeraciones.TipoCondiciónAvisoEnum.AlGenerarCFDI,
                                       .Nombre = txtNombreFiscal.Text
                                   })

        End If

        ' Focus goes back to the fiscal name after each dialog, but only when that box can take
        ' it.
        If txtNombreFiscal.Enabled Then

          txtNombreFiscal.Focus()

        End If

      Case sender Is tlbbarButtonNotas

        ' The same lock, progress and message sequence as in the save runs here while the notes
        ' dialog is open.
        Call BloquearControles(True)
        Call ChangeProgresoControl(True, True)
        Call ChangeNotificación(Constantes.MensajeEsperando)
        Call Refresh()

        Dim _tmpNotas As String

        ' The current comments are copied before the dialog, so the dialog's return value can be
        ' compared with the old text.
        _tmpNotas _
        = ComentariosCliente

        _tmpNotas _
        = EjecutaAplicación(AplicacionesEnum.NPDESCRIPCION,
                            MensajeEsperando,
                            Me,
                            DatabaseAcciónEnum.Edición,
                            False,
                            _
                            New Módulos.Aplicaciones.Referencias _
                            With {
                                    .Objeto = ComentariosCliente,
                                    .ObjetoAdicional = 1000,
                                    .Nombre = txtNombreFiscal.Text
                                  }
                          )

        ' The form is marked Modificado only when the returned text differs. Reopening the dialog
        ' without changes leaves the flag alone.
        If _tmpNotas <> ComentariosCliente Then

          ComentariosCliente = _tmpNotas
          Modificado = True

        End If

        ' The UI is restored in reverse order of the locking above, and the cursor is reset to the
        ' default.
        Call ChangeNotificación(DatosRetornoPorOmisión)
        Call ChangeProgresoControl(False, True)
        Call DesbloquearControles(True)

        Cursor = Cursors.Default

        If txtNombreFiscal.Enabled Then

          txtNombreFiscal.Focus()

        End If

      Case sender Is tlbbarButtonParámetros

        ' The parameters dialog receives the authorization key and help id with the same suffix
        ' appended, opens in edit mode, and works on the same objRegistro instance as this form.
        Dim _cForm As _
        New ParámetrosEspeciales _
        With {
                 .Parámetros = Parámetros,
                 .ClaveAutorizada = ClaveAutorizada & Constantes.ClaveAutorizadaTlbbarButtonEditar,
                 .HelpId = HelpId & Constantes.ClaveAutorizadaTlbbarButtonEditar,
                 .DatabaseAcción = DatabaseAcciónEnum.Edición,
                 .objRegistro = objRegistro,
                 .NombreReferencia = txtNombreFiscal.Text
             }
        ' ShowDialog does not dispose the form when it closes, so it is disposed right after it
        ' returns.
        Call _cForm.ShowDialog(ParentForm)

        Call _cForm.Dispose()

        If txtNombreFiscal.Enabled Then

          txtNombreFiscal.Focus()

        End If

    End Select

  End Sub

#End Region ' Clientes

#Region " Background Worker "

  ''' <summary>
  ''' Every outcome, including a failure, is returned through e.Result in an Argumentos object. No
  ''' exception leaves this handler.
  ''' </summary>
  Private Sub _DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

    ' Whatever the operation, the incoming Argumentos object is reused as the result, so the
    ' caller reads Operación and Resultado from one object.
    Dim _argumentos As Argumentos
    Dim _objPrecios As Database.Módulos.Inventarios.ListaDePrecios.Nombres.Colección

    _argumentos _
    = CType(e.Argument, Argumentos)

    Try
      Select Case _argumentos.Operación
        Case OperacionesEnum.CargandoInformación

          ' Default records for sales parameters, customer type, business line and tax regime are
          ' created and then filled. Type and line use Registro 1, and the regime uses Registro 9.
          ParámetrosVentas = New Database.Módulos.Ventas.Configuración.Parámetros.Registro
          TipoPorOmisión = New Database.Módulos.Ventas.Configuración.Tipos.Registro
          GiroPorOmisión = New Database.Módulos.Ventas.Configuración.Giros.Registro
          RégimenPorOmisión = New Database.Módulos.Sat.RégimenFiscal.Registro

          Call ParámetrosVentas.FillRecord()
          Call TipoPorOmisión.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = " Registro = 1 "})
          Call GiroPorOmisión.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = " Registro = 1 "})
          RégimenPorOmisión.FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "Registro = 9"})

          _objPrecios = New Database.Módulos.Inventarios.ListaDePrecios.Nombres.Colección

          ' The price lists are ordered by name and then by price, and the collection itself
          ' becomes the result.
          Call _objPrecios.FillRecords(New ZenriTor.Core.Database.Parámetros With {.OrderBy = String.Concat(Database.Módulos.Inventarios.ListaDePrecios.Definición.Nombre.Ascending, ", ", Database.Módulos.Inventarios.ListaDePrecios.Definición.Precio.Ascending)})

          _argumentos.Resultado = _objPrecios

        Case OperacionesEnum.GetSiguienteFolio

          _argumentos.Resultado _
          = Database.Módulos.Ventas.Clientes.Registro.GetSiguienteCódigo

        Case OperacionesEnum.GetRegistro

          ' An empty code loads every customer with no filter. In Alta mode only an exact code
          ' match is loaded. Otherwise the text is matched against fiscal name, trade name or
          ' code.
          If txtCódigo.Text.Length = 0 Then

            _argumentos.Resultado _
            = New Database.Módulos.Ventas.Clientes.Colección

            Call _argumentos.Resultado.AddRecords()

          ElseIf DatabaseAcción = DatabaseAcciónEnum.Alta Then

            _argumentos.Resultado _
            = New Database.Módulos.Ventas.Clientes.Colección

            Call _argumentos.Resultado.AddRecords(New ZenriTor.Core.Database.Parámetros With {.Where = Database.Módulos.Ventas.Clientes.Definición.Código.Equal & MySqlHelper.EscapeString(txtCódigo.Text) & Constantes.ConsultaSQLAnd})

          Else

            _argumentos.Resultado _
            = New Database.Módulos.Ventas.Clientes.Colección

            ' For example, if the box holds ACME in Edición mode, the escaped ACME is compared
            ' with NombreFiscal, NombreComercial and Código joined by the OR constant. Matches
            ' come back sorted by fiscal name.
            Call _argumentos.Resultado.AddRecords(New ZenriTor.Core.Database.Parámetros With {.Where = Database.Módulos.Ventas.Clientes.Definición.NombreFiscal.Equal & MySqlHelper.EscapeString(txtCódigo.Text) & Constantes.ConsultaSQLOr & Database.Módulos.Ventas.Clientes.Definición.NombreComercial.Equal & MySqlHelper.EscapeString(txtCódigo.Text) & Constantes.ConsultaSQLOr & Database.Módulos.Ventas.Clientes.Definición.Código.Equal & MySqlHelper.EscapeString(txtCódigo.Text) & Constantes.ConsultaSQLAnd, .OrderBy = Database.Módulos.Ventas.Clientes.Definición.NombreFiscal.Ascending})

          End If

        Case OperacionesEnum.GetTipoCliente

          _argumentos.Resultado _
          = New Database.Módulos.Ventas.Configuración.Tipos.Colección

          ' The type text is escaped and matched against either the type's name or its account,
          ' sorted by name.
          Call _argumentos.Resultado.AddRecords(New ZenriTor.Core.Database.Parámetros _
                                                With {
                                                       .Where = Database.Módulos.Ventas.Configuración.Tipos.Definición.Nombre.Equal & MySqlHelper.EscapeString(cntlTipoCliente.Text) &
                                                                Constantes.ConsultaSQLOr & Database.Módulos.Ventas.Configuración.Tipos.Definición.Cuenta.Equal & MySqlHelper.EscapeString(cntlTipoCliente.Text) &
                                                                Constantes.ConsultaSQLAnd,
                                                       .OrderBy = Database.Módulos.Ventas.Configuración.Tipos.Definición.Nombre.Ascending
                                                    }
                                               )

        Case OperacionesEnum.GetGiroCliente

          _argumentos.Resultado _
          = New Database.Módulos.Ventas.Configuración.Giros.Colección

          ' The business-line text is matched against either its name or its description, sorted
          ' by name.
          Call _argumentos.Resultado.AddRecords(New ZenriTor.Core.Database.Parámetros _
                                                With {
                                                       .Where = Database.Módulos.Ventas.Configuración.Giros.Definición.Nombre.Equal & MySqlHelper.EscapeString(cntlGiro.Text) &
                                                                Constantes.ConsultaSQLOr & Database.Módulos.Ventas.Configuración.Giros.Definición.Descripción.Equal & MySqlHelper.EscapeString(cntlGiro.Text) &
                                                                Constantes.ConsultaSQLAnd,
                                                       .OrderBy = Database.Módulos.Ventas.Configuración.Giros.Definición.Nombre.Ascending
                                                    }
                                               )

        Case OperacionesEnum.GetRégimenFiscalSAT

          _argumentos.Resultado _
          = New Database.Módulos.Sat.RégimenFiscal.Colección

          ' The regime text is matched against either its description or its SAT code, sorted by
          ' description.
          Call _argumentos.Resultado.AddRecords(New ZenriTor.Core.Database.Parámetros _
                                                With {
                                                       .Where = Database.Módulos.Sat.RégimenFiscal.Definición.Descripción.Equal & MySqlHelper.EscapeString(cntlRégimenFiscal.Text) &
                                                                Constantes.ConsultaSQLOr & Database.Módulos.Sat.RégimenFiscal.Definición.Código.Equal & MySqlHelper.EscapeString(cntlRégimenFiscal.Text) &
                                                                Constantes.ConsultaSQLAnd,
                                                       .OrderBy = Database.Módulos.Sat.RégimenFiscal.Definición.Descripción.Ascending
                                                    }
                                               )

        Case OperacionesEnum.GrabandoInformación

          Select Case DatabaseAcción
            Case DatabaseAcciónEnum.Alta

              ' The customer is added first, because the notice below uses objRegistro.Código as
              ' its key.
              objRegistro.AddRecord()

              ' A notice record is written only when the notices dialog returned an address other
              ' than the null-email marker.
              If CorreoAviso <> DatoNuloEnum.CorreoElectrónico Then

                With New Database.Módulos.Comunes.Avisos.Registro
                  .Catálogo = AplicacionesEnum.VENCLI.ToString
                  .Condición = Enumeraciones.TipoCondiciónAvisoEnum.AlGenerarCFDI
                  .Código = objRegistro.Código
                  ' The null marker is set before InicializaRegistro and the real address only
                  ' afterwards, so UpdateRecord stores CorreoAviso under the VENCLI catalog and
                  ' the CFDI condition.
                  .CorreoElectrónico = DatoNuloEnum.CorreoElectrónico
                  Call .InicializaRegistro()
                  .CorreoElectrónico = CorreoAviso
                  Call .UpdateRecord()
                End With

              End If

            Case DatabaseAcciónEnum.Edición
              objRegistro.UpdateRecord()
          End Select

        Case OperacionesEnum.EliminandoInformación
          objRegistro.DeleteRecord()

      End Select

      ' OperaciónCorrecta becomes True only when the chosen operation finished without throwing.
      _argumentos.OperaciónCorrecta = True

      e.Result = _argumentos

    Catch _excepción As Exception

      ' Any exception from any operation is stored with HasExcepción set and OperaciónCorrecta
      ' cleared. The caller must check these flags, because Resultado may be unset or only partly
      ' filled.
      _argumentos.Excepción = _excepción
      _argumentos.HasExcepción = True
      _argumentos.OperaciónCorrecta = False

      e.Result = _argumentos

    End Try

  End Sub

#End Region ' Background Worker

#End Region '  Eventos

End Class
End Namespace
