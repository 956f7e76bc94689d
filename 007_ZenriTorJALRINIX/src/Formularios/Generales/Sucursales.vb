Imports ZenriTor.JALRINIX.Database

Namespace Formularios.Generales
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Sucursales
    Inherits Core.Forms.Templates.CatalogForm

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only on an explicit Dispose. When disposing is False the call comes from the
            ' finalizer, and other managed objects must not be touched. components stays Nothing
            ' if the designer added no non-visual components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form still releases its handle and child controls even
            ' if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrCliente As DevComponents.DotNetBar.Controls.TextBoxX

#Region " Miembros "

    'Se mantiene una referencia al Registro... 

    'Datos nuevos compartidos entre el BW y el Formulario... 
    Private objDatosNuevos As Object

#End Region

End Class
End Namespace
