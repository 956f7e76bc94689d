' Runs this form's database work on a background thread. One DoWork handler branches on the
' requested operation: it loads taxes, parameters and movement types, saves or cancels the current
' record, or looks up a document, the next folio, customers or articles. Each branch reads its
' inputs from form controls or fields and, where it produces data, stores it in the argument
' object's Resultado. Any failure inside the Try is captured in that same object, which goes back
' through e.Result either way. The movement queries depend on MovimientoMáximo, which this handler
' never assigns.
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports DevComponents.DotNetBar.Controls
Imports System.ComponentModel
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.FElectronica.V40
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Formularios.Ventas
Partial Public Class Documentos
    Inherits Core.Forms.Templates.CatalogForm

    ''' <summary>
    ''' Upper bound on movement codes, used in both movement queries and as the inclusive loop
    ''' limit. Left at its default of zero, the permission loop checks index 0 only.
    ''' </summary>
    Private MovimientoMáximo As Integer


    Private Sub bgwProcesos_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        ' The cast runs outside the Try, so an argument of another type raises out of the handler
        ' instead of being recorded in argumentos.
        Dim argumentos As Clases.BackgroundWorker.Argumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)
        Try
            Select Case argumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    objImpuestos = New Database.Módulos.Generales.Impuestos.Colección
                    objParámetrosInventarios = New Database.Módulos.Inventarios.Configuración.Parámetros.Registro
                    objParámetrosVentas = New Database.Módulos.Ventas.Configuración.Parámetros.Registro
                    objMovimientos = New Database.Módulos.Ventas.Configuración.Movimientos.Colección

                    objImpuestos.FillRecords()

                    objParámetrosInventarios.FillRecord()

                    objParámetrosVentas.FillRecord()

                    ' The first query is bounded by MovimientoMáximo and only supplies the names
                    ' of the four document labels; the collection is queried again with a
                    ' permission filter further down.
                    objMovimientos.FillRecords(New Parámetros With {
                        .Where = a.ag.myf & MovimientoMáximo,
                        .OrderBy = a.ag.ign
                    })

                    ' Only codes 1 to 4 have a label, so any other code is ignored.
                    For Each movimiento As Database.Módulos.Ventas.Configuración.Movimientos.Registro In objMovimientos
                        Select Case movimiento.Código
                            Case 1
                                Me.ddlDocumento1.Text = movimiento.Nombre
                            Case 2
                                Me.ddlDocumento2.Text = movimiento.Nombre
                            Case 3
                                Me.ddlDocumento3.Text = movimiento.Nombre
                            Case 4
                                Me.ddlDocumento4.Text = movimiento.Nombre
                        End Select
                    Next

                    ' The filter starts at the same value that the later checks compare against,
                    ' so those checks can tell whether any index has been added yet.
                    Dim filtroMovimientos As String = a.ag.hen
                    ' The range is inclusive of MovimientoMáximo. Each index whose special action is granted
                    ' adds itself to the filter.
                    For índice As Integer = 0 To MovimientoMáximo
                        If MyBase.AccionesEspeciales.Contains(a.ag.lqo & índice & a.ag.ill) Then
                            ' The first granted index takes one prefix and each later one a
                            ' separator, building a list; with indexes 1 and 3 granted, the filter
                            ' becomes prefix&1 followed by separator&3.
                            If filtroMovimientos = a.ag.hen Then
                                filtroMovimientos = a.ag.myg & índice
                            Else
                                filtroMovimientos += a.ag.myh & índice
                            End If
                        End If
                    Next
                    ' When no index is granted, a fixed fallback replaces the starting value, so
                    ' the second query still gets a filter of its own.
                    If filtroMovimientos = a.ag.hen Then
                        filtroMovimientos = a.ag.icb
                    End If
                    objMovimientos.FillRecords(New Parámetros With {
                        .Where = a.ag.myf & MovimientoMáximo & a.ag.hut & filtroMovimientos & a.ag.hup,
                        .OrderBy = a.ag.ign
                    })

                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' Series are copied into new lists so the saved list holds its own copies, not
                    ' the ones held by SeriesDeRenglones.
                    Dim listadoDeSeries As New List(Of Módulos.Inventarios.ListadoDeSeries)

                    For Each elemento As Módulos.Inventarios.ListadoDeSeries In SeriesDeRenglones
                        ' An Index of -1 marks a node that is no longer in a tree, so its series
                        ' are left out. Renglón is 1-based: node index 0 becomes row 1.
                        If elemento.Nodo.Index <> -1 Then
                            Dim series As New List(Of String)
                            For Each serie As String In elemento.Series
                                series.Add(serie)
                            Next

                            listadoDeSeries.Add(New Módulos.Inventarios.ListadoDeSeries With {.Artículo = elemento.Artículo, .Renglón = (elemento.Nodo.Index + 1), .Series = series})
                        End If
                    Next

                    argumentos.Resultado = objRegistro.AddRecord(a.ag.hen, listadoDeSeries)

                Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación
                    objRegistro.CancelRecord()

                Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                    ' Length serves as the condition, so a nonzero length is True. An empty folio
                    ' skips the lookup and leaves Resultado unset.
                    If Me.txtFolio.Text.Length Then
                        ' Zero-pads the folio on the left to MaxLength and writes it back to the
                        ' box; with MaxLength 6, "42" becomes "000042". Longer text keeps only its
                        ' last MaxLength characters.
                        Me.txtFolio.Text = Strings.Right(New String("0"c, Me.txtFolio.MaxLength) & Me.txtFolio.Text.Trim, Me.txtFolio.MaxLength)
                        argumentos.Resultado = New Database.Módulos.Ventas.Documentos.Colección
                        ' Matches the selected document type, the padded folio and the working
                        ' branch.
                        Dim parámetros As New Parámetros With {
                            .Where = a.ag.myi & Me.ddlDocumento.SelectedItem.Código & a.ag.huq & a.ag.myj & EscaparValorSql(Me.txtFolio.Text) & a.ag.ilw & a.ag.hph & EstructuraGlobal.SucursalDeTrabajo.Código & a.ag.hmp
                        }
                        argumentos.Resultado.FillRecords(parámetros, True, True)
                    End If

                Case Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                    argumentos.Resultado = Database.Módulos.Ventas.Documentos.Registro.GetSiguienteCódigo(CType(Me.ddlDocumento.SelectedItem.Código, Integer))
                Case Clases.BackgroundWorker.OperacionesEnum.GetCliente
                    argumentos.Resultado = New Database.Módulos.Ventas.Clientes.Colección
                    ' The same escaped customer text is placed in three conditions of the filter.
                    argumentos.Resultado.FillRecords(New Parámetros With {
                        .Where = a.ag.jdm & EscaparValorSql(Me.txtCliente.Text) & a.ag.jdn & EscaparValorSql(Me.txtCliente.Text) & a.ag.jdo & EscaparValorSql(Me.txtCliente.Text) & a.ag.hvd,
                        .OrderBy = a.ag.hzx
                    })

                Case Clases.BackgroundWorker.OperacionesEnum.GetArtículo
                    argumentos.Resultado = New Database.Módulos.Inventarios.Artículos.Colección
                    ' The trimmed key is escaped and used twice, and the selected classification's
                    ' code is passed as a separate argument.
                    argumentos.Resultado.FillRecords(New Parámetros With {
                        .Where = a.ag.itq & EscaparValorSql(Me.txtClave.Text.Trim) & a.ag.itr & EscaparValorSql(Me.txtClave.Text.Trim) & a.ag.hvd,
                        .OrderBy = a.ag.its
                    }, Me.ddlClasificación.RegistroSeleccionado.Código)

                ' These three operations do no work but are still reported as successful.
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoNotificaciones
                Case Clases.BackgroundWorker.OperacionesEnum.GetClasificación
                Case Clases.BackgroundWorker.OperacionesEnum.GetNúmeroDeSerie
            End Select

            argumentos.OperaciónCorrecta = True
            e.Result = argumentos

        Catch ex As Exception
            argumentos.Excepción = ex
            argumentos.HasExcepción = True
            argumentos.OperaciónCorrecta = False
            e.Result = argumentos
        End Try
    End Sub

    ''' <summary>
    ''' Doubles backslashes, then single quotes, so "a'b\c" becomes "a''b\\c". A Nothing input is
    ''' returned unchanged.
    ''' </summary>
    Private Shared Function EscaparValorSql(ByVal valor As String) As String
        If valor Is Nothing Then Return valor
        Return valor.Replace("\", "\\").Replace("'", "''")
    End Function

End Class
End Namespace
