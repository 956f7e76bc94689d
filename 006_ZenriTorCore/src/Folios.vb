Namespace Funciones

    Public Class Folios

        ''' <summary>
        ''' Siguiente folio: incrementa en uno los dígitos finales y conserva el prefijo ("A0009" da
        ''' "A0010"). Con ConservarLongitud los dígitos se rellenan con ceros a la longitud que
        ''' tenían (crecen sólo si no caben: "99" da "100"); sin ella van sin ceros a la izquierda.
        ''' Un folio vacío da "1" y uno sin dígitos finales recibe "1" al final.
        ''' </summary>
        Public Shared Function GetSiguienteFolio(Folio As String, Optional ConservarLongitud As Boolean = True) As String
            Dim Texto As String = If(Folio, "").Trim
            Dim Inicio As Integer = Texto.Length
            While Inicio > 0 AndAlso Char.IsDigit(Texto(Inicio - 1))
                Inicio -= 1
            End While
            Dim Prefijo As String = Texto.Substring(0, Inicio)
            Dim Dígitos As String = Texto.Substring(Inicio)
            If Dígitos.Length = 0 Then Return Prefijo & "1"
            Dim Siguiente As String = (System.Numerics.BigInteger.Parse(Dígitos) + 1).ToString
            If ConservarLongitud Then Siguiente = Siguiente.PadLeft(Dígitos.Length, "0"c)
            Return Prefijo & Siguiente
        End Function

    End Class

    ''' <summary>Cadenas comunes.</summary>
    Public Class Cadenas
        Public Const Vacía As String = ""
        ''' <summary>Formato de importes y cantidades con separador de miles y dos decimales.</summary>
        Public Const FormatoNumérico As String = "#,##0.00"
        ''' <summary>Texto que se localiza (busca) tal como se escribe, sin comodines.</summary>
        Public Const TextLocalizado As String = ""
    End Class

    Public Class Arrays
        ''' <summary>Agrega Elemento al final del arreglo (que puede venir en Nothing).</summary>
        Public Shared Sub AgregaElemento(Of T)(ByRef Arreglo As T(), Elemento As T)
            If Arreglo Is Nothing Then Arreglo = New T() {}
            ReDim Preserve Arreglo(Arreglo.Length)
            Arreglo(Arreglo.Length - 1) = Elemento
        End Sub
    End Class

    Public Class Animaciones
        ''' <summary>Banderas de AnimateWindow que usan los llamadores.</summary>
        Public Const AW_VER_POSITIVE As Long = 4
        Public Const AW_VER_NEGATIVE As Long = 8

        ''' <summary>
        ''' Muestra u oculta un control deslizándolo verticalmente durante Duración milisegundos:
        ''' AW_VER_POSITIVE (4) de arriba hacia abajo y AW_VER_NEGATIVE (8) de abajo hacia arriba.
        ''' Al terminar el control queda con su alto original y visible sólo si Mostrar.
        ''' </summary>
        Public Shared Sub Animar(Control As System.Windows.Forms.Control, Duración As Integer, Tipo As Long, Mostrar As Boolean)
            If Control Is Nothing Then Exit Sub
            Dim AltoFinal As Integer = Control.Height
            Dim TopOriginal As Integer = Control.Top
            Dim Pasos As Integer = Math.Max(1, Duración \ 25)
            If Mostrar Then Control.Visible = True
            For Paso As Integer = 1 To Pasos
                Dim Fracción As Double = If(Mostrar, Paso / Pasos, 1 - Paso / Pasos)
                Dim Alto As Integer = CInt(AltoFinal * Fracción)
                Control.Height = Math.Max(Alto, 1)
                If (Tipo And AW_VER_NEGATIVE) <> 0 Then Control.Top = TopOriginal + (AltoFinal - Control.Height)
                Control.Refresh()
                System.Threading.Thread.Sleep(Math.Max(1, Duración \ Pasos))
            Next
            Control.Height = AltoFinal
            Control.Top = TopOriginal
            Control.Visible = Mostrar
        End Sub
    End Class

    Public Class Emuladores
        ''' <summary>
        ''' Versión de Internet Explorer que emula el control WebBrowser de este programa, guardada
        ''' en HKCU\...\FEATURE_BROWSER_EMULATION con el nombre del ejecutable.
        ''' </summary>
        Public Class InternetExplorer
            Private Const Clave As String = "Software\Microsoft\Internet Explorer\Main\FeatureControl\FEATURE_BROWSER_EMULATION"

            Private Shared ReadOnly Property NombreEjecutable As String
                Get
                    Return System.IO.Path.GetFileName(Process.GetCurrentProcess.MainModule.FileName)
                End Get
            End Property

            Public Shared Function GetEmuladorVersión() As Core.Enumeraciones.EmuladorIEVersiónEnum
                Dim Valor As Object = Registro.Windows.Leer(Clave, NombreEjecutable, 0)
                Dim Número As Integer = 0
                If Valor IsNot Nothing Then Integer.TryParse(Valor.ToString, Número)
                Return CType(Número, Core.Enumeraciones.EmuladorIEVersiónEnum)
            End Function

            Public Shared Function SetEmuladorVersión(Versión As Core.Enumeraciones.EmuladorIEVersiónEnum) As Boolean
                Try
                    Registro.Windows.Grabar(Clave, NombreEjecutable, CInt(Versión))
                    Return True
                Catch ex As Exception
                    Return False
                End Try
            End Function
        End Class
    End Class

End Namespace
