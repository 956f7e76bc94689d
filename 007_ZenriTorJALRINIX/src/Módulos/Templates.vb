Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Enumeraciones
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Funciones.Evaluaciones
Imports ZenriTor.Core.Funciones.Internet
Imports ZenriTor.Core.Funciones.Numéricas
Imports ZenriTor.Core.Funciones.WhatsApp
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Bancos
Imports ZenriTor.JALRINIX.Database.Módulos.Cooperativas
Imports ZenriTor.JALRINIX.Database.Módulos.Comunes
Imports ZenriTor.JALRINIX.Database.Módulos.Compras
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas
Imports Stimulsoft

Namespace Módulos

    ''' <summary>
    ''' Groups the template helpers. GetVariables and GetWhatsAppVariables describe the placeholders
    ''' a template editor can offer. Replace and ReplaceForImpresiónDirecta fill those placeholders
    ''' from a business object, and ReplaceText does the in-place substitution for both. The two
    ''' Enviar functions load a stored template, fill it through Replace and deliver it by email or
    ''' WhatsApp. Company and branch values are read from the shared
    ''' VariablesGlobales.EstructuraGlobal state, so that state must be loaded before any
    ''' substitution runs.
    ''' </summary>
    Public Module Templates

        ''' <summary>
        ''' Builds the list of placeholder descriptors (field, label, description, sample) for an
        ''' HTML template of the given kind. Each descriptor listed for a kind has a matching
        ''' substitution in the same kind's branch of Replace, so adding a placeholder here without
        ''' adding it there leaves it untouched in the final text.
        ''' </summary>
        Public Function GetVariables(Plantilla As Enumeraciones.TipoPlantillasEnum) As List(Of ZenriTor.Core.Forms.Funciones.HtmlTemplate.Variable)
            ' The list starts empty and is returned as is for any kind not handled below, so
            ' callers get an empty list rather than Nothing.
            Dim _Valor As New List(Of Core.Forms.Funciones.HtmlTemplate.Variable)

            Select Case Plantilla
                Case Enumeraciones.TipoPlantillasEnum.AlGenerarPago, Enumeraciones.TipoPlantillasEnum.AlGenerarCobro
                    With _Valor
                        .Add(New ZenriTor.Core.Forms.Funciones.HtmlTemplate.Variable With {.Campo = Constantes.EmpresaRazonSocial, .Texto = Constantes.EmpresaRazonSocialTexto, .Descripción = Constantes.EmpresaRazonSocialDescripción, .Ejemplo = Constantes.EmpresaRazonSocialEjemplo})
                        .Add(New ZenriTor.Core.Forms.Funciones.HtmlTemplate.Variable With {.Campo = Constantes.EmpresaNombreComercial, .Texto = Constantes.EmpresaNombreComercialTexto, .Descripción = Constantes.EmpresaNombreComercialDescripción, .Ejemplo = Constantes.EmpresaNombreComercialEjemplo})
                        .Add(New ZenriTor.Core.Forms.Funciones.HtmlTemplate.Variable With {.Campo = Constantes.DocumentoNo, .Texto = Constantes.DocumentoNoTexto, .Descripción = Constantes.DocumentoNoDescripción, .Ejemplo = Constantes.DocumentoNoEjemplo})
                        ' The date sample is computed from Now with FormatoFecha2 on every call,
                        ' so the editor always shows the current date. It is not a fixed constant
                        ' like the other samples.
                        .Add(New ZenriTor.Core.Forms.Funciones.HtmlTemplate.Variable With {.Campo = Constantes.DocumentoFecha, .Texto = Constantes.DocumentoFechaTexto, .Descripción = Constantes.DocumentoFechaDescripción, .Ejemplo = Format(Now, Constantes.FormatoFecha2)})
                        .Add(New ZenriTor.Core.Forms.Funciones.HtmlTemplate.Variable With {.Campo = Constantes.DocumentoBeneficiario, .Texto = Constantes.DocumentoBeneficiarioTexto, .Descripción = Constantes.DocumentoBeneficiarioDescripción, .Ejemplo = Constantes.DocumentoBeneficiarioEjemplo})
                        ' The amount sample goes through FormatNumber, the same function Replace
                        ' uses for real amounts, so the sample shows the grouping and decimals of
                        ' the current regional settings.
                        .Add(New ZenriTor.Core.Forms.Funciones.HtmlTemplate.Variable With {.Campo = Constantes.DocumentoImporte, .Texto = Constantes.DocumentoImporteTexto, .Descripción = Constantes.DocumentoImporteDescripción, .Ejemplo = FormatNumber(Constantes.DocumentoImporteEjemplo)})
                        ' The amount-in-words sample always spells out a fixed 1000 in the local
                        ' currency. It uses the same style flag and ToUpper call as Replace, so
                        ' the preview matches what a real document produces.
                        .Add(New ZenriTor.Core.Forms.Funciones.HtmlTemplate.Variable With {.Campo = Constantes.DocumentoImporteEnLetra, .Texto = Constantes.DocumentoImporteEnLetraTexto, .Descripción = Constantes.DocumentoImporteEnLetraDescripción, .Ejemplo = GetImporteEnLetra(1000, Constantes.MonedaLocal.Singular, Constantes.MonedaLocal.Plural, EstilosImporteEnum.MonedaAbreviatura_100_Deseleccionado).ToUpper})
                        .Add(New ZenriTor.Core.Forms.Funciones.HtmlTemplate.Variable With {.Campo = Constantes.DocumentoConcepto, .Texto = Constantes.DocumentoConceptoTexto, .Descripción = Constantes.DocumentoConceptoDescripción, .Ejemplo = Constantes.DocumentoConceptoEjemplo})
                    End With
                ' The CFDI kind offers branch and customer placeholders instead of the beneficiary
                ' and concept used by payments and collections. This mirrors the fields Replace
                ' takes from a sales document.
                Case Enumeraciones.TipoPlantillasEnum.AlGenerarCFDI
                    With _Valor
                        .Add(New ZenriTor.Core.Forms.Funciones.HtmlTemplate.Variable With {.Campo = Constantes.EmpresaRazonSocial, .Texto = Constantes.EmpresaRazonSocialTexto, .Descripción = Constantes.EmpresaRazonSocialDescripción, .Ejemplo = Constantes.EmpresaRazonSocialEjemplo})
                        .Add(New ZenriTor.Core.Forms.Funciones.HtmlTemplate.Variable With {.Campo = Constantes.EmpresaNombreComercial, .Texto = Constantes.EmpresaNombreComercialTexto, .Descripción = Constantes.EmpresaNombreComercialDescripción, .Ejemplo = Constantes.EmpresaNombreComercialEjemplo})
                        .Add(New ZenriTor.Core.Forms.Funciones.HtmlTemplate.Variable With {.Campo = Constantes.DocumentoSucursal, .Texto = Constantes.DocumentoSucursalTexto, .Descripción = Constantes.DocumentoSucursalDescripción, .Ejemplo = Constantes.DocumentoSucursalEjemplo})
                        .Add(New ZenriTor.Core.Forms.Funciones.HtmlTemplate.Variable With {.Campo = Constantes.DocumentoNo, .Texto = Constantes.DocumentoNoTexto, .Descripción = Constantes.DocumentoNoDescripción, .Ejemplo = Constantes.DocumentoNoEjemplo})
                        .Add(New ZenriTor.Core.Forms.Funciones.HtmlTemplate.Variable With {.Campo = Constantes.DocumentoFecha, .Texto = Constantes.DocumentoFechaTexto, .Descripción = Constantes.DocumentoFechaDescripción, .Ejemplo = Format(Now, Constantes.FormatoFecha2)})
                        .Add(New ZenriTor.Core.Forms.Funciones.HtmlTemplate.Variable With {.Campo = Constantes.DocumentoImporte, .Texto = Constantes.DocumentoImporteTexto, .Descripción = Constantes.DocumentoImporteDescripción, .Ejemplo = FormatNumber(Constantes.DocumentoImporteEjemplo)})
                        .Add(New ZenriTor.Core.Forms.Funciones.HtmlTemplate.Variable With {.Campo = Constantes.DocumentoImporteEnLetra, .Texto = Constantes.DocumentoImporteEnLetraTexto, .Descripción = Constantes.DocumentoImporteEnLetraDescripción, .Ejemplo = GetImporteEnLetra(1000, Constantes.MonedaLocal.Singular, Constantes.MonedaLocal.Plural, EstilosImporteEnum.MonedaAbreviatura_100_Deseleccionado).ToUpper})
                        .Add(New ZenriTor.Core.Forms.Funciones.HtmlTemplate.Variable With {.Campo = Constantes.DocumentoClienteRazonSocial, .Texto = Constantes.DocumentoClienteRazonSocialTexto, .Descripción = Constantes.DocumentoClienteRazonSocialDescripción, .Ejemplo = Constantes.DocumentoClienteRazonSocialEjemplo})
                        .Add(New ZenriTor.Core.Forms.Funciones.HtmlTemplate.Variable With {.Campo = Constantes.DocumentoClienteNombreComercial, .Texto = Constantes.DocumentoClienteNombreComercialTexto, .Descripción = Constantes.DocumentoClienteNombreComercialDescripción, .Ejemplo = Constantes.DocumentoClienteNombreComercialEjemplo})
                        .Add(New ZenriTor.Core.Forms.Funciones.HtmlTemplate.Variable With {.Campo = Constantes.DocumentoSucursalNombre, .Texto = Constantes.DocumentoSucursalNombreTexto, .Descripción = Constantes.DocumentoSucursalNombreDescripción, .Ejemplo = Constantes.DocumentoSucursalNombreEjemplo})
                    End With
                ' Unhandled kinds add nothing, which gives an empty descriptor list.
                Case Else
            End Select

            Return _Valor
        End Function

        ''' <summary>
        ''' Builds the placeholder descriptors offered when editing a WhatsApp template. It uses the
        ''' WhatsAppTemplate descriptor type instead of the HtmlTemplate one, with the same field,
        ''' label, description and sample shape.
        ''' </summary>
        Public Function GetWhatsAppVariables(Plantilla As Enumeraciones.TipoPlantillasEnum) As List(Of ZenriTor.Core.Forms.Funciones.WhatsAppTemplate.Variable)
            Dim _Valor As New List(Of Core.Forms.Funciones.WhatsAppTemplate.Variable)

            Select Case Plantilla
                ' This case matches the enum's zero value. It offers only company names, customer
                ' names and the branch name, none of which depend on document totals or dates.
                Case 0
                    With _Valor
                        .Add(New ZenriTor.Core.Forms.Funciones.WhatsAppTemplate.Variable With {.Campo = Constantes.EmpresaRazonSocial, .Texto = Constantes.EmpresaRazonSocialTexto, .Descripción = Constantes.EmpresaRazonSocialDescripción, .Ejemplo = Constantes.EmpresaRazonSocialEjemplo})
                        .Add(New ZenriTor.Core.Forms.Funciones.WhatsAppTemplate.Variable With {.Campo = Constantes.EmpresaNombreComercial, .Texto = Constantes.EmpresaNombreComercialTexto, .Descripción = Constantes.EmpresaNombreComercialDescripción, .Ejemplo = Constantes.EmpresaNombreComercialEjemplo})
                        .Add(New ZenriTor.Core.Forms.Funciones.WhatsAppTemplate.Variable With {.Campo = Constantes.DocumentoClienteRazonSocial, .Texto = Constantes.DocumentoClienteRazonSocialTexto, .Descripción = Constantes.DocumentoClienteRazonSocialDescripción, .Ejemplo = Constantes.DocumentoClienteRazonSocialEjemplo})
                        .Add(New ZenriTor.Core.Forms.Funciones.WhatsAppTemplate.Variable With {.Campo = Constantes.DocumentoClienteNombreComercial, .Texto = Constantes.DocumentoClienteNombreComercialTexto, .Descripción = Constantes.DocumentoClienteNombreComercialDescripción, .Ejemplo = Constantes.DocumentoClienteNombreComercialEjemplo})
                        .Add(New ZenriTor.Core.Forms.Funciones.WhatsAppTemplate.Variable With {.Campo = Constantes.DocumentoSucursalNombre, .Texto = Constantes.DocumentoSucursalNombreTexto, .Descripción = Constantes.DocumentoSucursalNombreDescripción, .Ejemplo = Constantes.DocumentoSucursalNombreEjemplo})
                    End With
                ' The point-of-sale ticket kind offers the same set as the CFDI kind in
                ' GetVariables. Replace additionally expands TabletaVariables into item lines for
                ' this kind.
                Case Enumeraciones.TipoPlantillasEnum.AlGenerarTicketPVTA
                    With _Valor
                        .Add(New ZenriTor.Core.Forms.Funciones.WhatsAppTemplate.Variable With {.Campo = Constantes.EmpresaRazonSocial, .Texto = Constantes.EmpresaRazonSocialTexto, .Descripción = Constantes.EmpresaRazonSocialDescripción, .Ejemplo = Constantes.EmpresaRazonSocialEjemplo})
                        .Add(New ZenriTor.Core.Forms.Funciones.WhatsAppTemplate.Variable With {.Campo = Constantes.EmpresaNombreComercial, .Texto = Constantes.EmpresaNombreComercialTexto,
                                                                                              .Descripción = Constantes.EmpresaNombreComercialDescripción, .Ejemplo = Constantes.EmpresaNombreComercialEjemplo})
                        .Add(New ZenriTor.Core.Forms.Funciones.WhatsAppTemplate.Variable With {.Campo = Constantes.DocumentoSucursal, .Texto = Constantes.DocumentoSucursalTexto,
                                                                                              .Descripción = Constantes.DocumentoSucursalDescripción, .Ejemplo = Constantes.DocumentoSucursalEjemplo})
                        .Add(New ZenriTor.Core.Forms.Funciones.WhatsAppTemplate.Variable With {.Campo = Constantes.DocumentoNo, .Texto = Constantes.DocumentoNoTexto,
                                                                                              .Descripción = Constantes.DocumentoNoDescripción, .Ejemplo = Constantes.DocumentoNoEjemplo})
                        .Add(New ZenriTor.Core.Forms.Funciones.WhatsAppTemplate.Variable With {.Campo = Constantes.DocumentoFecha, .Texto = Constantes.DocumentoFechaTexto,
                                                                                              .Descripción = Constantes.DocumentoFechaDescripción, .Ejemplo = Format(Now, Constantes.FormatoFecha2)})
                        .Add(New ZenriTor.Core.Forms.Funciones.WhatsAppTemplate.Variable With {.Campo = Constantes.DocumentoImporte, .Texto = Constantes.DocumentoImporteTexto,
                                                                                              .Descripción = Constantes.DocumentoImporteDescripción, .Ejemplo = FormatNumber(Constantes.DocumentoImporteEjemplo)})
                        .Add(New ZenriTor.Core.Forms.Funciones.WhatsAppTemplate.Variable With {.Campo = Constantes.DocumentoImporteEnLetra, .Texto = Constantes.DocumentoImporteEnLetraTexto,
                                                                                              .Descripción = Constantes.DocumentoImporteEnLetraDescripción, .Ejemplo = GetImporteEnLetra(1000, Constantes.MonedaLocal.Singular, Constantes.MonedaLocal.Plural, EstilosImporteEnum.MonedaAbreviatura_100_Deseleccionado).ToUpper})
                        .Add(New ZenriTor.Core.Forms.Funciones.WhatsAppTemplate.Variable With {.Campo = Constantes.DocumentoClienteRazonSocial, .Texto = Constantes.DocumentoClienteRazonSocialTexto,
                                                                                              .Descripción = Constantes.DocumentoClienteRazonSocialDescripción, .Ejemplo = Constantes.DocumentoClienteRazonSocialEjemplo})
                        .Add(New ZenriTor.Core.Forms.Funciones.WhatsAppTemplate.Variable With {.Campo = Constantes.DocumentoClienteNombreComercial, .Texto = Constantes.DocumentoClienteNombreComercialTexto,
                                                                                              .Descripción = Constantes.DocumentoClienteNombreComercialDescripción, .Ejemplo = Constantes.DocumentoClienteNombreComercialEjemplo})
                        .Add(New ZenriTor.Core.Forms.Funciones.WhatsAppTemplate.Variable With {.Campo = Constantes.DocumentoSucursalNombre, .Texto = Constantes.DocumentoSucursalNombreTexto,
                                                                                              .Descripción = Constantes.DocumentoSucursalNombreDescripción, .Ejemplo = Constantes.DocumentoSucursalNombreEjemplo})
                    End With
                ' Any other kind yields an empty list.
                Case Else
            End Select

            Return _Valor
        End Function

        ''' <summary>
        ''' Fills a stored template with values from ObjetoRemplazo, chosen by the template kind,
        ''' and returns the text. It runs in a fixed order: company names, then kind-specific
        ''' placeholders, then formula evaluation by HtmlTemplate.ReplaceFórmulas.
        ''' EnviarCorreoElectrónico and EnviarWhatsApp call it with the stored template's Código as
        ''' the kind.
        ''' </summary>
        Public Function Replace(TextoOriginal As String, Plantilla As Enumeraciones.TipoPlantillasEnum, ObjetoRemplazo As Object) As String
            ' A RichTextBox serves only as a text buffer, because ReplaceText works through its
            ' Find, Select and SelectedText members. It is disposed before the function returns.
            Dim _RichText As New RichTextBox

            _RichText.Text = TextoOriginal

            Dim Ahora = Now

            ' Company names are substituted for every template kind, including kinds with no
            ' branch below. A template of an unknown kind still gets its company header filled.
            ReplaceText(_RichText, Constantes.EmpresaRazonSocial, VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.NombreFiscal)
            ReplaceText(_RichText, Constantes.EmpresaNombreComercial, VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.NombreComercial)

            Select Case Plantilla
                Case Enumeraciones.TipoPlantillasEnum.AlGenerarPago, Enumeraciones.TipoPlantillasEnum.AlGenerarCobro
                    ' DirectCast throws InvalidCastException when the object is not a bank
                    ' document. The caller must pair these kinds with a
                    ' Bancos.Documentos.Registro.
                    Dim _Documento = DirectCast(ObjetoRemplazo, Bancos.Documentos.Registro)

                    ' Folio and Fecha are passed where ReplaceText expects strings, so they are
                    ' converted implicitly before the search and replace.
                    ReplaceText(_RichText, Constantes.DocumentoNo, _Documento.Folio)
                    ReplaceText(_RichText, Constantes.DocumentoFecha, _Documento.Fecha)
                    ReplaceText(_RichText, Constantes.DocumentoBeneficiario, _Documento.Beneficiario)
                    ' The same Importe feeds both the numeric placeholder and the uppercase
                    ' amount-in-words placeholder, so the two always describe the same figure.
                    ReplaceText(_RichText, Constantes.DocumentoImporte, FormatNumber(_Documento.Importe))
                    ReplaceText(_RichText, Constantes.DocumentoImporteEnLetra, GetImporteEnLetra(_Documento.Importe, Constantes.MonedaLocal.Singular, Constantes.MonedaLocal.Plural, EstilosImporteEnum.MonedaAbreviatura_100_Deseleccionado).ToUpper)
                    ReplaceText(_RichText, Constantes.DocumentoConcepto, _Documento.Concepto)
                    ' Clearing the local variable only drops this reference. The document object
                    ' belongs to the caller and is not altered.
                    _Documento = Nothing
                Case Enumeraciones.TipoPlantillasEnum.AlGenerarCFDI
                    ' This branch expects a Ventas.Documentos.Registro. Any other object makes the
                    ' cast throw.
                    Dim _Documento = DirectCast(ObjetoRemplazo, Ventas.Documentos.Registro)

                    ' The branch code fills DocumentoSucursal, while its name fills the separate
                    ' DocumentoSucursalNombre placeholder further down.
                    ReplaceText(_RichText, Constantes.DocumentoSucursal, _Documento.Sucursal.Código)
                    ReplaceText(_RichText, Constantes.DocumentoNo, _Documento.Folio)
                    ' Fecha is a Date here (ReplaceForImpresiónDirecta calls ToShortDateString on
                    ' the same property). The implicit conversion therefore uses the current
                    ' culture's default date text, not FormatoFecha2 as in the editor sample.
                    ReplaceText(_RichText, Constantes.DocumentoFecha, _Documento.Fecha)
                    ' The amount for a sales document is its Total. The same Total feeds the
                    ' spelled-out version on the next line.
                    ReplaceText(_RichText, Constantes.DocumentoImporte, FormatNumber(_Documento.Total))
                    ReplaceText(_RichText, Constantes.DocumentoImporteEnLetra, GetImporteEnLetra(_Documento.Total, Constantes.MonedaLocal.Singular, Constantes.MonedaLocal.Plural, EstilosImporteEnum.MonedaAbreviatura_100_Deseleccionado).ToUpper)
                    ReplaceText(_RichText, Constantes.DocumentoClienteRazonSocial, _Documento.Cliente.NombreFiscal)
                    ReplaceText(_RichText, Constantes.DocumentoClienteNombreComercial, _Documento.Cliente.NombreComercial)
                    ReplaceText(_RichText, Constantes.DocumentoSucursalNombre, _Documento.Sucursal.Nombre)
                    _Documento = Nothing
                Case Enumeraciones.TipoPlantillasEnum.AlGenerarTicketPVTA
                    ' This branch expects a point-of-sale ticket. Amounts and the customer come
                    ' from its Remisión, while the branch, folio and date come from the ticket
                    ' itself.
                    Dim _Documento = DirectCast(ObjetoRemplazo, PuntoDeVenta.Documentos.Registro)

                    ReplaceText(_RichText, Constantes.DocumentoSucursal, _Documento.Sucursal.Código)
                    ReplaceText(_RichText, Constantes.DocumentoNo, _Documento.Folio)
                    ReplaceText(_RichText, Constantes.DocumentoFecha, _Documento.Fecha)
                    ' The ticket's total is read from Remisión.Total, so the ticket's own payment
                    ' fields do not affect this amount.
                    ReplaceText(_RichText, Constantes.DocumentoImporte, FormatNumber(_Documento.Remisión.Total))
                    ReplaceText(_RichText, Constantes.DocumentoImporteEnLetra, GetImporteEnLetra(_Documento.Remisión.Total, Constantes.MonedaLocal.Singular, Constantes.MonedaLocal.Plural, EstilosImporteEnum.MonedaAbreviatura_100_Deseleccionado).ToUpper)
                    ReplaceText(_RichText, Constantes.DocumentoClienteRazonSocial, _Documento.Remisión.Cliente.NombreFiscal)
                    ReplaceText(_RichText, Constantes.DocumentoClienteNombreComercial, _Documento.Remisión.Cliente.NombreComercial)
                    ReplaceText(_RichText, Constantes.DocumentoSucursalNombre, _Documento.Sucursal.Nombre)

                    ' The item table is built only when the template contains the TabletaVariables
                    ' placeholder, which avoids walking the lines for templates that do not show
                    ' them.
                    If _RichText.Text.Contains(Constantes.TabletaVariables) Then
                        ' The accumulator starts as Vacio, and comparing against Vacio tells
                        ' whether a line has already been written. This puts a SaltoLinea between
                        ' lines but never before the first one.
                        Dim _Renglones As String = Constantes.Vacio

                        For Each _Renglon In _Documento.Remisión.Renglones
                            If _Renglones <> Constantes.Vacio Then
                                _Renglones += Constantes.SaltoLinea
                            End If
                            ' Each line has the quantity right-aligned in 7 characters, a space,
                            ' and the description left-aligned in 25. For example, a quantity that
                            ' formats to four characters gets three leading spaces. A description
                            ' longer than 25 characters is kept whole, because PadRight never
                            ' truncates.
                            _Renglones += _Renglon.Cantidad.ToString(Constantes.FormatoImporte).PadLeft(7) + " " + _Renglon.Descripción.ToString.PadRight(25)
                        Next

                        ' The whole block of lines replaces the single placeholder. With no lines,
                        ' the placeholder is replaced by the empty accumulator.
                        ReplaceText(_RichText, Constantes.TabletaVariables, _Renglones)
                    End If
                    _Documento = Nothing
                ' Other kinds receive only the company-name substitution done above.
                Case Else
            End Select

            ' Formulas are evaluated only after every placeholder has been replaced, so any
            ' formula that refers to a substituted value sees the final text rather than the
            ' placeholder.
            _RichText.Text = Core.Forms.Funciones.HtmlTemplate.ReplaceFórmulas(_RichText.Text)

            ' The result is taken from the buffer before it is disposed. Reading Text after
            ' Dispose would no longer be possible.
            Replace = _RichText.Text
            _RichText.Dispose()
            _RichText = Nothing
        End Function

        ''' <summary>
        ''' Produces text for direct printing. The optional arguments supply values that are not on
        ''' the object: a date override, fisherman balances, a cash-register name, a ticket name and
        ''' up to ten exchange rates. If the text starts with the formula prefix, it is evaluated as
        ''' arithmetic. Otherwise, placeholders are filled according to the runtime type of
        ''' ObjetoRemplazo.
        ''' </summary>
        Public Function ReplaceForImpresiónDirecta(TextoOriginal As String, ObjetoRemplazo As Object, Optional Fecha As Object = Nothing,
                                                   Optional SaldoPescador As Double = 0.0, Optional SaldoPeriodoPescador As Double = 0.0, Optional Caja As String = "", Optional NombreTicket As String = "",
                                                   Optional TipoDeCambio As Generales.TiposDeCambio.Colección = Nothing) As String
            ' Text that begins with this prefix is treated as a whole arithmetic formula rather
            ' than as a template.
            Const _VariableGlobal = "##="

            If TextoOriginal.StartsWith(_VariableGlobal) Then
                ' Every occurrence of the prefix is removed, and then the last character is
                ' dropped as the formula's closing mark. For example, the prefix followed by X,
                ' the Suma character, Y and one closing character leaves X, Suma, Y. Text with
                ' nothing after the prefix leaves an empty string, so the Substring call throws
                ' before the Try below is reached.
                Dim _Fórmula = TextoOriginal.Replace(_VariableGlobal, Vacio)
                _Fórmula = _Fórmula.Substring(0, _Fórmula.Length - 1)
                Dim _Actual = Vacio
                Dim _Separadores As New List(Of String)
                Dim _Resultado As EvaluadorStruct

                'Identificar las diferentes variables
                For Each _Caracter In _Fórmula
                    ' The formula is split into operand tokens. The four operator characters and
                    ' CorcheteDerecho end the current token and are dropped. Every other
                    ' character, including any left bracket, stays in the token. In the example
                    ' above, the tokens are X and Y.
                    Select Case _Caracter
                        Case Constantes.Suma, Constantes.Resta, Constantes.Multiplicacion, Constantes.Division, Constantes.CorcheteDerecho
                            ' Only a non-empty token is recorded, so two adjacent separators
                            ' produce no empty token.
                            If _Actual <> Vacio Then 'Está cerrando
                                _Separadores.Add(_Actual)
                                _Actual = Vacio
                            End If
                        Case Else
                            _Actual += _Caracter
                    End Select
                Next
                ' The last token has no separator after it, so it is added here after the loop.
                If _Actual <> Vacio Then _Separadores.Add(_Actual)

                'Reemplazar variables por valores
                For Each _Actual In _Separadores
                    ' Each token is resolved by calling this function recursively. Because the
                    ' token no longer starts with the prefix, it goes through the template branch.
                    ' The recursion passes the same object and date, but zero balances, Vacio for
                    ' the register and ticket name, and no exchange rates.
                    Dim _Valor = ReplaceForImpresiónDirecta(_Actual, ObjetoRemplazo, Fecha, 0.0, 0.0, Vacio, Vacio, Nothing)

                    ' CorcheteIzquierdoPorImpresora markers and all spaces are stripped so that
                    ' only the bare formatted value goes back into the formula.
                    _Valor = _Valor.Replace(Constantes.CorcheteIzquierdoPorImpresora, Vacio).Replace(" ", Vacio)
                    ' String.Replace substitutes the resolved value at every place the token text
                    ' appears in the formula, not only at its first position.
                    _Fórmula = _Fórmula.Replace(_Actual, _Valor)
                Next

                Try
                    ' Evaluar receives the formula with all operands replaced by numbers. A
                    ' failure flag and an exception both produce the same "Error de Cálculo" text,
                    ' so the printout shows that text instead of a number and nothing is thrown to
                    ' the caller.
                    _Resultado = Evaluar(_Fórmula, Nothing)

                    If _Resultado.EvaluaciónCorrecta Then
                        ' A successful result is formatted with FormatNumber, the same way as
                        ' every other printed amount.
                        ReplaceForImpresiónDirecta = FormatNumber(_Resultado.Resultado)
                    Else
                        ReplaceForImpresiónDirecta = "Error de Cálculo"
                    End If
                Catch ex As Exception
                    ReplaceForImpresiónDirecta = "Error de Cálculo"
                End Try
            Else
                Dim _RichText As RichTextBox
                Dim Ahora As Date

                ' A new buffer is created for each call, including each recursive call made from
                ' the formula branch.
                _RichText = New RichTextBox
                _RichText.Text = TextoOriginal

                ' Date and time placeholders default to the current moment. A non-Nothing Fecha
                ' overrides this through CDate, which throws if the value cannot be converted to a
                ' date.
                Ahora = Now
                If Fecha IsNot Nothing Then
                    Ahora = CDate(Fecha)
                End If

                ' Company and working-branch placeholders are filled from the global state before
                ' the type-specific blocks. This happens even when ObjetoRemplazo is Nothing or
                ' matches no type below.
                ReplaceText(_RichText, Constantes.EmpresaRazonSocial, VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.NombreFiscal)
                ReplaceText(_RichText, Constantes.EmpresaNombreComercial, VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.NombreComercial)
                ReplaceText(_RichText, Constantes.EmpresaDomicilioCalle, VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.Domicilio.Calle)
                ReplaceText(_RichText, Constantes.EmpresaDomicilioCiudad, VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.Domicilio.Ciudad)
                ReplaceText(_RichText, Constantes.EmpresaDomicilioColonia, VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.Domicilio.Colonia)
                ReplaceText(_RichText, Constantes.EmpresaDomicilioCodigoPostal, VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.Domicilio.CódigoPostal)
                ReplaceText(_RichText, Constantes.EmpresaDomicilioEstado, VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.Domicilio.Estado)
                ReplaceText(_RichText, Constantes.EmpresaDomicilioMunicipio, VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.Domicilio.Municipio)
                ReplaceText(_RichText, Constantes.EmpresaDomicilioNumeroExterior, VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.Domicilio.NúmeroExterior)
                ReplaceText(_RichText, Constantes.EmpresaDomicilioNumeroInterior, VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.Domicilio.NúmeroInterior)
                ReplaceText(_RichText, Constantes.EmpresaDomicilioPais, VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.Domicilio.País)
                ReplaceText(_RichText, Constantes.EmpresaPaginaWeb, VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.PáginaWeb)
                ReplaceText(_RichText, Constantes.EmpresaRFC, VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.RFC)
                ReplaceText(_RichText, Constantes.EmpresaRegimenFiscal, VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.RégimenFiscal.Código)
                ReplaceText(_RichText, Constantes.EmpresaRegimenFiscalNombre, VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.RégimenFiscal.Nombre)
                ReplaceText(_RichText, Constantes.EmpresaTelefono1, VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.Teléfono1)
                ReplaceText(_RichText, Constantes.EmpresaTelefono2, VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.Teléfono2)
                ' DocumentoSucursalNombre is filled here from the working branch. Later code never
                ' sets it again, because this placeholder is gone by then.
                ReplaceText(_RichText, Constantes.DocumentoSucursalNombre, VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Nombre)
                ReplaceText(_RichText, Constantes.SucursalDomicilioCalle, VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Domicilio.Calle)
                ReplaceText(_RichText, Constantes.SucursalDomicilioCiudad, VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Domicilio.Ciudad)
                ReplaceText(_RichText, Constantes.SucursalDomicilioColonia, VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Domicilio.Colonia)
                ReplaceText(_RichText, Constantes.SucursalDomicilioCodigoPostal, VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Domicilio.CódigoPostal)
                ReplaceText(_RichText, Constantes.SucursalDomicilioEstado, VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Domicilio.Estado)
                ReplaceText(_RichText, Constantes.SucursalDomicilioMunicipio, VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Domicilio.Municipio)
                ReplaceText(_RichText, Constantes.SucursalDomicilioNumeroExterior, VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Domicilio.NúmeroExterior)
                ReplaceText(_RichText, Constantes.SucursalDomicilioNumeroInterior, VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Domicilio.NúmeroInterior)
                ReplaceText(_RichText, Constantes.SucursalDomicilioPais, VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Domicilio.País)
                ReplaceText(_RichText, Constantes.SucursalTelefono1, VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Teléfono1)
                ReplaceText(_RichText, Constantes.SucursalTelefono2, VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Teléfono2)
                ' Fecha and Hora use the short date and time formats of the current culture for
                ' Ahora. The per-document DocumentoFecha and DocumentoHora placeholders are filled
                ' separately from the document's own date.
                ReplaceText(_RichText, Constantes.Fecha, Ahora.ToShortDateString)
                ReplaceText(_RichText, Constantes.Hora, Ahora.ToShortTimeString)
                ' NombreTicket defaults to an empty string, so a template that uses this
                ' placeholder prints nothing there unless the caller passes a name.
                ReplaceText(_RichText, Constantes.DocumentoNombreTicket, NombreTicket)

                ' Type checks are tried in order and only the first match runs. An object of a
                ' type not listed leaves the document placeholders in the output unchanged.
                If TypeOf ObjetoRemplazo Is Ventas.Documentos.Registro Then
                    Dim _Documento = DirectCast(ObjetoRemplazo, Ventas.Documentos.Registro)

                    ReplaceText(_RichText, Constantes.DocumentoFecha, _Documento.Fecha.ToShortDateString)
                    ReplaceText(_RichText, Constantes.DocumentoHora, _Documento.Fecha.ToShortTimeString)
                    ReplaceText(_RichText, Constantes.DocumentoClienteRazonSocial, _Documento.Cliente.NombreFiscal)
                    ReplaceText(_RichText, Constantes.DocumentoClienteNombreComercial, _Documento.Cliente.NombreComercial)
                    ReplaceText(_RichText, Constantes.DocumentoClienteDomicilioCalle, _Documento.Cliente.Domicilio.Calle)
                    ReplaceText(_RichText, Constantes.DocumentoClienteDomicilioCiudad, _Documento.Cliente.Domicilio.Ciudad)
                    ReplaceText(_RichText, Constantes.DocumentoClienteCxcDomicilioColonia, _Documento.Cliente.Domicilio.Colonia)
                    ReplaceText(_RichText, Constantes.DocumentoClienteDomicilioCodigoPostal, _Documento.Cliente.Domicilio.CódigoPostal)
                    ReplaceText(_RichText, Constantes.DocumentoClienteDomicilioEstado, _Documento.Cliente.Domicilio.Estado)
                    ReplaceText(_RichText, Constantes.DocumentoClienteDomicilioMunicipio, _Documento.Cliente.Domicilio.Municipio)
                    ReplaceText(_RichText, Constantes.DocumentoClienteDomicilioNumeroExterior, _Documento.Cliente.Domicilio.NúmeroExterior)
                    ReplaceText(_RichText, Constantes.DocumentoClienteDomicilioNumeroInterior, _Documento.Cliente.Domicilio.NúmeroInterior)
                    ReplaceText(_RichText, Constantes.DocumentoClienteDomicilioPais, _Documento.Cliente.Domicilio.País)
                    ReplaceText(_RichText, Constantes.DocumentoClienteTelefono1, _Documento.Cliente.Teléfono1)
                    ReplaceText(_RichText, Constantes.DocumentoClienteTelefono2, _Documento.Cliente.Teléfono2)
                    ' Vendedor can be Nothing. In that case the agent placeholder is replaced with
                    ' Vacio so the placeholder text itself is not printed.
                    If _Documento.Vendedor IsNot Nothing Then
                        ReplaceText(_RichText, Constantes.DocumentoAgente, _Documento.Vendedor.Nombre)
                    Else
                        ReplaceText(_RichText, Constantes.DocumentoAgente, Vacio)
                    End If
                    ' The document folio, totals and payment amounts below all pass through
                    ' FormatNumber, except the folio, which is printed as stored.
                    ReplaceText(_RichText, Constantes.DocumentoNo, _Documento.Folio)
                    ReplaceText(_RichText, Constantes.DocumentoSubTotal, FormatNumber(_Documento.SubTotal))
                    ReplaceText(_RichText, Constantes.DocumentoDescuento, FormatNumber(_Documento.Descuento))
                    ReplaceText(_RichText, Constantes.DocumentoImpuesto, FormatNumber(_Documento.Impuesto))
                    ReplaceText(_RichText, Constantes.DocumentoISRRetenido, FormatNumber(_Documento.ISRRetenido))
                    ReplaceText(_RichText, Constantes.DocumentoIVARetenido, FormatNumber(_Documento.IVARetenido))
                    ReplaceText(_RichText, Constantes.DocumentoTotal, FormatNumber(_Documento.Total))
                    ' Up to ten conversion placeholders are built from DocumentoTotalConversión,
                    ' the number 1 to 10 formatted with FormatoImporte0, and
                    ' DocumentoTotalConversiónCierre. Placeholder N shows Total divided by the
                    ' rate at index N-1. For example, a Total of 1000 with a first rate of 20
                    ' prints 50 for placeholder 1. A supplied collection must therefore hold at
                    ' least ten rates.
                    If TipoDeCambio IsNot Nothing Then
                        For Paridad = 1 To 10
                            ReplaceText(_RichText, Constantes.DocumentoTotalConversión + Format(Paridad, Constantes.FormatoImporte0) + Constantes.DocumentoTotalConversiónCierre, FormatNumber(_Documento.Total / TipoDeCambio(Paridad - 1).TipoDeCambio))
                        Next
                    Else
                        ' Without exchange rates, all ten conversion placeholders print the
                        ' unconverted Total.
                        For Paridad = 1 To 10
                            ReplaceText(_RichText, Constantes.DocumentoTotalConversión + Format(Paridad, Constantes.FormatoImporte0) + Constantes.DocumentoTotalConversiónCierre, FormatNumber(_Documento.Total))
                        Next
                    End If
                    ReplaceText(_RichText, Constantes.DocumentoSaldo, FormatNumber(_Documento.Saldo))
                    ReplaceText(_RichText, Constantes.DocumentoPagoEnEfectivo, FormatNumber(_Documento.PagoEfectivo))
                    ReplaceText(_RichText, Constantes.DocumentoPagoConTarjeta, FormatNumber(_Documento.PagoTarjeta))
                    ReplaceText(_RichText, Constantes.DocumentoPagoConDebito, FormatNumber(_Documento.PagoDébito))
                    ReplaceText(_RichText, Constantes.DocumentoPagoConTransferencia, FormatNumber(_Documento.PagoTransferencia))
                    'Mónedero
                    If _RichText.Text.Contains(Constantes.DocumentoMoneroCliente) Then
                        ' The customer's stored-value balance is queried only when the template
                        ' contains the placeholder, so templates without it cost no database round
                        ' trip. The filter is CampoCodigoCliente, the customer code and SqlCierre.
                        ' The first returned row's CampoSaldo is used, and no row leaves the
                        ' balance at 0.
                        Dim _Saldo As Double = 0.0
                        Dim _Cliente As New Parámetros With {.Where = Constantes.CampoCodigoCliente + _Documento.Cliente.Código + Constantes.SqlCierre}
                        Dim _Dt As DataTable = Funciones.EjecutarConsulta(VariablesGlobales.EstructuraGlobal.MySqlConexión, Clientes.Registro.GetSentenciaSelectForFindRecord(Constantes.MonederoPropiedades, _Cliente, False))

                        If _Dt.Rows.Count > 0 Then
                            _Saldo = _Dt.Rows(0).Item(Constantes.CampoSaldo)
                        End If
                        ReplaceText(_RichText, Constantes.DocumentoMoneroCliente, FormatNumber(_Saldo))
                    End If
                    _Documento = Nothing
                ElseIf TypeOf ObjetoRemplazo Is Compras.Documentos.Registro Then
                    ' Purchase documents fill supplier names instead of customer fields, and they
                    ' have no discount, withholding or payment placeholders.
                    Dim _Documento = DirectCast(ObjetoRemplazo, Compras.Documentos.Registro)

                    ReplaceText(_RichText, Constantes.DocumentoFecha, _Documento.Fecha.ToShortDateString)
                    ReplaceText(_RichText, Constantes.DocumentoHora, _Documento.Fecha.ToShortTimeString)
                    ReplaceText(_RichText, Constantes.DocumentoProveedorRazonSocial, _Documento.Proveedor.NombreFiscal)
                    ReplaceText(_RichText, Constantes.DocumentoProveedorNombreComercial, _Documento.Proveedor.NombreComercial)
                    ReplaceText(_RichText, Constantes.DocumentoNo, _Documento.Folio)
                    ReplaceText(_RichText, Constantes.DocumentoSubTotal, FormatNumber(_Documento.SubTotal))
                    ReplaceText(_RichText, Constantes.DocumentoImpuesto, FormatNumber(_Documento.Impuesto))
                    ReplaceText(_RichText, Constantes.DocumentoTotal, FormatNumber(_Documento.Total))
                    ' The currency conversion follows the same ten-placeholder rule as for sales,
                    ' using the purchase Total.
                    If TipoDeCambio IsNot Nothing Then
                        For Paridad = 1 To 10
                            ReplaceText(_RichText, Constantes.DocumentoTotalConversión + Format(Paridad, Constantes.FormatoImporte0) + Constantes.DocumentoTotalConversiónCierre, FormatNumber(_Documento.Total / TipoDeCambio(Paridad - 1).TipoDeCambio))
                        Next
                    Else
                        For Paridad = 1 To 10
                            ReplaceText(_RichText, Constantes.DocumentoTotalConversión + Format(Paridad, Constantes.FormatoImporte0) + Constantes.DocumentoTotalConversiónCierre, FormatNumber(_Documento.Total))
                        Next
                    End If
                    ReplaceText(_RichText, Constantes.DocumentoSaldo, FormatNumber(_Documento.Saldo))
                    'Saldo de Proveedor
                    If _RichText.Text.Contains(Constantes.DocumentoSaldoProveedor) Then
                        ' The supplier balance follows the same pattern as the customer
                        ' stored-value balance. It is queried only when the placeholder is
                        ' present, taken from the first row's CampoSaldo, and defaults to 0 when
                        ' no row matches.
                        Dim _Saldo As Double = 0.0
                        Dim _Proveedor As New Parámetros With {.Where = Constantes.CampoCodigoProveedor + _Documento.Proveedor.Código + Constantes.SqlCierre}
                        Dim _Dt As DataTable = Funciones.EjecutarConsulta(VariablesGlobales.EstructuraGlobal.MySqlConexión, Proveedores.Registro.GetSentenciaSelectForFindRecord(Constantes.ProveedorPropiedades, _Proveedor))

                        If _Dt.Rows.Count > 0 Then
                            _Saldo = _Dt.Rows(0).Item(Constantes.CampoSaldo)
                        End If
                        ReplaceText(_RichText, Constantes.DocumentoSaldoProveedor, FormatNumber(_Saldo))
                    End If
                    _Documento = Nothing
                ElseIf TypeOf ObjetoRemplazo Is PuntoDeVenta.Efectivo.Registro Then
                    ' A single cash movement fills its own Efectivo placeholders along with the
                    ' company and branch data already substituted.
                    Dim _Efectivo = DirectCast(ObjetoRemplazo, PuntoDeVenta.Efectivo.Registro)

                    ' Tipo is passed through FormatNumber, so the movement type prints in the same
                    ' numeric format as amounts.
                    ReplaceText(_RichText, Constantes.EfectivoTipo, FormatNumber(_Efectivo.Tipo))
                    ReplaceText(_RichText, Constantes.EfectivoFecha, _Efectivo.Fecha.ToShortDateString)
                    ReplaceText(_RichText, Constantes.EfectivoHora, _Efectivo.Fecha.ToShortTimeString)
                    ReplaceText(_RichText, Constantes.EfectivoCaja, _Efectivo.Caja)
                    ReplaceText(_RichText, Constantes.EfectivoTotal, FormatNumber(_Efectivo.Total))
                    ReplaceText(_RichText, Constantes.EfectivoComentario, _Efectivo.Comentario)
                    _Efectivo = Nothing
                ElseIf TypeOf ObjetoRemplazo Is Ventas.Aplicaciones.Registro Then
                    Dim _Aplicación = DirectCast(ObjetoRemplazo, Ventas.Aplicaciones.Registro)

                    ReplaceText(_RichText, Constantes.PagoImporte, FormatNumber(_Aplicación.Importe))
                    ' The remaining balance is computed as the previous balance minus the amount
                    ' applied. For example, a previous balance of 1000 and a payment of 300 prints
                    ' 700.
                    ReplaceText(_RichText, Constantes.PagoSaldo, FormatNumber(_Aplicación.SaldoAnterior - _Aplicación.Importe))
                    ReplaceText(_RichText, Constantes.PagoReferenciaTipo, _Aplicación.ReferenciaTipo)
                    ReplaceText(_RichText, Constantes.PagoReferenciaTipoAbreviatura, _Aplicación.ReferenciaTipoAbreviatura)
                    ReplaceText(_RichText, Constantes.PagoReferenciaFolio, _Aplicación.ReferenciaFolio)
                    _Aplicación = Nothing
                ElseIf TypeOf ObjetoRemplazo Is Compras.Aplicaciones.Registro Then
                    ' Purchase applications fill the same payment placeholders as sales
                    ' applications, except the remaining balance, which is not computed here.
                    Dim _Aplicación = DirectCast(ObjetoRemplazo, Compras.Aplicaciones.Registro)

                    ReplaceText(_RichText, Constantes.PagoImporte, FormatNumber(_Aplicación.Importe))
                    ReplaceText(_RichText, Constantes.PagoReferenciaTipo, _Aplicación.ReferenciaTipo)
                    ReplaceText(_RichText, Constantes.PagoReferenciaTipoAbreviatura, _Aplicación.ReferenciaTipoAbreviatura)
                    ReplaceText(_RichText, Constantes.PagoReferenciaFolio, _Aplicación.ReferenciaFolio)
                    _Aplicación = Nothing
                ElseIf TypeOf ObjetoRemplazo Is PuntoDeVenta.Documentos.Registro Then
                    Dim _Documento = DirectCast(ObjetoRemplazo, PuntoDeVenta.Documentos.Registro)

                    ' A ticket fills both its ticket-specific date and time placeholders and the
                    ' general DocumentoFecha and DocumentoHora, all from the ticket's own Fecha.
                    ReplaceText(_RichText, Constantes.DocumentoFechaTicket, _Documento.Fecha.ToShortDateString)
                    ReplaceText(_RichText, Constantes.DocumentoHoraTicket, _Documento.Fecha.ToShortTimeString)
                    ' A non-empty Caja argument takes priority over the register stored on the
                    ' ticket. The formula branch always passes Vacio, so recursive calls use the
                    ' ticket's own register.
                    ReplaceText(_RichText, Constantes.DocumentoCaja, IIf(Caja = Vacio, _Documento.Caja, Caja))
                    ReplaceText(_RichText, Constantes.DocumentoTipoCodigo, _Documento.Tipo.Código)
                    ReplaceText(_RichText, Constantes.DocumentoTipoNombre, _Documento.Tipo.Nombre)
                    ReplaceText(_RichText, Constantes.DocumentoFecha, _Documento.Fecha.ToShortDateString)
                    ReplaceText(_RichText, Constantes.DocumentoHora, _Documento.Fecha.ToShortTimeString)
                    ReplaceText(_RichText, Constantes.DocumentoClienteRazonSocial, _Documento.Remisión.Cliente.NombreFiscal)
                    ReplaceText(_RichText, Constantes.DocumentoClienteNombreComercial, _Documento.Remisión.Cliente.NombreComercial)
                    ReplaceText(_RichText, Constantes.DocumentoClienteDomicilioCalle, _Documento.Remisión.Cliente.Domicilio.Calle)
                    ReplaceText(_RichText, Constantes.DocumentoClienteDomicilioCiudad, _Documento.Remisión.Cliente.Domicilio.Ciudad)
                    ReplaceText(_RichText, Constantes.DocumentoClienteCxcDomicilioColonia, _Documento.Remisión.Cliente.Domicilio.Colonia)
                    ReplaceText(_RichText, Constantes.DocumentoClienteDomicilioCodigoPostal, _Documento.Remisión.Cliente.Domicilio.CódigoPostal)
                    ReplaceText(_RichText, Constantes.DocumentoClienteDomicilioEstado, _Documento.Remisión.Cliente.Domicilio.Estado)
                    ReplaceText(_RichText, Constantes.DocumentoClienteDomicilioMunicipio, _Documento.Remisión.Cliente.Domicilio.Municipio)
                    ReplaceText(_RichText, Constantes.DocumentoClienteDomicilioNumeroExterior, _Documento.Remisión.Cliente.Domicilio.NúmeroExterior)
                    ReplaceText(_RichText, Constantes.DocumentoClienteDomicilioNumeroInterior, _Documento.Remisión.Cliente.Domicilio.NúmeroInterior)
                    ReplaceText(_RichText, Constantes.DocumentoClienteDomicilioPais, _Documento.Remisión.Cliente.Domicilio.País)
                    ReplaceText(_RichText, Constantes.DocumentoClienteTelefono1, _Documento.Remisión.Cliente.Teléfono1)
                    ReplaceText(_RichText, Constantes.DocumentoClienteTelefono2, _Documento.Remisión.Cliente.Teléfono2)
                    ' The agent comes from the Remisión's Vendedor. If there is none, the
                    ' placeholder is blanked so its text does not appear on the ticket.
                    If _Documento.Remisión.Vendedor IsNot Nothing Then
                        ReplaceText(_RichText, Constantes.DocumentoAgente, _Documento.Remisión.Vendedor.Nombre)
                    Else
                        ReplaceText(_RichText, Constantes.DocumentoAgente, Vacio)
                    End If
                    ' The sale folio and the document number placeholders both receive the
                    ' ticket's Folio.
                    ReplaceText(_RichText, Constantes.DocumentoFolioVenta, _Documento.Folio)
                    ReplaceText(_RichText, Constantes.DocumentoNo, _Documento.Folio)
                    ' Totals, discounts, taxes, withholdings, balance and the DocumentoPago
                    ' amounts come from the underlying Remisión.
                    ReplaceText(_RichText, Constantes.DocumentoSubTotal, FormatNumber(_Documento.Remisión.SubTotal))
                    ReplaceText(_RichText, Constantes.DocumentoDescuento, FormatNumber(_Documento.Remisión.Descuento))
                    ReplaceText(_RichText, Constantes.DocumentoImpuesto, FormatNumber(_Documento.Remisión.Impuesto))
                    ReplaceText(_RichText, Constantes.DocumentoISRRetenido, FormatNumber(_Documento.Remisión.ISRRetenido))
                    ReplaceText(_RichText, Constantes.DocumentoIVARetenido, FormatNumber(_Documento.Remisión.IVARetenido))
                    ReplaceText(_RichText, Constantes.DocumentoTotal, FormatNumber(_Documento.Remisión.Total))
                    If TipoDeCambio IsNot Nothing Then
                        For Paridad = 1 To 10
                            ReplaceText(_RichText, Constantes.DocumentoTotalConversión + Format(Paridad, Constantes.FormatoImporte0) + Constantes.DocumentoTotalConversiónCierre, FormatNumber(_Documento.Remisión.Total / TipoDeCambio(Paridad - 1).TipoDeCambio))
                        Next
                    Else
                        For Paridad = 1 To 10
                            ReplaceText(_RichText, Constantes.DocumentoTotalConversión + Format(Paridad, Constantes.FormatoImporte0) + Constantes.DocumentoTotalConversiónCierre, FormatNumber(_Documento.Remisión.Total))
                        Next
                    End If
                    ReplaceText(_RichText, Constantes.DocumentoSaldo, FormatNumber(_Documento.Remisión.Saldo))
                    ReplaceText(_RichText, Constantes.DocumentoPagoEnEfectivo, FormatNumber(_Documento.Remisión.PagoEfectivo))
                    ReplaceText(_RichText, Constantes.DocumentoPagoConTarjeta, FormatNumber(_Documento.Remisión.PagoTarjeta))
                    ReplaceText(_RichText, Constantes.DocumentoPagoConDebito, FormatNumber(_Documento.Remisión.PagoDébito))
                    ReplaceText(_RichText, Constantes.DocumentoPagoConTransferencia, FormatNumber(_Documento.Remisión.PagoTransferencia))
                    ' The DocumentoCajero placeholders come from the ticket itself, so they can
                    ' differ from the Remisión payment fields above.
                    ReplaceText(_RichText, Constantes.DocumentoCajero, _Documento.Nombre)
                    ReplaceText(_RichText, Constantes.DocumentoCajeroPagoEnEfectivo, FormatNumber(_Documento.PagoEfectivo))
                    ReplaceText(_RichText, Constantes.DocumentoCajeroPagoConTarjeta, FormatNumber(_Documento.PagoTarjeta))
                    ReplaceText(_RichText, Constantes.DocumentoCajeroPagoConDebito, FormatNumber(_Documento.PagoDébito))
                    ReplaceText(_RichText, Constantes.DocumentoCajeroPagoConTransferencia, FormatNumber(_Documento.PagoTransferencia))
                    ReplaceText(_RichText, Constantes.DocumentoCajeroCambio, FormatNumber(_Documento.PagoCambio))
                    ' The change shown is the sum of the ticket's four payment kinds minus the
                    ' Remisión total when the payments cover the total, and zero otherwise. For
                    ' example, a total of 90 paid with 100 cash prints 10, and a payment of 80
                    ' prints 0. IIf evaluates both arguments before choosing one.
                    ReplaceText(_RichText, Constantes.DocumentoCambio, IIf(_Documento.PagoEfectivo + _Documento.PagoTarjeta + _Documento.PagoDébito + _Documento.PagoTransferencia >= _Documento.Remisión.Total, FormatNumber(_Documento.PagoEfectivo + _Documento.PagoTarjeta + _Documento.PagoDébito + _Documento.PagoTransferencia - _Documento.Remisión.Total),
                                                                                                                                                             FormatNumber(0)))
                    'Mónedero
                    If _RichText.Text.Contains(Constantes.DocumentoMoneroCliente) Then
                        ' The stored-value lookup is the same as for sales documents, but it is
                        ' keyed on the customer of the ticket's Remisión.
                        Dim _Saldo As Double = 0.0
                        Dim _Cliente As New Parámetros With {.Where = Constantes.CampoCodigoCliente + _Documento.Remisión.Cliente.Código + Constantes.SqlCierre}
                        Dim _Dt As DataTable = Funciones.EjecutarConsulta(VariablesGlobales.EstructuraGlobal.MySqlConexión, Clientes.Registro.GetSentenciaSelectForFindRecord(Constantes.MonederoPropiedades, _Cliente, False))

                        If _Dt.Rows.Count > 0 Then
                            _Saldo = _Dt.Rows(0).Item(Constantes.CampoSaldo)
                        End If
                        ReplaceText(_RichText, Constantes.DocumentoMoneroCliente, FormatNumber(_Saldo))
                    End If
                    _Documento = Nothing
                ElseIf TypeOf ObjetoRemplazo Is PuntoDeVenta.Documentos.Colección Then
                    ' The register printed on a register summary starts from the Caja argument. It
                    ' is replaced by the first ticket's register when the collection has any
                    ' tickets, and an empty collection keeps the argument.
                    Dim _Caja = Caja

                    With DirectCast(ObjetoRemplazo, PuntoDeVenta.Documentos.Colección)
                        If .Count > 0 Then
                            _Caja = .Item(0).Caja
                        End If
                    End With

                    ReplaceText(_RichText, Constantes.DocumentoCaja, _Caja)

                    ' Ticket counts use Integer and amounts use Decimal. The amount accumulators
                    ' are kept separately for tickets whose Remisión is in the active status and
                    ' tickets in the invoiced status.
                    Dim _CantidadActiva As Integer = 0
                    Dim _CantidadFacturada As Integer = 0
                    Dim _TotalActivaPagoEfectivo As Decimal = 0
                    Dim _TotalFacturadaPagoEfectivo As Decimal = 0
                    Dim _TotalActivaPagoTarjeta As Decimal = 0
                    Dim _TotalFacturadaPagoTarjeta As Decimal = 0
                    Dim _TotalActivaPagoDébito As Decimal = 0
                    Dim _TotalFacturadaPagoDébito As Decimal = 0
                    Dim _TotalActivaPagoTransferencia As Decimal = 0
                    Dim _TotalFacturadaPagoTransferencia As Decimal = 0
                    Dim _TotalActivaSubTotal As Decimal = 0
                    Dim _TotalFacturadaSubTotal As Decimal = 0
                    Dim _TotalActivaDescuento As Decimal = 0
                    Dim _TotalFacturadaDescuento As Decimal = 0
                    Dim _TotalActivaImpuesto As Decimal = 0
                    Dim _TotalFacturadaImpuesto As Decimal = 0
                    Dim _TotalActivaISRRetenido As Decimal = 0
                    Dim _TotalFacturadaISRRetenido As Decimal = 0
                    Dim _TotalActivaIVARetenido As Decimal = 0
                    Dim _TotalFacturadaIVARetenido As Decimal = 0
                    Dim _TotalActivaTotal As Decimal = 0
                    Dim _TotalFacturadaTotal As Decimal = 0
                    Dim _TotalActivaPago As Decimal = 0
                    Dim _TotalFacturadaPago As Decimal = 0
                    Dim _TotalActivaSaldo As Decimal = 0
                    Dim _TotalFacturadaSaldo As Decimal = 0

                    For Each _Documento In DirectCast(ObjetoRemplazo, PuntoDeVenta.Documentos.Colección)
                        ' Tickets are classified by the Remisión status. A ticket in any other
                        ' status is skipped entirely and adds nothing to the active, invoiced or
                        ' combined totals.
                        Select Case _Documento.Remisión.Estatus
                            Case Constantes.EstatusActivo
                                _CantidadActiva += 1
                                ' Cash is counted net of the change returned. For example, a
                                ' ticket paid with 500 cash and 20 change adds 480.
                                _TotalActivaPagoEfectivo += _Documento.PagoEfectivo - _Documento.PagoCambio
                                _TotalActivaPagoTarjeta += _Documento.PagoTarjeta
                                _TotalActivaPagoDébito += _Documento.PagoDébito
                                _TotalActivaPagoTransferencia += _Documento.PagoTransferencia
                                _TotalActivaSubTotal += _Documento.Remisión.SubTotal
                                _TotalActivaDescuento += _Documento.Remisión.Descuento
                                _TotalActivaImpuesto += _Documento.Remisión.Impuesto
                                _TotalActivaISRRetenido += _Documento.Remisión.ISRRetenido
                                _TotalActivaIVARetenido += _Documento.Remisión.IVARetenido
                                _TotalActivaTotal += _Documento.Remisión.Total
                                ' The amount paid is taken as Total minus Saldo. For example, a
                                ' total of 300 with 50 still owed adds 250 to the paid sum and 50
                                ' to the balance sum.
                                _TotalActivaPago += _Documento.Remisión.Total - _Documento.Remisión.Saldo
                                _TotalActivaSaldo += _Documento.Remisión.Saldo
                            Case Constantes.EstatusFacturado
                                _CantidadFacturada += 1
                                ' Invoiced tickets accumulate the same quantities as active ones,
                                ' into their own set of totals.
                                _TotalFacturadaPagoEfectivo += _Documento.PagoEfectivo - _Documento.PagoCambio
                                _TotalFacturadaPagoTarjeta += _Documento.PagoTarjeta
                                _TotalFacturadaPagoDébito += _Documento.PagoDébito
                                _TotalFacturadaPagoTransferencia += _Documento.PagoTransferencia
                                _TotalFacturadaSubTotal += _Documento.Remisión.SubTotal
                                _TotalFacturadaDescuento += _Documento.Remisión.Descuento
                                _TotalFacturadaImpuesto += _Documento.Remisión.Impuesto
                                _TotalFacturadaISRRetenido += _Documento.Remisión.ISRRetenido
                                _TotalFacturadaIVARetenido += _Documento.Remisión.IVARetenido
                                _TotalFacturadaTotal += _Documento.Remisión.Total
                                _TotalFacturadaPago += _Documento.Remisión.Total - _Documento.Remisión.Saldo
                                _TotalFacturadaSaldo += _Documento.Remisión.Saldo
                        End Select
                    Next

                    'Activos
                    ReplaceText(_RichText, Constantes.DocumentoCantidadActiva, _CantidadActiva)
                    ' The counts are Integer values and are converted implicitly to text when
                    ' passed to ReplaceText. The amounts go through FormatNumber.
                    ReplaceText(_RichText, Constantes.DocumentoTotalActivaPagoEfectivo, FormatNumber(_TotalActivaPagoEfectivo))
                    ReplaceText(_RichText, Constantes.DocumentoTotalActivaPagoTarjeta, FormatNumber(_TotalActivaPagoTarjeta))
                    ReplaceText(_RichText, Constantes.DocumentoTotalActivaPagoDébito, FormatNumber(_TotalActivaPagoDébito))
                    ReplaceText(_RichText, Constantes.DocumentoTotalActivaPagoTransferencia, FormatNumber(_TotalActivaPagoTransferencia))
                    ReplaceText(_RichText, Constantes.DocumentoTotalActivaSubTotal, FormatNumber(_TotalActivaSubTotal))
                    ReplaceText(_RichText, Constantes.DocumentoTotalActivaDescuento, FormatNumber(_TotalActivaDescuento))
                    ReplaceText(_RichText, Constantes.DocumentoTotalActivaImpuesto, FormatNumber(_TotalActivaImpuesto))
                    ReplaceText(_RichText, Constantes.DocumentoTotalActivaISRRetenido, FormatNumber(_TotalActivaISRRetenido))
                    ReplaceText(_RichText, Constantes.DocumentoTotalActivaIVARetenido, FormatNumber(_TotalActivaIVARetenido))
                    ReplaceText(_RichText, Constantes.DocumentoTotalActivaTotal, FormatNumber(_TotalActivaTotal))
                    ReplaceText(_RichText, Constantes.DocumentoTotalActivaPago, FormatNumber(_TotalActivaPago))
                    ReplaceText(_RichText, Constantes.DocumentoTotalActivaSaldo, FormatNumber(_TotalActivaSaldo))
                    'Facturados
                    ReplaceText(_RichText, Constantes.DocumentoCantidadFacturada, _CantidadFacturada)
                    ' Invoiced totals are printed with the same formatting as the active ones.
                    ReplaceText(_RichText, Constantes.DocumentoTotalFacturadaPagoEfectivo, FormatNumber(_TotalFacturadaPagoEfectivo))
                    ReplaceText(_RichText, Constantes.DocumentoTotalFacturadaPagoTarjeta, FormatNumber(_TotalFacturadaPagoTarjeta))
                    ReplaceText(_RichText, Constantes.DocumentoTotalFacturadaPagoDébito, FormatNumber(_TotalFacturadaPagoDébito))
                    ReplaceText(_RichText, Constantes.DocumentoTotalFacturadaPagoTransferencia, FormatNumber(_TotalFacturadaPagoTransferencia))
                    ReplaceText(_RichText, Constantes.DocumentoTotalFacturadaSubTotal, FormatNumber(_TotalFacturadaSubTotal))
                    ReplaceText(_RichText, Constantes.DocumentoTotalFacturadaDescuento, FormatNumber(_TotalFacturadaDescuento))
                    ReplaceText(_RichText, Constantes.DocumentoTotalFacturadaImpuesto, FormatNumber(_TotalFacturadaImpuesto))
                    ReplaceText(_RichText, Constantes.DocumentoTotalFacturadaISRRetenido, FormatNumber(_TotalFacturadaISRRetenido))
                    ReplaceText(_RichText, Constantes.DocumentoTotalFacturadaIVARetenido, FormatNumber(_TotalFacturadaIVARetenido))
                    ReplaceText(_RichText, Constantes.DocumentoTotalFacturadaTotal, FormatNumber(_TotalFacturadaTotal))
                    ReplaceText(_RichText, Constantes.DocumentoTotalFacturadaPago, FormatNumber(_TotalFacturadaPago))
                    ReplaceText(_RichText, Constantes.DocumentoTotalFacturadaSaldo, FormatNumber(_TotalFacturadaSaldo))
                    'Todos
                    ReplaceText(_RichText, Constantes.DocumentoCantidad, _CantidadActiva + _CantidadFacturada)
                    ' Each combined placeholder is the sum of the active and invoiced figures. It
                    ' therefore also excludes tickets in any other status.
                    ReplaceText(_RichText, Constantes.DocumentoTotalPagoEfectivo, FormatNumber(_TotalActivaPagoEfectivo + _TotalFacturadaPagoEfectivo))
                    ReplaceText(_RichText, Constantes.DocumentoTotalPagoTarjeta, FormatNumber(_TotalActivaPagoTarjeta + _TotalFacturadaPagoTarjeta))
                    ReplaceText(_RichText, Constantes.DocumentoTotalPagoDébito, FormatNumber(_TotalActivaPagoDébito + _TotalFacturadaPagoDébito))
                    ReplaceText(_RichText, Constantes.DocumentoTotalPagoTransferencia, FormatNumber(_TotalActivaPagoTransferencia + _TotalFacturadaPagoTransferencia))
                    ReplaceText(_RichText, Constantes.DocumentoTotalSubTotal, FormatNumber(_TotalActivaSubTotal + _TotalFacturadaSubTotal))
                    ReplaceText(_RichText, Constantes.DocumentoTotalDescuento, FormatNumber(_TotalActivaDescuento + _TotalFacturadaDescuento))
                    ReplaceText(_RichText, Constantes.DocumentoTotalImpuesto, FormatNumber(_TotalActivaImpuesto + _TotalFacturadaImpuesto))
                    ReplaceText(_RichText, Constantes.DocumentoTotalISRRetenido, FormatNumber(_TotalActivaISRRetenido + _TotalFacturadaISRRetenido))
                    ReplaceText(_RichText, Constantes.DocumentoTotalIVARetenido, FormatNumber(_TotalActivaIVARetenido + _TotalFacturadaIVARetenido))
                    ReplaceText(_RichText, Constantes.DocumentoTotalTotal, FormatNumber(_TotalActivaTotal + _TotalFacturadaTotal))
                    ReplaceText(_RichText, Constantes.DocumentoTotalPago, FormatNumber(_TotalActivaPago + _TotalFacturadaPago))
                    ReplaceText(_RichText, Constantes.DocumentoTotalSaldo, FormatNumber(_TotalActivaSaldo + _TotalFacturadaSaldo))
                ElseIf TypeOf ObjetoRemplazo Is Ventas.Documentos.Colección Then
                    ' Sales documents in a collection are all counted, with no status filter,
                    ' unlike the ticket summary.
                    Dim _Cantidad As Integer = 0
                    Dim _TotalSubTotal As Decimal = 0
                    Dim _TotalDescuento As Decimal = 0
                    Dim _TotalImpuesto As Decimal = 0
                    Dim _TotalISRRetenido As Decimal = 0
                    Dim _TotalIVARetenido As Decimal = 0
                    Dim _TotalTotal As Decimal = 0
                    Dim _TotalPagoEfectivo As Decimal = 0
                    Dim _TotalPagoTarjeta As Decimal = 0
                    Dim _TotalPagoDébito As Decimal = 0
                    Dim _TotalPagoTransferencia As Decimal = 0

                    For Each _Documento In DirectCast(ObjetoRemplazo, Ventas.Documentos.Colección)
                        _Cantidad += 1
                        _TotalSubTotal += _Documento.SubTotal
                        _TotalDescuento += _Documento.Descuento
                        _TotalImpuesto += _Documento.Impuesto
                        _TotalISRRetenido += _Documento.ISRRetenido
                        _TotalIVARetenido += _Documento.IVARetenido
                        _TotalTotal += _Documento.Total
                        ' As with tickets, cash is taken net of change. For example, 200 paid in
                        ' cash with 15 change adds 185.
                        _TotalPagoEfectivo += _Documento.PagoEfectivo - _Documento.PagoCambio
                        _TotalPagoTarjeta += _Documento.PagoTarjeta
                        _TotalPagoDébito += _Documento.PagoDébito
                        _TotalPagoTransferencia += _Documento.PagoTransferencia
                    Next

                    ' The sales figures fill two parallel placeholder sets, Ventas and Todas, with
                    ' identical values, so a template can use either naming.
                    ReplaceText(_RichText, Constantes.DocumentoCantidadVentas, _Cantidad)
                    ReplaceText(_RichText, Constantes.DocumentoTotalVentasPagoEfectivo, FormatNumber(_TotalPagoEfectivo))
                    ReplaceText(_RichText, Constantes.DocumentoTotalVentasPagoTarjeta, FormatNumber(_TotalPagoTarjeta))
                    ReplaceText(_RichText, Constantes.DocumentoTotalVentasPagoDébito, FormatNumber(_TotalPagoDébito))
                    ReplaceText(_RichText, Constantes.DocumentoTotalVentasPagoTransferencia, FormatNumber(_TotalPagoTransferencia))
                    ReplaceText(_RichText, Constantes.DocumentoTotalVentasSubTotal, FormatNumber(_TotalSubTotal))
                    ReplaceText(_RichText, Constantes.DocumentoTotalVentasDescuento, FormatNumber(_TotalDescuento))
                    ReplaceText(_RichText, Constantes.DocumentoTotalVentasImpuesto, FormatNumber(_TotalImpuesto))
                    ReplaceText(_RichText, Constantes.DocumentoTotalVentasISRRetenido, FormatNumber(_TotalISRRetenido))
                    ReplaceText(_RichText, Constantes.DocumentoTotalVentasIVARetenido, FormatNumber(_TotalIVARetenido))
                    ReplaceText(_RichText, Constantes.DocumentoTotalVentasTotal, FormatNumber(_TotalTotal))
                    ReplaceText(_RichText, Constantes.DocumentoCantidadTodas, _Cantidad)
                    ReplaceText(_RichText, Constantes.DocumentoTotalTodasPagoEfectivo, FormatNumber(_TotalPagoEfectivo))
                    ReplaceText(_RichText, Constantes.DocumentoTotalTodasPagoTarjeta, FormatNumber(_TotalPagoTarjeta))
                    ReplaceText(_RichText, Constantes.DocumentoTotalTodasPagoDébito, FormatNumber(_TotalPagoDébito))
                    ReplaceText(_RichText, Constantes.DocumentoTotalTodasPagoTransferencia, FormatNumber(_TotalPagoTransferencia))
                    ReplaceText(_RichText, Constantes.DocumentoTotalTodasSubTotal, FormatNumber(_TotalSubTotal))
                    ReplaceText(_RichText, Constantes.DocumentoTotalTodasDescuento, FormatNumber(_TotalDescuento))
                    ReplaceText(_RichText, Constantes.DocumentoTotalTodasImpuesto, FormatNumber(_TotalImpuesto))
                    ReplaceText(_RichText, Constantes.DocumentoTotalTodasISRRetenido, FormatNumber(_TotalISRRetenido))
                    ReplaceText(_RichText, Constantes.DocumentoTotalTodasIVARetenido, FormatNumber(_TotalIVARetenido))
                    ReplaceText(_RichText, Constantes.DocumentoTotalTodasTotal, FormatNumber(_TotalTotal))
                ElseIf TypeOf ObjetoRemplazo Is PuntoDeVenta.Efectivo.Colección Then
                    ' Cash movements are split by Tipo into totals in and totals out.
                    Dim _CantidadTotalIngresos As Decimal = 0
                    Dim _TotalRetiros As Decimal = 0

                    For Each _Detalle In DirectCast(ObjetoRemplazo, PuntoDeVenta.Efectivo.Colección)
                        ' Tipo 1 counts as cash in and Tipo 2 as cash out. Movements with any
                        ' other Tipo are ignored.
                        If _Detalle.Tipo = 1 Then
                            _CantidadTotalIngresos += _Detalle.Total
                        ElseIf _Detalle.Tipo = 2 Then
                            _TotalRetiros += _Detalle.Total
                        End If
                    Next

                    ReplaceText(_RichText, Constantes.DocumentoCantidadTotalIngresosEfectivo, FormatNumber(_CantidadTotalIngresos))
                    ReplaceText(_RichText, Constantes.DocumentoTotalRetirosEfectivo, FormatNumber(_TotalRetiros))
                    ' The net cash is cash in minus cash out. For example, 500 in and 200 out
                    ' prints 300, and a negative result is printed as a negative number.
                    ReplaceText(_RichText, Constantes.DocumentoTotalEfectivo, FormatNumber(_CantidadTotalIngresos - _TotalRetiros))
                ElseIf TypeOf ObjetoRemplazo Is Ventas.Documentos.Renglones.Registro Then
                    Dim _Renglón As Ventas.Documentos.Renglones.Registro = DirectCast(ObjetoRemplazo, Ventas.Documentos.Renglones.Registro)

                    ' A sales line fills the per-line placeholders. The quantity is formatted like
                    ' an amount.
                    ReplaceText(_RichText, Constantes.DocumentoCantidadVenta, FormatNumber(_Renglón.Cantidad))
                    ReplaceText(_RichText, Constantes.ArtículoCódigo, _Renglón.Artículo.Código)
                    ' Only the part of the description before the first carriage return is
                    ' printed, which keeps multi-line descriptions to a single printed line.
                    ReplaceText(_RichText, Constantes.ArtículoDescripción, _Renglón.Descripción.Split(Chr(13))(0))
                    ReplaceText(_RichText, Constantes.DocumentoSubTotalUnitario, FormatNumber(_Renglón.SubTotalUnitario))
                    ReplaceText(_RichText, Constantes.DocumentoImpuestoUnitario, FormatNumber(_Renglón.ImpuestoUnitario))
                    ReplaceText(_RichText, Constantes.DocumentoSubTotalTotal, FormatNumber(_Renglón.SubTotalTotal))
                    ReplaceText(_RichText, Constantes.DocumentoDescuentoRenglón, FormatNumber(_Renglón.Descuento))
                    ReplaceText(_RichText, Constantes.DocumentoImpuestoTotal, FormatNumber(_Renglón.ImpuestoTotal))
                    ReplaceText(_RichText, Constantes.DocumentoISRRetenidoRenglón, FormatNumber(_Renglón.ISRRetenido))
                    ReplaceText(_RichText, Constantes.DocumentoIVARetenidoRenglón, FormatNumber(_Renglón.IVARetenido))
                    ReplaceText(_RichText, Constantes.DocumentoTotalRenglón, FormatNumber(_Renglón.Total))
                    _Renglón = Nothing
                ElseIf TypeOf ObjetoRemplazo Is Compras.Documentos.Renglones.Registro Then
                    Dim _Renglón As Compras.Documentos.Renglones.Registro = DirectCast(ObjetoRemplazo, Compras.Documentos.Renglones.Registro)

                    ReplaceText(_RichText, Constantes.DocumentoCantidadVenta, FormatNumber(_Renglón.Cantidad))
                    ReplaceText(_RichText, Constantes.ArtículoCódigo, _Renglón.Artículo.Código)
                    ' Purchase lines print the whole description, with no splitting on line
                    ' breaks.
                    ReplaceText(_RichText, Constantes.ArtículoDescripción, _Renglón.Descripción)
                    ReplaceText(_RichText, Constantes.DocumentoSubTotalUnitario, FormatNumber(_Renglón.SubTotalUnitario))
                    ReplaceText(_RichText, Constantes.DocumentoImpuestoUnitario, FormatNumber(_Renglón.ImpuestoUnitario))
                    ReplaceText(_RichText, Constantes.DocumentoSubTotalTotal, FormatNumber(_Renglón.SubTotalTotal))
                    ReplaceText(_RichText, Constantes.DocumentoImpuestoTotal, FormatNumber(_Renglón.ImpuestoTotal))
                    ReplaceText(_RichText, Constantes.DocumentoTotalRenglón, FormatNumber(_Renglón.Total))
                    _Renglón = Nothing
                ElseIf TypeOf ObjetoRemplazo Is Cooperativas.Pescadores.Registro Then
                    Dim _Pescador As Cooperativas.Pescadores.Registro = DirectCast(ObjetoRemplazo, Cooperativas.Pescadores.Registro)

                    ' The fisherman's code and name come from the record, but both balances come
                    ' from the optional arguments. When the caller does not supply them, they
                    ' print as zero.
                    ReplaceText(_RichText, Constantes.PescadorCodigo, _Pescador.Código)
                    ReplaceText(_RichText, Constantes.PescadorNombre, _Pescador.Nombre)
                    ReplaceText(_RichText, Constantes.PescadorSaldo, FormatNumber(SaldoPescador))
                    ReplaceText(_RichText, Constantes.PescadorSaldoPeriodo, FormatNumber(SaldoPeriodoPescador))
                    _Pescador = Nothing
                End If

                ' Formulas are evaluated after all placeholders in this branch have been replaced,
                ' just as in Replace.
                _RichText.Text = Core.Forms.Funciones.HtmlTemplate.ReplaceFórmulas(_RichText.Text)

                ' The result is read before the buffer is disposed.
                ReplaceForImpresiónDirecta = _RichText.Text
                _RichText.Dispose()
                _RichText = Nothing
            End If
        End Function

        ''' <summary>
        ''' Replaces every occurrence of TextoOriginal in the buffer with TextoNuevo. Each search
        ''' uses RichTextBox.Find with its default options, so the search is case-insensitive.
        ''' </summary>
        Public Sub ReplaceText(RichText As RichTextBox, TextoOriginal As String, TextoNuevo As String)
            ' The position starts at -1, meaning not found. This is what remains if the first
            ' search throws.
            Dim _Posición As Integer = -1

            Try
                ' Any exception from the first search is swallowed, which leaves the position at
                ' -1 so nothing is replaced.
                _Posición = RichText.Find(TextoOriginal)
            Catch ex As Exception
            End Try

            ' Each new search starts again from the beginning of the text. The loop ends only when
            ' no occurrence remains, so TextoNuevo must not itself contain TextoOriginal.
            Do While _Posición <> -1
                RichText.Select(_Posición, TextoOriginal.Length)

                ' The selection is overwritten only when it holds text, as determined by comparing
                ' it with Vacio.
                If RichText.SelectedText <> Vacio Then
                    RichText.SelectedText = TextoNuevo
                End If

                _Posición = RichText.Find(TextoOriginal)
            Loop
        End Sub

        ''' <summary>
        ''' Sends a notification email for a bank or sales document. It loads the stored template
        ''' and the notice record (which holds the recipients) for the document, fills the template
        ''' through Replace, appends PublicidadEMails and sends it with the configured SMTP
        ''' settings. It returns True only when EMail.Enviar reports success. Progress and result
        ''' messages appear only when ParentForm is a CatalogForm.
        ''' </summary>
        Public Function EnviarCorreoElectrónico(Documento As Object, ParentForm As Object, Optional Adjuntos() As String = Nothing) As Boolean
            Dim _Enviado As Boolean = False
            Dim _Plantilla As New Plantillas.Registro
            Dim _Aviso As New Avisos.Registro
            Dim _Cuerpo As String = Vacio

            ' Without a notice password, sender and host, the function returns False at once and
            ' shows no message.
            If VariablesGlobales.EstructuraGlobal.Configuración.AvisosContraseña <> Vacio AndAlso
                VariablesGlobales.EstructuraGlobal.Configuración.AvisosDesde <> Vacio AndAlso
                VariablesGlobales.EstructuraGlobal.Configuración.AvisosHost <> Vacio Then
                Try
                    ' Progress messages are shown only on a CatalogForm. Other parent objects run
                    ' silently.
                    If TypeOf ParentForm Is CatalogForm Then DirectCast(ParentForm, CatalogForm).ChangeNotificación(Constantes.MensajePreparandoNotificación)

                    ' Select Case True runs the first branch whose type test matches. Documents of
                    ' any other type load neither a template nor a notice.
                    Select Case True
                        Case TypeOf Documento Is Bancos.Documentos.Registro
                            With DirectCast(Documento, Bancos.Documentos.Registro)
                                ' Bank documents with type code 1 use stored template 1, and those
                                ' with type code 2 use template 2. FillRecord returns the number
                                ' of rows loaded, and zero sets the template to Nothing so the
                                ' later check skips sending.
                                Select Case .Tipo.Código
                                    Case 1
                                        If _Plantilla.FillRecord(New Parámetros With {.Where = Constantes.CampoCodigo & 1}) = 0 Then
                                            _Plantilla = Nothing
                                        End If
                                    Case 2
                                        If _Plantilla.FillRecord(New Parámetros With {.Where = Constantes.CampoCodigo & 2}) = 0 Then
                                            _Plantilla = Nothing
                                        End If
                                End Select
                                ' The notice is looked up by the document's referenced module and
                                ' folio, with the payment-generated condition. This is done the
                                ' same way for bank and purchase references. Documento is an
                                ' Object here, so ReferenciaMódulo and ReferenciaFolio are
                                ' resolved late-bound.
                                If .ReferenciaMódulo = Constantes.MóduloBancos Then
                                    If _Aviso.FillRecord(New Parámetros With {.Where = Constantes.ConstanteCampoMódulo & Documento.ReferenciaMódulo & Constantes.SqlAnd & Constantes.CampoReferencia & Documento.ReferenciaFolio & Constantes.SqlAnd & Constantes.CampoCondicion & Enumeraciones.TipoCondiciónAvisoEnum.AlGenerarPago}) = 0 Then
                                        _Aviso = Nothing
                                    End If
                                ElseIf .ReferenciaMódulo = Constantes.MóduloCompras Then
                                    If _Aviso.FillRecord(New Parámetros With {.Where = Constantes.ConstanteCampoMódulo & Documento.ReferenciaMódulo & Constantes.SqlAnd & Constantes.CampoReferencia & Documento.ReferenciaFolio & Constantes.SqlAnd & Constantes.CampoCondicion & Enumeraciones.TipoCondiciónAvisoEnum.AlGenerarPago}) = 0 Then
                                        _Aviso = Nothing
                                    End If
                                End If
                            End With
                        Case TypeOf Documento Is Ventas.Documentos.Registro
                            ' Sales documents always use stored template 3.
                            If _Plantilla.FillRecord(New Parámetros With {.Where = Constantes.CampoCodigo & 3}) = 0 Then
                                _Plantilla = Nothing
                            End If

                            With DirectCast(Documento, Ventas.Documentos.Registro)
                                ' For sales, the notice is keyed on the sales module and the folio
                                ' of the document's digital tax stamp, with the CFDI-generated
                                ' condition.
                                If _Aviso.FillRecord(New Parámetros With {.Where = Constantes.ConstanteCampoMódulo & Constantes.MóduloVentas & Constantes.SqlAndCampoReferencia & Documento.TimbreFiscalDigital.Folio & Constantes.SqlAnd & Constantes.CampoCondicion & Enumeraciones.TipoCondiciónAvisoEnum.AlGenerarCFDI}) = 0 Then
                                    _Aviso = Nothing
                                End If
                            End With
                    End Select

                    ' Sending requires a loaded template with content, a notice with an email
                    ' address, and a complete sender configuration that includes a non-zero port
                    ' and a subject. If any of these is missing, the function returns False
                    ' without an error message.
                    If _Plantilla IsNot Nothing AndAlso _Plantilla.Contenido <> Vacio AndAlso
                        _Aviso IsNot Nothing AndAlso _Aviso.CorreoElectrónico <> Vacio AndAlso
                        VariablesGlobales.EstructuraGlobal.Configuración.AvisosDesde <> Vacio AndAlso
                        VariablesGlobales.EstructuraGlobal.Configuración.AvisosHost <> Vacio AndAlso
                        VariablesGlobales.EstructuraGlobal.Configuración.AvisosPuerto <> 0 AndAlso
                        VariablesGlobales.EstructuraGlobal.Configuración.AvisosUsuario <> Vacio AndAlso
                        VariablesGlobales.EstructuraGlobal.Configuración.AvisosContraseña <> Vacio AndAlso
                        VariablesGlobales.EstructuraGlobal.Configuración.AvisosAsunto <> Vacio Then
                        If TypeOf ParentForm Is CatalogForm Then DirectCast(ParentForm, CatalogForm).ChangeNotificación(Constantes.MensajePreparandoCorreoElectrónico)

                        ' The template's stored Código is passed as the TipoPlantillasEnum value,
                        ' so that code decides which branch of Replace runs and which type the
                        ' document must have. A mismatch makes Replace throw, and the Catch below
                        ' reports it.
                        _Cuerpo = Replace(_Plantilla.Contenido, _Plantilla.Código, Documento)

                        ' A SaltoLineaCorreo is guaranteed before the appended advertising text so
                        ' the two never run together.
                        If Not _Cuerpo.EndsWith(Constantes.SaltoLineaCorreo) Then _Cuerpo += Constantes.SaltoLineaCorreo
                        _Cuerpo += Constantes.PublicidadEMails

                        If TypeOf ParentForm Is CatalogForm Then DirectCast(ParentForm, CatalogForm).ChangeNotificación(Constantes.MensajeEnviandoCorreoElectrónico)

                        ' Multiple recipients are stored in one field separated by PuntoYComa.
                        ' Empty entries from doubled or trailing separators are discarded.
                        Dim _Destinatarios As String() = _Aviso.CorreoElectrónico.Split(New String() {Constantes.PuntoYComa}, StringSplitOptions.RemoveEmptyEntries)
                        ' Attachments start as an empty array, and each path from the optional
                        ' argument is appended through AgregaElemento.
                        Dim _Adjuntos As String() = New String() {}

                        If Adjuntos IsNot Nothing Then
                            For Each Adjunto In Adjuntos
                                Call Core.Funciones.Arrays.AgregaElemento(_Adjuntos, Adjunto)
                            Next
                        End If

                        ' The message goes only to the recipients from the notice, with empty CC
                        ' and BCC arrays. Success depends on the EnvíoCorrecto flag returned by
                        ' EMail.Enviar. A reported failure shows an error notice but leaves the
                        ' return value False without throwing.
                        If EMail.Enviar(VariablesGlobales.EstructuraGlobal.Configuración.AvisosDesde, _Destinatarios, New String() {}, New String() {}, VariablesGlobales.EstructuraGlobal.Configuración.AvisosAsunto, _Adjuntos, _Cuerpo, VariablesGlobales.EstructuraGlobal.Configuración.AvisosHost, VariablesGlobales.EstructuraGlobal.Configuración.AvisosPuerto, VariablesGlobales.EstructuraGlobal.Configuración.AvisosSSL, VariablesGlobales.EstructuraGlobal.Configuración.AvisosUsuario, VariablesGlobales.EstructuraGlobal.Configuración.AvisosContraseña, True).EnvíoCorrecto Then
                            If TypeOf ParentForm Is CatalogForm Then DirectCast(ParentForm, CatalogForm).ShowAviso(Constantes.TextoTitulosAvisos, Constantes.MensajeEMailCorrecto, 2, False)

                            _Enviado = True
                        ElseIf TypeOf ParentForm Is CatalogForm Then
                            DirectCast(ParentForm, CatalogForm).ShowAviso(Constantes.TextoTitulosAvisos, Constantes.MensajeEMailError, 2, True)
                        End If
                    End If
                Catch ex As Exception
                    ' Any exception during lookup, filling or sending is shown through
                    ' ShowErrorMessage, and the function returns False.
                    Mensajes.ShowErrorMessage(ex, ParentForm, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Constantes.TextoTituloError, True, Nothing, 0)
                End Try
            End If

            Return _Enviado
        End Function

        ''' <summary>
        ''' Sends a filled template over WhatsApp to one phone number through UltraMSG. Only
        ''' point-of-sale tickets load a template, by the code passed in Template. The service's
        ''' JSON reply decides success: the function returns True only when the reply carries the
        ''' sent-message key.
        ''' </summary>
        Public Function EnviarWhatsApp(Documento As Object, ParentForm As Object, Template As Integer, Teléfono As String) As Boolean
            Dim _Enviado As Boolean = False
            Dim _Plantilla As New Plantillas.Registro
            Dim _Cuerpo As String = Vacio

            ' Without a WhatsApp instance, a token and a phone number, the function returns False
            ' immediately and shows no notice.
            If VariablesGlobales.EstructuraGlobal.Licencia.WhatsAppInstancia <> Vacio AndAlso
                VariablesGlobales.EstructuraGlobal.Licencia.WhatsAppToken <> Vacio AndAlso
                Teléfono <> Vacio Then
                Try
                    If TypeOf ParentForm Is CatalogForm Then DirectCast(ParentForm, CatalogForm).ChangeNotificación(Constantes.MensajePreparandoWhatsApp)

                    Select Case True
                        Case TypeOf Documento Is PuntoDeVenta.Documentos.Registro
                            ' The template is looked up by the caller-supplied Template code. Zero
                            ' rows loaded sets it to Nothing, which skips sending.
                            If _Plantilla.FillRecord(New Parámetros With {.Where = Constantes.CampoCodigo & Template}) = 0 Then
                                _Plantilla = Nothing
                            End If
                    End Select

                    If _Plantilla IsNot Nothing AndAlso _Plantilla.Contenido <> Vacio Then
                        If TypeOf ParentForm Is CatalogForm Then DirectCast(ParentForm, CatalogForm).ChangeNotificación(Constantes.MensajePreparandoCorreoElectrónico)

                        ' As in the email path, the stored template's Código selects the Replace
                        ' branch. The document must match the type that branch casts to.
                        _Cuerpo = Replace(_Plantilla.Contenido, _Plantilla.Código, Documento)

                        If TypeOf ParentForm Is CatalogForm Then DirectCast(ParentForm, CatalogForm).ChangeNotificación(Constantes.MensajeEnviandoWhatsApp)

                        ' UltraMSG.EnviarMensaje returns the raw reply text, which is examined
                        ' below.
                        Dim _Resultado As String = UltraMSG.EnviarMensaje(VariablesGlobales.EstructuraGlobal.Licencia.WhatsAppInstancia, VariablesGlobales.EstructuraGlobal.Licencia.WhatsAppToken,
                                                                 Teléfono, _Cuerpo)

                        ' A reply equal to WhatsAppCadenaVacía is treated as a failed send.
                        If _Resultado = Constantes.WhatsAppCadenaVacía Then
                            If TypeOf ParentForm Is CatalogForm Then DirectCast(ParentForm, CatalogForm).ShowAviso(Constantes.TextoTitulosAvisos, Constantes.MensajeWhatsAppError, 2, True)
                        Else
                            ' The reply is parsed with the Json.NET-style API bundled in
                            ' Stimulsoft and cast to a JObject. A reply that is not a JSON object
                            ' throws, and the Catch below reports that as an error. If the reply
                            ' has neither the sent key nor the error key, no notice is shown and
                            ' the function returns False.
                            With DirectCast(Stimulsoft.Base.Json.JsonConvert.DeserializeObject(_Resultado), Stimulsoft.Base.Json.Linq.JObject)
                                If .Item(Constantes.WhatsAppClaveMensajeEnviado) IsNot Nothing Then
                                    If TypeOf ParentForm Is CatalogForm Then DirectCast(ParentForm, CatalogForm).ShowAviso(Constantes.TextoTitulosAvisos, Constantes.MensajeWhatsAppCorrecto, 2, False)

                                    _Enviado = True
                                ElseIf .Item(Constantes.WhatsAppClaveError) IsNot Nothing Then
                                    If TypeOf ParentForm Is CatalogForm Then DirectCast(ParentForm, CatalogForm).ShowAviso(Constantes.TextoTitulosAvisos, Constantes.MensajeWhatsAppError, 2, True)
                                End If
                            End With
                        End If
                    End If
                Catch ex As Exception
                    ' Any exception shows the WhatsApp error notice on a CatalogForm, is not
                    ' rethrown, and leaves the return value False.
                    If TypeOf ParentForm Is CatalogForm Then DirectCast(ParentForm, CatalogForm).ShowAviso(Constantes.TextoTitulosAvisos, Constantes.MensajeWhatsAppError, 2, True)
                End Try
            End If

            ' The result is True only on the confirmed-sent path above.
            Return _Enviado
        End Function

    End Module

End Namespace
