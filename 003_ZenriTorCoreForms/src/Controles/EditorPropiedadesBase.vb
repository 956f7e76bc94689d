Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

Namespace Controles
''' <summary>
''' Base of the property editors that open a control in a drop-down of the property grid: the
''' derived class gives the control (GetEditControl) and reads the value from it (GetEditedValue).
''' </summary>
Public MustInherit Class EditorPropiedadesBase
    Inherits UITypeEditor

    Private _Servicio As IWindowsFormsEditorService

    Protected MustOverride Function GetEditControl(PropertyName As String, CurrentValue As Object) As Control

    Protected MustOverride Function GetEditedValue(EditControl As Control, PropertyName As String, OldValue As Object) As Object

    Public Overrides Function GetEditStyle(context As ITypeDescriptorContext) As UITypeEditorEditStyle
        Return UITypeEditorEditStyle.DropDown
    End Function

    Public Overrides Function EditValue(context As ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object
        If provider Is Nothing Then Return value
        _Servicio = TryCast(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
        If _Servicio Is Nothing Then Return value
        Dim Nombre As String = If(context IsNot Nothing AndAlso context.PropertyDescriptor IsNot Nothing, context.PropertyDescriptor.Name, "")
        Dim Editor As Control = GetEditControl(Nombre, value)
        _Servicio.DropDownControl(Editor)
        Return GetEditedValue(Editor, Nombre, value)
    End Function

    ''' <summary>Closes the drop-down that shows the edit control.</summary>
    Protected Sub CloseDropDownWindow()
        If _Servicio IsNot Nothing Then _Servicio.CloseDropDown()
    End Sub

End Class
End Namespace
