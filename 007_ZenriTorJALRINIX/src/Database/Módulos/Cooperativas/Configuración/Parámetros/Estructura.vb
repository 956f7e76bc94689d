Namespace Database.Módulos.Cooperativas.Configuración.Parámetros

    ''' <summary>
    ''' Contiene la estructura de la tabla <see cref="TableName">coocfgpar</see>.
    ''' </summary>
    Public Class Estructura

#Region "Constantes"

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Tabla donde reside la entidad.
        ''' </summary>
        ''' -------------------------------------------------------------------------------
        Public Const TableName As String = "coocfgpar"

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Lista de campos.
        ''' </summary>
        ''' -------------------------------------------------------------------------------
        Public Const ListaCampos As String = "cocp_clf_env,cocp_clf_rec,cocp_cfg_env,cocp_cfg_rec,cocp_cfg_sal,cocp_cfg_cor"

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Lista de campos para la búsqueda de registros.
        ''' </summary>
        ''' -------------------------------------------------------------------------------
        Public Const ListaCamposForFindRecord As String = "cocp_clf_env AS ClasificaciónEnvíos," &
                                                          "cocp_clf_rec AS ClasificaciónRecepciones," &
                                                          "cocp_cfg_env AS ConfiguraciónEnvíos," &
                                                          "cocp_cfg_rec AS ConfiguraciónRecepciones," &
                                                          "cocp_cfg_sal AS ConfiguraciónSaldo," &
                                                          "cocp_cfg_cor AS ConfiguraciónCorte"

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Lista de campos para reportes.
        ''' </summary>
        ''' -------------------------------------------------------------------------------
        Public Const ListaCamposForReports As String = "cocp_clf_env AS ParámetrosClasificaciónEnvíos," &
                                                      "cocp_clf_rec AS Parámetros_ClasificaciónRecepciones," &
                                                      "cocp_cfg_env AS Parámetros_ConfiguraciónEnvíos," &
                                                      "cocp_cfg_rec AS Parámetros_ConfiguraciónRecepciones," &
                                                      "cocp_cfg_sal AS Parámetros_ConfiguraciónSaldo," &
                                                      "cocp_cfg_cor AS Parámetros_ConfiguraciónCorte"

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Lista de campos anexando el alias de la tabla al campo.
        ''' </summary>
        ''' -------------------------------------------------------------------------------
        Public Const ListaCamposWithAlias As String = "[Alias].cocp_clf_env," &
                                                      "[Alias].cocp_clf_rec," &
                                                      "[Alias].cocp_cfg_env," &
                                                      "[Alias].cocp_cfg_rec," &
                                                      "[Alias].cocp_cfg_sal," &
                                                      "[Alias].cocp_cfg_cor"

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Lista de campos para la búsqueda de registros anexando el alias de la tabla al campo.
        ''' </summary>
        ''' -------------------------------------------------------------------------------
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].cocp_clf_env AS [Alias]_ClasificaciónEnvíos," &
                                                                   "[Alias].cocp_clf_rec AS [Alias]_ClasificaciónRecepciones," &
                                                                   "[Alias].cocp_cfg_env AS [Alias]_ConfiguraciónEnvíos," &
                                                                   "[Alias].cocp_cfg_rec AS [Alias]_ConfiguraciónRecepciones," &
                                                                   "[Alias].cocp_cfg_sal AS [Alias]_ConfiguraciónSaldo," &
                                                                   "[Alias].cocp_cfg_cor AS [Alias]_ConfiguraciónCorte"

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Lista de campos para reportes anexando el alias de la tabla al campo.
        ''' </summary>
        ''' -------------------------------------------------------------------------------
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].cocp_clf_env AS [Alias]_ParámetrosClasificaciónEnvíos," &
                                                                "[Alias].cocp_clf_rec AS [Alias]_Parámetros_ClasificaciónRecepciones," &
                                                                "[Alias].cocp_cfg_env AS [Alias]_Parámetros_ConfiguraciónEnvíos," &
                                                                "[Alias].cocp_cfg_rec AS [Alias]_Parámetros_ConfiguraciónRecepciones," &
                                                                "[Alias].cocp_cfg_sal AS [Alias]_Parámetros_ConfiguraciónSaldo," &
                                                                "[Alias].cocp_cfg_cor AS [Alias]_Parámetros_ConfiguraciónCorte"

#End Region

#Region "Constructor"

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Crea una nueva instancia de la clase
        ''' <see cref="Estructura">Estructura</see>.
        ''' </summary>
        ''' -------------------------------------------------------------------------------

        Public Sub New()

        End Sub

#End Region

#Region "Propiedades"

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Es el campo <c>cocp_clf_env</c> de la tabla.
        ''' </summary>
        ''' -------------------------------------------------------------------------------
        Public Property ClasificaciónEnvíos As String

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Es el campo <c>cocp_clf_rec</c> de la tabla.
        ''' </summary>
        ''' -------------------------------------------------------------------------------
        Public Property ClasificaciónRecepciones As String

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Es el campo <c>cocp_cfg_env</c> de la tabla.
        ''' </summary>
        ''' -------------------------------------------------------------------------------
        Public Property ConfiguraciónEnvíos As String

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Es el campo <c>cocp_cfg_rec</c> de la tabla.
        ''' </summary>
        ''' -------------------------------------------------------------------------------
        Public Property ConfiguraciónRecepciones As String

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Es el campo <c>cocp_cfg_sal</c> de la tabla.
        ''' </summary>
        ''' -------------------------------------------------------------------------------
        Public Property ConfiguraciónSaldo As String

        ''' -------------------------------------------------------------------------------
        ''' <summary>
        ''' Es el campo <c>cocp_cfg_cor</c> de la tabla.
        ''' </summary>
        ''' -------------------------------------------------------------------------------
        Public Property ConfiguraciónCorte As String

#End Region

    End Class

End Namespace
