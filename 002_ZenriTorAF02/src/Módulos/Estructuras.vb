' Declares the structures that hold application-wide settings, license data and tree alignment
' styles, nested so that one GlobalStruct value carries them all.
Imports DevComponents.DotNetBar

Namespace Módulos
Friend Module Estructuras
    ''' <summary>
    ''' Assigning a GlobalStruct copies its fields, so a change made through a copy leaves the
    ''' original unchanged.
    ''' </summary>
    Public Structure GlobalStruct
        Public NombreAplicación As String
        Public DevComponentsLicenseKey As String
        Public MensajesExpandidos As Boolean
        Public CadenaDeSeguridad As String
        Public Licencia As Licencia.LicenciaStruct
        Public AdvTreeEstilos As AdvTreeEstilosStructure
    End Structure

    Public Structure AdvTreeEstilosStructure
        Public AlineaciónNormalIzquierda As ElementStyle
        Public AlineaciónNormalCentro As ElementStyle
        Public AlineaciónNormalDerecha As ElementStyle
    End Structure
End Module
End Namespace
