Namespace Módulos
    ' Generales: columnas de CódigoPostalControl.Colonias (la tabla "code" del servicio de códigos
    ' postales, ZenriTor.Core.Funciones.CódigosPostales) que leen los domicilios.
    Partial Public Module Aplicaciones
        Public Const FieldNombreColonia As String = "name"
        Public Const FieldNombreCiudad As String = "adminName3"
        Public Const FieldNombreMunicipio As String = "adminName2"
        Public Const FieldNombreEstado As String = "adminName1"
    End Module
End Namespace
