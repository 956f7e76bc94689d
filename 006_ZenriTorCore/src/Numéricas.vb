' Turns a numeric amount into Spanish words for cheques and accounting entries. GetImporteEnLetra
' formats the amount, splits it at the dot into a whole part and a cents part, and cuts the whole
' part into millions, thousands and units groups. DecenasUnidades spells out each group of up to
' three digits, calling itself for the lower digits. The group words are joined with
' MILLON/MILLONES and MIL, and then the currency name and the cents are added in the layout chosen
' by Estilo.
Imports ZenriTor.Infraestructura
Imports ZenriTor.Core.Enumeraciones

Namespace Funciones
    Public Class Numéricas

#Region "Importes en letra"


        ''' <summary>Obtener el importe en letras y formato personalizado. </summary>
        ''' <param name="Importe">Cantidad de $ que se quieren convertir a letras</param>
        ''' <param name="MonedaSingular">Moneda en formato largo. Ej. Peso</param>
        ''' <param name="MonedaPlural">Moneda en formato largo. Ej. Pesos</param>
        ''' <param name="Estilo">Estilo con el que se va a escribir el importe</param>
        ''' <returns><p>Devuelve el Valor Importe en letras con el siguiente Estilo : </p>Ej. 180.35 con Moneda Singular Peso y Moneda Plural Pesos sería igual a: ((Estilo = Contable) "Pesos Ciento ochenta con treinta y cinco Centavos")((Estilo = Comercio) "Son: Ciento ochenta pesos Con treinta y cinco centavos"</returns>
        Public Shared Function GetImporteEnLetra(ByVal Importe As Object,
                                                        Optional ByVal MonedaSingular As String = "Peso",
                                                        Optional ByVal MonedaPlural As String = "Pesos",
                                                        Optional ByVal Estilo As EstilosImporteEnum = EstilosImporteEnum.Contable) As String

            Importe = Format(Importe, sistema.Strings.MonedaFormato)

            Dim Entero As String, Decimales As String, TextoImporte As String

            ' InStr gives the 1-based position of the first dot, or 0 when there is none. The
            ' formatted text must contain a dot, because Left with a length of -1 throws.
            Dim Separador As Integer = InStr(Importe, ".")
            ' Despite the names, Decimales takes the digits before the dot (the whole amount) and
            ' Entero takes the digits after it (the cents). If the text is "180.35", Decimales is
            ' "180" and Entero is "35".
            Decimales = Left(Importe, Separador - 1)
            Entero = Right(Importe, Len(Importe) - Separador)

            ' Si Es Cero, devuelvo un importe cero
            If Val(Importe) = 0 Then
                ' Only Cheque and Contable give text here. Any other Estilo moves on and is
                ' handled like a nonzero amount.
                Select Case Estilo
                    Case EstilosImporteEnum.Cheque : Return sistema.Strings.Moneda & MonedaPlural & " Con 00/100"
                    Case EstilosImporteEnum.Contable : Return sistema.Strings.Moneda & MonedaPlural & " CON 00/100 CVOS."
                End Select
            End If

            ' Pads the whole part to at least six digits so that it splits evenly into groups. For
            ' example, 180 becomes "000180", while 1234567 stays seven digits long.
            Decimales = Format(CDbl(Decimales), "000000").ToString.Trim
            Dim ParteC As String
            ' Digits beyond the last six are the millions. For "1234567", ParteC is "1" and
            ' Decimales becomes "234567". DecenasUnidades spells at most three digits, so millions
            ' above 999 produce no words.
            If Decimales.Length > 6 Then
                ParteC = Left(Decimales, Decimales.Length - 6)
                Decimales = Right(Decimales, 6)
            Else
                ParteC = sistema.Strings.Vacio
            End If

            Dim ParteU As String
            ' After the padding Decimales always has at least six characters, so this branch
            ' always runs. It splits "234567" into thousands "234" and units "567", and a
            ' thousands group of all zeros is dropped.
            If Decimales.Length > 3 Then
                ParteU = Left(Decimales, Decimales.Length - 3)
                Decimales = Right(Decimales, 3)
                If Val(ParteU) = 0 Then ParteU = sistema.Strings.Vacio
            Else
                ParteU = sistema.Strings.Vacio
            End If
            Dim ParteD As String = Decimales
            If Val(ParteD) = 0 Then ParteD = sistema.Strings.Vacio

            Dim Centavos As String = sistema.Strings.Vacio
            ' Centavos is built up with the words of the whole amount, one group at a time. Each
            ' later group rebuilds it from ParteC, ParteU and ParteD, so the order of these blocks
            ' matters.
            If ParteC.Trim <> sistema.Strings.Vacio Then
                If Val(ParteC) = 1 Then
                    ParteC = DecenasUnidades(ParteC) + " MILLON"
                Else
                    ParteC = DecenasUnidades(ParteC) + " MILLONES"
                End If
                ' A space follows the millions word when thousands or units words come after it.
                If ParteU.Trim <> sistema.Strings.Vacio Or ParteD.Trim <> sistema.Strings.Vacio Then ParteC += " "
                Centavos = ParteC
            End If

            ' MIL takes a trailing space only when a units group comes after it, so 5000 gives
            ' "CINCO MIL" and 5007 gives "CINCO MIL SIETE".
            If ParteU.Trim <> sistema.Strings.Vacio Then
                If ParteD.Trim <> sistema.Strings.Vacio Then
                    ParteU = DecenasUnidades(ParteU) + " MIL "
                Else
                    ParteU = DecenasUnidades(ParteU) + " MIL"
                End If
                Centavos = ParteC + ParteU
            End If

            If ParteD.Trim <> sistema.Strings.Vacio Then
                ParteD = DecenasUnidades(ParteD)
                Centavos = ParteC + ParteU + ParteD
            ElseIf ParteU.Trim = sistema.Strings.Vacio And ParteC.Trim <> sistema.Strings.Vacio Then
                Centavos = ParteC + " DE "
            End If

            ' This is a late-bound comparison of the formatted text with 1, so "1.00" picks
            ' MonedaSingular. Every other amount uses MonedaPlural.
            If Importe = 1 Then
                Select Case Estilo
                    ' Cheque writes the cents in words over 100, as in "CON TREINTA Y CINCO/100".
                    ' Contable writes the cents as digits followed by CVOS.
                    Case EstilosImporteEnum.Cheque : Return Centavos + " " + MonedaSingular + " CON " & DecenasUnidades(Entero) & "/100"
                    Case EstilosImporteEnum.Contable : Return Centavos + " " + MonedaSingular + " " + Entero + " CVOS."
                End Select
            Else
                Select Case Estilo
                    Case EstilosImporteEnum.Cheque : Return Centavos + " " + MonedaPlural + " CON " & DecenasUnidades(Entero) & "/100"
                    Case EstilosImporteEnum.Contable : Return Centavos + " " + MonedaPlural + " " & Entero + " CVOS."
                End Select
            End If
            ' This is reached only when Estilo is neither Cheque nor Contable.
            Return sistema.Strings.Vacio
        End Function

        ''' <summary>
        ''' Spells out a whole number from 0 to 999 in uppercase Spanish. It works from the length
        ''' of Val(Unid), which drops leading zeros, so "005" is treated as the single digit 5.
        ''' </summary>
        Private Shared Function DecenasUnidades(ByVal Unid As String) As String
            ' UNIDADES  Y DECENAS
            If Unid.Trim = sistema.Strings.Vacio Then Return sistema.Strings.Vacio
            ' Zero gives an empty string, so an empty group adds no words where it is joined. The
            ' digit 1 gives "UN", the form used before a noun, as in "UN MIL" or "TREINTA Y UN".
            If Val(Unid).ToString.Trim.Length = 1 Then
                Dim unD As String = Trim(Str(Val(Unid)))
                Select Case unD
                    Case 0 : Return sistema.Strings.Vacio
                    Case 1 : Return "UN"
                    Case 2 : Return "DOS"
                    Case 3 : Return "TRES"
                    Case 4 : Return "CUATRO"
                    Case 5 : Return "CINCO"
                    Case 6 : Return "SEIS"
                    Case 7 : Return "SIETE"
                    Case 8 : Return "OCHO"
                    Case 9 : Return "NUEVE"
                End Select
            ElseIf Val(Unid).ToString.Trim.Length = 2 Then
                Dim Decena As String = Left(Val(Unid).ToString.Trim, 1)
                Select Case Decena
                    Case 0 : Return DecenasUnidades(Right(Val(Unid).ToString.Trim, 1)) & sistema.Strings.Vacio
                    ' Ten to fifteen have their own words. Sixteen to nineteen join DIECI to the
                    ' unit, so 17 becomes "DIECISIETE".
                    Case 1 : Dim Unidad As String = Right(Val(Unid).ToString.Trim, 1)
                        Select Case Unidad
                            Case 0 : Return "DIEZ"
                            Case 1 : Return "ONCE"
                            Case 2 : Return "DOCE"
                            Case 3 : Return "TRECE"
                            Case 4 : Return "CATORCE"
                            Case 5 : Return "QUINCE"
                            Case Else : Return "DIECI" & DecenasUnidades(Right(Val(Unid).ToString.Trim, 1))
                        End Select
                    ' 20 is VEINTE, and 21 to 29 are joined into one word, so 23 becomes
                    ' "VEINTITRES". From 30 on, the tens and the unit are linked with " Y ".
                    Case 2 : If CDbl(Right(Val(Unid).ToString.Trim, 1)) = 0 Then Return "VEINTE" Else Return "VEINTI" & DecenasUnidades(Right(Val(Unid).ToString.Trim, 1))
                    Case 3 : If CDbl(Right(Val(Unid).ToString.Trim, 1)) = 0 Then Return "TREINTA" Else Return "TREINTA Y " & DecenasUnidades(Right(Val(Unid).ToString.Trim, 1))
                    Case 4 : If CDbl(Right(Val(Unid).ToString.Trim, 1)) = 0 Then Return "CUARENTA" Else Return "CUARENTA Y " & DecenasUnidades(Right(Val(Unid).ToString.Trim, 1))
                    Case 5 : If CDbl(Right(Val(Unid).ToString.Trim, 1)) = 0 Then Return "CINCUENTA" Else Return "CINCUENTA Y " & DecenasUnidades(Right(Val(Unid).ToString.Trim, 1))
                    Case 6 : If CDbl(Right(Val(Unid).ToString.Trim, 1)) = 0 Then Return "SESENTA" Else Return "SESENTA Y " & DecenasUnidades(Right(Val(Unid).ToString.Trim, 1))
                    Case 7 : If CDbl(Right(Val(Unid).ToString.Trim, 1)) = 0 Then Return "SETENTA" Else Return "SETENTA Y " & DecenasUnidades(Right(Val(Unid).ToString.Trim, 1))
                    Case 8 : If CDbl(Right(Val(Unid).ToString.Trim, 1)) = 0 Then Return "OCHENTA" Else Return "OCHENTA Y " & DecenasUnidades(Right(Val(Unid).ToString.Trim, 1))
                    Case 9 : If CDbl(Right(Val(Unid).ToString.Trim, 1)) = 0 Then Return "NOVENTA" Else Return "NOVENTA Y " & DecenasUnidades(Right(Val(Unid).ToString.Trim, 1))
                End Select
            ElseIf Val(Unid).ToString.Trim.Length = 3 Then
                ' Hundreds spell the first digit and then pass the last two digits back in. For
                ' 305 the call receives "05", which Val turns into the single digit 5, giving
                ' "TRESCIENTOS CINCO".
                Dim Centenas As String = Left(Val(Unid).ToString.Trim, 1)
                Select Case Centenas
                    Case 0 : Return DecenasUnidades(Right(Trim(Str(Val(Unid))), 2)) & sistema.Strings.Vacio
                    ' Exactly 100 is CIEN, and 101 to 199 use CIENTO followed by the rest.
                    Case 1 : If Val(Right(Unid, 2)) = 0 Then Return "CIEN" Else Return "CIENTO " & DecenasUnidades(Right(Trim(Str(Val(Unid))), 2))
                    Case 2 : Return "DOSCIENTOS " & DecenasUnidades(Right(Trim(Str(Val(Unid))), 2))
                    Case 3 : Return "TRESCIENTOS " & DecenasUnidades(Right(Trim(Str(Val(Unid))), 2))
                    Case 4 : Return "CUATROCIENTOS " & DecenasUnidades(Right(Trim(Str(Val(Unid))), 2))
                    Case 5 : Return "QUINIENTOS " & DecenasUnidades(Right(Trim(Str(Val(Unid))), 2))
                    Case 6 : Return "SEISCIENTOS " & DecenasUnidades(Right(Trim(Str(Val(Unid))), 2))
                    Case 7 : Return "SETECIENTOS " & DecenasUnidades(Right(Trim(Str(Val(Unid))), 2))
                    Case 8 : Return "OCHOCIENTOS " & DecenasUnidades(Right(Trim(Str(Val(Unid))), 2))
                    Case 9 : Return "NOVECIENTOS " & DecenasUnidades(Right(Trim(Str(Val(Unid))), 2))
                End Select
            End If
            ' Values of four or more digits fall through to here and give an empty string.
            Return sistema.Strings.Vacio
        End Function

#End Region

    End Class
End Namespace
