Namespace Database

    ''' <summary>
    ''' Cadenas de los parámetros de usuarios y grupos (";ACCIÓN=valor;" con la parte especial tras
    ''' ":"), las mismas de Módulos.Constantes.Caracteres, y el sufijo de los parámetros del registro
    ''' original.
    ''' </summary>
    Public NotInheritable Class NPConstantes
        Public NotInheritable Class Cadenas
            Public Const Vacía As String = ""
            Public Const AcciónParámetro As String = JALRINIX.Módulos.Constantes.Caracteres.SeparadorAcciones
            Public Const CierreParaAcciónParámetro As String = JALRINIX.Módulos.Constantes.Caracteres.SeparadorNombreParams
            Public Const SeparadorValoresDeParámetros As String = JALRINIX.Módulos.Constantes.Caracteres.SeparadorAcciones
            Public Const SeparadorListas As String = JALRINIX.Módulos.Constantes.Caracteres.SeparadorEspeciales
            Public Const SufijoParaParámetroValorOriginal As String = Database.SufijoOriginal
        End Class
    End Class

End Namespace
