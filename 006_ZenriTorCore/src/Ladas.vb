Imports ZenriTor.Core.Funciones.Enumeraciones
Imports ZenriTor.Core.Enumeraciones
Namespace Funciones
''' <summary>
''' Static catalogue of telephone area codes (claves lada) paired with the state each belongs to. It
''' lets callers check that a phone number's area code is consistent with a customer's state. It
''' holds no state between calls, since every lookup rebuilds the catalogue.
''' </summary>
Public Class Ladas
    ''' <summary>
    ''' Value type pairing one area code with one state. Results are returned by value, so changing
    ''' a returned instance never alters the catalogue.
    ''' </summary>
    Public Structure ClaveLadaStruct
        ''' <summary>
        ''' Kept as text, not as a number, and compared as exact text, so any leading characters are
        ''' significant.
        ''' </summary>
        Public ClaveLada As String
        ''' <summary>
        ''' When an instance is created without setting this field, it holds the enum's zero value.
        ''' That is whatever member of EstadosMexicanosEnum equals 0.
        ''' </summary>
        Public Estado As EstadosMexicanosEnum
    End Structure
    ''' <summary>
    ''' Builds the whole area-code catalogue as a new list on every call, so each caller gets its
    ''' own copy and may modify or clear it without affecting anyone else. Entry order matters: the
    ''' lookups below stop at the first matching entry. Some codes appear more than once, under
    ''' different states or repeated under the same one. Inserting or moving an entry can therefore
    ''' change what the one-argument lookup returns.
    ''' </summary>
    Public Shared Function FillClavesLada() As List(Of ClaveLadaStruct)
        ' The collection initializer adds entries in the order written, and that order is the
        ' search order used by every GetClaveLada overload. New entries placed before an existing
        ' entry with the same code take precedence over it in the code-only lookup.
        Return New List(Of ClaveLadaStruct) From {
                        New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(50) & Chr(52), .Estado = EstadosMexicanosEnum.Tlaxcala},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(50) & Chr(53), .Estado = EstadosMexicanosEnum.Tlaxcala},
