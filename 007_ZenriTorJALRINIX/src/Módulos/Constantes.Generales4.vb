Namespace Módulos
    ' Herramientas/ActivarSerial, Especiales/SolicitarRegistro, Sucursales, Usuarios, Configuración/Parámetros.
    Partial Public Module Constantes
        ''' <summary>Va entre el largo máximo y el escrito en la barra de estado: "10 / 4".</summary>
        Public Const Characters As String = " / "
        ''' <summary>Va entre el largo escrito y el máximo en la barra de estado (SolicitarRegistro): "4 / 10".</summary>
        Public Const Separador As String = " / "
        ''' <summary>Atributo del estilo del control de búsqueda con el color de su botón de búsqueda rápida (SolicitarRegistro).</summary>
        Public Const ctrBúsquedaRápidaBackColor As String = "BúsquedaRápidaBackColor"
        ''' <summary>Nombres de los valores del registro de Windows (llave de la empresa de trabajo) que guarda Configuración/Parámetros.</summary>
        Public Const ParámetroBuscarColoniasAutomáticamente As String = "BuscarColoniasAutomáticamente"
        Public Const ParámetroValidarClavesLada As String = "ValidarClavesLada"
        ''' <summary>Sucursales: barra de estado al terminar de cargar, al esperar la acción, y separador de caracteres escritos / permitidos.</summary>
        Public Const MensajeDatosCargados As String = "Datos cargados."
        Public Const MensajeListoParaLaAcción As String = "Listo."
        Public Const SeparadorDeCaracteres As String = " / "
    End Module
End Namespace
