' Cooperativas CambioDePrecios (007): holders the form names.
Namespace Formularios.Cooperativas
    Partial Public Class CambioDePrecios
        ' The registry key under RegistroWindows.Path where the per-machine "price includes tax" flag lives: the same place
        ' the Inventarios Parámetros window writes it (Path & "\" & DirectorioRegEdit).
        Private ReadOnly Property EmpresaActual As String
            Get
                Return Módulos.Constantes.ParámetroContraBarra
            End Get
        End Property
    End Class
End Namespace

Namespace Módulos
    Partial Public Module Constantes
        ' Cooperativas CambioDePrecios (007): the value name of that flag (Inventarios Parámetros writes it).
        Public Const IvaEnVentas As String = Database.Módulos.Contabilidad.ValidarUUID.KeyText
    End Module
End Namespace
