Imports DevComponents.DotNetBar
Imports ZenriTor.AF02.Formularios
Imports ZenriTor.Core.Funciones
Imports ZenriTor.Core.Aplicación

Namespace Módulos
''' <summary>
''' Holds the startup entry point, the shutdown routine and the Spanish text for DotNetBar's
''' built-in controls.
''' </summary>
Friend Module Inicio

    ''' <summary>
    ''' Windows Forms, the clipboard and common dialogs need a single-threaded apartment on the UI
    ''' thread, which STAThread provides.
    ''' </summary>
    <STAThread>
    Public Sub Main()
        ' Both visual-style calls must run before the first window is created, because
        ' SetCompatibleTextRenderingDefault throws once any window exists.
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        ' The handler is registered before any form is shown. As a result, every DotNetBar string
        ' looked up afterwards goes through LocalizeString, including those on the main form.
        AddHandler DevComponents.DotNetBar.LocalizationKeys.LocalizeString, AddressOf LocalizeString
        ' Application.Run blocks on the message loop until the default instance of Principal
        ' closes. My.Forms creates that instance on first access.
        Application.Run(My.Forms.Principal)
    End Sub

    ''' <summary>
    ''' The license check calls this on failure. It clears the shared license and saves the
    ''' message-expansion preference to the Windows registry under RegistroWindows.Path. The body
    ''' shown here does not close any form itself.
    ''' </summary>
    Public Sub ExitApplication()
        With EstructuraGlobal
            .Licencia = Nothing
            Registro.Windows.Grabar(RegistroWindows.Path, "MensajesExpandidos", .MensajesExpandidos)
        End With
    End Sub

    ''' <summary>
    ''' Handles DotNetBar's LocalizeString event. Setting Handled to True makes the library use
    ''' LocalizedValue, while an unlisted key keeps Handled False and the library's own default
    ''' text. Several keys share a word: the message box OK button and the color dialog OK button
    ''' both show "Aceptar".
    ''' </summary>
    Public Sub LocalizeString(sender As Object, e As DevComponents.DotNetBar.LocalizeEventArgs)
        Select Case e.Key
            Case LocalizationKeys.MessageBoxAbortButton
                e.LocalizedValue = "Abortar"
                e.Handled = True

            Case LocalizationKeys.MessageBoxCancelButton
                e.LocalizedValue = "Cancelar"
                e.Handled = True

            Case LocalizationKeys.MessageBoxCloseButton
                e.LocalizedValue = "Cerrar"
                e.Handled = True

            Case LocalizationKeys.MessageBoxContinueButton
                e.LocalizedValue = "Continuar"
                e.Handled = True

            Case LocalizationKeys.MessageBoxHelpButton
                e.LocalizedValue = "Ayuda"
                e.Handled = True

            Case LocalizationKeys.MessageBoxIgnoreButton
                e.LocalizedValue = "Ignorar"
                e.Handled = True

            Case LocalizationKeys.MessageBoxNoButton
                e.LocalizedValue = "No"
                e.Handled = True

            Case LocalizationKeys.MessageBoxOkButton
                e.LocalizedValue = "Aceptar"
                e.Handled = True

            Case LocalizationKeys.MessageBoxTryAgainButton
                e.LocalizedValue = "Reintentar"
                e.Handled = True

            Case LocalizationKeys.MessageBoxYesButton
                e.LocalizedValue = "Si"
                e.Handled = True

            Case LocalizationKeys.MonthCalendarTodayButtonText
                e.LocalizedValue = "Hoy"
                e.Handled = True

            Case LocalizationKeys.ColorPickerStandardColorsLabel
                e.LocalizedValue = "Colores estandar"
                e.Handled = True

            Case LocalizationKeys.ColorPickerThemeColorsLabel
                e.LocalizedValue = "Colores temáticos"
                e.Handled = True

            Case LocalizationKeys.ColorPickerMoreColorsMenuItem
                e.LocalizedValue = "Más colores..."
                e.Handled = True

            Case LocalizationKeys.ColorPickerDialogOKButton
                e.LocalizedValue = "Aceptar"
                e.Handled = True

            Case LocalizationKeys.ColorPickerDialogCancelButton
                e.LocalizedValue = "Cancelar"
                e.Handled = True

            Case LocalizationKeys.ColorPickerDialogCurrentColorLabel
                e.LocalizedValue = "Actual"
                e.Handled = True

            Case LocalizationKeys.ColorPickerDialogNewColorLabel
                e.LocalizedValue = "Nuevo"
                e.Handled = True

            Case LocalizationKeys.ColorPickerDialogBlueLabel
                e.LocalizedValue = "Azul"
                e.Handled = True

            Case LocalizationKeys.ColorPickerDialogColorModelLabel
                e.LocalizedValue = "Modelo"
                e.Handled = True

            Case LocalizationKeys.ColorPickerDialogGreenLabel
                e.LocalizedValue = "Verde"
                e.Handled = True

            Case LocalizationKeys.ColorPickerDialogRedLabel
                e.LocalizedValue = "Rojo"
                e.Handled = True

            Case LocalizationKeys.ColorPickerDialogCustomColorsLabel
                e.LocalizedValue = "Personalizados"
                e.Handled = True

            Case LocalizationKeys.ColorPickerDialogStandardColorsLabel
                e.LocalizedValue = "Estandar"
                e.Handled = True

            Case LocalizationKeys.ColorPickerCaption
                e.LocalizedValue = "Colores"
                e.Handled = True

            Case LocalizationKeys.ColorPickerTabCustom
                e.LocalizedValue = "Personalizados"
                e.Handled = True

            Case LocalizationKeys.ColorPickerTabStandard
                e.LocalizedValue = "Estandar"
                e.Handled = True
        End Select
    End Sub

End Module
End Namespace
