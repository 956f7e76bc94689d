Namespace Controles

    ' Bancos y Compras formularios (007): los nombres con que Formularios/Compras/Aplicaciones lee los controles de
    ' esta fila (una sola copia: son los del Designer).
    Partial Class AplicaciónPagos

        ''' <summary>Importe que se aplica al documento de la fila (ctrImporte del Designer).</summary>
        Friend ReadOnly Property ctrImporteAPagar As DevComponents.Editors.DoubleInput
            Get
                Return ctrImporte
            End Get
        End Property

        ''' <summary>Nombre del tipo del documento (ctrTipo del Designer).</summary>
        Friend ReadOnly Property ctrTipoDocumento As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrTipo
            End Get
        End Property

        ''' <summary>Fecha de emisión del documento (ctrFechaEmisión del Designer).</summary>
        Friend ReadOnly Property ctrFechaDocumento As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrFechaEmisión
            End Get
        End Property

    End Class

End Namespace
