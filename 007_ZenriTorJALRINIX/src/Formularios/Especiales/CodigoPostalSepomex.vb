Namespace Formularios.Especiales
    ''' <summary>
    ''' Columnas de CódigoPostalControl.Colonias (la tabla "code" del servicio
    ''' postalCodeSearch) y el país de los domicilios, como los lee Generales/Sucursales al validar un
    ''' código postal (las mismas de Módulos.Aplicaciones.FieldNombre*).
    ''' </summary>
    Public NotInheritable Class CodigoPostalSepomex
        Public Const ConfigColonia As String = Módulos.Aplicaciones.FieldNombreColonia
        Public Const ConfigCiudad As String = Módulos.Aplicaciones.FieldNombreCiudad
        Public Const ConfigMunicipio As String = Módulos.Aplicaciones.FieldNombreMunicipio
        Public Const ConfigEstado As String = Módulos.Aplicaciones.FieldNombreEstado
        Public Const ConfigPais As String = Módulos.Constantes.ValorPaís
    End Class
End Namespace
