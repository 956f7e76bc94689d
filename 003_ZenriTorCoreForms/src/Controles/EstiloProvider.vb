' Lets designers tag any component with a free-text style name and find the components that carry
' a given style. EstiloProvider supplies an extended "Estilo" property and keeps one string per
' component in a Hashtable keyed by the component instance. GetControlesWithEstilo searches that
' table without regard to case. EstiloProviderEditor shows a drop-down selector preset to the
' current value and returns its text unless the user cancelled. Hiding the selector closes the
' drop-down.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports ZenriTor.Core.Forms.Editores
Imports DevComponents.DotNetBar


Namespace Controles
<ProvideProperty("Estilo", GetType(Component)), ToolboxBitmap("C:\ZenriTor\Core\2020\ZenriTor.Core.Forms\ToolBoxBitmaps\EstiloProvider.bmp")>
Public Class EstiloProvider
    Inherits Component
    Implements IExtenderProvider

    Private Controles As Hashtable


    Public Sub New()
        Controles = New Hashtable
    End Sub

    Public Function CanExtend(ByVal extendee As Object) As Boolean Implements IExtenderProvider.CanExtend
        ' Only components qualify, and other EstiloProvider instances are excluded so the provider
        ' never offers the property to itself or to a sibling provider.
        Return (TypeOf extendee Is Component AndAlso TryCast(extendee, EstiloProvider) Is Nothing)
    End Function

    <Category("ZenriTor")>
    <Description("Devuelve o establece el estilo del control que será utilizado al inicializar los controles con la imagen corporativa")>
    <DefaultValue(CType(Nothing, String))>
    <Editor(GetType(EstiloProviderEditor), GetType(UITypeEditor))>
    Public Function GetEstilo(ByVal control As Component) As String
        ' Components with no style assigned yield Nothing, which matches DefaultValue, so the
        ' designer treats them as unchanged.
        If Controles.ContainsKey(control) Then
            Return DirectCast(Controles(control), String)
        Else
            Return Nothing
        End If
    End Function

    Public Function GetControlesWithEstilo(ByVal Estilo As String) As List(Of Object)
        Dim Resultado As New List(Of Object)
        Dim E As IDictionaryEnumerator = Controles.GetEnumerator
        While E.MoveNext = True
            Dim Actual As Object = E.Current
            Try
                ' The match ignores case because both sides are uppercased, so "Titulo" finds
                ' entries stored as "TITULO". If Estilo is Nothing, every comparison throws and is
                ' swallowed, so the result is an empty list.
                If Actual.value.ToString.ToUpper = Estilo.ToUpper Then
                    Resultado.Add(Actual.key)
                End If
            Catch ex As Exception

            End Try
        End While
        Return Resultado
    End Function

    Public Sub SetEstilo(ByVal control As Component, ByVal value As String)
        ' A null or empty value removes the entry rather than storing it, so GetEstilo then
        ' returns Nothing. Removing a component that was never stored does nothing.
        If String.IsNullOrEmpty(value) Then
            Controles.Remove(control)
        Else
            Controles(control) = value
        End If
    End Sub

End Class

Public Class EstiloProviderEditor
    Inherits EditorPropiedadesBase

    Private WithEvents EditorControl As Editores.EstiloProviderEditor

    Protected Overrides Function GetEditControl(PropertyName As String, CurrentValue As Object) As Control
        EditorControl = New Editores.EstiloProviderEditor
        EditorControl.CargarEstilos()
        EditorControl.Visible = True
        ' FindString returns -1 when no item matches, which leaves the list with nothing selected.
        ' CStr(Nothing) gives an empty string.
        EditorControl.ctrListado.SelectedIndex = EditorControl.ctrListado.FindString(CStr(CurrentValue))
        EditorControl.ctrEstilo.Text = CStr(CurrentValue)

        Return EditorControl
    End Function

    Protected Overrides Function GetEditedValue(EditControl As Control, PropertyName As String, OldValue As Object) As Object
        If EditorControl Is Nothing Then Return OldValue
        ' A cancelled edit keeps the previous value; otherwise the typed or selected text becomes
        ' the new style.
        If EditorControl.Cancelado Then Return OldValue
        Return EditorControl.ctrEstilo.Text
    End Function

    Private Sub EditorControl_VisibleChanged(sender As Object, e As EventArgs) Handles EditorControl.VisibleChanged
        ' Only a change to hidden closes the drop-down, so showing the control does not close it.
        If EditorControl.Visible = False Then
            Me.CloseDropDownWindow()
        End If
    End Sub


End Class
End Namespace
