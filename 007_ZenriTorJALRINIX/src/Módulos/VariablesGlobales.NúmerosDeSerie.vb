Namespace Módulos
    Partial Public Module VariablesGlobales
        ' Números de serie (007): NúmerosDeSerie.Masivo toma la pantalla de trabajo del menú activo: la barra de
        ' menú de la ventana principal (Principal.ctrBarraMenú).
        Public ReadOnly Property ActivarMenú As Control
            Get
                Return My.Forms.Principal.ctrBarraMenú
            End Get
        End Property
    End Module
End Namespace
