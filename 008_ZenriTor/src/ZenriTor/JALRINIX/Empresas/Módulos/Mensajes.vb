' Wraps ZenriTor.Core.Forms.Mensaje.Show in ready-made dialogs: general messages, error reports
' for any Exception or for a MySqlException, unfinished-tool notices, unsaved-data warnings, and
' record exists, not-exists and delete prompts. Each wrapper builds its text and header from
' My.Resources strings plus the caller's values, then forwards the button, default-button, check
' box, icon and help settings. All of them except the two Registro Subs return Mensaje.Show's
' MensajeResultStruct. The record dialogs take their expanded flag from
' AppState.Settings.MensajesExpandidos, while the others take it from their own Expandido
' parameter.
Imports System.Windows.Forms
Imports ZenriTor.Core.Forms.Mensaje
Imports MySql.Data.MySqlClient
Imports App.Resources
Namespace ZenriTor.JALRINIX.Empresas.Módulos
Public Module Mensajes
    Public Function Show(Mensaje As String, Optional ParentForm As IWin32Window = Nothing, Optional Encabezado As String = "Mensaje...", Optional Expandido As Boolean = True, _
                         Optional Botones As MessageBoxButtons = MessageBoxButtons.OK, Optional BotónDefault As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1, _
                         Optional ShowCheckBox As Boolean = False, Optional CheckBoxText As String = "NO VOLVER A PREGUNTAR", Optional UseIconoCorporativo As Boolean = True, Optional Icono As Image = Nothing, Optional HelpId As Object = 0) As MensajeResultStruct

        ' The caller window goes first here although it is this wrapper's second parameter; every
        ' routine except the two error reports passes four vbNullString values and a final True
        ' after HelpId.
        Show = ZenriTor.Core.Forms.Mensaje.Show(ParentForm, Mensaje, Encabezado, Expandido, Botones, BotónDefault, ShowCheckBox, CheckBoxText, UseIconoCorporativo, Icono, HelpId, vbNullString, vbNullString, vbNullString, vbNullString, True)
        ' Every routine in this module sets MensajesExpandidos to True after its dialog closes, whatever
        ' the dialog returned.
        AppState.Settings.MensajesExpandidos = True
    End Function


    ''' <summary>
    ''' Visual Basic picks the MySqlException overload only when the argument's declared type is
    ''' MySqlException, so a MySqlException held in an Exception variable lands here and shows only
    ''' its Message.
    ''' </summary>
    Public Function ShowErrorMessage(Exception As Exception, _
                                Optional ParentForm As IWin32Window = Nothing, Optional Encabezado As String = "Se ha detectado un error inesperado...", Optional Expandido As Boolean = True, _
                                Optional Botones As MessageBoxButtons = MessageBoxButtons.OK, Optional BotónDefault As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1, _
                                Optional ShowCheckBox As Boolean = False, Optional CheckBoxText As String = "NO VOLVER A PREGUNTAR", Optional UseIconoCorporativo As Boolean = True, Optional Icono As Image = Nothing, Optional HelpId As Object = 0) As MensajeResultStruct

        ' The message is ErrorExceptionMessage followed directly by Exception.Message; a Nothing
        ' Exception fails here with NullReferenceException before any dialog appears.
        Dim Mensaje As String = My.Resources.ErrorExceptionMessage + Exception.Message
        ' StackTrace fills the slot the other wrappers leave as vbNullString; it is Nothing for an
        ' exception that was created but never thrown.
        ShowErrorMessage = ZenriTor.Core.Forms.Mensaje.Show(ParentForm, Mensaje, Encabezado, Expandido, Botones, BotónDefault, ShowCheckBox, CheckBoxText, UseIconoCorporativo, Icono, HelpId, vbNullString, vbNullString, vbNullString, Exception.StackTrace, True)
        AppState.Settings.MensajesExpandidos = True
    End Function


    Public Function ShowErrorMessage(Exception As MySqlException, _
                                Optional ParentForm As IWin32Window = Nothing, Optional Encabezado As String = "Se ha detectado un error inesperado...", Optional Expandido As Boolean = True, _
                                Optional Botones As MessageBoxButtons = MessageBoxButtons.OK, Optional BotónDefault As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1, _
                                Optional ShowCheckBox As Boolean = False, Optional CheckBoxText As String = "NO VOLVER A PREGUNTAR", Optional UseIconoCorporativo As Boolean = True, Optional Icono As Image = Nothing, Optional HelpId As Object = 0) As MensajeResultStruct

        ' The description is looked up by error number; the = comparison treats Nothing and an
        ' empty string as equal, so either result falls back to the exception's own Message.
        Dim ErrorDescription As String = ZenriTor.Core.Database.MySqlConexión.GetErrorDescription(Exception.Number)
        If ErrorDescription = vbNullString Then
            ErrorDescription = Exception.Message
        End If

        ' For example, Number 1062 with a found description D gives ErrorNumeroMensajeMySql1 +
        ' "1062" + ErrorNumeroMensajeMySql2 + D.
        Dim Mensaje As String = My.Resources.ErrorNumeroMensajeMySql1 + CStr(Exception.Number) + My.Resources.ErrorNumeroMensajeMySql2 + ErrorDescription
        ShowErrorMessage = ZenriTor.Core.Forms.Mensaje.Show(ParentForm, Mensaje, Encabezado, Expandido, Botones, BotónDefault, ShowCheckBox, CheckBoxText, UseIconoCorporativo, Icono, HelpId, vbNullString, vbNullString, vbNullString, Exception.StackTrace, True)
        AppState.Settings.MensajesExpandidos = True
    End Function


    Public Function ShowNotFinishMessage(Acción As String, _
                                Optional ParentForm As IWin32Window = Nothing, Optional Encabezado As String = "Herramienta no finalizada...", Optional Expandido As Boolean = True, _
                                Optional Botones As MessageBoxButtons = MessageBoxButtons.OK, Optional BotónDefault As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1, _
                                Optional ShowCheckBox As Boolean = False, Optional CheckBoxText As String = "NO VOLVER A PREGUNTAR", Optional UseIconoCorporativo As Boolean = True, Optional Icono As Image = Nothing, Optional HelpId As Object = 0) As MensajeResultStruct

        ' Acción sits between two resource strings: "Exportar" gives NoFinalizaAccionMessage1 +
        ' "Exportar" + NoFinalizaAccionMessage2.
        Dim Mensaje As String = My.Resources.NoFinalizaAccionMessage1 + Acción + My.Resources.NoFinalizaAccionMessage2
        ShowNotFinishMessage = ZenriTor.Core.Forms.Mensaje.Show(ParentForm, Mensaje, Encabezado, Expandido, Botones, BotónDefault, ShowCheckBox, CheckBoxText, UseIconoCorporativo, Icono, HelpId, vbNullString, vbNullString, vbNullString, vbNullString, True)
        AppState.Settings.MensajesExpandidos = True
    End Function


    ''' <summary>
    ''' Defaults to Yes/No with Button2 as the default button, so pressing Enter selects No unless
    ''' the caller overrides it.
    ''' </summary>
    Public Function ShowNotSaveMessage( _
                                Optional ParentForm As IWin32Window = Nothing, Optional Encabezado As String = "Posible pérdida de datos...", Optional Expandido As Boolean = True, _
                                Optional Botones As MessageBoxButtons = MessageBoxButtons.YesNo, Optional BotónDefault As MessageBoxDefaultButton = MessageBoxDefaultButton.Button2, _
                                Optional ShowCheckBox As Boolean = False, Optional CheckBoxText As String = "NO VOLVER A PREGUNTAR", Optional UseIconoCorporativo As Boolean = True, Optional Icono As Image = Nothing, Optional HelpId As Object = 0) As MensajeResultStruct

        Dim Mensaje As String = My.Resources.PerdidaDatosMessage
        ShowNotSaveMessage = ZenriTor.Core.Forms.Mensaje.Show(ParentForm, Mensaje, Encabezado, Expandido, Botones, BotónDefault, ShowCheckBox, CheckBoxText, UseIconoCorporativo, Icono, HelpId, vbNullString, vbNullString, vbNullString, vbNullString, True)
        AppState.Settings.MensajesExpandidos = True
    End Function


    Public Sub ShowRegistroYaExiste(Optional CampoLlave As String = "Código", _
                                Optional ParentForm As IWin32Window = Nothing, Optional ChangeMinúsculas As Boolean = True, Optional HelpId As Object = 0)

        ' The lower-cased copy appears twice in the body, while the header keeps the original
        ' case: "Código" gives "código" in the text and "Código" + AddRegistroYaEncabezado as the
        ' header. ToLower uses the current culture, and a Nothing CampoLlave with ChangeMinúsculas
        ' True throws NullReferenceException.
        Dim aux As String = CampoLlave
        If ChangeMinúsculas Then aux = aux.ToLower()

        ' MensajesExpandidos is passed as the expanded flag, and the dialog's Expandido result is written
        ' back into it.
        AppState.Settings.MensajesExpandidos = ZenriTor.Core.Forms.Mensaje.Show(ParentForm, My.Resources.AddRegistroExisteMessage1 + aux + My.Resources.AddRegistroExisteMessage2 + aux + My.Resources.BarraInvertida, CampoLlave + My.Resources.AddRegistroYaEncabezado, AppState.Settings.MensajesExpandidos, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, My.Resources.NoVolverAPreguntarText, True, Nothing, HelpId, vbNullString, vbNullString, vbNullString, vbNullString, True).Expandido
        AppState.Settings.MensajesExpandidos = True
    End Sub

    Public Sub ShowRegistroNoExiste(Optional CampoLlave As String = "Código", _
                                Optional ParentForm As IWin32Window = Nothing, Optional ChangeMinúsculas As Boolean = True, Optional HelpId As Object = 0)

        Dim aux As String = CampoLlave
        If ChangeMinúsculas Then aux = aux.ToLower()

        ' Built like ShowRegistroYaExiste and reuses AddRegistroExisteMessage1 as the opening, but
        ' with the not-exists second part and header; the check box is hidden and only OK is
        ' offered.
        AppState.Settings.MensajesExpandidos = ZenriTor.Core.Forms.Mensaje.Show(ParentForm, My.Resources.AddRegistroExisteMessage1 + aux + My.Resources.UpdateRegistroNoExisteMessage2 + aux + My.Resources.BarraInvertida, CampoLlave + My.Resources.UpdateRegistroNoExisteEncabezado, AppState.Settings.MensajesExpandidos, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, My.Resources.NoVolverAPreguntarText, True, Nothing, HelpId, vbNullString, vbNullString, vbNullString, vbNullString, True).Expandido
        AppState.Settings.MensajesExpandidos = True
    End Sub


    Public Function ShowEliminarRegistro(Registro As Object, _
                                Optional ParentForm As IWin32Window = Nothing, Optional HelpId As Object = 0) As MensajeResultStruct

        Dim aux As String = vbNullString
        ' The record suffix is added only when Registro is a String; any other type, and Nothing,
        ' for which the TypeOf test is False, leaves aux empty and shows EliminarMessage alone.
        ' The & operator converts the Object operand to text.
        If TypeOf Registro Is String Then aux = My.Resources.RegistroText & Registro & My.Resources.Al
        ' Yes/No with Button2 as the default, so Enter selects No; the caller decides whether to
        ' delete from the returned MensajeResultStruct.
        ShowEliminarRegistro = ZenriTor.Core.Forms.Mensaje.Show(ParentForm, My.Resources.EliminarMessage + aux, My.Resources.EliminarEncabezado, AppState.Settings.MensajesExpandidos, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, My.Resources.NoVolverAPreguntarText, True, Nothing, HelpId, vbNullString, vbNullString, vbNullString, vbNullString, True)
        AppState.Settings.MensajesExpandidos = True
    End Function


    Public Function ShowImposibleEliminarRegistro(Registro As Object, _
                                Optional ParentForm As IWin32Window = Nothing, Optional HelpId As Object = 0) As MensajeResultStruct

        ' The message and header come only from resources, shown with Yes/No, No as the default
        ' button and the shared expanded flag.
        ShowImposibleEliminarRegistro = ZenriTor.Core.Forms.Mensaje.Show(ParentForm, My.Resources.ImposibleEliminarMessage, My.Resources.ImposibleEliminarEncabezado, AppState.Settings.MensajesExpandidos, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, My.Resources.NoVolverAPreguntarText, True, Nothing, HelpId, vbNullString, vbNullString, vbNullString, vbNullString, True)
        AppState.Settings.MensajesExpandidos = True
    End Function

End Module
End Namespace
