Namespace Formularios.Inventarios.Artículo
    ' Inventarios (007): nombres que Niveles lee y nadie declara, privados a la pantalla. Constantes y Textos (ambiguos entre
    ' Módulos y My.Resources) reenvían lo que ya existe en Módulos.Constantes y añaden las piezas de su WHERE sobre invexi:
    ' Campo & Sucursal = iexi_suc, Campo & Artículo = iexi_art, Par la comilla que encierra cada valor.
    Partial Public Class Niveles

        ' Texto del aviso de cambios sin guardar.
        Private Const DatabaseCaption As String = "Hay cambios sin guardar en los niveles del artículo. ¿Desea salir sin guardarlos?"

        ' Valor vacío: sin nombre de referencia, o sin existencia leída.
        Private NotInheritable Class Practical
            Public Const NoDisponible As String = ""
        End Class

        Private NotInheritable Class Constantes
            Public Shared ReadOnly ParámetroAgregar As String = Módulos.Constantes.ParámetroAgregar
            Public Shared ReadOnly ParámetroEditar As String = Módulos.Constantes.ParámetroEditar
            Public Shared ReadOnly ParámetroEliminar As String = Módulos.Constantes.ParámetroEliminar
            Public Shared ReadOnly MensajeCargandoInformación As String = Módulos.Constantes.MensajeCargandoInformación
            Public Shared ReadOnly MensajeGrabandoInformación As String = Módulos.Constantes.MensajeGrabandoInformación
            Public Shared ReadOnly MensajeErrorInesperado As String = Módulos.Constantes.MensajeErrorInesperado
            Public Const Campo As String = "iexi_"
            Public Const Sucursal As String = "suc"
            Public Const Artículo As String = "art"
            Public Const Par As String = "'"
        End Class

        Private NotInheritable Class Textos
            Public Const ElipsisTresPuntos As String = "..."
            ' Símbolos (códigos decimales) y textos del botón Guardar al añadir y al guardar.
            Public Const IconoAgregar As Integer = 57669
            Public Const Agregar As String = "Agregar"
            Public Const IconoGuardar As Integer = 57697
            Public Const Guardar As String = "Guardar"
            Public Const CaracteresDisponibles As String = " caracteres como máximo; usados: "
            Public Const Modificado As String = "Listo"
        End Class

    End Class
End Namespace
