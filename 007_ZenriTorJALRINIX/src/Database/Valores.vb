Namespace Database

    ''' <summary>Valores comunes de las clases de datos.</summary>
    Public Module ValoresDatabase
        ''' <summary>Sufijo de los parámetros que llevan los valores del registro original (WHERE de UPDATE).</summary>
        Public Const SufijoOriginal As String = "Original"
    End Module

    ''' <summary>
    ''' Textos de estado que anuncian las clases de datos con EstatusChanged: los de
    ''' ZenriTor.Core.Database.Estatus y los que sólo nombran las clases de este programa.
    ''' </summary>
    Public NotInheritable Class Estatus
        Public Const Vacío As String = Core.Database.Estatus.Vacío
        Public Const LeyendoRegistro As String = Core.Database.Estatus.LeyendoRegistro
        Public Const GuardandoRegistro As String = Core.Database.Estatus.GuardandoRegistro
        Public Const CancelandoRegistro As String = Core.Database.Estatus.CancelandoRegistro
        Public Const ErrorAlLeerRegistro As String = Core.Database.Estatus.ErrorAlLeerRegistro
        Public Const Conectando As String = Core.Database.Estatus.Conectando
        Public Const Leyendo As String = Core.Database.Estatus.Leyendo
        Public Const Agregando As String = Core.Database.Estatus.Agregando
        Public Const Actualizando As String = Core.Database.Estatus.Actualizando
        Public Const Eliminando As String = Core.Database.Estatus.Eliminando
        Public Const Falló As String = Core.Database.Estatus.Falló
        Public Const Falla As String = Core.Database.Estatus.Falló
        Public Const [Error] As String = "Error"
        Public Const Fin As String = ""
        Public Const Listo As String = "Listo"
        Public Const Leído As String = "Leído"
        Public Const Actualizado As String = "" ' only use, ListaDeMárgenes.Colección: the "no UPDATE" sentinel (= GetSentenciaUpdate's "") and the current values' parameter suffix
        Public Const Eliminado As String = "Eliminado"
        Public Const Borrando As String = "Borrando..."
        Public Const Consulta As String = "Consultando..."
        Public Const [Select] As String = "Consultando..."
        Public Const Insert As String = "Agregando..."
        Public Const Update As String = "Actualizando..."
        Public Const UpdateAll As String = "Actualizando todos los registros..."
        Public Const Delete As String = "Eliminando..."
        Public Const DeleteAll As String = "Eliminando todos los registros..."
        Public Const Where As String = Core.Database.Constantes.SufijoParámetrosWhere ' only use, ListaDeMárgenes.Colección: the original values' parameter suffix (@ilm_…Where)
        Public Const Lista_de_Precios_No_existe As String = "La lista de precios no existe"
        Public Const Lista_de_Precios_No_disponible_para_actualizar As String = "La lista de precios no está disponible para actualizar"
        Public Const Lista_de_Precios_No_disponible_para_eliminar As String = "La lista de precios no está disponible para eliminar"
    End Class

    ''' <summary>Piezas comunes de las sentencias de las colecciones.</summary>
    Public NotInheritable Class Generador
        Public NotInheritable Class Registros
            Public NotInheritable Class Sentencias
                ''' <summary>Lista de campos de la sentencia SELECT que lee registros completos.</summary>
                Public Const [Select] As String = "*"
                Public Const SelectForFindRecord As String = "*"
            End Class
            ''' <summary>Estado al terminar de recuperar los registros.</summary>
            Public Const Text As String = "Información recuperada"
        End Class
        Public NotInheritable Class ListaCampos
            ''' <summary>Todas las columnas de la tabla.</summary>
            Public Const Primaria As String = "*"
        End Class
        Public NotInheritable Class Estatus
            Public Const LoadingSimple As String = "Cargando..."
            Public Const ErrorLoading As String = "Error al cargar"
        End Class
        Public NotInheritable Class Errores
            Public Const Text As String = "Error al recuperar la información"
        End Class
    End Class

End Namespace
