Namespace Módulos
    ' Acreedores y Cuentas (007): valores que Formularios/Bancos/Acreedores y Cuentas leen de Constantes.
    Partial Public Module Constantes
        ''' <summary>Atributo de estilo con el color de los íconos (Acreedores.Formulario lo lee del estilo del código).</summary>
        Public Const ForeColor As String = "ForeColor"
        ''' <summary>Aviso de la barra de estado mientras se capturan los datos (Acreedores.Botones, tras cada cambio).</summary>
        Public Const MensajeContinuarCaptura As String = "Capture la información del acreedor."
        ''' <summary>Aviso de la barra de estado mientras la pantalla espera datos (Cuentas.Pantalla).</summary>
        Public Const MensajeEsperandoInformación As String = "Capture la información."
    End Module
End Namespace
