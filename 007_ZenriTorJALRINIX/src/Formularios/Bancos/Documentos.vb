' Declares part of a partial Windows Forms class built on CatalogForm: it releases the designer's
' component container on disposal, exposes one DotNetBar button with event binding, and holds
' private state for the rest of the class to share.
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración
Imports ZenriTor.JALRINIX.Database.Módulos.Bancos.Documentos
Imports ZenriTor.Core.FElectronica
Imports Stimulsoft.Report.Components
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.Database.Módulos.Configuración
Imports ZenriTor.JALRINIX.Formularios.Catálogos

Namespace Formularios.Bancos
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Public Class Documentos
        Inherits Core.Forms.Templates.CatalogForm

#Region " Windows Form Designer generated code "

        'Form reemplaza a Dispose para limpiar la lista de componentes.
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
            ' The Try/Finally makes the base Dispose run even when disposing the container throws.
            Try
                If disposing Then
                    ' The container stays Nothing when the designer created no components, so this
                    ' check avoids a null reference.
                    If Not (components Is Nothing) Then
                        components.Dispose()
                    End If
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        'Requerido por el Diseñador de Windows Forms
        Private components As System.ComponentModel.IContainer

#End Region

        ''' <summary>
        ''' WithEvents lets Handles clauses attach this button's event handlers.
        ''' </summary>
        Friend WithEvents ctrCargarCFDI As DevComponents.DotNetBar.ButtonX
#Region "Campos"
        Private intTipoDido As Integer
        Private objIdentificador As Object
        Private bolSincronización As Boolean
        Private objAplicaciones As Database.Módulos.Compras.Aplicaciones.Colección
        ''' <summary>
        ''' Holds DocumentosStruct items from Especiales.SolicitarDocumentosSATMúltiples, starting
        ''' as Nothing until assigned.
        ''' </summary>
        Private arrCFDIRelacionados As List(Of Especiales.SolicitarDocumentosSATMúltiples.DocumentosStruct)
#End Region

    End Class
End Namespace
