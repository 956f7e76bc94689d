Namespace Database.Módulos.Compras.Configuración.Movimientos

    Partial Public Class Colección
        ''' <summary>
        ''' Condición de Formularios/Compras/Movimientos cuando el usuario no tiene ningún tipo autorizado: ningún tipo
        ''' tiene código 0 (la lectura de tipos toma ccm_cod>0), así que la colección queda vacía y la pantalla se cierra.
        ''' </summary>
        Public Const NingúnMovimiento As String = "ccm_cod=0"
    End Class

End Namespace
