Namespace My

    ' Generales (007, cuarto): Sucursales, al grabar la sucursal de trabajo, pide a la ventana principal que
    ' vuelva a mostrar empresa, sucursal y usuario (Principal.ActualizaEmpresaYUsuarioDeTrabajo); sin
    ' ventana principal abierta no hay nada que refrescar.
    Partial Friend Class MyApplication

        Public Sub ActualizaEmpresaYUsuarioDeTrabajo()
            For Each Ventana As Form In System.Windows.Forms.Application.OpenForms
                If Ventana.GetType.GetMethod("ActualizaEmpresaYUsuarioDeTrabajo") IsNot Nothing Then
                    CallByName(Ventana, "ActualizaEmpresaYUsuarioDeTrabajo", CallType.Method)
                End If
            Next
        End Sub

    End Class

End Namespace
