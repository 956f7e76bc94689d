Option Strict On
Option Explicit On

Namespace My

    ''' <summary>The settings the program reads (defaults; app.config may override them).</summary>
    Partial Friend NotInheritable Class MySettings

        ''' <summary>
        ''' Default is the plain text ActualizacionesExe, with no extension and no path separator.
        ''' The setting is application-scoped, so the property has no setter and the value can
        ''' change only through app.config.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("ActualizacionesExe")>
        Public ReadOnly Property WindowSetup() As String
            Get
                ' The indexer finds the setting by this key, which must match the property name
                ' exactly or it throws SettingsPropertyNotFoundException. It returns Object, so
                ' Option Strict On needs the CType to String. The first read of any setting loads
                ' them all from app.config; any setting missing there takes its
                ' DefaultSettingValue.
                Return CType(Me("WindowSetup"), String)
            End Get
        End Property

        ''' <summary>
        ''' Default starts with a dot and ends in .vbs, so it reads as a suffix to append to another
        ''' name rather than a whole file name.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute(".Actualizar.vbs")>
        Public ReadOnly Property VBScriptNombre() As String
            Get
                Return CType(Me("VBScriptNombre"), String)
            End Get
        End Property

        ''' <summary>
        ''' Default follows the same pattern as VBScriptNombre, a leading dot and then a name, but
        ''' ends in .exe.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute(".Actualizar.exe")>
        Public ReadOnly Property VB6DLLNombre() As String
            Get
                Return CType(Me("VB6DLLNombre"), String)
            End Get
        End Property

        ''' <summary>
        ''' Doubled quotes inside a VB string collapse to one, so the attribute text "/origen=""" is
        ''' the 9 characters /origen=" . The value ends with an opening quote, so whatever is
        ''' appended next must supply the closing one.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("/origen=""")>
        Public ReadOnly Property Pramtr() As String
            Get
                Return CType(Me("Pramtr"), String)
            End Get
        End Property

        ''' <summary>
        ''' Default is " /destino=" : a closing quote, a space, the switch and a new opening quote.
        ''' Appending Pramtr, a path A, this value, a path B and ExePath gives /origen="A"
        ''' /destino="B" /exe=" . Each path then sits inside its own quotes, so a space in it stays
        ''' within one argument.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute(""" /destino=""")>
        Public ReadOnly Property ScriptPath() As String
            Get
                Return CType(Me("ScriptPath"), String)
            End Get
        End Property

        ''' <summary>
        ''' Default " /exe=" closes the previous quoted argument and opens the last one. The chain
        ''' only balances if a closing quote is appended after the value that follows it.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute(""" /exe=""")>
        Public ReadOnly Property ExePath() As String
            Get
                Return CType(Me("ExePath"), String)
            End Get
        End Property

        ''' <summary>
        ''' Default is the executable name that VBScript_Línea11's taskkill targets, followed by
        ''' .manifest. It is a bare file name with no folder part.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("ZenriTor.JALRINIX.exe.manifest")>
        Public ReadOnly Property ManifestUri() As String
            Get
                Return CType(Me("ManifestUri"), String)
            End Get
        End Property

        ''' <summary>
        ''' VBScript_Línea01 to VBScript_Línea28 hold the lines of a VBScript, one per setting, and
        ''' each can be overridden separately in app.config. VBScript requires Option Explicit to
        ''' come before every other statement, so this line has to be written first. Once it is on,
        ''' every variable the script uses must be declared, which VBScript_Línea03 does.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Option Explicit")>
        Public ReadOnly Property VBScript_Línea01() As String
            Get
                Return CType(Me("VBScript_Línea01"), String)
            End Get
        End Property

        ''' <summary>
        ''' On Error Resume Next makes the script carry on past any failing statement. A failed
        ''' taskkill, delete or copy in the later lines therefore raises no error and stops nothing.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("On Error Resume Next")>
        Public ReadOnly Property VBScript_Línea02() As String
            Get
                Return CType(Me("VBScript_Línea02"), String)
            End Get
        End Property

        ''' <summary>
        ''' Declares the three variables the later lines use: fso in Línea04, 19, 23 and 28; shell
        ''' in Línea06 and 11; manifiesto in Línea17 and 19. They must be declared here because
        ''' Línea01 turns on Option Explicit.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Dim fso, shell, manifiesto")>
        Public ReadOnly Property VBScript_Línea03() As String
            Get
                Return CType(Me("VBScript_Línea03"), String)
            End Get
        End Property

        ''' <summary>
        ''' Creates the FileSystemObject that the manifest delete, the folder copy and the script's
        ''' self-delete all go through, so this line has to run before any of them.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Set fso = CreateObject(""Scripting.FileSystemObject"")")>
        Public ReadOnly Property VBScript_Línea04() As String
            Get
                Return CType(Me("VBScript_Línea04"), String)
            End Get
        End Property

        ''' <summary>
        ''' Default is empty. As a script line it adds nothing between the two CreateObject lines
        ''' unless app.config supplies a statement.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property VBScript_Línea05() As String
            Get
                Return CType(Me("VBScript_Línea05"), String)
            End Get
        End Property

        ''' <summary>
        ''' WScript.Shell supplies the Run method that Línea11 uses to launch taskkill.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Set shell = CreateObject(""WScript.Shell"")")>
        Public ReadOnly Property VBScript_Línea06() As String
            Get
                Return CType(Me("VBScript_Línea06"), String)
            End Get
        End Property

        ''' <summary>
        ''' WScript.Sleep takes milliseconds, so this is half a second. With the 2000 ms of Línea09,
        ''' the script waits 2.5 seconds in all before the taskkill in Línea11.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("WScript.Sleep 500")>
        Public ReadOnly Property VBScript_Línea07() As String
            Get
                Return CType(Me("VBScript_Línea07"), String)
            End Get
        End Property

        ''' <summary>
        ''' A line that starts with an apostrophe, like this default, is a VBScript comment and does
        ''' nothing when run. Línea08, 10, 12 to 16, 20 to 22, 26 and 27 are all of this kind.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("' Esperar a que el programa termine")>
        Public ReadOnly Property VBScript_Línea08() As String
            Get
                Return CType(Me("VBScript_Línea08"), String)
            End Get
        End Property

        ''' <summary>
        ''' Two seconds in milliseconds. Following Línea08's comment, this gives the running program
        ''' time to end before Línea11 forces it.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("WScript.Sleep 2000")>
        Public ReadOnly Property VBScript_Línea09() As String
            Get
                Return CType(Me("VBScript_Línea09"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("' Cerrar las instancias que sigan abiertas")>
        Public ReadOnly Property VBScript_Línea10() As String
            Get
                Return CType(Me("VBScript_Línea10"), String)
            End Get
        End Property

        ''' <summary>
        ''' Window style 0 runs taskkill hidden, and True makes shell.Run wait until taskkill
        ''' returns. The /F switch forces termination and /IM matches every process with that image
        ''' name. Because of the wait, the copy in Línea23 to 25 starts only after taskkill has
        ''' returned.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("shell.Run ""taskkill /F /IM ZenriTor.JALRINIX.exe"", 0, True")>
        Public ReadOnly Property VBScript_Línea11() As String
            Get
                Return CType(Me("VBScript_Línea11"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("' Copiar la actualización")>
        Public ReadOnly Property VBScript_Línea12() As String
            Get
                Return CType(Me("VBScript_Línea12"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("' sobre la carpeta del programa")>
        Public ReadOnly Property VBScript_Línea13() As String
            Get
                Return CType(Me("VBScript_Línea13"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("' y borrarla después")>
        Public ReadOnly Property VBScript_Línea14() As String
            Get
                Return CType(Me("VBScript_Línea14"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("' Manifiesto de la aplicación")>
        Public ReadOnly Property VBScript_Línea15() As String
            Get
                Return CType(Me("VBScript_Línea15"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("' Borrar el manifiesto anterior")>
        Public ReadOnly Property VBScript_Línea16() As String
            Get
                Return CType(Me("VBScript_Línea16"), String)
            End Get
        End Property

        ''' <summary>
        ''' Default ends inside an open VBScript string literal (manifiesto = "), so on its own this
        ''' line does not parse. A path and then Línea18's lone quote must follow on the same line
        ''' for the assignment to be valid.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("manifiesto = """)>
        Public ReadOnly Property VBScript_Línea17() As String
            Get
                Return CType(Me("VBScript_Línea17"), String)
            End Get
        End Property

        ''' <summary>
        ''' The attribute text """" is one double-quote character, which closes the literal Línea17
        ''' opens: Línea17 &amp; P &amp; Línea18 gives manifiesto = "P".
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("""")>
        Public ReadOnly Property VBScript_Línea18() As String
            Get
                Return CType(Me("VBScript_Línea18"), String)
            End Get
        End Property

        ''' <summary>
        ''' The FileExists check skips the delete when no file is there. DeleteFile's second
        ''' argument, True, forces deletion even of a read-only file. The trailing ' " starts a
        ''' VBScript comment, so anything appended after this value on the same line is ignored when
        ''' the script runs.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("If fso.FileExists(manifiesto) Then fso.DeleteFile manifiesto, True ' """)>
        Public ReadOnly Property VBScript_Línea19() As String
            Get
                Return CType(Me("VBScript_Línea19"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("' Fin del manifiesto")>
        Public ReadOnly Property VBScript_Línea20() As String
            Get
                Return CType(Me("VBScript_Línea20"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("' Copiar los archivos")>
        Public ReadOnly Property VBScript_Línea21() As String
            Get
                Return CType(Me("VBScript_Línea21"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("' Origen y destino")>
        Public ReadOnly Property VBScript_Línea22() As String
            Get
                Return CType(Me("VBScript_Línea22"), String)
            End Get
        End Property

        ''' <summary>
        ''' Opens CopyFolder's first argument. With a source folder A and a destination B, Línea23
        ''' &amp; A &amp; Línea24 &amp; B &amp; Línea25 gives fso.CopyFolder "A\*", "B\", True.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("fso.CopyFolder """)>
        Public ReadOnly Property VBScript_Línea23() As String
            Get
                Return CType(Me("VBScript_Línea23"), String)
            End Get
        End Property

        ''' <summary>
        ''' Ends the source path with the \* wildcard, then ", " closes the first argument and opens
        ''' the second, so only a path may come between this and Línea25.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("\*"", """)>
        Public ReadOnly Property VBScript_Línea24() As String
            Get
                Return CType(Me("VBScript_Línea24"), String)
            End Get
        End Property

        ''' <summary>
        ''' The backslash ends the destination path, and a CopyFolder destination ending in a
        ''' backslash is taken as a folder to copy into. True, as the third argument, lets
        ''' CopyFolder overwrite existing files there.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("\"", True")>
        Public ReadOnly Property VBScript_Línea25() As String
            Get
                Return CType(Me("VBScript_Línea25"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("' Reiniciar el programa")>
        Public ReadOnly Property VBScript_Línea26() As String
            Get
                Return CType(Me("VBScript_Línea26"), String)
            End Get
        End Property

        ''' <summary>
        ''' Default is an apostrophe followed by a space: a VBScript comment with no text.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("' ")>
        Public ReadOnly Property VBScript_Línea27() As String
            Get
                Return CType(Me("VBScript_Línea27"), String)
            End Get
        End Property

        ''' <summary>
        ''' WScript.ScriptFullName is the full path of the running script, so this line deletes the
        ''' script file itself. As the last line, it runs after the copy has returned.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("fso.DeleteFile WScript.ScriptFullName")>
        Public ReadOnly Property VBScript_Línea28() As String
            Get
                Return CType(Me("VBScript_Línea28"), String)
            End Get
        End Property

        ''' <summary>
        ''' Ends with a backslash, so a file or folder name can be appended directly: Raiz &amp;
        ''' "Datos" gives JALRINIX\Datos.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("JALRINIX\")>
        Public ReadOnly Property Raiz() As String
            Get
                Return CType(Me("Raiz"), String)
            End Get
        End Property

        ''' <summary>
        ''' Unlike Raiz, this value has no trailing backslash, so a separator has to be added before
        ''' a file name is appended.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("MensajesExpandidos")>
        Public ReadOnly Property DirectorioMensajesExpandidos() As String
            Get
                Return CType(Me("DirectorioMensajesExpandidos"), String)
            End Get
        End Property

        ''' <summary>
        ''' A font family name only; the string carries no size or style.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Segoe UI")>
        Public ReadOnly Property FuenteNombre() As String
            Get
                Return CType(Me("FuenteNombre"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("No existen registros")>
        Public ReadOnly Property NoExistenRegistros() As String
            Get
                Return CType(Me("NoExistenRegistros"), String)
            End Get
        End Property

        ''' <summary>
        ''' HTTP method names are case-sensitive, so the value must stay in upper case to name the
        ''' POST method.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("POST")>
        Public ReadOnly Property POST() As String
            Get
                Return CType(Me("POST"), String)
            End Get
        End Property

        ''' <summary>
        ''' The media type for a JSON body, suitable as the Content-Type that goes with the POST
        ''' value above.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("application/json")>
        Public ReadOnly Property ContentType01() As String
            Get
                Return CType(Me("ContentType01"), String)
            End Get
        End Property

        ''' <summary>
        ''' Default is a loopback HTTP URL, so requests can only reach a service on the same
        ''' computer unless app.config points it elsewhere.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8086/conteo.php")>
        Public ReadOnly Property ConteoPHPServicio() As String
            Get
                Return CType(Me("ConteoPHPServicio"), String)
            End Get
        End Property

        ''' <summary>
        ''' On a Windows button or menu item, an &amp; before a letter marks that letter as the
        ''' access key. Here &amp;Anular shows Anular with the A underlined, reachable with Alt+A.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("&Anular")>
        Public ReadOnly Property MessageBoxAbortButton() As String
            Get
                Return CType(Me("MessageBoxAbortButton"), String)
            End Get
        End Property

        ''' <summary>
        ''' Unlike the other message box button texts, this default has no ampersand, so it defines
        ''' no access key.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Cancelar")>
        Public ReadOnly Property MessageBoxCancelButton() As String
            Get
                Return CType(Me("MessageBoxCancelButton"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("&Cerrar")>
        Public ReadOnly Property MessageBoxCloseButton() As String
            Get
                Return CType(Me("MessageBoxCloseButton"), String)
            End Get
        End Property

        ''' <summary>
        ''' The ampersand sits before the second letter, so the access key is o rather than C.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("C&ontinuar")>
        Public ReadOnly Property MessageBoxContinueButton() As String
            Get
                Return CType(Me("MessageBoxContinueButton"), String)
            End Get
        End Property

        ''' <summary>
        ''' The access key is y, the second letter of Ayuda.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("A&yuda")>
        Public ReadOnly Property MessageBoxHelpButton() As String
            Get
                Return CType(Me("MessageBoxHelpButton"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("&Omitir")>
        Public ReadOnly Property MessageBoxIgnoreButton() As String
            Get
                Return CType(Me("MessageBoxIgnoreButton"), String)
            End Get
        End Property

        ''' <summary>
        ''' The access key is N for the No button.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("&No")>
        Public ReadOnly Property MessageBoxNoButton() As String
            Get
                Return CType(Me("MessageBoxNoButton"), String)
            End Get
        End Property

        ''' <summary>
        ''' The access key is A for Aceptar, the same letter as &amp;Anular.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("&Aceptar")>
        Public ReadOnly Property MessageBoxOkButton() As String
            Get
                Return CType(Me("MessageBoxOkButton"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("&Reintentar")>
        Public ReadOnly Property MessageBoxTryAgainButton() As String
            Get
                Return CType(Me("MessageBoxTryAgainButton"), String)
            End Get
        End Property

        ''' <summary>
        ''' The access key is S; the accented í only appears in the text.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("&Sí")>
        Public ReadOnly Property MessageBoxYesButton() As String
            Get
                Return CType(Me("MessageBoxYesButton"), String)
            End Get
        End Property

        ''' <summary>
        ''' The two calendar button texts carry no ampersand, so neither defines an access key.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Hoy")>
        Public ReadOnly Property MonthCalendarTodayButtonText() As String
            Get
                Return CType(Me("MonthCalendarTodayButtonText"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Limpiar")>
        Public ReadOnly Property MonthCalendarClearButtonText() As String
            Get
                Return CType(Me("MonthCalendarClearButtonText"), String)
            End Get
        End Property

        ''' <summary>
        ''' Of the color dialog labels, Azul:, Verde:, Rojo: and Modelo de color: end with a colon,
        ''' while Actual, Nuevo, Personalizados and Estándar do not.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Colores")>
        Public ReadOnly Property ColorPickerCaption() As String
            Get
                Return CType(Me("ColorPickerCaption"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Azul:")>
        Public ReadOnly Property ColorPickerDialogBlueLabel() As String
            Get
                Return CType(Me("ColorPickerDialogBlueLabel"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Modelo de color:")>
        Public ReadOnly Property ColorPickerDialogColorModelLabel() As String
            Get
                Return CType(Me("ColorPickerDialogColorModelLabel"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Actual")>
        Public ReadOnly Property ColorPickerDialogCurrentColorLabel() As String
            Get
                Return CType(Me("ColorPickerDialogCurrentColorLabel"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Personalizados")>
        Public ReadOnly Property ColorPickerDialogCustomColorsLabel() As String
            Get
                Return CType(Me("ColorPickerDialogCustomColorsLabel"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Verde:")>
        Public ReadOnly Property ColorPickerDialogGreenLabel() As String
            Get
                Return CType(Me("ColorPickerDialogGreenLabel"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Nuevo")>
        Public ReadOnly Property ColorPickerDialogNewColorLabel() As String
            Get
                Return CType(Me("ColorPickerDialogNewColorLabel"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Rojo:")>
        Public ReadOnly Property ColorPickerDialogRedLabel() As String
            Get
                Return CType(Me("ColorPickerDialogRedLabel"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Estándar")>
        Public ReadOnly Property ColorPickerDialogStandardColorsLabel() As String
            Get
                Return CType(Me("ColorPickerDialogStandardColorsLabel"), String)
            End Get
        End Property

        ''' <summary>
        ''' As a menu item text, the ampersand makes M the access key of Más colores..., and the
        ''' three dots are part of the shown text.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("&Más colores...")>
        Public ReadOnly Property ColorPickerMoreColorsMenuItem() As String
            Get
                Return CType(Me("ColorPickerMoreColorsMenuItem"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Colores estándar")>
        Public ReadOnly Property ColorPickerStandardColorsLabel() As String
            Get
                Return CType(Me("ColorPickerStandardColorsLabel"), String)
            End Get
        End Property

        ''' <summary>
        ''' Pairs with ColorPickerStandardColorsLabel just above as the caption of the other color
        ''' group.
        ''' </summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Colores del tema")>
        Public ReadOnly Property ColorPickerThemeColorsLabel() As String
            Get
                Return CType(Me("ColorPickerThemeColorsLabel"), String)
            End Get
        End Property
    End Class
End Namespace
