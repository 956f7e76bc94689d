' Loads and stores the serial-port settings held in BásculaStruc under one Windows registry key.
' GetBáscula builds a fresh structure from the stored values, and SaveBáscula writes each field
' back with its own registry call, so a read after a save returns what was saved. The Parity and
' StopBits fields are kept as their integer values, which lets GetBáscula parse them back as plain
' numbers.
Imports System.IO.Ports
Imports ZenriTor.Core.Funciones

Namespace Módulos
Public Module Báscula
    ''' <summary>
    ''' Every value comes from the same key, built from RegistroWindows.Path, RegistroZenriTor and
    ''' DirectorioRegEdit. SaveBáscula builds the identical path and value names, so both methods
    ''' must change together. Missing values fall back to 9600 baud, 8 data bits, parity 0
    ''' (Parity.None), stop bits 0 and no unused characters. Integer.Parse throws FormatException if
    ''' a stored value is not numeric text.
    ''' </summary>
    Public Function GetBáscula() As BásculaStruc
        ' Paridad and BitsDeParada take the Integer from Integer.Parse and convert it to their
        ' enum types on assignment, so a stored number is accepted even if it matches no defined
        ' Parity or StopBits member.
        Return New BásculaStruc With {
        .Puerto = Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & RegistroZenriTor & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, PuertoBáscula, ""),
        .Baudios = Integer.Parse(Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & RegistroZenriTor & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, Baudios, 9600)),
        .Paridad = Integer.Parse(Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & RegistroZenriTor & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, BáscuParidad, 0)),
        .BitsDeParada = Integer.Parse(Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & RegistroZenriTor & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, BitsDeParada, 0)),
        .BitsDeDatos = Integer.Parse(Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & RegistroZenriTor & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, BitsDeDatos, 8)),
        .CaracteresInicialesSinUso = Integer.Parse(Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & RegistroZenriTor & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, BásculaIniciales, 0)),
        .CaracteresFinalesSinUso = Integer.Parse(Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & RegistroZenriTor & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, BásculaFinales, 0)),
        .Caracteres = Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & RegistroZenriTor & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, BáscuCaracteres, "")
        }

    End Function

    ''' <summary>
    ''' Writes the fields one at a time in a fixed order; if a Grabar call throws, the values
    ''' written before it stay stored while the later ones keep their old contents.
    ''' </summary>
    Public Sub SaveBáscula(Báscula As BásculaStruc)
        Registro.Windows.Grabar(Core.Aplicación.RegistroWindows.Path & RegistroZenriTor & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, PuertoBáscula, Báscula.Puerto)
        Registro.Windows.Grabar(Core.Aplicación.RegistroWindows.Path & RegistroZenriTor & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, Baudios, Báscula.Baudios)
        ' Convert.ToInt32 stores the enum as its number, so Parity.Even is written as 2 and
        ' GetBáscula reads 2 back into Paridad.
        Registro.Windows.Grabar(Core.Aplicación.RegistroWindows.Path & RegistroZenriTor & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, BáscuParidad, Convert.ToInt32(Báscula.Paridad))
        ' Stop bits follow the same path: StopBits.One is written as 1 and read back as 1.
        Registro.Windows.Grabar(Core.Aplicación.RegistroWindows.Path & RegistroZenriTor & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, BitsDeParada, Convert.ToInt32(Báscula.BitsDeParada))
        Registro.Windows.Grabar(Core.Aplicación.RegistroWindows.Path & RegistroZenriTor & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, BitsDeDatos, Báscula.BitsDeDatos)
        Registro.Windows.Grabar(Core.Aplicación.RegistroWindows.Path & RegistroZenriTor & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, BásculaIniciales, Báscula.CaracteresInicialesSinUso)
        Registro.Windows.Grabar(Core.Aplicación.RegistroWindows.Path & RegistroZenriTor & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, BásculaFinales, Báscula.CaracteresFinalesSinUso)
        Registro.Windows.Grabar(Core.Aplicación.RegistroWindows.Path & RegistroZenriTor & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, BáscuCaracteres, Báscula.Caracteres)
    End Sub

    ''' <summary>
    ''' Because this is a structure, each value GetBáscula returns is a copy, and changing its
    ''' fields alters nothing stored until it is passed to SaveBáscula.
    ''' </summary>
    Public Structure BásculaStruc
        Public Puerto As String
        Public Baudios As Integer
        Public Paridad As Parity
        Public BitsDeParada As StopBits
        Public BitsDeDatos As Integer
        ''' <summary>
        ''' Both character counts are saved as plain integers and read back with Integer.Parse, so
        ''' any integer, negative ones included, survives a save and reload unchanged.
        ''' </summary>
        Public CaracteresInicialesSinUso As Integer
        Public CaracteresFinalesSinUso As Integer
        Public Caracteres As String
    End Structure
End Module
End Namespace
