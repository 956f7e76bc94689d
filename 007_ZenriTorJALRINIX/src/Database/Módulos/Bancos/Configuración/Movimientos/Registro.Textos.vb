Namespace Database.Módulos.Bancos.Configuración.Movimientos

    ''' <summary>
    ''' Columnas de bancfgmov que Registro nombra como Movimientos.ColX (también nombres de sus
    ''' parámetros, que MySql.Data acepta sin "@"); el folio siguiente viene de folios.
    ''' </summary>
    Public Module Columnas
        Public Const ColCódigo As String = "bcm_cod"
        Public Const ColNombre As String = "bcm_nom"
        Public Const ColAbreviatura As String = "bcm_abr"
        Public Const ColTipo As String = "bcm_tip"
        Public Const ColReporte As String = "bcm_rep"
        Public Const ColFolio As String = "fol_sig"
    End Module

    ''' <summary>
    ''' Piezas que Registro y Colección leen como Constantes.X (esta clase tapa Módulos.Constantes en
    ''' este espacio, donde Igual y ListaCampos significan otra cosa). GetSentenciaSelect une a cada
    ''' tipo el folio siguiente de la sucursal de trabajo y el módulo de bancos (folios).
    ''' </summary>
    Public NotInheritable Class Constantes
        Public Const Cero As String = JALRINIX.Módulos.Constantes.Cero
        Public Const VACIO As String = JALRINIX.Módulos.Constantes.VACIO
        Public Const Coma As String = JALRINIX.Módulos.Constantes.Coma
        Public Const [Select] As String = JALRINIX.Módulos.Constantes.Select
        Public Const From As String = JALRINIX.Módulos.Constantes.From
        Public Const Where As String = JALRINIX.Módulos.Constantes.Where
        Public Const TableAlias As String = JALRINIX.Módulos.Constantes.TableAlias
        Public Const ColParámetro As String = JALRINIX.Módulos.Constantes.ColParámetro
        Public Const ValorOriginal As String = JALRINIX.Módulos.Constantes.ValorOriginal
        Public Const MsgLeyendoDatosDeTablas As String = JALRINIX.Módulos.Constantes.MsgLeyendoDatosDeTablas
        Public Const MsgActualizandoTablas As String = JALRINIX.Módulos.Constantes.MsgActualizandoTablas
        Public Const MsgFinalizaConError As String = JALRINIX.Módulos.Constantes.MsgFinalizaConError
        Public Const MsgFinalizaSinError As String = JALRINIX.Módulos.Constantes.MsgFinalizaSinError
        ''' <summary>Folio de un tipo sin fila en folios.</summary>
        Public Const NoAsignado As String = ""
        Public Const FolioNoAsignado As String = ""
        Public Const ListaCampos As String = "t.bcm_cod,t.bcm_nom,t.bcm_abr,t.bcm_tip,t.bcm_rep,fol_sig"
        Public Const YSucursal As String = " LEFT JOIN folios ON fol_mov=t.bcm_cod AND fol_suc='"
        Public Const YMódulo As String = "' AND fol_mod='"
        Public Const YAlias As String = "'"
        Public Const UpdateDe As String = "UPDATE "
        Public Const [SET] As String = " SET "
        Public Const Igual As String = "="
    End Class

End Namespace
