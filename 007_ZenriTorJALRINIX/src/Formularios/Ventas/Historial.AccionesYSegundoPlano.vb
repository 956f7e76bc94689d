' Drives a read-only history of documents for one customer record. FormularioAcciónChanged
' switches the form among the Mostrar, Crear and Modificar layouts, filling customer fields from
' objRegistro and the balance from ImporteSaldo, while ToolbarState decides which toolbar items
' are usable. DatabaseAcciónChanged repaints the icon on the txtCódigo button using ColorBotón.
' ModificadoEvent and NodoEvaluateGrid are shared handlers that ignore disabled senders: the first
' marks the form as changed and keeps the end date from preceding the start date, and the second
' runs the close, expand and collapse buttons. BackgroundWorkerListaDoWork reads the date-mode
' combo, the checkbox and both date pickers, queries the customer's documents, loads applications
' for some document types, and returns everything inside the Argumentos object it was given.
#Region " Option Statements "

Option Explicit On
Option Infer On

#End Region

#Region " Imports Statements "

Imports System.Drawing
Imports ZenriTor.Core.Extensiones
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Módulos

#End Region

Namespace Formularios.Ventas
Partial Public Class Historial
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region " Variables "

    ''' <summary>
    ''' Balance shown in txtImporte only in the Modificar layout, with two decimals; Mostrar blanks
    ''' the box instead of showing it.
    ''' </summary>
    Private ImporteSaldo As Double

    ''' <summary>
    ''' Only read in this file: each DatabaseAcción case passes it to Imágenes.ChangeColor as the
    ''' replacement color for the button icon.
    ''' </summary>
    Private ColorBotón As Object

#End Region

#Region " Properties "

#If False ' Historial (007): repeats .Formulario's objRegistro (one copy, .Formulario's)
    Public Overridable Property objRegistro As Database.Módulos.Ventas.Clientes.Registro
#End If

#End Region

