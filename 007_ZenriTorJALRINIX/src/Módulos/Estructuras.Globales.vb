Namespace Módulos
    Partial Public Module Estructuras
        Partial Public Structure GlobalStruct
            ''' <summary>Separa el espacio de nombres raíz del nombre del formulario que abre EjecutaAplicación.</summary>
            Public Const m115 As String = "."
            ''' <summary>Propiedad de los formularios que recibe las Referencias de quien los abre.</summary>
            Public Const m72 As String = "Referencias"
            ''' <summary>Sufijo de los parámetros con los valores del registro original.</summary>
            Public Const Sufijo_Original As String = Database.SufijoOriginal
            ''' <summary>Sufijo de los parámetros del WHERE de UPDATE (valores originales).</summary>
            Public Const PrefijoWhere As String = Core.Database.Constantes.SufijoParámetrosWhere
            ''' <summary>Rutina especial no dada.</summary>
            Public Const m18 As String = ""
            ''' <summary>Panel del área de trabajo de Principal y, dentro de él, el de tableros (TOOLDASH los muestra u oculta).</summary>
            Public Const m As String = "ctrPanelWorkArea"
            Public Const t2 As String = "baseDatos"
            ''' <summary>HelpId de las listas de reportes, que lo usan como grupo de sus botones y como sentencia del filtro: ninguno.</summary>
            Public Const m117 As String = ""
            ' Nombres que no dicen su texto: cada uno devuelve su propio nombre.
            Public Const m116 As String = "m116"
            Public Const m57 As String = "m57"
            Public Const m70 As String = "m70"
            Public Const m85 As String = "m85"
        End Structure
    End Module
End Namespace
