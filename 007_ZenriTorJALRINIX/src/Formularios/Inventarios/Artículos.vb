' Declares the disposal logic and private working fields of a partial catalog form for inventory
' articles, built on the shared catalog form template and the inventory, general and SAT database
' modules.
Option Explicit On
Option Strict On

Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.Core.Database.Common

Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Database.Módulos.Generales

Namespace Formularios.Inventarios

    <Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Public Class Artículos
        Inherits Core.Forms.Templates.CatalogForm

#Region " Código generado por Windows Form Designer "

        ''' <summary>
        ''' Variable requerida por el Diseñador de Windows Forms.
        ''' </summary>
        Private components As System.ComponentModel.IContainer

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' The Finally block makes the base form release its own resources even if disposing
            ' the component container throws.
            Try
                ' The container is Nothing when no components were added, and it is disposed only
                ' on an explicit Dispose call, not during finalization.
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

#End Region

#Region " Miembros "

        ''' <summary>
        ''' Each record field starts as Nothing until assigned.
        ''' </summary>
        Private objClasificación As Global.ZenriTor.JALRINIX.Database.Módulos.Inventarios.Clasificaciones.Registro
        Private objUnidadSAT As Global.ZenriTor.JALRINIX.Database.Módulos.Sat.Unidad.Registro
        Private objProductoSAT As Global.ZenriTor.JALRINIX.Database.Módulos.Sat.Producto.Registro
        ''' <summary>
        ''' Being form-level, these fields keep their contents between method calls.
        ''' </summary>
        Private tblDatos As DataTable
        Private strTexto As String
        Private objValor As Object
        Private objExistencias As Global.ZenriTor.JALRINIX.Database.Módulos.Inventarios.Existencias.Registro
        Private objNombresListas As Global.ZenriTor.JALRINIX.Database.Módulos.Inventarios.ListaDePrecios.Nombres.Colección
        Private objRegistroAnterior As Global.ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro

#End Region

    End Class

End Namespace
