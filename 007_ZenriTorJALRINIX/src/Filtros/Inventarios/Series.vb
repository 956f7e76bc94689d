Namespace Filtros.Inventarios
''' <summary>
''' Filtro de los reportes de números de serie (Aplicaciones.Ejecutar: REPFILTRO/CONFILTRO, tipo Números_De_Serie): las series de
''' la sucursal de trabajo, o de todas. Devuelve en objRetorno la consulta de reportes de invser y su condición; el llamador
''' lo lee cuando el diálogo termina en Yes.
''' </summary>
Public Class Series

    Public objRetorno As Módulos.Aplicaciones.FiltrosReturn = New Módulos.Aplicaciones.FiltrosReturn

    Public Sub New()
        InitializeComponent()
        MyBase.InicializaControles()
    End Sub

    Private Sub Series_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MyBase.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        MyBase.ControlesABloquear.Add(Me.ctrButtonsBar)
    End Sub

    Private Sub Botones_Click(sender As Object, e As EventArgs) Handles ctrAceptar.Click, ctrCancelar.Click
        If sender Is Me.ctrCancelar Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If
        With objRetorno
            ' La sucursal va como valor de la condición.
            If Not Me.ctrTodasLasSucursales.Value Then
                .Parámetros.Where = "iser_suc = @Sucursal"
                .Parámetros.Valores = New Dictionary(Of String, Object) From {{"@Sucursal", Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código}}
            End If
            .Parámetros.OrderBy = "iser_suc, iser_art, iser_ser"
            .ConsultaSql = Database.Módulos.Inventarios.Series.Registro.GetSentenciaSelectForReports(Nothing)
        End With
        Me.DialogResult = Windows.Forms.DialogResult.Yes
    End Sub

End Class
End Namespace
