Namespace Database.Módulos.Comunes

    ''' <summary>Textos de estado que las clases de datos de varios módulos nombran como Comunes.X.</summary>
    Public Module TextosComunes
        Public Const ConsultandoBaseDeDatos As String = "Consultando la base de datos..."
    End Module

End Namespace
