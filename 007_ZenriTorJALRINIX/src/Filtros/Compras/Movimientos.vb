Namespace Filtros.Compras
''' <summary>
''' Filtro de los reportes de movimientos de compras (Aplicaciones.Ejecutar: REPFILTRO/CONFILTRO, tipo Movimientos): un rango de
''' fechas sobre los documentos de la sucursal de trabajo. Devuelve en objRetorno la consulta de reportes de los documentos
''' y su condición; el llamador lo lee cuando el diálogo termina en Yes.
''' </summary>
Public Class Movimientos

    Public objRetorno As Módulos.Aplicaciones.FiltrosReturn = New Módulos.Aplicaciones.FiltrosReturn

    Public Sub New()
        InitializeComponent()
        MyBase.InicializaControles()
    End Sub

    Private Sub Movimientos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MyBase.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        MyBase.ControlesABloquear.Add(Me.ctrButtonsBar)
        ' Del 1 de enero del año en curso a hoy, como los demás filtros de fechas.
        Me.ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
        Me.ctrAlFecha.Value = Now
    End Sub

    ' El prefijo de las columnas de los documentos y su consulta de reportes: el filtro de ventas da los suyos.
    Protected Overridable Function Prefijo() As String
        Return "cdoc"
    End Function

    Protected Overridable Function ConsultaDeReportes() As String
        Return Database.Módulos.Compras.Documentos.Registro.GetSentenciaSelectForReports(Nothing)
    End Function

    Private Sub Botones_Click(sender As Object, e As EventArgs) Handles ctrAceptar.Click, ctrCancelar.Click
        If sender Is Me.ctrCancelar Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Exit Sub
        End If
        ' Las fechas vienen de los selectores; la sucursal y las fechas van como valores de la condición.
        Dim Del As String = Me.ctrDelFecha.Value.ToString(Módulos.Constantes.FormatoFechasSQL)
        Dim Al As String = Me.ctrAlFecha.Value.ToString(Módulos.Constantes.FormatoFechasSQL)
        With objRetorno
            .FechaInicial = Del
            .FechaFinal = Al
            .Parámetros.Where = Prefijo() & "_suc = @Sucursal AND DATE(" & Prefijo() & "_fch) BETWEEN @Del AND @Al"
            .Parámetros.Valores = New Dictionary(Of String, Object) From {{"@Sucursal", Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código}, {"@Del", Del}, {"@Al", Al}}
            .Parámetros.OrderBy = Prefijo() & "_fch, " & Prefijo() & "_fol"
            .ConsultaSql = ConsultaDeReportes()
        End With
        Me.DialogResult = Windows.Forms.DialogResult.Yes
    End Sub

End Class
End Namespace
