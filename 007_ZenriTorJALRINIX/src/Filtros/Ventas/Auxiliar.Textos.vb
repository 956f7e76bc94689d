Namespace Filtros.Ventas
    ' Filtros/Ventas/Auxiliar: SQL pieces and texts the filter names (over vendoc).
    Partial Public Class Auxiliar
        Private Const AbreParéntesis As String = "("
        Private Const CierraParéntesis As String = ")"
        Private Const BarraVertical As String = "|"          ' status Tag = code|label (ctrEstatus_CheckedChanged splits on it)
        Private Const Coma As String = ","           ' Aceptar splits the status list on ","
        Private Const Comilla As String = "'"
        ''' <summary>
        ''' Unlike IgualComilla, igualc, mayorigualc and menorigualc carry no quote. A text value
        ''' placed after them must bring its own Comilla on both sides.
        ''' </summary>
        Private Const igualc As String = " = "
        Private Const OperadorAnd As String = " AND "
        Private Const IgualComilla As String = " = '"
        Private Const OperadorOr As String = " OR "
        Private Const CierraCondición As String = ")"
        ''' <summary>
        ''' This opens a group that CierraCondición closes, keeping the OR-joined status tests
        ''' together inside the surrounding AND. Example: " AND (vdoc_sta = 'A' OR vdoc_sta = 'C')".
        ''' </summary>
        Private Const AndAbreParéntesis As String = " AND ("
        Private Const ComillaSucursal As String = "'"
        Private Const mayorigualc As String = " >= "
        Private Const menorigualc As String = " <= "
        ''' <summary>
        ''' These are .NET ToString patterns. They produce text that MariaDB reads as DATE and
        ''' DATETIME literals once the text is wrapped in quotes.
        ''' </summary>
        Private Const SoloFechaISO As String = "yyyy-MM-dd"
        Private Const FechaYHoraISO As String = "yyyy-MM-dd HH:mm:ss"
        Private Const SeparadorItemDropDown As String = ""

        ' Hides Módulos.Constantes in this form (ambiguous with Core.Database.Constantes): its columns, and the module's members it uses.
        Private NotInheritable Class Constantes
            ''' <summary>
            ''' These are vendoc column names. Each one is used as the left side of a condition
            ''' joined with the operators above.
            ''' </summary>
            Public Const Estatus As String = "vdoc_sta"
            Public Const FechaEmision As String = "vdoc_fch"
            Public Const NombreDelRegistro As String = "vdoc_cli"
            Public Const NumeroDeRegistro As String = "vdoc_cli"
            Public Const TipoConstante As String = "vdoc_suc"
            Public Const LetraDe As String = " de "
            ''' <summary>
            ''' Like the other properties, this getter forwards to Módulos.Constantes on every read,
            ''' because the name Constantes is hidden inside this form.
            ''' </summary>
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
