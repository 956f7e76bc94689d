Namespace App.Resources
    ''' <summary>
    ''' Instancia del formulario de selección de empresas que abre Main: se crea la primera vez que
    ''' se pide (o de nuevo si la anterior se cerró y desechó) y Main la suelta al terminar.
    ''' </summary>
    Friend Module CompanyFormHolder
        Private mSeleccionar As Global.ZenriTor.JALRINIX.Empresas.Formularios.Seleccionar

        Public Property Seleccionar As Global.ZenriTor.JALRINIX.Empresas.Formularios.Seleccionar
            Get
                If mSeleccionar Is Nothing OrElse mSeleccionar.IsDisposed Then
                    mSeleccionar = New Global.ZenriTor.JALRINIX.Empresas.Formularios.Seleccionar()
                End If
                Return mSeleccionar
            End Get
            Set(value As Global.ZenriTor.JALRINIX.Empresas.Formularios.Seleccionar)
                mSeleccionar = value
            End Set
        End Property
    End Module
End Namespace
