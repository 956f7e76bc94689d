' Main checks for a pending update before any UI starts, and picks one of two launchers depending
' on whether the resource named by the WindowSetup setting is found. One launcher is a script file
' assembled from setting lines. The other is an executable written from an embedded resource and
' given a single argument string. Either launcher starts only when the updates folder holds
' something. On success, ExitApplication clears the shared global state and Main returns without
' opening a form. Otherwise, any leftover launcher file is deleted, LocalizeString is hooked into
' DotNetBar, and the main form runs.
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Aplicación
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Funciones
Namespace Módulos
Public Module Inicio

    ''' <summary>
    ''' Windows Forms needs the main thread to be single-threaded apartment for the message loop,
    ''' clipboard and common dialogs.
    ''' </summary>
    <STAThread>
    Public Sub Main()
        ' The branch depends only on whether looking up the resource by this setting's name
        ' returns Nothing. Nothing selects the script launcher; anything else selects the embedded
        ' executable.
        If My.Resources.ResourceManager.GetObject(My.Settings.WindowSetup) Is Nothing Then
            ' The script file is placed in the executable's folder, whatever the current
            ' working directory is.
            Dim rutaActualización As String = IO.Path.Combine(Application.StartupPath, System.IO.Path.GetFileNameWithoutExtension(Application.ExecutablePath) + My.Settings.VBScriptNombre)
            'Verificar si  hay actualizaciones
            If IO.Directory.Exists(IO.Path.Combine(Application.StartupPath, Constantes.PathActualizaciones)) Then
                ' An updates folder that exists but is empty counts as no update. A single file or
                ' a single subdirectory is enough to start the launcher.
                If IO.Directory.GetFiles(IO.Path.Combine(Application.StartupPath, Constantes.PathActualizaciones)).Count > 0 OrElse IO.Directory.GetDirectories(IO.Path.Combine(Application.StartupPath, Constantes.PathActualizaciones)).Count > 0 Then
                    Try
                        ' scriptenc is the updates folder and scriptpath is the install folder;
                        ' both are spliced into the script text further down.
                        Dim scriptenc As String = IO.Path.Combine(Application.StartupPath, Constantes.PathActualizaciones)
                        Dim scriptpath As String = Application.StartupPath
                        Dim sb As New Text.StringBuilder
                        ' The setting lines are appended in a fixed order, and some of them (05
                        ' and 07) appear more than once. Reordering or dropping any of them
                        ' changes the text that gets written and run.
                        sb.AppendLine(My.Settings.VBScript_Línea01)
                        sb.AppendLine(My.Settings.VBScript_Línea02)
                        sb.AppendLine(My.Settings.VBScript_Línea03)
                        sb.AppendLine(My.Settings.VBScript_Línea04)
                        sb.AppendLine(My.Settings.VBScript_Línea05)
                        sb.AppendLine(My.Settings.VBScript_Línea06)
                        sb.AppendLine(My.Settings.VBScript_Línea05)
                        sb.AppendLine(My.Settings.VBScript_Línea07)
                        sb.AppendLine(My.Settings.VBScript_Línea08)
                        sb.AppendLine(My.Settings.VBScript_Línea09)
                        sb.AppendLine(My.Settings.VBScript_Línea10)
                        sb.AppendLine(My.Settings.VBScript_Línea07)
                        sb.AppendLine(My.Settings.VBScript_Línea11)
                        sb.AppendLine(My.Settings.VBScript_Línea07)
                        sb.AppendLine(My.Settings.VBScript_Línea12)
                        sb.AppendLine(My.Settings.VBScript_Línea13)
                        sb.AppendLine(My.Settings.VBScript_Línea14)
                        sb.AppendLine(My.Settings.VBScript_Línea07)
                        sb.AppendLine(My.Settings.VBScript_Línea15)
                        ' The manifest lines are added only when the manifest file exists inside
                        ' the updates folder. In that case its full path is inserted twice, each
                        ' time between a leading fragment and Línea18.
                        Dim ManifestUri As String = IO.Path.Combine(scriptenc, My.Settings.ManifestUri)
                        If IO.File.Exists(ManifestUri) Then
                            sb.AppendLine(My.Settings.VBScript_Línea16)
                            sb.AppendLine(My.Settings.VBScript_Línea17 + ManifestUri + My.Settings.VBScript_Línea18)
                            sb.AppendLine(My.Settings.VBScript_Línea19 + ManifestUri + My.Settings.VBScript_Línea18)
                        End If
                        sb.AppendLine(My.Settings.VBScript_Línea20)
                        sb.AppendLine(My.Settings.VBScript_Línea05)
                        sb.AppendLine(My.Settings.VBScript_Línea21)
                        sb.AppendLine(My.Settings.VBScript_Línea05)
                        sb.AppendLine(My.Settings.VBScript_Línea22)
                        sb.AppendLine(My.Settings.VBScript_Línea07)
                        ' This one script line embeds both folders, each one wrapped by setting
                        ' fragments: Línea23, updates folder, Línea24, install folder, Línea25.
                        sb.AppendLine(My.Settings.VBScript_Línea23 + scriptenc + My.Settings.VBScript_Línea24 + scriptpath + My.Settings.VBScript_Línea25)
                        sb.AppendLine(My.Settings.VBScript_Línea07)
                        sb.AppendLine(My.Settings.VBScript_Línea26)
                        sb.AppendLine(My.Settings.VBScript_Línea07)

                        ' The full path of the running executable is inserted after Línea27, just
                        ' before the closing line.
                        sb.AppendLine(My.Settings.VBScript_Línea27 + Application.ExecutablePath)
                        sb.AppendLine(My.Settings.VBScript_Línea28)
                        ' WriteAllText replaces any script left over from an earlier run at the
                        ' same path.
                        IO.File.WriteAllText(rutaActualización, sb.ToString)

                        ' Starting a script by its path depends on the shell's file association
                        ' for that extension to run it.
                        Process.Start(rutaActualización)

                        ' ExitApplication only clears state and saves a registry value. Exit Sub
                        ' is what keeps Application.Run from being reached, so no form opens while
                        ' the launcher works.
                        ExitApplication()
                        Exit Sub
                    Catch ex As Exception
                    End Try
                End If
            End If
            ' Si llegamos hasta aquí es porque algo falló
            If IO.File.Exists(rutaActualización) Then IO.File.Delete(rutaActualización)
        Else
            ' The launcher here is a file named from the executable's base name plus VB6DLLNombre.
            ' The same updates-folder test as the script branch decides whether it runs.
            Dim rutaActualización As String = IO.Path.Combine(Application.StartupPath, System.IO.Path.GetFileNameWithoutExtension(Application.ExecutablePath) + My.Settings.VB6DLLNombre)
            'Verificar si  hay actualizaciones
            If IO.Directory.Exists(IO.Path.Combine(Application.StartupPath, Constantes.PathActualizaciones)) Then
                If IO.Directory.GetFiles(IO.Path.Combine(Application.StartupPath, Constantes.PathActualizaciones)).Count > 0 OrElse IO.Directory.GetDirectories(IO.Path.Combine(Application.StartupPath, Constantes.PathActualizaciones)).Count > 0 Then
                    Try
                        ' The resource bytes are written before the arguments are built. If the
                        ' write throws, the empty Catch falls through to the cleanup below.
                        IO.File.WriteAllBytes(rutaActualización, My.Resources.ActualizacionesExe)
                        Dim scriptenc As String = IO.Path.Combine(Application.StartupPath, Constantes.PathActualizaciones)
                        Dim scriptpath As String = Application.StartupPath
                        Dim rutaejecutable As String = Application.ExecutablePath
                        ' The arguments form one string, each path preceded by a setting prefix:
                        ' Pramtr plus the updates folder, ScriptPath plus the install folder,
                        ' ExePath plus the executable, then Línea18. This code adds no other
                        ' separators or quoting.
                        Dim parámetrosActualización As String = My.Settings.Pramtr + scriptenc + My.Settings.ScriptPath + scriptpath + My.Settings.ExePath + rutaejecutable + My.Settings.VBScript_Línea18
                        Process.Start(rutaActualización, parámetrosActualización)
                        ExitApplication()
                        Exit Sub
                    Catch ex As Exception

                    End Try
                End If
            End If
            ' This is reached only when no update was launched or an exception was swallowed. It
            ' removes the launcher file so that a partial copy is not left next to the executable.
            If IO.File.Exists(rutaActualización) Then IO.File.Delete(rutaActualización)
        End If

        ' Both calls must run before the first window is created.
        ' SetCompatibleTextRenderingDefault throws InvalidOperationException once any window
        ' exists.
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        ' The handler is registered before the main form runs, so DotNetBar message boxes and
        ' color or calendar controls shown from it already get the texts from settings.
        AddHandler LocalizationKeys.LocalizeString, AddressOf LocalizeString
        ' Application.Run blocks until Principal closes.
        Application.Run(My.Forms.Principal)
    End Sub

    ''' <summary>
    ''' ExitApplication drops the references held in the shared EstructuraGlobal structure and saves
    ''' MensajesExpandidos to the Windows registry. It does not end the process itself; the caller
    ''' still has to return.
    ''' </summary>
    Public Sub ExitApplication()
        With VariablesGlobales.EstructuraGlobal

            .Configuración = Nothing
            .EmpresaDeTrabajo = Nothing
            .Licencia = Nothing
            .MySqlConexión = Nothing
            .PAC = Nothing
            .Parámetros = Nothing
            .SucursalDeTrabajo = Nothing
            .UsuarioDeTrabajo = Nothing
            ' The registry key path is plain concatenation of RegistroWindows.Path, Raiz and
            ' DirectorioRegEdit. MensajesExpandidos is not cleared above, so its current value is
            ' the one that gets saved.
            Registro.Windows.Grabar(RegistroWindows.Path + My.Settings.Raiz + VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, My.Settings.DirectorioMensajesExpandidos, .MensajesExpandidos)
        End With

    End Sub

    ''' <summary>
    ''' LocalizeString answers DotNetBar's text requests: each listed key gets a settings string and
    ''' Handled = True so that text is used. Any key not listed leaves the event untouched, so
    ''' DotNetBar keeps its built-in text.
    ''' </summary>
    Public Sub LocalizeString(ByVal sender As Object, ByVal e As LocalizeEventArgs)
        Select Case e.Key
            Case LocalizationKeys.MessageBoxAbortButton
                e.LocalizedValue = My.Settings.MessageBoxAbortButton
                e.Handled = True
            Case LocalizationKeys.MessageBoxCancelButton
                e.LocalizedValue = My.Settings.MessageBoxCancelButton
                e.Handled = True
            Case LocalizationKeys.MessageBoxCloseButton
                e.LocalizedValue = My.Settings.MessageBoxCloseButton
                e.Handled = True
            Case LocalizationKeys.MessageBoxContinueButton
                e.LocalizedValue = My.Settings.MessageBoxContinueButton
                e.Handled = True
            Case LocalizationKeys.MessageBoxHelpButton
                e.LocalizedValue = My.Settings.MessageBoxHelpButton
                e.Handled = True
            Case LocalizationKeys.MessageBoxIgnoreButton
                e.LocalizedValue = My.Settings.MessageBoxIgnoreButton
                e.Handled = True
            Case LocalizationKeys.MessageBoxNoButton
                e.LocalizedValue = My.Settings.MessageBoxNoButton
                e.Handled = True
            Case LocalizationKeys.MessageBoxOkButton
                e.LocalizedValue = My.Settings.MessageBoxOkButton
                e.Handled = True
            Case LocalizationKeys.MessageBoxTryAgainButton
                e.LocalizedValue = My.Settings.MessageBoxTryAgainButton
                e.Handled = True
            Case LocalizationKeys.MessageBoxYesButton
                e.LocalizedValue = My.Settings.MessageBoxYesButton
                e.Handled = True
            Case LocalizationKeys.MonthCalendarTodayButtonText
                e.LocalizedValue = My.Settings.MonthCalendarTodayButtonText
                e.Handled = True
            Case LocalizationKeys.MonthCalendarClearButtonText
                e.LocalizedValue = My.Settings.MonthCalendarClearButtonText
                e.Handled = True
            Case LocalizationKeys.ColorPickerStandardColorsLabel
                e.LocalizedValue = My.Settings.ColorPickerStandardColorsLabel
                e.Handled = True
            Case LocalizationKeys.ColorPickerThemeColorsLabel
                e.LocalizedValue = My.Settings.ColorPickerThemeColorsLabel
                e.Handled = True
            Case LocalizationKeys.ColorPickerMoreColorsMenuItem
                e.LocalizedValue = My.Settings.ColorPickerMoreColorsMenuItem
                e.Handled = True
            ' The color picker dialog's OK and Cancel buttons reuse the message box button texts
            ' rather than settings of their own.
            Case LocalizationKeys.ColorPickerDialogOKButton
                e.LocalizedValue = My.Settings.MessageBoxOkButton
                e.Handled = True
            Case LocalizationKeys.ColorPickerDialogCancelButton
                e.LocalizedValue = My.Settings.MessageBoxCancelButton
                e.Handled = True
            Case LocalizationKeys.ColorPickerDialogCurrentColorLabel
                e.LocalizedValue = My.Settings.ColorPickerDialogCurrentColorLabel
                e.Handled = True
            Case LocalizationKeys.ColorPickerDialogNewColorLabel
                e.LocalizedValue = My.Settings.ColorPickerDialogNewColorLabel
                e.Handled = True
            Case LocalizationKeys.ColorPickerDialogBlueLabel
                e.LocalizedValue = My.Settings.ColorPickerDialogBlueLabel
                e.Handled = True
            Case LocalizationKeys.ColorPickerDialogColorModelLabel
                e.LocalizedValue = My.Settings.ColorPickerDialogColorModelLabel
                e.Handled = True
            Case LocalizationKeys.ColorPickerDialogGreenLabel
                e.LocalizedValue = My.Settings.ColorPickerDialogGreenLabel
                e.Handled = True
            Case LocalizationKeys.ColorPickerDialogRedLabel
                e.LocalizedValue = My.Settings.ColorPickerDialogRedLabel
                e.Handled = True
            Case LocalizationKeys.ColorPickerDialogCustomColorsLabel
                e.LocalizedValue = My.Settings.ColorPickerDialogCustomColorsLabel
                e.Handled = True
            Case LocalizationKeys.ColorPickerDialogStandardColorsLabel
                e.LocalizedValue = My.Settings.ColorPickerDialogStandardColorsLabel
                e.Handled = True
            Case LocalizationKeys.ColorPickerCaption
                e.LocalizedValue = My.Settings.ColorPickerCaption
                e.Handled = True
            ' The Custom and Standard tab captions reuse the dialog labels for custom and standard
            ' colors.
            Case LocalizationKeys.ColorPickerTabCustom
                e.LocalizedValue = My.Settings.ColorPickerDialogCustomColorsLabel
                e.Handled = True
            Case LocalizationKeys.ColorPickerTabStandard
                e.LocalizedValue = My.Settings.ColorPickerDialogStandardColorsLabel
                e.Handled = True
        End Select
    End Sub
 
End Module
End Namespace
