Namespace Database.Módulos.Generales.GruposUsuarios

    ''' <summary>
    ''' Textos con que las clases de gengpousu (Estructura) arman sus sentencias y anuncian su estado.
    ''' Los parámetros se llaman como las columnas; los del registro original llevan además
    ''' Database.SufijoOriginal.
    ''' </summary>
    Friend Module TextosGruposUsuarios
        Friend Const CódigoTexto As String = "Código"
        Friend Const CódigoColumna As String = "ggus_cod"
        Friend Const NombreTexto As String = "Nombre"
        Friend Const NombreColumna As String = "ggus_nom"
        Friend Const CódigoParámetro As String = "@ggus_cod"
        Friend Const NombreParámetro As String = "@ggus_nom"
        Friend Const ParámetrosParámetro As String = "@ggus_par"
        Friend Const ParámetrosColumna As String = "ggus_par"
        ''' <summary>
        ''' Wraps a caller's field list; the default list gives "SELECT ggus_cod,ggus_nom,ggus_par
        ''' FROM gengpousu" before it goes to the shared select builder with Parámetros.
        ''' </summary>
        Friend Const SelectInicio As String = "SELECT "
        Friend Const SelectFin As String = " FROM gengpousu"
        Friend Const SelectParaReportes As String = "SELECT " & Estructura.ListaCamposForReports & " FROM gengpousu"
        Friend Const SentenciaInsert As String = "INSERT INTO gengpousu (ggus_cod,ggus_nom,ggus_par) VALUES (@ggus_cod,@ggus_nom,@ggus_par)"
        ''' <summary>
        ''' Filters on the unsuffixed code parameter, which DeleteRecord binds from the current
        ''' values, not RegistroOriginal.
        ''' </summary>
        Friend Const SentenciaDelete As String = "DELETE FROM gengpousu WHERE ggus_cod=@ggus_cod"
        Friend Const SentenciaUpdateInicio As String = "UPDATE gengpousu SET "
        Friend Const SentenciaUpdateCódigo As String = "ggus_cod=@ggus_cod,"
        Friend Const SentenciaUpdateNombre As String = "ggus_nom=@ggus_nom,"
        Friend Const SentenciaUpdateParámetros As String = "ggus_par=@ggus_par,"
        ''' <summary>
        ''' The WHERE matches the code parameter with Database.SufijoOriginal appended, the name
        ''' used for original values, so an edited code still finds the stored row.
        ''' </summary>
        Friend Const SentenciaUpdateFin As String = " WHERE ggus_cod=@ggus_cod" & Database.SufijoOriginal
        ''' <summary>
        ''' Raised through EstatusChanged when an operation starts; success ends with an empty
        ''' status.
        ''' </summary>
        Friend Const BuscandoRegistro As String = "Buscando registro..."
        Friend Const ErrorAlBuscarRegistro As String = "Error con la base de datos"
        Friend Const AgregandoRegistro As String = "Agregando registro..."
        ''' <summary>
        ''' Same text as ErrorAlBuscarRegistro; raised by add, update and delete failures before the
        ''' exception is rethrown.
        ''' </summary>
        Friend Const ErrorAlActualizarRegistro As String = "Error con la base de datos"
        Friend Const ActualizandoRegistro As String = "Actualizando registro..."
        Friend Const EliminandoRegistro As String = "Eliminando registro..."
    End Module

End Namespace
Namespace Database.Módulos.Generales.GruposUsuarios
    Partial Public Class Registro
        ''' <summary>Orden que deja primero el código mayor.</summary>
        Public Const OrderByDescendentEnum As String = "ggus_cod DESC"
    End Class
End Namespace
