' Decides whether a record is one of two special records: an inventory article whose code equals
' the unspecified-article code, or a sales client whose code equals the miscellaneous-clients RFC.
' For either one, it shows an OK-only message owned by the given window and returns True. Any
' other object, or Nothing, returns False with no message.
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Containers

Namespace Módulos
Public Module RegistrosEspeciales

    Public Function IsRegistroEspecial(ByVal Registro As Object,
                                       ByVal ParentForm As IWin32Window) As Boolean

        Dim EsEspecial As Boolean = False

        If Registro IsNot Nothing Then

            Dim Control As Boolean = True
            ' Select Case True runs only the first Case whose expression is True. AndAlso reads
            ' Código, which is late-bound on an Object, only after the type test succeeds.
            Select Case Control
                Case TypeOf Registro Is Database.Módulos.Inventarios.Artículos.Registro AndAlso Registro.Código = Database.Módulos.Inventarios.Artículos.Códigos.SinEspecificar

                    EsEspecial = True
                    Mensajes.Show(Database.Módulos.Inventarios.Artículos.Registro.Metadatos.Control.Alternativo.Title,
                                  ParentForm,
                                  Database.Módulos.Inventarios.Artículos.Lista.Metadatos.Subtítulo,
                                  True,
                                  MessageBoxButtons.OK,
                                  MessageBoxDefaultButton.Button1,
                                  False,
                                  Menú.Title,
                                  True,
                                  Nothing,
                                  0)

                Case TypeOf Registro Is Database.Módulos.Ventas.Clientes.Registro AndAlso Registro.Código = Database.Módulos.Ventas.Clientes.RFC.ClientesVarios

                    EsEspecial = True
                    Mensajes.Show(Database.Módulos.Ventas.Clientes.Registro.Metadatos.Control.Alternativo.Etiqueta.PublicoGeneral.Title,
                                  ParentForm,
                                  Database.Módulos.Ventas.Clientes.Registro.Metadatos.Control.Alternativo.Etiqueta.PublicoGeneral.Subtítulo,
                                  True,
                                  MessageBoxButtons.OK,
                                  MessageBoxDefaultButton.Button1,
                                  False,
                                  Menú.Title,
                                  True,
                                  Nothing,
                                  0)

            End Select

        End If

        ' False when Registro is Nothing or matches neither case.
        Return EsEspecial

    End Function

End Module
End Namespace
