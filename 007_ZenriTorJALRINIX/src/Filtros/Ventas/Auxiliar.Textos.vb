Namespace Filtros.Ventas
    ' Filtros/Ventas/Auxiliar: SQL pieces and texts the filter names (values from their uses over vendoc).
    Partial Public Class Auxiliar
        Private Const ábrulee As String = "("
        Private Const cíerree As String = ")"
        Private Const llavee As String = "|"          ' status Tag = code|label (ctrEstatus_CheckedChanged splits on it)
        Private Const cuñae As String = ","           ' Aceptar splits the status list on ","
        Private Const comillae As String = "'"
        Private Const igualc As String = " = "
        Private Const sande As String = " AND "
        Private Const sandee As String = " = '"
        Private Const oore As String = " OR "
        Private Const sandel As String = ")"
        Private Const comae As String = " AND ("
        Private Const perceng As String = "'"
        Private Const mayorigualc As String = " >= "
        Private Const menorigualc As String = " <= "
        Private Const SoloFechaISO As String = "yyyy-MM-dd"
        Private Const FechaYHoraISO As String = "yyyy-MM-dd HH:mm:ss"
        Private Const SeparadorItemDropDown As String = ""

        ' Hides Módulos.Constantes in this form (ambiguous with Core.Database.Constantes): its columns, and the module's members it uses.
        Private NotInheritable Class Constantes
            Public Const Estatus As String = "vdoc_sta"
            Public Const FechaEmision As String = "vdoc_fch"
            Public Const NombreDelRegistro As String = "vdoc_cli"
            Public Const NumeroDeRegistro As String = "vdoc_cli"
            Public Const TipoConstante As String = "vdoc_suc"
            Public Const LetraDe As String = " de "
            Public Shared ReadOnly Property EstatusActivo As String
                Get
                    Return Módulos.Constantes.EstatusActivo
                End Get
            End Property
            Public Shared ReadOnly Property ParámetroAgregar As String
                Get
                    Return Módulos.Constantes.ParámetroAgregar
                End Get
            End Property
            Public Shared ReadOnly Property ParámetroEditar As String
                Get
                    Return Módulos.Constantes.ParámetroEditar
                End Get
            End Property
            Public Shared ReadOnly Property ParámetroEliminar As String
                Get
                    Return Módulos.Constantes.ParámetroEliminar
                End Get
            End Property
            Public Shared ReadOnly Property MensajeGrabandoInformación As String
                Get
                    Return Módulos.Constantes.MensajeGrabandoInformación
                End Get
            End Property
        End Class
    End Class
End Namespace
