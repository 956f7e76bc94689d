Option Explicit On
Option Strict On
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Configuración.Parámetros
Imports ZenriTor.Core.Funciones
Namespace Formularios.PuntoDeVenta.Configuración
Partial Public Class Parámetros
    ''' <summary>
    ''' Typed as Object, so under Option Strict On every member access needs an explicit cast first.
    ''' </summary>
    Private objEstado As Object

End Class
End Namespace
