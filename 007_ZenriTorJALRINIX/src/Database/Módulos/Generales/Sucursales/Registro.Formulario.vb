Namespace Database.Módulos.Generales.Sucursales
Partial Public Class Registro

    ''' <summary>Formularios/Generales/Sucursales.OperaciónTerminada.vb lee un renglón por el nombre de su propiedad (Database.Schema.Registro.Código/Nombre).</summary>
    Default Public ReadOnly Property Item(Propiedad As String) As Object
        Get
            Return CallByName(Me, Propiedad, CallType.Get)
        End Get
    End Property

End Class
End Namespace
