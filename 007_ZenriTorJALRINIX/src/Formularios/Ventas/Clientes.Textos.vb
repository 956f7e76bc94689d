Namespace Formularios.Ventas
    Partial Public Class Clientes

        ''' <summary>Marcas de "sin dato" de Clientes.BotonesYSegundoPlano.vb: el correo que devuelve la ventana de avisos cuando no se
        ''' capturó ninguno (no se graba aviso).</summary>
        Private NotInheritable Class DatoNuloEnum
            Public Const CorreoElectrónico As String = ""
        End Class

        ''' <summary>Formato del código postal al grabarlo (Clientes.BotonesYSegundoPlano.vb): cinco dígitos con sus ceros.</summary>
        Private NotInheritable Class FormatosDatosEnum
            Public Const CódigoPostal As String = "00000"
        End Class

        ''' <summary>Lo que Clientes.Resultados.vb pasa en el lugar del texto de la casilla de Mensajes.ShowErrorMessage, que
        ''' no muestra casilla (ShowCheckBox False): el texto por omisión de ese parámetro.</summary>
        Private NotInheritable Class LoggerLevels
            Public Const LogToFileName As String = "NO VOLVER A PREGUNTAR"
        End Class

        ''' <summary>Nombre del cliente nuevo que se da de alta desde un documento del punto de venta (Clientes.Resultados.vb).</summary>
        Private Const RazonSocialDefault As String = "PUBLICO EN GENERAL"

        ''' <summary>Aviso de la barra al volver de la ventana de notas (Clientes.BotonesYSegundoPlano.vb): el de listo.</summary>
        Private Const DatosRetornoPorOmisión As String = Módulos.Constantes.NotificaciónListo

    End Class
End Namespace
