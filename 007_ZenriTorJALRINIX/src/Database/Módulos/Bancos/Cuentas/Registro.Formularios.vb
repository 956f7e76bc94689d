Namespace Database.Módulos.Bancos.Cuentas

    ' Bancos y Compras formularios (007): lo que Formularios/Bancos/Movimientos pide a la cuenta elegida.
    Partial Public Class Registro

        ''' <summary>
        ''' Copia los valores de esta cuenta en Destino (la cuenta del documento que se graba), con copias propias de
        ''' su sucursal, banco y domicilio, como Clonar; Destino conserva su identidad.
        ''' </summary>
        Public Sub CopyTo(Destino As Registro)
            Dim Copia As Registro = Nothing
            Me.Clonar(Copia)
            With Destino
                .Código = Copia.Código
                .Sucursal = Copia.Sucursal
                .Banco = Copia.Banco
                .Nombre = Copia.Nombre
                .Domicilio = Copia.Domicilio
                .Teléfono1 = Copia.Teléfono1
                .Teléfono2 = Copia.Teléfono2
                .Folio = Copia.Folio
                .Saldo = Copia.Saldo
                .Reporte = Copia.Reporte
            End With
        End Sub

    End Class

End Namespace