New ClaveLadaStruct With {.ClaveLada = Chr(48) & Chr(54) & Chr(49), .Estado = EstadosMexicanosEnum.Puebla},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(56) & Chr(56), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(51) & Chr(53), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(45) & Chr(54), .Estado = EstadosMexicanosEnum.Puebla},
New ClaveLadaStruct With {.ClaveLada = Chr(49) & Chr(50) & Chr(51), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(49) & Chr(51), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(48) & Chr(49) & Chr(55), .Estado = EstadosMexicanosEnum.Puebla},
New ClaveLadaStruct With {.ClaveLada = Chr(48) & Chr(50) & Chr(54), .Estado = EstadosMexicanosEnum.Puebla},
New ClaveLadaStruct With {.ClaveLada = Chr(48) & Chr(50) & Chr(55), .Estado = EstadosMexicanosEnum.Puebla},
New ClaveLadaStruct With {.ClaveLada = Chr(48) & Chr(51) & Chr(50), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(53) & Chr(57), .Estado = EstadosMexicanosEnum.Oaxaca},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(53) & Chr(55), .Estado = EstadosMexicanosEnum.Puebla},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(53) & Chr(56), .Estado = EstadosMexicanosEnum.Puebla},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(50) & Chr(48), .Estado = EstadosMexicanosEnum.Tlaxcala},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(51) & Chr(52), .Estado = EstadosMexicanosEnum.Puebla},
New ClaveLadaStruct With {.ClaveLada = Chr(48) & Chr(49) & Chr(54), .Estado = EstadosMexicanosEnum.Puebla},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(52) & Chr(56), .Estado = EstadosMexicanosEnum.Puebla},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(51) & Chr(54), .Estado = EstadosMexicanosEnum.Tlaxcala},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(51) & Chr(57), .Estado = EstadosMexicanosEnum.Tlaxcala},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(52) & Chr(53), .Estado = EstadosMexicanosEnum.Tlaxcala},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(50) & Chr(56), .Estado = EstadosMexicanosEnum.Puebla},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(48) & Chr(48), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(48) & Chr(49), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(48) & Chr(51), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(48) & Chr(52), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(48) & Chr(56), .Estado = EstadosMexicanosEnum.Puebla},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(49) & Chr(48), .Estado = EstadosMexicanosEnum.Puebla},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(49) & Chr(49), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(48), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(51) & Chr(49), .Estado = EstadosMexicanosEnum.Oaxaca},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(49), .Estado = EstadosMexicanosEnum.Puebla},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(50), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Oaxaca},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(53) & Chr(57), .Estado = EstadosMexicanosEnum.Nayarit},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(52) & Chr(49), .Estado = EstadosMexicanosEnum.Colima},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(51) & Chr(54), .Estado = EstadosMexicanosEnum.Colima},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(51) & Chr(56), .Estado = EstadosMexicanosEnum.Colima},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(51) & Chr(57), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(52) & Chr(56), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(54) & Chr(51), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(50) & Chr(52), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(50) & Chr(53), .Estado = EstadosMexicanosEnum.Nayarit},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(50) & Chr(57), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(52) & Chr(48), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(52) & Chr(50), .Estado = EstadosMexicanosEnum.Nayarit},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(53) & Chr(50), .Estado = EstadosMexicanosEnum.Nayarit},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(53) & Chr(52), .Estado = EstadosMexicanosEnum.Nayarit},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(54) & Chr(54), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(53) & Chr(56), .Estado = EstadosMexicanosEnum.Nayarit},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(56) & Chr(52), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(54) & Chr(48), .Estado = EstadosMexicanosEnum.Nayarit},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(48) & Chr(55), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(48) & Chr(57), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(49) & Chr(52), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(49) & Chr(53), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(54) & Chr(56), .Estado = EstadosMexicanosEnum.Zacatecas},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(56) & Chr(49), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(56) & Chr(53), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(56) & Chr(56), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(53) & Chr(65) & Chr(53), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(53) & Chr(65) & Chr(56), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(53) & Chr(65) & Chr(57), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(52) & Chr(49), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(53) & Chr(52), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(53) & Chr(56), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(52) & Chr(51), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(52) & Chr(53), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(54) & Chr(53), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(56) & Chr(51), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(56) & Chr(54), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(55) & Chr(49), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(51) & Chr(48), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(53) & Chr(48), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(53) & Chr(51), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(53) & Chr(53) & Chr(57), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(52) & Chr(57), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(53) & Chr(51), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(55) & Chr(52), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(55) & Chr(55), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(55) & Chr(56), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(55) & Chr(57), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(53) & Chr(54), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Nayarit},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(55) & Chr(53), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(55) & Chr(54), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(55) & Chr(48), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(53) & Chr(52), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(55) & Chr(54), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(51) & Chr(49), .Estado = EstadosMexicanosEnum.Guanajuato},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(51) & Chr(50), .Estado = EstadosMexicanosEnum.Guanajuato},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(51) & Chr(51), .Estado = EstadosMexicanosEnum.Guanajuato},
New ClaveLadaStruct With {.ClaveLada = Chr(53) & Chr(52) & Chr(57), .Estado = EstadosMexicanosEnum.Querétaro},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(47) & Chr(55), .Estado = EstadosMexicanosEnum.Guanajuato},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(47) & Chr(56), .Estado = EstadosMexicanosEnum.Guanajuato},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(48) & Chr(52), .Estado = EstadosMexicanosEnum.Guanajuato},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(48) & Chr(57), .Estado = EstadosMexicanosEnum.Guanajuato},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(49) & Chr(49), .Estado = EstadosMexicanosEnum.Guanajuato},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(53) & Chr(51), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(53) & Chr(57), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(54) & Chr(48), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(54) & Chr(49), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(55) & Chr(49), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(55) & Chr(52), .Estado = EstadosMexicanosEnum.Querétaro},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(47) & Chr(57), .Estado = EstadosMexicanosEnum.Guanajuato},
New ClaveLadaStruct With {.ClaveLada = Chr(53) & Chr(52) & Chr(52), .Estado = EstadosMexicanosEnum.Guanajuato},
New ClaveLadaStruct With {.ClaveLada = Chr(53) & Chr(55) & Chr(51), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(53) & Chr(52) & Chr(51), .Estado = EstadosMexicanosEnum.Guanajuato},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(57) & Chr(48), .Estado = EstadosMexicanosEnum.Zacatecas},
New ClaveLadaStruct With {.ClaveLada = Chr(53) & Chr(53) & Chr(56), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(52) & Chr(52), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(48) & Chr(53), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(49) & Chr(52), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(49) & Chr(53), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(53) & Chr(52) & Chr(55), .Estado = EstadosMexicanosEnum.Querétaro},
New ClaveLadaStruct With {.ClaveLada = Chr(53) & Chr(52) & Chr(56), .Estado = EstadosMexicanosEnum.Querétaro},
New ClaveLadaStruct With {.ClaveLada = Chr(50) & Chr(48) & Chr(48), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(53) & Chr(53) & Chr(49), .Estado = EstadosMexicanosEnum.San_Luis_Potosí},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Guanajuato},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(53) & Chr(53), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(55) & Chr(48), .Estado = EstadosMexicanosEnum.Querétaro},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(55) & Chr(66), .Estado = EstadosMexicanosEnum.Aguascalientes},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(47) & Chr(53), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(50) & Chr(52), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(55) & Chr(52), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(52) & Chr(55), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(52) & Chr(56), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(50) & Chr(53), .Estado = EstadosMexicanosEnum.Guanajuato},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(52) & Chr(49), .Estado = EstadosMexicanosEnum.Zacatecas},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(54) & Chr(49), .Estado = EstadosMexicanosEnum.San_Luis_Potosí},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(55) & Chr(53), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(55) & Chr(50), .Estado = EstadosMexicanosEnum.Guanajuato},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(55) & Chr(49), .Estado = EstadosMexicanosEnum.Guanajuato},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(54) & Chr(57), .Estado = EstadosMexicanosEnum.Zacatecas},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(48) & Chr(48), .Estado = EstadosMexicanosEnum.Guanajuato},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(55), .Estado = EstadosMexicanosEnum.Aguascalientes},
New ClaveLadaStruct With {.ClaveLada = Chr(53) & Chr(48) & Chr(54), .Estado = EstadosMexicanosEnum.Guanajuato},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(48), .Estado = EstadosMexicanosEnum.Zacatecas},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(47) & Chr(52), .Estado = EstadosMexicanosEnum.Guanajuato},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(47) & Chr(55), .Estado = EstadosMexicanosEnum.Guanajuato},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(51) & Chr(57), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(52) & Chr(56), .Estado = EstadosMexicanosEnum.Guanajuato},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(52) & Chr(57), .Estado = EstadosMexicanosEnum.Guanajuato},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(57) & Chr(54), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(57) & Chr(48), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(49) & Chr(50), .Estado = EstadosMexicanosEnum.Guanajuato},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(49) & Chr(51), .Estado = EstadosMexicanosEnum.Guanajuato},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(56) & Chr(50), .Estado = EstadosMexicanosEnum.Zacatecas},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(56) & Chr(48), .Estado = EstadosMexicanosEnum.San_Luis_Potosí},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(56) & Chr(49), .Estado = EstadosMexicanosEnum.San_Luis_Potosí},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(56) & Chr(50), .Estado = EstadosMexicanosEnum.San_Luis_Potosí},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(56) & Chr(51), .Estado = EstadosMexicanosEnum.San_Luis_Potosí},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(56) & Chr(52), .Estado = EstadosMexicanosEnum.San_Luis_Potosí},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(56) & Chr(53), .Estado = EstadosMexicanosEnum.San_Luis_Potosí},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(56) & Chr(54), .Estado = EstadosMexicanosEnum.San_Luis_Potosí},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.San_Luis_Potosí},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(57) & Chr(49), .Estado = EstadosMexicanosEnum.Zacatecas},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(57) & Chr(50), .Estado = EstadosMexicanosEnum.Zacatecas},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(57) & Chr(51), .Estado = EstadosMexicanosEnum.Zacatecas},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(57) & Chr(53), .Estado = EstadosMexicanosEnum.Jalisco},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(57) & Chr(54), .Estado = EstadosMexicanosEnum.Zacatecas},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(57) & Chr(55), .Estado = EstadosMexicanosEnum.Zacatecas},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(57) & Chr(56), .Estado = EstadosMexicanosEnum.Zacatecas},
New ClaveLadaStruct With {.ClaveLada = Chr(53) & Chr(53) & Chr(51), .Estado = EstadosMexicanosEnum.Ciudad_de_México},
New ClaveLadaStruct With {.ClaveLada = Chr(53) & Chr(53) & Chr(51), .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = Chr(53) & Chr(53) & Chr(53), .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = Chr(53) & Chr(55) & Chr(52), .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = Chr(53) & Chr(55) & Chr(53), .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = Chr(53) & Chr(57) & Chr(54), .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = Chr(53) & Chr(57) & Chr(55), .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = Chr(53) & Chr(57) & Chr(56), .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = Chr(53) & Chr(57) & Chr(57), .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(54) & Chr(49), .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(54) & Chr(50), .Estado = EstadosMexicanosEnum.Baja_California_Sur},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(54) & Chr(51), .Estado = EstadosMexicanosEnum.Baja_California_Sur},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(54) & Chr(52), .Estado = EstadosMexicanosEnum.Chihuahua},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(54) & Chr(53), .Estado = EstadosMexicanosEnum.Baja_California},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(54) & Chr(54), .Estado = EstadosMexicanosEnum.Baja_California},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(54) & Chr(55), .Estado = EstadosMexicanosEnum.Durango},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(54) & Chr(57), .Estado = EstadosMexicanosEnum.Chihuahua},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(55) & Chr(49), .Estado = EstadosMexicanosEnum.Sonora},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(55) & Chr(50), .Estado = EstadosMexicanosEnum.Sonora},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(55) & Chr(51), .Estado = EstadosMexicanosEnum.Baja_California_Sur},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(55) & Chr(52), .Estado = EstadosMexicanosEnum.Chihuahua},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(55) & Chr(53), .Estado = EstadosMexicanosEnum.Chihuahua},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(55) & Chr(54), .Estado = EstadosMexicanosEnum.Chihuahua},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(55) & Chr(56), .Estado = EstadosMexicanosEnum.Chihuahua},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(55) & Chr(57), .Estado = EstadosMexicanosEnum.Chihuahua},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(56) & Chr(49), .Estado = EstadosMexicanosEnum.Sonora},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(56) & Chr(50), .Estado = EstadosMexicanosEnum.Sonora},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(56) & Chr(51), .Estado = EstadosMexicanosEnum.Sonora},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(56) & Chr(52), .Estado = EstadosMexicanosEnum.Sonora},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(56) & Chr(53), .Estado = EstadosMexicanosEnum.Chihuahua},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(56) & Chr(54), .Estado = EstadosMexicanosEnum.Chihuahua},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(56) & Chr(55), .Estado = EstadosMexicanosEnum.Sonora},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(56) & Chr(56), .Estado = EstadosMexicanosEnum.Sonora},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(56) & Chr(57), .Estado = EstadosMexicanosEnum.Chihuahua},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(57) & Chr(50), .Estado = EstadosMexicanosEnum.Sonora},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(57) & Chr(51), .Estado = EstadosMexicanosEnum.Sonora},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(57) & Chr(52), .Estado = EstadosMexicanosEnum.Sonora},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(57) & Chr(53), .Estado = EstadosMexicanosEnum.Sonora},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(57) & Chr(54), .Estado = EstadosMexicanosEnum.Sonora},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(57) & Chr(55), .Estado = EstadosMexicanosEnum.Baja_California},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(57) & Chr(56), .Estado = EstadosMexicanosEnum.Sonora},
New ClaveLadaStruct With {.ClaveLada = Chr(54) & Chr(57) & Chr(57), .Estado = EstadosMexicanosEnum.Chihuahua},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(49) & Chr(56), .Estado = EstadosMexicanosEnum.Durango},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(50) & Chr(48), .Estado = EstadosMexicanosEnum.Sonora},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(50) & Chr(49), .Estado = EstadosMexicanosEnum.Chihuahua},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Sonora},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Chihuahua},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Baja_California},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Chihuahua},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Baja_California},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Sonora},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Baja_California},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(50) & Chr(50), .Estado = EstadosMexicanosEnum.Baja_California},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(50) & Chr(51), .Estado = EstadosMexicanosEnum.Sinaloa},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(50) & Chr(52), .Estado = EstadosMexicanosEnum.Sinaloa},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(50) & Chr(53), .Estado = EstadosMexicanosEnum.Sinaloa},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(50) & Chr(54), .Estado = EstadosMexicanosEnum.Coahuila_de_Zaragoza},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(50) & Chr(55), .Estado = EstadosMexicanosEnum.Sinaloa},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(50) & Chr(56), .Estado = EstadosMexicanosEnum.Sinaloa},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(50) & Chr(57), .Estado = EstadosMexicanosEnum.Durango},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(51) & Chr(48), .Estado = EstadosMexicanosEnum.Durango},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(51) & Chr(49), .Estado = EstadosMexicanosEnum.Durango},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(51) & Chr(50), .Estado = EstadosMexicanosEnum.Durango},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(51) & Chr(51), .Estado = EstadosMexicanosEnum.Baja_California},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(51) & Chr(52), .Estado = EstadosMexicanosEnum.Sinaloa},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(51) & Chr(53), .Estado = EstadosMexicanosEnum.Sinaloa},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(51) & Chr(54), .Estado = EstadosMexicanosEnum.Sinaloa},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(51) & Chr(55), .Estado = EstadosMexicanosEnum.Sinaloa},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(51) & Chr(56), .Estado = EstadosMexicanosEnum.Sinaloa},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(51) & Chr(57), .Estado = EstadosMexicanosEnum.Sinaloa},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(52), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(67), .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(68), .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(70), .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(71), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(72), .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(73), .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(54), .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(54), .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(75), .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(76), .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(55), .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(56), .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(52), .Estado = EstadosMexicanosEnum.Guerrero},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(76), .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(56), .Estado = EstadosMexicanosEnum.Estado_de_México},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(51) & Chr(57), .Estado = EstadosMexicanosEnum.Morelos},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(55), .Estado = EstadosMexicanosEnum.Guerrero},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(74), .Estado = EstadosMexicanosEnum.Guerrero},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(51) & Chr(57), .Estado = EstadosMexicanosEnum.Morelos},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(54), .Estado = EstadosMexicanosEnum.Morelos},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(51) & Chr(50), .Estado = EstadosMexicanosEnum.Guerrero},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(51) & Chr(56), .Estado = EstadosMexicanosEnum.Morelos},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(50) & Chr(57), .Estado = EstadosMexicanosEnum.Hidalgo},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(51), .Estado = EstadosMexicanosEnum.Morelos},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(49), .Estado = EstadosMexicanosEnum.Guerrero},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(51) & Chr(55), .Estado = EstadosMexicanosEnum.Guerrero},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(50) & Chr(56), .Estado = EstadosMexicanosEnum.Hidalgo},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(50), .Estado = EstadosMexicanosEnum.Guerrero},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(51) & Chr(58), .Estado = EstadosMexicanosEnum.Guerrero},
New ClaveLadaStruct With {.ClaveLada = Chr(49) & Chr(50) & Chr(50), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(51) & Chr(53), .Estado = EstadosMexicanosEnum.Guerrero},
New ClaveLadaStruct With {.ClaveLada = Chr(49) & Chr(49) & Chr(56), .Estado = EstadosMexicanosEnum.Tlaxcala},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(50) & Chr(55), .Estado = EstadosMexicanosEnum.Tlaxcala},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(51) & Chr(49), .Estado = EstadosMexicanosEnum.Morelos},
New ClaveLadaStruct With {.ClaveLada = Chr(53) & Chr(52) & Chr(52), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(51) & Chr(54), .Estado = EstadosMexicanosEnum.Guerrero},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(51) & Chr(52), .Estado = EstadosMexicanosEnum.Guerrero},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(53), .Estado = EstadosMexicanosEnum.Guerrero},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(52) & Chr(51), .Estado = EstadosMexicanosEnum.Oaxaca},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(59), .Estado = EstadosMexicanosEnum.Guerrero},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(50) & Chr(55), .Estado = EstadosMexicanosEnum.Hidalgo},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(50) & Chr(54), .Estado = EstadosMexicanosEnum.Hidalgo},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(51) & Chr(51), .Estado = EstadosMexicanosEnum.Guerrero},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(50) & Chr(52), .Estado = EstadosMexicanosEnum.Hidalgo},
New ClaveLadaStruct With {.ClaveLada = Chr(50) & Chr(49) & Chr(52), .Estado = EstadosMexicanosEnum.Puebla},
New ClaveLadaStruct With {.ClaveLada = Chr(50) & Chr(50) & Chr(56), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(50) & Chr(50) & Chr(57), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(51) & Chr(52), .Estado = EstadosMexicanosEnum.Guerrero},
New ClaveLadaStruct With {.ClaveLada = Chr(50) & Chr(50) & Chr(54), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(52) & Chr(51), .Estado = EstadosMexicanosEnum.Morelos},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(55) & Chr(51), .Estado = EstadosMexicanosEnum.Hidalgo},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(55) & Chr(52), .Estado = EstadosMexicanosEnum.Hidalgo},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(55) & Chr(53), .Estado = EstadosMexicanosEnum.Hidalgo},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(55) & Chr(54), .Estado = EstadosMexicanosEnum.Hidalgo},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(55) & Chr(55), .Estado = EstadosMexicanosEnum.Hidalgo},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Hidalgo},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(54) & Chr(49), .Estado = EstadosMexicanosEnum.Morelos},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(55) & Chr(57), .Estado = EstadosMexicanosEnum.Hidalgo},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(56) & Chr(56), .Estado = EstadosMexicanosEnum.Hidalgo},
New ClaveLadaStruct With {.ClaveLada = Chr(51) & Chr(57) & Chr(54), .Estado = EstadosMexicanosEnum.Guerrero},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(52) & Chr(50), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(52) & Chr(51), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(52) & Chr(55), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(52) & Chr(56), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(48) & Chr(57), .Estado = EstadosMexicanosEnum.Michoacán_de_Ocampo},
New ClaveLadaStruct With {.ClaveLada = Chr(52) & Chr(52) & Chr(53), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(55) & Chr(50), .Estado = EstadosMexicanosEnum.Hidalgo},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(54) & Chr(50), .Estado = EstadosMexicanosEnum.Puebla},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(56) & Chr(56), .Estado = EstadosMexicanosEnum.Nuevo_León},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(56) & Chr(57), .Estado = EstadosMexicanosEnum.Nuevo_León},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(54) & Chr(49), .Estado = EstadosMexicanosEnum.Nuevo_León},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(54) & Chr(50), .Estado = EstadosMexicanosEnum.Nuevo_León},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(54) & Chr(51), .Estado = EstadosMexicanosEnum.Nuevo_León},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(56) & Chr(49), .Estado = EstadosMexicanosEnum.Nuevo_León},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(56) & Chr(50), .Estado = EstadosMexicanosEnum.Nuevo_León},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(55) & Chr(56), .Estado = EstadosMexicanosEnum.Nuevo_León},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(56) & Chr(51), .Estado = EstadosMexicanosEnum.Nuevo_León},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(56) & Chr(52), .Estado = EstadosMexicanosEnum.Tamaulipas},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(56) & Chr(56), .Estado = EstadosMexicanosEnum.Tamaulipas},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(56) & Chr(53), .Estado = EstadosMexicanosEnum.Tamaulipas},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(56) & Chr(54), .Estado = EstadosMexicanosEnum.Tamaulipas},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(55) & Chr(48), .Estado = EstadosMexicanosEnum.Tamaulipas},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(55) & Chr(49), .Estado = EstadosMexicanosEnum.Tamaulipas},
New ClaveLadaStruct With {.ClaveLada = "", .Estado = EstadosMexicanosEnum.Tamaulipas},
New ClaveLadaStruct With {.ClaveLada = Chr(55) & Chr(49) & Chr(54), .Estado = EstadosMexicanosEnum.Zacatecas},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(56) & Chr(57), .Estado = EstadosMexicanosEnum.Coahuila_de_Zaragoza},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(55) & Chr(54), .Estado = EstadosMexicanosEnum.San_Luis_Potosí},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(50) & Chr(49), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(50) & Chr(56), .Estado = EstadosMexicanosEnum.Coahuila_de_Zaragoza},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(50) & Chr(57), .Estado = EstadosMexicanosEnum.Coahuila_de_Zaragoza},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(51) & Chr(48), .Estado = EstadosMexicanosEnum.Coahuila_de_Zaragoza},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(51) & Chr(49), .Estado = EstadosMexicanosEnum.Coahuila_de_Zaragoza},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(55) & Chr(53), .Estado = EstadosMexicanosEnum.Tamaulipas},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(55) & Chr(55), .Estado = EstadosMexicanosEnum.Tamaulipas},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(51) & Chr(54), .Estado = EstadosMexicanosEnum.Coahuila_de_Zaragoza},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(55) & Chr(57), .Estado = EstadosMexicanosEnum.Durango},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(52) & Chr(48), .Estado = EstadosMexicanosEnum.Durango},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(56) & Chr(49), .Estado = EstadosMexicanosEnum.Nuevo_León},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(50) & Chr(54), .Estado = EstadosMexicanosEnum.Coahuila_de_Zaragoza},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(51) & Chr(53), .Estado = EstadosMexicanosEnum.Coahuila_de_Zaragoza},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(51) & Chr(48), .Estado = EstadosMexicanosEnum.Tamaulipas},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(54) & Chr(52), .Estado = EstadosMexicanosEnum.Nuevo_León},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(54) & Chr(52), .Estado = EstadosMexicanosEnum.Tamaulipas},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(55) & Chr(50), .Estado = EstadosMexicanosEnum.Tamaulipas},
New ClaveLadaStruct With {.ClaveLada = Chr(56) & Chr(55) & Chr(57), .Estado = EstadosMexicanosEnum.Tamaulipas},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(51) & Chr(51), .Estado = EstadosMexicanosEnum.Tabasco},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(51) & Chr(57), .Estado = EstadosMexicanosEnum.Tabasco},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(54) & Chr(51), .Estado = EstadosMexicanosEnum.Chiapas},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(54) & Chr(50), .Estado = EstadosMexicanosEnum.Chiapas},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(54) & Chr(52), .Estado = EstadosMexicanosEnum.Chiapas},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(54) & Chr(53), .Estado = EstadosMexicanosEnum.Chiapas},
New ClaveLadaStruct With {.ClaveLada = Chr(50) & Chr(50) & Chr(49), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(50) & Chr(50) & Chr(50), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(51) & Chr(55), .Estado = EstadosMexicanosEnum.Tabasco},
New ClaveLadaStruct With {.ClaveLada = Chr(50) & Chr(50) & Chr(51), .Estado = EstadosMexicanosEnum.Veracruz_de_Ignacio_de_la_Llave},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(51) & Chr(56), .Estado = EstadosMexicanosEnum.Tabasco},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(51) & Chr(48), .Estado = EstadosMexicanosEnum.Tabasco},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(51) & Chr(49), .Estado = EstadosMexicanosEnum.Tabasco},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(51) & Chr(50), .Estado = EstadosMexicanosEnum.Tabasco},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(51) & Chr(51), .Estado = EstadosMexicanosEnum.Tabasco},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(54) & Chr(48), .Estado = EstadosMexicanosEnum.Campeche},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(55) & Chr(49), .Estado = EstadosMexicanosEnum.Oaxaca},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(55) & Chr(48), .Estado = EstadosMexicanosEnum.Oaxaca},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(55) & Chr(50), .Estado = EstadosMexicanosEnum.Oaxaca},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(55) & Chr(51), .Estado = EstadosMexicanosEnum.Oaxaca},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(56) & Chr(55), .Estado = EstadosMexicanosEnum.Chiapas},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(57) & Chr(52), .Estado = EstadosMexicanosEnum.Chiapas},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(57) & Chr(53), .Estado = EstadosMexicanosEnum.Chiapas},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(57) & Chr(51), .Estado = EstadosMexicanosEnum.Chiapas},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(57) & Chr(49), .Estado = EstadosMexicanosEnum.Chiapas},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(57) & Chr(50), .Estado = EstadosMexicanosEnum.Chiapas},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(56) & Chr(53), .Estado = EstadosMexicanosEnum.Chiapas},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(56) & Chr(52), .Estado = EstadosMexicanosEnum.Chiapas},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(55) & Chr(49), .Estado = EstadosMexicanosEnum.Yucatán},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(55) & Chr(57), .Estado = EstadosMexicanosEnum.Oaxaca},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(55) & Chr(56), .Estado = EstadosMexicanosEnum.Oaxaca},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(56) & Chr(57), .Estado = EstadosMexicanosEnum.Campeche},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(56) & Chr(56), .Estado = EstadosMexicanosEnum.Campeche},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(56) & Chr(57), .Estado = EstadosMexicanosEnum.Campeche},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(57) & Chr(49), .Estado = EstadosMexicanosEnum.Quintana_Roo},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(57) & Chr(51), .Estado = EstadosMexicanosEnum.Yucatán},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(57) & Chr(53), .Estado = EstadosMexicanosEnum.Yucatán},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(55) & Chr(52), .Estado = EstadosMexicanosEnum.Quintana_Roo},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(54) & Chr(56), .Estado = EstadosMexicanosEnum.Yucatán},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(54) & Chr(57), .Estado = EstadosMexicanosEnum.Yucatán},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(56) & Chr(54), .Estado = EstadosMexicanosEnum.Chiapas},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(56) & Chr(55), .Estado = EstadosMexicanosEnum.Tabasco},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(56) & Chr(57), .Estado = EstadosMexicanosEnum.Chiapas},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(54) & Chr(51), .Estado = EstadosMexicanosEnum.Oaxaca},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(54) & Chr(52), .Estado = EstadosMexicanosEnum.Campeche},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(57) & Chr(54), .Estado = EstadosMexicanosEnum.Yucatán},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(55) & Chr(55), .Estado = EstadosMexicanosEnum.Quintana_Roo},
New ClaveLadaStruct With {.ClaveLada = Chr(57) & Chr(57) & Chr(52), .Estado = EstadosMexicanosEnum.Yucatán}
}
    End Function

    'Verificamos el estado mediante validacion de la clave lada contra el catalogo de estados mexicanos
    Public Shared Function GetClaveLada(ClaveLada As String) As ClaveLadaStruct
        ' The result is a structure, so it can never be Nothing. Callers detect a miss by
        ' inspecting the returned fields instead of testing for Nothing.
        Dim Resultado As ClaveLadaStruct = New ClaveLadaStruct
        ' A new structure leaves its string field as Nothing. It is set explicitly so that a miss
        ' returns a real string that callers can compare or call methods on without a null check.
        Resultado.ClaveLada = ""
        ' The catalogue is rebuilt on every call, so each lookup allocates the full table and
        ' scans it linearly. Callers doing many lookups pay that cost every time.
        Dim Catalogo As List(Of ClaveLadaStruct) = FillClavesLada()
        ' For Each over a List(Of T) visits items in index order, which is the order written in
        ' FillClavesLada, so the first match is the entry nearest the top of the initializer. As
        ' an example, the entry for Ciudad_de_México is followed at once by one with the same Chr
        ' sequence under Estado_de_México. This code-only scan stops at the first of the two, so
        ' it returns Ciudad_de_México and can never return the Estado_de_México entry for that
        ' code. The equality test below follows the project's Option Compare setting. Under the
        ' default binary mode, every character must match exactly.
        For Each ladaitem In Catalogo 'Validamos que el estado sea valido mediante el catalogo. 
            ' This is an exact, whole-string comparison with no trimming, padding or digit
            ' clean-up, so the code must arrive already reduced to the text stored in the table. A
            ' code with surrounding spaces or an extra prefix digit falls through to the not-found
            ' result.
            If ladaitem.ClaveLada = ClaveLada Then
                ' Assigning a structure copies it, so the result does not depend on the catalogue
                ' list that is cleared below.
                Resultado = ladaitem
                ' Leaving at the first hit is what makes the earliest entry win when the same code
                ' is listed more than once.
                Exit For
            End If
        Next
        ' The list came from FillClavesLada for this call only and is not shared, so clearing it
        ' cannot affect another caller. The copied result is also left untouched.
        Catalogo.Clear()
        ' Drops this method's only reference to the emptied list just before it returns.
        ' FillClavesLada gave the list to this call alone, and nothing else keeps it, so after the
        ' return the list can be reclaimed by the garbage collector. The returned structure is a
        ' separate copy and does not depend on it.
        Catalogo = Nothing
        ' On a hit, both fields equal the first catalogue entry whose code text matches. On a
        ' miss, ClaveLada holds the text assigned before the loop, and Estado keeps the enum's
        ' zero member because nothing ever set it. The zero member is also a value that a hit can
        ' carry, so Estado alone cannot tell a hit from a miss. Comparing the returned ClaveLada
        ' with the code that was requested is what separates them.
        Return Resultado
    End Function
    ''' <summary>
    ''' Looks up an area code that must also belong to the given state. Because some codes are
    ''' listed under more than one state, this overload can resolve an entry that the code-only
    ''' lookup would never reach. That happens when another state's entry for the same code comes
    ''' first in the list.
    ''' </summary>
    Public Shared Function GetClaveLada(ClaveLada As String, Estado As EstadosMexicanosEnum) As ClaveLadaStruct
        ' Starts from a default structure that is returned unchanged on a miss. It is a value, not
        ' a reference, so the result can never be Nothing. Callers read its fields to learn the
        ' outcome, just as they do with the code-only overload.
        Dim Resultado As ClaveLadaStruct = New ClaveLadaStruct
        ' Gives a miss the same ClaveLada text as the code-only overload, so callers can handle
        ' the results of both overloads in the same way. Without this line the field would stay
        ' Nothing, as it does in a freshly created structure.
        Resultado.ClaveLada = ""
        ' Sets Estado to the enum's zero member. A new structure already holds that value, so this
        ' makes the miss result explicit rather than changing it. As a consequence, a miss does
        ' not echo back the state the caller passed in: asking for a code under Guerrero that is
        ' not listed there returns the zero member, not Guerrero. Callers that need the requested
        ' state after a miss must keep their own copy of the argument.
        Resultado.Estado = CType(0, EstadosMexicanosEnum)
        ' Each call builds its own complete catalogue, exactly as the code-only overload does. The
        ' overload that takes the state as text passes through here too, so every call of any
        ' overload pays for building the whole list and for one linear scan of it.
        Dim Catalogo As List(Of ClaveLadaStruct) = FillClavesLada()
        ' The scan runs in the order written in FillClavesLada. Unlike the code-only overload, it
        ' passes over entries whose code matches but whose state does not. For example, the Chr
        ' sequence Chr(55) & Chr(52) & Chr(52) appears first under Michoacán_de_Ocampo and later
        ' under Guerrero. With Estado set to Guerrero, the first entry fails the state test and
        ' the scan continues until it reaches the Guerrero entry. The code-only lookup would
        ' return the Michoacán_de_Ocampo entry instead.
        For Each ladaitem In Catalogo 'Validamos que el estado sea valido mediante el catalogo. 
            ' Both fields must agree; an entry with the right code under a different state is
            ' skipped, and the scan goes on looking for a later entry with the same code.
            If ladaitem.ClaveLada = ClaveLada AndAlso ladaitem.Estado = Estado Then
                ' Takes the first entry that matches on both code and state. Exact duplicates of
                ' the same code and state are harmless here, since they produce the same
                ' structure.
                Resultado = ladaitem
                ' Ends the scan at the first entry that matches both fields, so no later entries
                ' are checked. A match needs both fields to be equal, so any later entry that
                ' could also match is an identical copy. Stopping early therefore changes only how
                ' long the scan takes, never which structure comes back.
                Exit For
            End If
        Next
        ' As in the code-only overload, this list belongs to this call alone, and the copied
        ' result survives the clear.
        Catalogo.Clear()
        ' Releases this call's reference to its private, already emptied list before returning.
        ' The Resultado structure was copied out during the loop, so clearing and releasing the
        ' list leaves the returned fields intact.
        Catalogo = Nothing
        ' On a hit, the returned Estado always equals the Estado argument, and ClaveLada equals
        ' the requested code, because both had to match for the assignment to run. On a miss, the
        ' caller gets the text and enum zero member set before the loop. The overload that takes
        ' the state as text returns whatever this method returns, with no further change.
        Return Resultado
    End Function
    ''' <summary>
    ''' Overload for callers that hold the state as display text rather than as the enum. It turns
    ''' the text into an EstadosMexicanosEnum value and then defers to the code-and-state lookup, so
    ''' it matches under exactly the same rules.
    ''' </summary>
    Public Shared Function GetClaveLada(ClaveLada As String, Estado As String) As ClaveLadaStruct
        ' Converts a state name as written with spaces into the form of the enum member names by
        ' replacing every space with an underscore. For example, "Baja California Sur" becomes
        ' "Baja_California_Sur" and "Nuevo León" becomes "Nuevo_León". Only spaces are changed, so
        ' accents and letter forms must already match the member name. If Estado is Nothing,
        ' calling Replace on it throws NullReferenceException before any lookup takes place.
        Return Ladas.GetClaveLada(ClaveLada, Enumeraciones.GetItemByName(GetType(EstadosMexicanosEnum), Estado.Replace(" ", "_")))
    End Function


End Class
End Namespace
