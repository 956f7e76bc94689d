' Holds the application-wide working state in GlobalStruct: the database connection, the company,
' branch and user in use, configuration, license, credentials for the PAC and postal-code
' services, and tree display styles. Because these are structures, assigning one copies its
' fields, so a change to a copy's direct fields does not reach the original.
Namespace Módulos

    Public Module Estructuras

        Public Structure GlobalStruct
            Public AdvTreeEstilos As AdvTreeEstilosStructure
            Public CadenaDeSeguridad As String
            Public EmpresaDeTrabajo As Database.Módulos.Generales.Empresa.Registro
            Public MySqlConexión As Core.Database.MySqlConexión
            Public CódigoPostal As CódigoPostalStruct
            Public Configuración As Database.Módulos.Comunes.Configuración.Registro
            Public DevComponentsLicenseKey As String
            Public DirectorioRegEdit As String
            Public Licencia As Licencia.DatosLicencia
            Public MensajesExpandidos As Boolean
            Public NombreAplicación As String
            Public PAC As PACStruct
            Public Parámetros As ParámetrosStruct
            ''' <summary>
            ''' As an enum field it starts at 0, which means No_Recalcular until it is assigned.
            ''' </summary>
            Public RecalcularPrecios As Enumeraciones.RecalcularPreciosEnum
            Public SucursalDeTrabajo As Database.Módulos.Generales.Sucursales.Registro
            Public SucursalDeTrabajoInicial As String
            Public UsuarioDeTrabajo As Database.Módulos.Generales.Usuarios.Registro
        End Structure

        ''' <summary>
        ''' Each Boolean flag starts as False, so every option is off until it is set.
        ''' </summary>
        Structure ParámetrosStruct
            Public ActualizarDNS As Boolean
            Public BuscarColoniasAutomáticamente As Boolean
            Public ValidarClavesLada As Boolean
        End Structure

        Structure PACStruct
            Public Usuario As String
            Public Contraseña As String
            Public Frase As String
        End Structure

        Structure CódigoPostalStruct
            Public Usuario As String
            Public País As String
        End Structure

        Structure AdvTreeEstilosStructure
            Public AlineaciónNormalCentro As DevComponents.DotNetBar.ElementStyle
            Public AlineaciónNormalDerecha As DevComponents.DotNetBar.ElementStyle
            Public AlineaciónNormalIzquierda As DevComponents.DotNetBar.ElementStyle
        End Structure

    End Module

End Namespace
