' Sets up Windows Forms and a DotNetBar localization hook, fills the shared AppState.Settings with
' folder, database and message preferences, writes the business icon file if it is missing,
' registers the help file if it exists, then shows the company-selection form modally and disposes
' of it. The steps depend on their order: the localization handler is attached before any
' DotNetBar text is drawn, Settings.Carpeta is set before the file checks that build paths from
' it, and the title format is switched only after the selection form has taken its own title.
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Funciones
Namespace App.Resources
Module StartupModule

    <STAThread()>
    Public Sub Main()
        ' Both calls must run before the first window is created, because
        ' SetCompatibleTextRenderingDefault throws once any window exists; False selects
        ' TextRenderer (GDI) drawing for controls that support it.
        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(False)

        ' Attached before anything else uses DotNetBar, so message boxes, calendars and color
        ' pickers shown later already get the captions supplied by OnLocalizeString.
        AddHandler DevComponents.DotNetBar.LocalizationKeys.LocalizeString, AddressOf OnLocalizeString

        '*********************************************
        '*********************************************
        'Configuración del Ensamblado
        ZenriTor.Core.Forms.ImagenCorporativa.DesktopIcon = LocalizedResources.LocalizedIcon01()
        ZenriTor.Core.Forms.ImagenCorporativa.DesktopImage16 = LocalizedResources.LocalizedBitmap02()
        ZenriTor.Core.Forms.ImagenCorporativa.DesktopImage32 = LocalizedResources.LocalizedBitmap05()
        ' With the format set to Custom, GetTítulo builds titles from CustomFormat; this first
        ' custom format is the one the selection form reads just before it is shown.
        ZenriTor.Core.Aplicación.TítuloFormularios.TítuloFormat = ZenriTor.Core.Enumeraciones.TítuloFormatEnum.Custom
        ZenriTor.Core.Aplicación.TítuloFormularios.CustomFormat = My.Resources.TítuloSeleccionarEmpresa
        With AppState.Settings
            .Directorio = My.Resources.ConfiguraciónDirectorio
            .Database = My.Resources.ConfiguraciónBaseDatos
            ' The stored value goes through CBool, so it must be something CBool accepts (a
            ' Boolean, a number or text such as "True"), or an InvalidCastException stops
            ' start-up; True is the third argument given to Leer.
            .MensajesExpandidos = CBool(ZenriTor.Core.Funciones.Registro.Windows.Leer(ZenriTor.Core.Aplicación.RegistroWindows.Path, My.Resources.ExigenteRevisiónWindowsRegistro, True))
            ' Carpeta holds a folder path built as Marca + BarraInvertida + Nombre, and the two
            ' files below sit inside it.
            .Carpeta = ZenriTor.Core.Aplicación.Ensamblado.Marca + My.Resources.BarraInvertida + ZenriTor.Core.Aplicación.Ensamblado.Nombre
        End With
        ' The icon file is written only when it is absent, so an existing copy is never
        ' overwritten; WriteAllBytes does not create folders, so the Carpeta folder must already
        ' exist.
        If Not System.IO.File.Exists(AppState.Settings.Carpeta + My.Resources.Iconos_Negocio) Then
            System.IO.File.WriteAllBytes(AppState.Settings.Carpeta + My.Resources.Iconos_Negocio, LocalizedResources.LocalizedBytes04())
        End If
        ' The help file is optional: when it is missing, ArchivoChm keeps whatever value it
        ' already had and nothing is reported.
        If System.IO.File.Exists(AppState.Settings.Carpeta + My.Resources.DocAyuda) Then
            ZenriTor.Core.Aplicación.Ayuda.ArchivoChm = AppState.Settings.Carpeta + My.Resources.DocAyuda
        End If

        ZenriTor.Core.Forms.ImagenCorporativa.InicializaEstilo(LocalizedResources.LocalizedText13())

        With CompanyFormHolder.Seleccionar
            ' The title is taken while CustomFormat still holds the company-selection format, and
            ' the next line switches the format for forms titled afterwards; swapping the two
            ' lines would give this form the general title.
            .Text = ZenriTor.Core.Aplicación.TítuloFormularios.GetTítulo()
            ZenriTor.Core.Aplicación.TítuloFormularios.CustomFormat = My.Resources.TítuloCustomFormat
            ' ShowDialog blocks until the user closes the form, so all work done from the
            ' selection form happens inside this call; Close and Dispose then release its window
            ' and resources.
            .ShowDialog()
            .Close()
            .Dispose()
        End With
        ' Clears the holder's reference to the disposed form so it cannot be reached through the
        ' holder afterwards; Main then returns.
        CompanyFormHolder.Seleccionar = Nothing
    End Sub

    Public Sub Noop()

    End Sub

    ''' <summary>
    ''' DotNetBar raises this for each caption it needs; every recognized key gets a My.Resources
    ''' string and Handled = True, while unlisted keys leave the event arguments untouched, so those
    ''' captions stay as DotNetBar supplies them.
    ''' </summary>
    Public Sub OnLocalizeString(ByVal sender As Object, ByVal e As LocalizeEventArgs)
        Dim nombre As String = e.Key
        Select Case nombre
            Case DevComponents.DotNetBar.LocalizationKeys.MessageBoxAbortButton
                e.LocalizedValue = My.Resources.Aborta
                e.Handled = True
            Case DevComponents.DotNetBar.LocalizationKeys.MessageBoxCancelButton
                e.LocalizedValue = My.Resources.Cancel
                e.Handled = True
            Case DevComponents.DotNetBar.LocalizationKeys.MessageBoxCloseButton
                e.LocalizedValue = My.Resources.Cierra
                e.Handled = True
            Case DevComponents.DotNetBar.LocalizationKeys.MessageBoxContinueButton
                e.LocalizedValue = My.Resources.Continua
                e.Handled = True
            Case DevComponents.DotNetBar.LocalizationKeys.MessageBoxHelpButton
                e.LocalizedValue = My.Resources.Ayuda
                e.Handled = True
            Case DevComponents.DotNetBar.LocalizationKeys.MessageBoxIgnoreButton
                e.LocalizedValue = My.Resources.Ignora
                e.Handled = True
            Case DevComponents.DotNetBar.LocalizationKeys.MessageBoxNoButton
                e.LocalizedValue = My.Resources.No
                e.Handled = True
            Case DevComponents.DotNetBar.LocalizationKeys.MessageBoxOkButton
                e.LocalizedValue = My.Resources.OK
                e.Handled = True
            Case DevComponents.DotNetBar.LocalizationKeys.MessageBoxTryAgainButton
                e.LocalizedValue = My.Resources.Reintenta
                e.Handled = True
            Case DevComponents.DotNetBar.LocalizationKeys.MessageBoxYesButton
                e.LocalizedValue = My.Resources.Yes
                e.Handled = True

            Case DevComponents.DotNetBar.LocalizationKeys.MonthCalendarTodayButtonText
                e.LocalizedValue = My.Resources.Hoy
                e.Handled = True

            Case DevComponents.DotNetBar.LocalizationKeys.ColorPickerStandardColorsLabel
                e.LocalizedValue = My.Resources.StandardColors
                e.Handled = True
            Case DevComponents.DotNetBar.LocalizationKeys.ColorPickerThemeColorsLabel
                e.LocalizedValue = My.Resources.ThemeColors
                e.Handled = True
            Case DevComponents.DotNetBar.LocalizationKeys.ColorPickerMoreColorsMenuItem
                e.LocalizedValue = My.Resources.MoreColors
                e.Handled = True
            ' The color dialog reuses the same OK and Cancel resources as the message box buttons,
            ' so editing either resource changes both places.
            Case DevComponents.DotNetBar.LocalizationKeys.ColorPickerDialogOKButton
                e.LocalizedValue = My.Resources.OK
                e.Handled = True
            Case DevComponents.DotNetBar.LocalizationKeys.ColorPickerDialogCancelButton
                e.LocalizedValue = My.Resources.Cancel
                e.Handled = True
            Case DevComponents.DotNetBar.LocalizationKeys.ColorPickerDialogCurrentColorLabel
                e.LocalizedValue = My.Resources.ColorActual
                e.Handled = True
            Case DevComponents.DotNetBar.LocalizationKeys.ColorPickerDialogNewColorLabel
                e.LocalizedValue = My.Resources.NewColor
                e.Handled = True
            Case DevComponents.DotNetBar.LocalizationKeys.ColorPickerDialogBlueLabel
                e.LocalizedValue = My.Resources.Blue
                e.Handled = True
            Case DevComponents.DotNetBar.LocalizationKeys.ColorPickerDialogColorModelLabel
                e.LocalizedValue = My.Resources.ColorModelo
                e.Handled = True
            Case DevComponents.DotNetBar.LocalizationKeys.ColorPickerDialogGreenLabel
                e.LocalizedValue = My.Resources.Green
                e.Handled = True
            Case DevComponents.DotNetBar.LocalizationKeys.ColorPickerDialogRedLabel
                e.LocalizedValue = My.Resources.Red
                e.Handled = True
            Case DevComponents.DotNetBar.LocalizationKeys.ColorPickerDialogCustomColorsLabel
                e.LocalizedValue = My.Resources.CustomColors
                e.Handled = True
            ' StandardColors serves three keys and CustomColors two, so a change to either
            ' resource shows up in several parts of the color picker.
            Case DevComponents.DotNetBar.LocalizationKeys.ColorPickerDialogStandardColorsLabel
                e.LocalizedValue = My.Resources.StandardColors
                e.Handled = True
            Case DevComponents.DotNetBar.LocalizationKeys.ColorPickerCaption
                e.LocalizedValue = My.Resources.CustomColor
                e.Handled = True
            Case DevComponents.DotNetBar.LocalizationKeys.ColorPickerTabCustom
                e.LocalizedValue = My.Resources.CustomColors
                e.Handled = True
            Case DevComponents.DotNetBar.LocalizationKeys.ColorPickerTabStandard
                e.LocalizedValue = My.Resources.StandardColors
                e.Handled = True
        End Select
    End Sub

End Module
End Namespace
