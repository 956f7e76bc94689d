Namespace My

    ' Herramientas/ActivarSerial: su Designer lee nombres, textos y estilos
    ' de sus controles por clave ("ctrRFC.Name", "ctrAceptar.Text", "ctrToolBar.Kpn" …) desde el
    ' administrador de textos del programa: son recursos del proyecto (My/Resources.resx, bloque
    ' "ActivarSerial"); una clave que no está da Nothing.
    Partial Friend Class MyApplication

        Friend Shared ReadOnly Property LanguageManager As Global.System.Resources.ResourceManager
            Get
                Return Global.ZenriTor.JALRINIX.My.Resources.ResourceManager
            End Get
        End Property

    End Class

End Namespace