#Region " Methods "

    ''' <summary>
    ''' Sets up the controls for the current FormularioAcción. A value outside the three cases
    ''' changes nothing. Each case ends by clearing Modificado, so every layout starts out not
    ''' marked as edited even though the control values were just rewritten.
    ''' </summary>
    Private Sub FormularioAcciónChanged()

        Select Case Me.FormularioAcción
            Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Mostrar
                ' Mostrar is the idle state: every toolbar item except Close is off, every input
                ' is disabled, and all shown values are reset below.
                ToolbarState(CanSave:=False, CanAddNew:=False, CanEdit:=False, CanDelete:=False, CanSearch:=False, CanPrint:=False)

                ' Textboxes
                txtCódigo.Enabled = False
                txtNombreFiscal.Enabled = False
                txtNombreComercial.Enabled = False
                txtCalle.Enabled = False
                txtNumeroExterior.Enabled = False
                txtNumeroInterior.Enabled = False
                txtCodigoPostal.Enabled = False
                txtColonia.Enabled = False
                txtCiudad.Enabled = False
                txtMunicipio.Enabled = False
                txtEstado.Enabled = False
                txtPais.Enabled = False
                txtTelefono1.Enabled = False
                txtTelefono2.Enabled = False
                txtComentarios.Enabled = False
                txtImporte.Enabled = False
                chkCancelados.Enabled = False
                cmbFechas.Enabled = False
                dtpFechaInicial.Enabled = False
                dtpFechaFinal.Enabled = False
                trwDocumentos.Enabled = False
                btnExpandir.Enabled = False
                btnAcortar.Enabled = False
                ' Textboxes

                txtCódigo.Text = Cadena.Vacía
                txtNombreFiscal.Text = Cadena.Vacía
                txtNombreComercial.Text = Cadena.Vacía
                txtCalle.Text = Cadena.Vacía
                txtNumeroExterior.Text = Cadena.Vacía
                txtNumeroInterior.Text = Cadena.Vacía
                ' The postal code box holds a number, so it is reset through Value to zero rather
                ' than through Text.
                txtCodigoPostal.Value = 00000
                txtColonia.Text = Cadena.Vacía
                txtCiudad.Text = Cadena.Vacía
                txtMunicipio.Text = Cadena.Vacía
                txtEstado.Text = Cadena.Vacía
                txtPais.Text = Cadena.Vacía
                txtTelefono1.Text = Cadena.Vacía
                txtTelefono2.Text = Cadena.Vacía
                txtComentarios.Text = Cadena.Vacía

                txtImporte.Text = Cadena.Empty

                ' Arbol
                trwDocumentos.Nodes.Clear()
                ' Arbol

                ' Objetos
                ModificadoEvent(txtCódigo, EventArgs.Empty)
                ' Objetos

                Modificado = False
            ' In Crear, Save stays off while New, Edit and Delete follow the form's own permission
            ' flags. Search is offered only when DatabaseAcción is Eliminar or Modificar, so with
            ' DatabaseAcción Crear it stays off even when CanSearch is True.
            Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Crear
                ToolbarState(CanSave:=False,
                             CanAddNew:=Me.CanAddNew,
                             CanEdit:=Me.CanEdit,
                             CanDelete:=Me.CanDelete,
                             CanSearch:=Me.CanSearch AndAlso (Me.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Eliminar OrElse Me.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Modificar),
                             CanPrint:=False)

                ' Textboxes
                txtCódigo.Enabled = False
                txtNombreFiscal.Enabled = False
                txtNombreComercial.Enabled = False
                txtCalle.Enabled = False
                txtNumeroExterior.Enabled = False
                txtNumeroInterior.Enabled = False
                txtCodigoPostal.Enabled = False
                txtColonia.Enabled = False
                txtCiudad.Enabled = False
                txtMunicipio.Enabled = False
                txtEstado.Enabled = False
                txtPais.Enabled = False
                txtTelefono1.Enabled = False
                txtTelefono2.Enabled = False
                ' Only the comments box, the filter controls and the tree become usable here.
                ' Customer fields stay locked and keep their text, and btnExpandir and btnAcortar
                ' keep whatever Enabled state they already had.
                txtComentarios.Enabled = True
                txtImporte.Enabled = False
                chkCancelados.Enabled = True
                cmbFechas.Enabled = True
                dtpFechaInicial.Enabled = True
                dtpFechaFinal.Enabled = True
                trwDocumentos.Enabled = True
                ' Textboxes

                ' Objetos
                ModificadoEvent(txtCódigo, EventArgs.Empty)
                ' Objetos

                Modificado = False

            ' Modificar locks every control like Mostrar and then shows the customer from
            ' objRegistro. objRegistro must be set before this case runs, because the With block
            ' reads its members directly.
            Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Modificar
                ToolbarState(CanSave:=False, CanAddNew:=False, CanEdit:=False, CanDelete:=False, CanSearch:=False, CanPrint:=False)

                ' Textboxes
                txtCódigo.Enabled = False
                txtNombreFiscal.Enabled = False
                txtNombreComercial.Enabled = False
                txtCalle.Enabled = False
                txtNumeroExterior.Enabled = False
                txtNumeroInterior.Enabled = False
                txtCodigoPostal.Enabled = False
                txtColonia.Enabled = False
                txtCiudad.Enabled = False
                txtMunicipio.Enabled = False
                txtEstado.Enabled = False
                txtPais.Enabled = False
                txtTelefono1.Enabled = False
                txtTelefono2.Enabled = False
                txtComentarios.Enabled = False
                txtImporte.Enabled = False
                chkCancelados.Enabled = False
                cmbFechas.Enabled = False
                dtpFechaInicial.Enabled = False
                dtpFechaFinal.Enabled = False
                trwDocumentos.Enabled = False
                btnExpandir.Enabled = False
                btnAcortar.Enabled = False
                ' Textboxes

                With objRegistro
                    ' Textboxes
                    txtCódigo.Text = .Código
                    txtNombreFiscal.Text = .NombreFiscal
                    txtNombreComercial.Text = .NombreComercial
                    txtCalle.Text = .Domicilio.Calle
                    txtNumeroExterior.Text = .Domicilio.NúmeroExterior
                    txtNumeroInterior.Text = .Domicilio.NúmeroInterior
                    ' Non-numeric postal codes fall back to zero. For example, "44100" becomes
                    ' 44100, and a value such as "S/N" or an empty string becomes 0.
                    txtCodigoPostal.Value = CInt(IIf(IsNumeric(.Domicilio.CódigoPostal), .Domicilio.CódigoPostal, 0))
                    txtCodigoPostal.Verificado = True
                    txtColonia.Text = .Domicilio.Colonia
                    txtCiudad.Text = .Domicilio.Ciudad
                    txtMunicipio.Text = .Domicilio.Municipio
                    txtEstado.Text = .Domicilio.Estado
                    txtPais.Text = .Domicilio.País
                    txtTelefono1.Text = .Teléfono1
                    txtTelefono2.Text = .Teléfono2
                    txtComentarios.Text = .Comentarios
                    ' Textboxes

                End With

                ' Shows the balance rounded to two decimal places, with separators from the
                ' current culture; for example, 1234.5 shows with the ending .50 where the decimal
                ' mark is a point.
                txtImporte.Text = FormatNumber(ImporteSaldo, 2)

                ' Arbol
                trwDocumentos.Nodes.Clear()
                ' Arbol

                ModificadoEvent(txtCódigo, EventArgs.Empty)

                Modificado = False
        End Select
    End Sub

    ''' <summary>
    ''' Runs on DatabaseActionChanged. Crear, Eliminar and Modificar each rebuild the txtCódigo
    ''' button image. Any other DatabaseAcción leaves the current image in place.
    ''' </summary>
    Private Sub DatabaseAcciónChanged() Handles Me.DatabaseActionChanged

        Select Case Me.DatabaseAcción
            Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Crear
                With txtCódigo.ButtonCustom
                    ' ColorBotón must hold a Color. Any other boxed type makes CType throw
                    ' InvalidCastException. Crear shows the Nuevo icon; Eliminar and Modificar
                    ' show Lupa. All icons are resized to 12x12.
                    .Image = Imágenes.ChangeColor(Imágenes.Resize(My.Resources.Imágenes.Nuevo, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorBotón, Color), True)
                End With
            ' Eliminar and Modificar produce identical images; only Crear differs.
            Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Eliminar
                With txtCódigo.ButtonCustom
                    .Image = Imágenes.ChangeColor(Imágenes.Resize(My.Resources.Imágenes.Lupa, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorBotón, Color), True)
                End With
            Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Modificar
                With txtCódigo.ButtonCustom
                    .Image = Imágenes.ChangeColor(Imágenes.Resize(My.Resources.Imágenes.Lupa, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorBotón, Color), True)
                End With
        End Select
    End Sub

    Private Sub ToolBarItemAcción(Acción As String) Handles Me.ToolBarItemActionChange
    End Sub

    ''' <summary>
    ''' Every flag defaults to True, so callers name only the items they want changed. All three
    ''' calls in this file leave out CanCloseForm, so Close is always enabled from here.
    ''' </summary>
    Private Sub ToolbarState(Optional CanSave As Boolean = True, Optional CanCloseForm As Boolean = True, Optional CanAddNew As Boolean = True, Optional CanEdit As Boolean = True, Optional CanDelete As Boolean = True, Optional CanSearch As Boolean = True, Optional CanPrint As Boolean = True)
        ' ToolBar principal
        ctrToolItemSave.Enabled = CanSave
        ctrToolItemClose.Enabled = CanCloseForm

        ' btnCerrar mirrors the Close toolbar item, so the two are enabled or disabled together.
        btnCerrar.Enabled = ctrToolItemClose.Enabled

        ' A hidden item is forced off whatever flag is passed; only a visible item takes the
        ' requested value. The same rule applies to Edit, Delete, Search and Print below.
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, CanAddNew)

        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, CanEdit)

        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, CanDelete)

        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, CanSearch)

        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, CanPrint)
        ' ToolBar principal
    End Sub

    ''' <summary>
    ''' Shared change handler for input controls. Because sender is typed Object, Enabled is bound
    ''' late, so any control that exposes Enabled can use this handler.
    ''' </summary>
    Private Sub ModificadoEvent(sender As Object, e As EventArgs)

        ' The handler does nothing for a disabled control.
        If Not sender.Enabled Then
            Exit Sub
        End If

        If sender Is dtpFechaInicial Then
            ' Keeps the range valid. Once the start date is set to some day D, the end picker can
            ' no longer select a day before D.
            dtpFechaFinal.MinDate = dtpFechaInicial.Value
        End If

        ' Marks the form as edited and shows the localized "modified" notice.
        Me.Modificado = True
        Me.ChangeNotificación(My.Resources.Mensajes.Modificado)
    End Sub

    ''' <summary>
    ''' Shared click handler for the form's buttons. It compares the sender with each button by
    ''' reference and stops after the first match.
    ''' </summary>
    Private Sub NodoEvaluateGrid(ByVal sender As Object, ByVal e As EventArgs)

        ' Disabled buttons are ignored, as in ModificadoEvent.
        If Not sender.Enabled Then
            Exit Sub
        End If

        '  Botones
        If sender Is btnCerrar Then
            ' On a form shown modally, setting DialogResult closes it with Cancel.
            Me.DialogResult = DialogResult.Cancel
            Exit Sub
        End If

        If sender Is btnExpandir Then
            trwDocumentos.ExpandAll()
            If trwDocumentos.SelectedNode IsNot Nothing Then
                ' After every node expands, scrolls the tree so the selected node stays in view.
                trwDocumentos.SelectedNode.EnsureVisible()
            End If
            trwDocumentos.RecalcLayout()
            ' Focus returns to the tree only while the tree is enabled.
            If Me.trwDocumentos.Enabled Then trwDocumentos.Focus()
            Exit Sub
        End If

        If sender Is btnAcortar Then
            ' Collapsing needs no EnsureVisible step; only the layout is recalculated before focus
            ' returns to the tree.
            trwDocumentos.CollapseAll()
            trwDocumentos.RecalcLayout()
            If Me.trwDocumentos.Enabled Then trwDocumentos.Focus()
            Exit Sub
        End If
        '  Botones
    End Sub

    ''' <summary>
    ''' DoWork handler that runs on the worker thread. It builds a filter from the current filter
    ''' controls, fills a document collection, then loads each qualifying document's applications.
    ''' The outcome, or the exception caught, travels back in the Argumentos object through
    ''' e.Result.
    ''' </summary>
    Private Sub BackgroundWorkerListaDoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)

        ' The argument is converted to Argumentos before the Try, so an argument of another type
        ' fails here and reaches the worker's own error instead of BWArg.
        Dim BWArg As Clases.BackgroundWorker.Argumentos = e.Argument, DB As Database.Módulos.Ventas.Documentos.Colección, Parámetros As Core.Database.Parámetros

        Try

            Select Case BWArg.Operación
                ' Búsqueda
                Case Clases.BackgroundWorker.OperacionesEnum.Búsqueda

                    DB = New Database.Módulos.Ventas.Documentos.Colección

                    ' Index 0 filters by document date (Fecha) and also requires the active
                    ' Estatus. The start bound is formatted with FormatoFechaInicial and the end
                    ' bound with FormatoFechaFinal.
                    If cmbFechas.SelectedIndex = 0 Then
                        ' When the checkbox is set, the Sucursal condition is left out. When it is
                        ' clear, as in the Else branch, rows are limited to
                        ' EstructuraGlobal.SucursalDeTrabajo. Both branches filter by the
                        ' customer's Código and the Synchronized flag, and sort by Fecha and then
                        ' Folio.
                        If chkCancelados.Value Then
                            With DB
                                Parámetros = New Core.Database.Parámetros With
                                {
                                    .Where = Registro.Campos.Estatus.ToSqlWhere(Core.Enumeradores.TipoDato.Cadena, Constantes.EstatusActivo) & Sqls.And _
                                           & Registros.Campos.Fecha.ToSqlWhere(4) _
                                           & Format(dtpFechaInicial.Value, Core.Constantes.FormatoFechaInicial).ToSqlValue() _
                                           & Sqls.And _
                                           & Format(dtpFechaFinal.Value, Core.Constantes.FormatoFechaFinal).ToSqlValue() _
                                           & Sqls.And _
                                           & Registros.Campos.Cliente.ToSqlWhere(Me.objRegistro.Código) _
                                           & Sqls.And _
                                           & Registro.Synchronized.ToSqlWhere(Core.Enumeradores.TipoDato.Booleano, Constantes.EstatusActivo),
                                    .OrderBy = Registros.Campos.Fecha.ToSqlOrderBy() _
                                             & Sqls.Coma _
                                             & Registros.Campos.Folio.ToSqlOrderBy()
                                }
                                .FillRecords(Parámetros, True, False, False)
                            End With
                        Else
                            With DB
                                Parámetros = New Core.Database.Parámetros With
                                {
                                    .Where = Registro.Campos.Sucursal.ToSqlWhere(EstructuraGlobal.SucursalDeTrabajo.Código) & Sqls.And _
                                           & Registro.Campos.Estatus.ToSqlWhere(Core.Enumeradores.TipoDato.Cadena, Constantes.EstatusActivo) & Sqls.And _
                                           & Registros.Campos.Fecha.ToSqlWhere(4) _
                                           & Format(dtpFechaInicial.Value, Core.Constantes.FormatoFechaInicial).ToSqlValue() _
                                           & Sqls.And _
                                           & Format(dtpFechaFinal.Value, Core.Constantes.FormatoFechaFinal).ToSqlValue() _
                                           & Sqls.And _
                                           & Registros.Campos.Cliente.ToSqlWhere(Me.objRegistro.Código) _
                                           & Sqls.And _
                                           & Registro.Synchronized.ToSqlWhere(Core.Enumeradores.TipoDato.Booleano, Constantes.EstatusActivo),
                                    .OrderBy = Registros.Campos.Fecha.ToSqlOrderBy() _
                                             & Sqls.Coma _
                                             & Registros.Campos.Folio.ToSqlOrderBy()
                                }
                                .FillRecords(Parámetros, True, False, False)
                            End With
                        End If
                    ElseIf cmbFechas.SelectedIndex = 1 Then
                        ' Index 1 filters by FechaCancelación through ToSqlWhere(3) instead of
                        ' Fecha, and it has no Estatus condition.
                        If chkCancelados.Value Then
                            With DB
                                Parámetros = New Core.Database.Parámetros With
                                {
                                    .Where = Registros.Campos.FechaCancelación.ToSqlWhere(3) _
                                           & Format(dtpFechaInicial.Value, Core.Constantes.FormatoFechaInicial).ToSqlValue() _
                                           & Sqls.And _
                                           & Format(dtpFechaFinal.Value, Core.Constantes.FormatoFechaFinal).ToSqlValue() _
                                           & Sqls.And _
                                           & Registros.Campos.Cliente.ToSqlWhere(Me.objRegistro.Código) _
                                           & Sqls.And _
                                           & Registro.Synchronized.ToSqlWhere(Core.Enumeradores.TipoDato.Booleano, Constantes.EstatusActivo),
                                    .OrderBy = Registros.Campos.Fecha.ToSqlOrderBy() _
                                             & Sqls.Coma _
                                             & Registros.Campos.Folio.ToSqlOrderBy()
                                }
                                .FillRecords(Parámetros, True, False, False)
                            End With
                        Else
                            ' Same as the branch above, with the extra condition that restricts
                            ' rows to the working Sucursal.
                            With DB
                                Parámetros = New Core.Database.Parámetros With
                                {
                                    .Where = Registro.Campos.Sucursal.ToSqlWhere(EstructuraGlobal.SucursalDeTrabajo.Código) _
                                           & Sqls.And _
                                           & Registros.Campos.FechaCancelación.ToSqlWhere(3) _
                                           & Format(dtpFechaInicial.Value, Core.Constantes.FormatoFechaInicial).ToSqlValue() _
                                           & Sqls.And _
                                           & Format(dtpFechaFinal.Value, Core.Constantes.FormatoFechaFinal).ToSqlValue() _
                                           & Sqls.And _
                                           & Registros.Campos.Cliente.ToSqlWhere(Me.objRegistro.Código) _
                                           & Sqls.And _
                                           & Registro.Synchronized.ToSqlWhere(Core.Enumeradores.TipoDato.Booleano, Constantes.EstatusActivo),
                                    .OrderBy = Registros.Campos.Fecha.ToSqlOrderBy() _
                                             & Sqls.Coma _
                                             & Registros.Campos.Folio.ToSqlOrderBy()
                                }
                                .FillRecords(Parámetros, True, False, False)
                            End With
                        End If
                    End If

                        ' Aplicaciones
                        For Each Documento In DB

                            ' Only documents whose Tipo.Código is above 4 get their applications
                            ' loaded. Each document's Aplicaciones is filtered by that document's
                            ' own Sucursal, Tipo and Folio.
                            If Documento.Tipo.Código > 4 Then
                                With Documento.Aplicaciones
                                    Parámetros = New Core.Database.Parámetros With
                                    {
                                        .Where = Aplicaciones.Campos.SucursalAplica.ToSqlWhere(Documento.Sucursal.Código) _
                                               & Sqls.And _
                                               & Aplicaciones.Campos.TipoAplica.ToSqlWhere(Core.Enumeradores.TipoDato.Cadena, Documento.Tipo.Código) _
                                               & Sqls.And _
                                               & Aplicaciones.Campos.FolioAplica.ToSqlWhere(Core.Enumeradores.TipoDato.Cadena, Documento.Folio)
                                    }
                                    .FillRecords(Parámetros)
                                End With
                            End If

                        Next

                    ' A SelectedIndex other than 0 or 1 never calls FillRecords. DB then stays a
                    ' new, unfilled collection, so an empty result comes back rather than an
                    ' error.
                    BWArg.Resultado = DB

            End Select
            ' Also reached when Operación is not Búsqueda. In that case OperaciónCorrecta is True
            ' but Resultado is never assigned.
            BWArg.OperaciónCorrecta = True

            e.Result = BWArg

        Catch ex As Exception

            ' The exception is stored in BWArg rather than rethrown, so whoever reads the result
            ' must check HasExcepción or OperaciónCorrecta. e.Result is set on both the success
            ' path and the failure path.
            BWArg.Excepción = ex
            BWArg.HasExcepción = True
            BWArg.OperaciónCorrecta = False

            e.Result = BWArg

        End Try
    End Sub

#End Region

End Class
End Namespace
