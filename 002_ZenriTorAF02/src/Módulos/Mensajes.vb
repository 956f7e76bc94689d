Imports System.Windows.Forms

Namespace Módulos
''' <summary>
''' Thin wrappers over Core.Forms.Mensaje.Show that fill in Spanish defaults and record the dialog's
''' final expanded state.
''' </summary>
Public Module Mensajes

    Public Function Show(
                         ByVal Mensaje As String,
                         Optional ParentForm As IWin32Window = Nothing,
                         Optional Encabezado As String = "Mensaje...",
                         Optional Expandido As Boolean = True,
                         Optional Botones As MessageBoxButtons = MessageBoxButtons.OK,
                         Optional BotónDefault As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1,
                         Optional ShowCheckBox As Boolean = False,
                         Optional CheckBoxText As String = "NO VOLVER A PREGUNTAR",
                         Optional UseIconoCorporativo As Boolean = True,
                         Optional Icono As Image = Nothing,
                         Optional HelpId As Object = 0
                        ) As Core.Forms.Mensaje.MensajeResultStruct
        ' The four empty strings and the trailing True are fixed for every call here. Only the
        ' caller's arguments vary.
        Dim Result = Core.Forms.Mensaje.Show(ParentForm, Mensaje, Encabezado, Expandido, Botones, BotónDefault, ShowCheckBox, CheckBoxText, UseIconoCorporativo, Icono, HelpId, "", "", "", "", True)
        ' Storing Result.Expandido in the shared structure lets ExitApplication save it to the
        ' registry, so the next start opens messages in the state the user last chose.
        EstructuraGlobal.MensajesExpandidos = Result.Expandido
        Return Result
    End Function

    ''' <summary>
    ''' Error variant of Show. The dialog body is built from the exception message alone, and the
    ''' stack trace goes in the slot the other wrappers leave empty.
    ''' </summary>
    Public Function ShowErrorMessage(
                                     ByVal Exception As Exception,
                                     Optional ParentForm As IWin32Window = Nothing,
                                     Optional Encabezado As String = "Se ha detectado un error inesperado...",
                                     Optional Expandido As Boolean = True,
                                     Optional Botones As MessageBoxButtons = MessageBoxButtons.OK,
                                     Optional BotónDefault As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1,
                                     Optional ShowCheckBox As Boolean = False,
                                     Optional CheckBoxText As String = "NO VOLVER A PREGUNTAR",
                                     Optional UseIconoCorporativo As Boolean = True,
                                     Optional Icono As Image = Nothing,
                                     Optional HelpId As Object = 0
                                    ) As Core.Forms.Mensaje.MensajeResultStruct
        Dim Mensaje = $"Descripción: {Exception.Message}"
        ' StackTrace is Nothing for an exception that was created but never thrown, and it is
        ' passed on unchanged.
        Dim Result = Core.Forms.Mensaje.Show(ParentForm, Mensaje, Encabezado, Expandido, Botones, BotónDefault, ShowCheckBox, CheckBoxText, UseIconoCorporativo, Icono, HelpId, "", "", "", Exception.StackTrace, True)
        EstructuraGlobal.MensajesExpandidos = Result.Expandido
        Return Result
    End Function

    ''' <summary>
    ''' Notice for an action that is not yet available. The caller supplies only the action name,
    ''' and the rest of the text is fixed.
    ''' </summary>
    Public Function ShowNotFinishMessage(
                                         ByVal Acción As String,
                                         Optional ParentForm As IWin32Window = Nothing,
                                         Optional Encabezado As String = "Herramienta no finalizada...",
                                         Optional Expandido As Boolean = True,
                                         Optional Botones As MessageBoxButtons = MessageBoxButtons.OK,
                                         Optional BotónDefault As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1,
                                         Optional ShowCheckBox As Boolean = False,
                                         Optional CheckBoxText As String = "NO VOLVER A PREGUNTAR",
                                         Optional UseIconoCorporativo As Boolean = True,
                                         Optional Icono As Image = Nothing,
                                         Optional HelpId As Object = 0
                                    ) As Core.Forms.Mensaje.MensajeResultStruct
        ' Acción is placed between <b> tags, and paragraphs are separated by empty <p></p> pairs.
        Dim Mensaje = $"La acción <b>{Acción}</b> todavía no está disponible.<p></p>Estamos trabajando para ofrecerte un sistema administrativo completo.<p></p>Espérala pronto."
        Dim Result = Core.Forms.Mensaje.Show(ParentForm, Mensaje, Encabezado, Expandido, Botones, BotónDefault, ShowCheckBox, CheckBoxText, UseIconoCorporativo, Icono, HelpId, "", "", "", "", True)
        ' As in the other wrappers, the final expanded state is kept so it can be saved on exit.
        EstructuraGlobal.MensajesExpandidos = Result.Expandido
        Return Result
    End Function

End Module
End Namespace
