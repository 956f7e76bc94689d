' Code for the bank document form that handles its buttons and runs its database and file work on
' a background worker. Button clicks check the form, build the document record or pick SAT
' documents, then start bgwProceso with an Argumentos value naming the operation.
' bgwProceso_DoWork reads that operation, loads, saves, cancels or looks up data, and hands the
' same Argumentos back through e.Result with its success flag and any exception. The record in
' objRegistro and the document list in pListaDocumentos are shared state: they are set by a click
' and then read by the worker.
Imports ZenriTor.Core.Database.ExtensionMethods
Imports ZenriTor.JALRINIX.Database.Extensiones
Imports ZenriTor.JALRINIX.Módulos
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.JALRINIX.Database.Módulos.Bancos.Documentos
Imports ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración.Movimientos
Imports ZenriTor.JALRINIX.Database.Módulos.Compras.Aplicaciones
Namespace Formularios.Bancos
Partial Public Class Documentos
  Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region " Variables Locales "
  ''' <summary>
  ''' Upper bound of the movement codes that the load step checks against AccionesEspeciales; codes
  ''' above it are always loaded.
  ''' </summary>
  Private pCuantasAlter As Integer
  ''' <summary>
  ''' Set to True when the beneficiary's Tag holds a creditor or a supplier record; the other branch
  ''' leaves it unchanged.
  ''' </summary>
  Private pHayQueGrabarInfoProveedor As Boolean
  ''' <summary>
  ''' Attached to the record as Aplicaciones only when the beneficiary is a supplier.
  ''' </summary>
  Private pColAplicaciones As ZenriTor.JALRINIX.Database.Módulos.Compras.Aplicaciones.Colección
  ''' <summary>
  ''' Filled from the SAT documents dialog; when it is not Nothing, the save step copies each
  ''' document's PDF and XML files.
  ''' </summary>
  Private pListaDocumentos As List(Of ZenriTor.JALRINIX.Formularios.Especiales.SolicitarDocumentosSATMúltiples.DocumentosStruct)

#If False Then ' objRegistro is .Formulario's WithEvents field: one copy.
  Public Overridable Property objRegistro As ZenriTor.JALRINIX.Database.Módulos.Bancos.Documentos.Registro
#End If

#End Region

#Region " Métodos "
  ''' <summary>
  ''' Select Case True compares sender with each known control and runs only the first match.
  ''' </summary>
  Private Sub Botones_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctrToolItemDelete.Click
    ' CanClick is read from sender by late binding; when it is False the click does nothing.
    If Not sender.CanClick Then
      Exit Sub
    End If

    Select Case True
      Case sender Is btnAceptar
        ' A movement that is taken from the balance is checked first, and a False result from
        ' ValidarSaldo puts the focus back on the amount without saving anything.
        If cboTipo.SelectedItem.Tipo = Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo AndAlso Not ValidarSaldo(CType(txtCuenta.RegistroSeleccionado, ZenriTor.JALRINIX.Database.Módulos.Bancos.Cuentas.Registro), txtImporte.Value) Then
          txtImporte.Focus()
          Exit Sub
        End If

        ' The controls are locked and progress is shown before the save starts, because the save
        ' itself runs on the worker thread.
        BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(Constantes.MensajeGrabandoInformación)
        Refresh()

        ' A new record is built on each accept, so the save always inserts with AddRecord rather
        ' than updating.
        objRegistro = New ZenriTor.JALRINIX.Database.Módulos.Bancos.Documentos.Registro()

        With objRegistro
          .Tipo = CType(cboTipo.SelectedItem, ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración.Movimientos.Registro)
          txtCuenta.RegistroSeleccionado.CopyTo(.Cuenta)
          .Folio = txtFolio.Text
          ' Takes the day from the date picker and the clock time from Now, joined and parsed back
          ' into a Date.
          .Fecha = CDate(dtpFecha.Value.ToString("yyyy-MM-dd") & " " & Now.ToString("HH:mm:ss"))
          .Estatus = Constantes.EstatusActivo
          .Concepto = txtConcepto.Text

          ' The type of object in the beneficiary's Tag decides the reference: a creditor gives
          ' type 0 and the Bancos module, a supplier gives type 5, the Compras module and the
          ' applications, and anything else gives type -1 with empty references.
          If TypeOf txtBeneficiario.Tag Is ZenriTor.JALRINIX.Database.Módulos.Bancos.Acreedores.Registro Then
            pHayQueGrabarInfoProveedor = True
            .Aplicaciones = Nothing
            .ReferenciaTipo = 0
            .ReferenciaFolio = CStr(txtBeneficiario.Tag.Código)
            .ReferenciaMódulo = Constantes.MóduloBancos
            .ReferenciaEspecial = Constantes.MóduloBancos & ""
          ElseIf TypeOf txtBeneficiario.Tag Is ZenriTor.JALRINIX.Database.Módulos.Compras.Proveedores.Registro Then
            pHayQueGrabarInfoProveedor = True
            .Aplicaciones = pColAplicaciones
            .ReferenciaTipo = 5
            .ReferenciaFolio = CStr(txtBeneficiario.Tag.Código)
            .ReferenciaMódulo = Constantes.MóduloCompras
            .ReferenciaEspecial = Constantes.MóduloCompras & ""
          Else
            .ReferenciaTipo = -1
            .ReferenciaFolio = ""
            .ReferenciaMódulo = ""
            .ReferenciaEspecial = ""
          End If

          .Beneficiario = txtBeneficiario.Text
          .Rubro = CType(txtRubro.RegistroSeleccionado, ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración.Rubros.Registro)
          .Importe = CDec(txtImporte.Value)
        End With

        Dim pArgumentosGrabar As New ZenriTor.JALRINIX.Clases.BackgroundWorker.Argumentos With {.Operación = ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación}

        ' The save starts only when the worker is idle; the operation value tells DoWork to call
        ' AddRecord.
        If Not bgwProceso.IsBusy Then
          bgwProceso.RunWorkerAsync(pArgumentosGrabar)
          Exit Sub
        End If

      Case sender Is btnAutorizarFacturas
        Dim frm As Especiales.SolicitarDocumentosSATMúltiples

        frm = New Especiales.SolicitarDocumentosSATMúltiples()
        frm.ClaveAutorizada = ""
        frm.HelpId = ""

        ' Only a Yes result takes the documents; any other result leaves the amount and concept as
        ' they were.
        If frm.ShowDialog(Me) = Windows.Forms.DialogResult.Yes Then
          Dim pTotal As Double
          Dim pUUID As String

          pListaDocumentos = New List(Of Especiales.SolicitarDocumentosSATMúltiples.DocumentosStruct)
          pListaDocumentos = frm.Documentos
          pTotal = 0
          pUUID = ""

          ' Adds up the document totals into the amount and joins the UUIDs into the concept, in
          ' list order. For example, totals of 100.50 and 49.50 give an amount of 150.
          For Each pItem In pListaDocumentos
            With pItem
              pTotal += .Total

              If pUUID = "" Then
                pUUID = .UUID
              Else
                pUUID = pUUID & "" & .UUID
              End If

            End With
          Next

          txtImporte.Value = pTotal
          txtConcepto.Text = "" & pUUID
        End If

        ' The dialog is disposed on every path once its documents have been read.
        frm.Dispose()
        frm = Nothing
        Exit Sub

      Case sender Is btnCancelar
        ' Setting DialogResult closes the form when it is shown modally.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Exit Sub

      Case sender Is ctrToolItemDelete
        ' Cancelling the record needs a Yes from the confirmation; the cancel then runs on the
        ' worker through CancelRecord.
        If Mensajes.ShowCancelarRegistro(Me, 0).Resultado = Windows.Forms.DialogResult.Yes Then
          BloquearControles(True)
          ChangeProgresoControl(True, True)
          ChangeNotificación(Constantes.MensajeGrabandoInformación)
          Refresh()

          Dim pArgumentosEliminar As New ZenriTor.JALRINIX.Clases.BackgroundWorker.Argumentos With {.Operación = ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación}

          If Not bgwProceso.IsBusy Then
            bgwProceso.RunWorkerAsync(pArgumentosEliminar)
          End If
        End If
    End Select
  End Sub

  ''' <summary>
  ''' Runs on the worker thread. Every outcome, including an exception, is returned in e.Result as
  ''' Argumentos, so errors come back as flags and are not thrown.
  ''' </summary>
  Private Sub bgwProceso_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwProceso.DoWork
    Dim _Argumentos As ZenriTor.JALRINIX.Clases.BackgroundWorker.Argumentos = CType(e.Argument, ZenriTor.JALRINIX.Clases.BackgroundWorker.Argumentos)

    Try
      Select Case _Argumentos.Operación
        Case ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
          ' Loads the parameters and the movement types into their controls before the movement
          ' list is filtered.
          FillControl(New ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración.Parámetros.Registro())
          FillControl(New ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración.Movimientos.Colección())
          CtrlNodoBD.FillRecord(Nothing)

          Dim pFiltro As String = ""

          ' Builds a comma list of the codes from 1 to pCuantasAlter that appear in
          ' AccionesEspeciales. For example, with pCuantasAlter 3 and actions holding 1 and 3, the
          ' list is "1,3".
          For pIndex As Integer = 1 To pCuantasAlter
            If Me.AccionesEspeciales.Contains("" & CStr(pIndex) & "") Then
              If pFiltro = "" Then
                pFiltro = "" & CStr(pIndex)
              Else
                pFiltro = pFiltro & "," & CStr(pIndex)
              End If
            End If
          Next

          ' With no matches the list becomes "0", so FIND_IN_SET matches none of the codes from 1
          ' to pCuantasAlter and all of them are kept.
          If pFiltro = "" Then
            pFiltro = "0"
          End If

          ' Keeps the codes above pCuantasAlter and the codes missing from the list. With "1,3",
          ' codes 1 and 3 are dropped while 2 and 5 are kept; the result is ordered by bcm_tip.
          With ColecciónMovimientos
            .FillRecords(New ZenriTor.Core.Database.Parámetros() With {
                .Where = "bcm_cod>@CuantasAlter OR NOT FIND_IN_SET(bcm_cod,@Filtro)",
                .Valores = New Dictionary(Of String, Object) From {{"@CuantasAlter", pCuantasAlter}, {"@Filtro", pFiltro}},
                .OrderBy = "bcm_tip"
              }
            )
          End With

        Case ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
          ' Inserts the record that the accept click built; a failure here goes to the outer
          ' Catch, and no files are copied.
          objRegistro.AddRecord()

          If pListaDocumentos IsNot Nothing Then
            ChangeNotificación("")

            ' A failure while copying files is caught here, so the record saved above stays saved;
            ' the failure is kept in Excepción and shown once the save completes.
            Try
              ' Files are stored under PathRecibidas in a folder named after the working branch's
              ' code, which is created when missing.
              Dim pRuta As String = System.IO.Path.Combine(Constantes.PathRecibidas, EstructuraGlobal.SucursalDeTrabajo.Código)

              If Not System.IO.Directory.Exists(pRuta) Then
                System.IO.Directory.CreateDirectory(pRuta)
              End If

              For Each pItem In pListaDocumentos
                Dim pArchivoPDF As String = objRegistro.Tipo.Abreviatura & "" & objRegistro.Folio & "" & pItem.UUID & ""
                Dim pArchivoXML As String = objRegistro.Tipo.Abreviatura & "" & objRegistro.Folio & "" & pItem.UUID & ""

                ' Copy is called with overwrite set to True, so an existing file of the same name
                ' is replaced.
                System.IO.File.Copy(pItem.PDF, System.IO.Path.Combine(pRuta, pArchivoPDF), True)
                System.IO.File.Copy(pItem.XML, System.IO.Path.Combine(pRuta, pArchivoXML), True)
              Next
            Catch pExcepciónArchivos As Exception
              _Argumentos.Excepción = pExcepciónArchivos
            End Try
          End If

        Case ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
          objRegistro.CancelRecord()

        Case ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.GetRegistro
          If txtFolio.Text.Length() <> 0 Then
            ' Pads the folio with zeros on the left up to MaxLength, for example "42" becomes
            ' "000042" when MaxLength is 6. Invoke makes the change on the UI thread that owns the
            ' control.
            Me.Invoke(New Action(Sub() txtFolio.Text = Microsoft.VisualBasic.Strings.Right(New String("0"c, txtFolio.MaxLength) & txtFolio.Text.Trim, txtFolio.MaxLength)))

            _Argumentos.Resultado = New ZenriTor.JALRINIX.Database.Módulos.Bancos.Documentos.Colección()

            ' Looks up the document by type, padded folio and working branch.
            Dim pParámetros As New ZenriTor.Core.Database.Parámetros() With {
                .Where = "bdoc_tip=@Tipo AND bdoc_fol=@Folio AND bcta_suc=@Sucursal",
                .Valores = New Dictionary(Of String, Object) From {{"@Tipo", cboTipo.SelectedItem.Código}, {"@Folio", txtFolio.Text}, {"@Sucursal", EstructuraGlobal.SucursalDeTrabajo.Código}}
              }

            _Argumentos.Resultado.FillRecords(pParámetros)
          End If

        Case ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio
          ' Movement type code 1 numbers its folios per account, so the account text is passed;
          ' other types pass no account.
          If cboTipo.SelectedItem.Código = 1 Then
            _Argumentos.Resultado = ZenriTor.JALRINIX.Database.Módulos.Bancos.Documentos.Registro.GetSiguienteCódigo(CInt(cboTipo.SelectedItem.Código), txtCuenta.Text.Trim())
          Else
            _Argumentos.Resultado = ZenriTor.JALRINIX.Database.Módulos.Bancos.Documentos.Registro.GetSiguienteCódigo(CInt(cboTipo.SelectedItem.Código), "")
          End If

        Case ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.GetCuenta
          _Argumentos.Resultado = New ZenriTor.JALRINIX.Database.Módulos.Bancos.Cuentas.Colección()
          ' Matches an account whose code equals the text or whose name contains it; CONCAT wraps
          ' the text in % wildcards for LIKE.
          _Argumentos.Resultado.FillRecords(New ZenriTor.Core.Database.Parámetros() With
                                          {
                                            .Where = "bcta_cod=@Cuenta OR bcta_nom LIKE CONCAT('%',@Cuenta,'%')",
                                            .Valores = New Dictionary(Of String, Object) From {{"@Cuenta", Me.txtCuenta.Text}},
                                            .OrderBy = "bcta_cod"
                                          }
          )

        Case ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.GetRubro
          _Argumentos.Resultado = New ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración.Rubros.Colección()
          ' Same lookup for rubros: the exact code or a name containing the text, ordered by code.
          _Argumentos.Resultado.FillRecords(New ZenriTor.Core.Database.Parámetros() With
                                         {
                                           .Where = "bcr_cod=@Rubro OR bcr_nom LIKE CONCAT('%',@Rubro,'%')",
                                           .Valores = New Dictionary(Of String, Object) From {{"@Rubro", Me.txtRubro.Text}},
                                           .OrderBy = "bcr_cod"
                                         }
          )
      End Select

      ' Reached only when nothing was thrown. A caught file copy failure still ends here, with
      ' Excepción set while HasExcepción stays False.
      _Argumentos.OperaciónCorrecta = True

      e.Result = _Argumentos
    Catch pException As Exception
      _Argumentos.Excepción = pException
      _Argumentos.HasExcepción = True
      _Argumentos.OperaciónCorrecta = False

      e.Result = _Argumentos
    End Try
  End Sub

#End Region

End Class
End Namespace
