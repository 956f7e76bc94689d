' Stand-in for DevComponents Editors (commercial suite): the member 007's Generales/Impuestos window reads on its DoubleInputs.
Namespace DevComponents.Editors
    ' Generales/Impuestos pregunta al control, al cambiar su valor, si el cambio
    ' se valida (marca el formulario como modificado); los cambios de un control aún no construido en
    ' pantalla (su handle no existe) o deshabilitado no se validan.
    Partial Public Class DoubleInput
        Public ReadOnly Property DoValidation As Boolean
            Get
                Return IsHandleCreated AndAlso Enabled
            End Get
        End Property
    End Class
End Namespace
