Namespace Controles
Partial Public Class SearchTextBoxX

    ''' <summary>
    ''' Nombres con que JALRINIX Bancos/Acreedores lee el control: Verificado, si el control tiene un registro
    ''' elegido; ShowAyuda, otro nombre de MostrarResultados (ofrece los registros hallados para elegir).
    ''' </summary>
    Public ReadOnly Property Verificado As Boolean
        Get
            Return RegistroSeleccionado IsNot Nothing
        End Get
    End Property

    Public Sub ShowAyuda(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

End Class

Partial Public Class SearchTextBoxX
    ''' <summary>JALRINIX Bancos/Cuentas: si el texto del control es válido (lo que dice IsValid).</summary>
    Public ReadOnly Property TextValid As Boolean
        Get
            Return IsValid()
        End Get
    End Property
End Class
End Namespace
