' Declares part of a point-of-sale document form built on a catalog form template: fields for its
' buttons, menu items, a switch and labels, the teardown routine, and private state fields. The
' controls are declared WithEvents, so handler methods elsewhere in the class can attach to them
' with Handles clauses.
Imports DevComponents.AdvTree
Imports DevComponents.Editors
Imports DevComponents.DotNetBar
Imports Negocio = ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Documentos


Namespace Formularios.PuntoDeVenta
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Documentos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Parts definitions"
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ctrComentarioPreparación As ButtonX
    Friend WithEvents ctrHerramientaUtileríasReimprimirTicketsCancelados As ButtonItem
    Friend WithEvents ctrHerramientaUtileríasUtilerías As ButtonX
    Friend WithEvents ctrHerramientaUtileríasUtileríasExistenciasGlobales As ButtonItem
    Friend WithEvents ctrSeparador5 As LabelX
    Friend WithEvents ctrAgregarComentario As ButtonX
    Friend WithEvents ctrHerramientaCambiarMesa As ButtonX
    Friend WithEvents ctrHerramientaUtileríasUtileríasTipoDeCambio As ButtonItem
    ''' <summary>
    ''' The full type path is needed because the DevComponents.DotNetBar.Controls namespace is not
    ''' imported.
    ''' </summary>
    Friend WithEvents ctrBúsquedaExacta As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX3 As LabelX
#End Region

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form dispose its own resources even if disposing the
        ' component container throws.
        Try
            ' The container is released only when disposing is True, meaning not from a finalizer,
            ' and only if it was created.
            If disposing AndAlso Not Me.components Is Nothing Then
                Me.components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#Region "Atributos"

    Private objListadoDeSeries As List(Of Módulos.Inventarios.ListadoDeSeries)
    Private strFocusActivo As String
    Private strLugarDeExistencia As String
    Private strArtículoPredeterminado As String
    Private strLugarDeExistenciaPredeterminado As String
    Private objCliente_ComboBoxX As Object
    Private blnTicketInmediato As Boolean
    Private strTicketPreImprimir As String
    Private objDocumentosCollection As Database.Módulos.PuntoDeVenta.Documentos.Colección
    Private objFacturasCollection As Database.Módulos.Ventas.Documentos.Colección
    Private objRevisiónEfectivoCollection As Database.Módulos.PuntoDeVenta.Efectivo.Colección
    Private objStructuraBáscula As Módulos.Báscula.BásculaStruc
    ''' <summary>
    ''' Holds a Date even though its name starts with str.
    ''' </summary>
    Private strLecturaBáscula As Date
    Private blnLecturaBáscula As Boolean
    ''' <summary>
    ''' Maps string keys to string values; reading a missing key through the indexer throws
    ''' KeyNotFoundException.
    ''' </summary>
    Private arrSeriesAAsignar As Dictionary(Of String, String)
    Private objPreparaciones As List(Of Módulos.Restaurantes.RenglonesPreparación)
#End Region
End Class
End Namespace
