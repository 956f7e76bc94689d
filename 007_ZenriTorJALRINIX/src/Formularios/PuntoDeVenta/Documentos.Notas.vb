' Turns the point-of-sale form's current state into data. One builder produces a sales document
' from the totals labels and the article tree. Another produces a single-line credit note by
' difference, with the totals prorated to a balance. A third serializes the document type, the
' customer and each tree row to XML. All three read the same form state: the customer in Actual,
' the folio typed in TextBox3, the total labels and the rows of EstructuraArtículos. The two
' document builders only build and return records, and nothing here writes them.
Imports FuncionesCore = ZenriTor.Core.Funciones
Imports MódulosJALRINIX = ZenriTor.JALRINIX.Módulos
Imports FormsCore = ZenriTor.Core.Forms
Imports AdvTree = DevComponents.AdvTree

Namespace Formularios.PuntoDeVenta

Partial Public Class Documentos
    Inherits FormsCore.Templates.CatalogForm

    ''' <summary>
    ''' Copied unchanged into the Caja field of each document built below.
    ''' </summary>
    Private ÚltimaCaja As String

    ''' <summary>
    ''' Builds a document of the form's current Tipo dated e and due e plus the customer's credit
    ''' days, so DíasDeCrédito of 30 gives a due date 30 days after e. Saldo equals Total, so the
    ''' whole amount starts outstanding. Tax and withholdings are read from the labels' Tag, while
    ''' subtotal, discount and total come from their Value.
    ''' </summary>
    Private Function ObtenerDocumento(e As Date) As Database.Módulos.Ventas.Documentos.Registro

        Dim laNota As New Database.Módulos.Ventas.Documentos.Registro

        With laNota
            MódulosJALRINIX.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Clonar(.Sucursal)
            .Tipo = Tipo
            .Folio = TextBox3.Text.Entero
            Actual.Clonar(.Cliente)
            .Fecha = e
            .FechaDeVencimiento = e.AddDays(Actual.DíasDeCrédito)
            .Estatus = MódulosJALRINIX.Constantes.EstatusActivo
            .SubTotal = FormatNumber(EtiquetaSubTotal.Value)
            .Descuento = FormatNumber(EtiquetaDescuento.Value)
            .Impuesto = FormatNumber(CDbl(EtiquetaIVA.Tag))
            .ISRRetenido = FormatNumber(CDbl(EtiquetaISR.Tag))
            .IVARetenido = FormatNumber(CDbl(EtiquetaIVAR.Tag))
            .Total = FormatNumber(EtiquetaTotal.Value)
            .Saldo = FormatNumber(EtiquetaTotal.Value)
            .Caja = ÚltimaCaja

            ' Adds one line per tree row, numbered from 1 in tree order, so the node with Index 0
            ' becomes Renglón 1. Unit cost is the article's Costo divided by its Cantidad.
            ' CostoTotal multiplies that by the row quantity already set in the same initializer:
            ' Costo 50 over Cantidad 5 gives 10, so a row of 3 costs 30.
            For Each nodo As AdvTree.Node In EstructuraArtículos.Nodes
                ' #2697
                .Renglones.Add(New Database.Módulos.Ventas.Documentos.Renglones.Registro With {
                                           .Sucursal = laNota.Sucursal.Código,
                                           .Tipo = laNota.Tipo.Código,
                                           .Folio = laNota.Folio,
                                           .Cliente = Actual.Código,
                                           .Renglón = nodo.Index + 1,
                                           .Cantidad = CDbl(EstructuraArtículos.GetColumnaValue(nodo, Ventas.Cantidad)),
                                           .Unidad = EstructuraArtículos.GetColumnaValue(nodo, Ventas.Unidad),
                                           .Artículo = nodo.Tag,
                                           .Descripción = EstructuraArtículos.GetColumnaValue(nodo, Ventas.Descripción),
                                           .SubTotalUnitario = EstructuraArtículos.GetColumnaValue(nodo, Ventas.SubTotalUnitario),
                                           .ImpuestoUnitario = CDbl(EstructuraArtículos.GetColumnaValue(nodo, Ventas.IvaUnitario)),
                                           .SubTotalTotal = CDbl(EstructuraArtículos.GetColumnaValue(nodo, Ventas.SubTotalTotal)),
                                           .Descuento = EstructuraArtículos.GetColumnaValue(nodo, Ventas.Descuento),
                                           .ImpuestoTotal = CDbl(EstructuraArtículos.GetColumnaValue(nodo, Ventas.ImpuestoTotal)),
                                           .ISRRetenido = CDbl(EstructuraArtículos.GetColumnaValue(nodo, Ventas.ISRRetenido)),
                                           .IVARetenido = CDbl(EstructuraArtículos.GetColumnaValue(nodo, Ventas.IVARetenido)),
                                           .Total = CDbl(EstructuraArtículos.GetColumnaValue(nodo, Ventas.Total)),
                                       .CostoUnitario = nodo.Tag.Costo / nodo.Tag.Cantidad,
                                           .CostoTotal = .Cantidad * .CostoUnitario
                                       })
                                       ' Adds the same row cost to the document's Costo, so each
                                       ' row's CostoTotal is accumulated here. With rows costing
                                       ' 30 and 12, the document Costo grows by 42.
                                       .Costo += CDbl(EstructuraArtículos.GetColumnaValue(nodo, Ventas.Cantidad)) * nodo.Tag.Costo / nodo.Tag.Cantidad
            Next

        End With

        Return laNota

    End Function
    ''' <summary>
    ''' Builds a credit note by difference for the amount importeSaldo at date fecha, with a single line carrying
    ''' the note's totals.
    ''' </summary>
    Private Function ObtenerDocumentoSaldo(fecha As Date, importeSaldo As Double) As Database.Módulos.Ventas.Documentos.Registro

        ' Starts from the full label amounts, which are used unchanged when importeSaldo is at
        ' least the total.
        Dim subTotal As Double = EtiquetaSubTotal.Value, descuento As Double = EtiquetaDescuento.Value, iva As Double = EtiquetaIVA.Value,
            importe As Double = EtiquetaTotal.Value

        If importeSaldo < importe Then
            ' Scales subtotal, discount and tax by the share of the total being credited. A total
            ' of 1160, subtotal 1000, tax 160 and a balance of 580 give a factor of 0.5, so 500,
            ' 80 and 580.
            Dim fac As Double = importeSaldo / importe

            ' Diferencia.

            subTotal = FormatNumber(subTotal * fac)
            descuento = FormatNumber(descuento * fac)
            iva = FormatNumber(iva * fac)
            importe = importeSaldo

        End If

        Dim laNota As New Database.Módulos.Ventas.Documentos.Registro

        With laNota
            MódulosJALRINIX.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Clonar(.Sucursal)
            .Tipo = TipoNotaDeCréditoPorDiferencia
            .Folio = TextBox3.Text.Entero
            Actual.Clonar(.Cliente)
            .Fecha = fecha
            .FechaDeVencimiento = fecha
            .Estatus = MódulosJALRINIX.Constantes.EstatusActivo
            .SubTotal = FormatNumber(subTotal)
            .Descuento = FormatNumber(descuento)
            .Impuesto = FormatNumber(iva)
            .Total = FormatNumber(importe)
            ' The note carries no outstanding balance and falls due on its own date. It points
            ' back through its reference fields to the folio in TextBox3, with reference type -1.
            .Saldo = 0
            .ReferenciaMódulo = TextBox3.Text.Entero
            .ReferenciaTipo = -1
            .ReferenciaFolio = TextBox3.Text.Entero
            ' Payment method, payment form and usage are fixed CFDIPorDefinir codes, not values
            ' chosen on the form.
            .MétodoDePago.Código = CFDIPorDefinir.MétodoDePago.Diferencias
            .FormaDePago.Código = CFDIPorDefinir.FormaDePago.CréditoMercantil
            .UsoDelCFDI.Código = CFDIPorDefinir.UsoPorDefinir
            .FechaDePago = fecha
            .Caja = ÚltimaCaja

            ' The single line repeats the header amounts with quantity 1, so its unit and line
            ' figures match. The folio number doubles as its description.
            .Renglones.Add(New Database.Módulos.Ventas.Documentos.Renglones.Registro With {
                .Sucursal = laNota.Sucursal.Código,
                .Tipo = laNota.Tipo.Código,
                .Folio = laNota.Folio,
                .Cliente = Actual.Código,
                .Renglón = 1,
                .Cantidad = 1,
                .Unidad = CFDIPorDefinir.Unidad.PorDefinir,
                .Artículo = New Database.Módulos.Inventarios.Artículos.Registro With {.Código = CFDIPorDefinir.Artículo.PorDefinir},
                .Descripción = TextBox3.Text.Entero,
                .SubTotalUnitario = FormatNumber(subTotal),
                .ImpuestoUnitario = FormatNumber(iva),
                .SubTotalTotal = FormatNumber(subTotal),
                .Descuento = FormatNumber(descuento),
                .ImpuestoTotal = FormatNumber(iva),
                .Total = FormatNumber(importe)
            })

        End With

        Return laNota

    End Function

    ''' <summary>
    ''' Builds XML with a DatosDelDocumento node holding the document type. Under it go a customer
    ''' child with code and fiscal name, and an articles child with one Artículo per tree row.
    ''' </summary>
    Private Function ObtenerDatosXML() As FuncionesCore.XML

        Dim elXML = New FuncionesCore.XML
        With elXML

            Dim nodo = New FuncionesCore.XML.Nodo With {.Nombre = "DatosDelDocumento"}
            nodo.Atributos.Add(New FuncionesCore.XML.Atributo With {.Nombre = NombreAtributos.Tipo, .Valor = TipoDeDocumento.Código})
            .Nodos.Add(nodo)

            ' Cliente -> Requerido para la inserción en caso de que se cambie de Venta a Venta por Almacén,
            ' Venta a Crédito o Devolución. (para #2097)

            Dim subNodo = New FuncionesCore.XML.Nodo With {.Nombre = NameOf(Database.Tablas.Clientes)}
            Dim atributo = New FuncionesCore.XML.Atributo With {.Nombre = "Código", .Valor = Actual.Código}
            subNodo.Atributos.Add(atributo)

            atributo = New FuncionesCore.XML.Atributo With {.Nombre = "Negocio", .Valor = Actual.NombreFiscal}
            subNodo.Atributos.Add(atributo)
            nodo.Nodos.Add(subNodo)


            ' Artículos -> #2741

            Dim bRaíz = New FuncionesCore.XML.Nodo With {.Nombre = NameOf(Database.Tablas.Artículos)}

            For Each iNodo As AdvTree.Node In EstructuraArtículos.Nodes

                Dim nRaíz = New FuncionesCore.XML.Nodo With {.Nombre = "Artículo"}

                For Each iColumna As AdvTree.ColumnHeader In EstructuraArtículos.Columns

                    ' Each column header's text serves both as the attribute name and as the key
                    ' for reading that row's cell. Renaming a column therefore changes the XML
                    ' attribute names.
                    atributo = New FuncionesCore.XML.Atributo With {.Nombre = iColumna.Text, .Valor = EstructuraArtículos.GetColumnaValue(iNodo, iColumna.Text)}
                    nRaíz.Atributos.Add(atributo)

                Next

                bRaíz.Nodos.Add(nRaíz)

            Next

            nodo.Nodos.Add(bRaíz)

        End With

        Return elXML

    End Function

End Class

End Namespace
