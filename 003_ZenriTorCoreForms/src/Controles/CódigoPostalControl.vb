' Holds a numeric postal code and, on validation, looks up its neighborhoods into the Colonias
' table. A value change clears Colonias and the verified flag, so the next validation repeats the
' lookup. IniciaValidación runs the same path on demand. The lookup uses Usuario and País, and the
' IniciaVerificación and CódigoPostalVerificado events bracket it.
Imports ZenriTor.Core.Funciones

Namespace Controles
<System.Drawing.ToolboxBitmap("C:\ZenriTor\Core\2020\ZenriTor.Core.Forms\ToolBoxBitmaps\CódigoPostalControl.bmp")> _
Public Class CódigoPostalControl

    Public Colonias As DataTable

    Public Event CódigoPostalChanged(ByVal sender As Object)
#Region "Cambio del CódigoPostal"
    ''' <summary>
    ''' Resetting here stops Colonias and Verificado from describing an earlier code.
    ''' </summary>
    Private Sub CódigoPostalControl_ValueChanged(sender As Object, e As EventArgs) Handles MyBase.ValueChanged
        Colonias = New DataTable
        _Verificado = False
        RaiseEvent CódigoPostalChanged(Me)
    End Sub
#End Region

    Public Event IniciaVerificación(ByVal sender As Object)

    Public Event CódigoPostalVerificado(ByVal sender As Object)
#Region "Validación del CódigoPostal"
    Public Sub IniciaValidación()
        CódigoPostalControl_Validated(Me, System.EventArgs.Empty)
    End Sub

    Private Sub CódigoPostalControl_Validated(sender As Object, e As EventArgs) Handles Me.Validated
        If Not _Verificado Then
            Colonias = New DataTable
            ' A zero value converts to False, so no lookup runs, Colonias stays empty and
            ' Verificado stays false.
            If Me.Value Then
                RaiseEvent IniciaVerificación(Me)
                ' Pending UI messages, such as those from IniciaVerificación handlers, are
                ' processed before the lookup call.
                Application.DoEvents()

                ' The value is padded to five digits, e.g. 1000 becomes "01000".
                Colonias = Core.Funciones.CódigosPostales.GetColonias(Format(Me.Value, "00000"), _Usuario, _País)
                For Each R As DataRow In Colonias.Rows
                    ' In rows with country code MX, "DISTRITO FEDERAL" becomes "CIUDAD DE MÉXICO"
                    ' and "MÉXICO" becomes "ESTADO DE MÉXICO". The comparisons ignore case.
                    If R("countrycode").ToString.ToUpper = "MX" Then
                        If R("adminName1").ToString.ToUpper = "DISTRITO FEDERAL" Then
                            R("adminName1") = "CIUDAD DE MÉXICO"
                        End If
                    End If
                    If R("countrycode").ToString.ToUpper = "MX" Then
                        If R("adminName1").ToString.ToUpper = "MÉXICO" Then
                            R("adminName1") = "ESTADO DE MÉXICO"
                        End If
                    End If
                Next
                _Verificado = True
                RaiseEvent CódigoPostalVerificado(Me)
            End If
        End If
    End Sub
#End Region

    Private _Usuario As String
    Public Property Usuario() As String
        Get
            Return _Usuario
        End Get
        Set(ByVal value As String)
            _Usuario = value
        End Set
    End Property

    Private _País As String = "MX"
    Public Property País() As String
        Get
            Return _País
        End Get
        Set(ByVal value As String)
            _País = value
        End Set
    End Property

    Private _Verificado As Boolean
    Public Property Verificado() As Boolean
        Get
            Return _Verificado
        End Get
        Set(ByVal value As Boolean)
            ' Setting this true from outside makes the next Validated skip the lookup.
            _Verificado = value
        End Set
    End Property

End Class
End Namespace
