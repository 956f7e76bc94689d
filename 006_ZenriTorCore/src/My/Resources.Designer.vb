Option Strict On
Option Explicit On

' Recursos de ZenriTor.Core (cadenas), escritos de sus nombres y de su uso en los programas.
' Las claves de los módulos distintos de Resources llevan el nombre del módulo y "_".
Namespace My.Resources

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>
    Public Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Public ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("ZenriTor.Core.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Public ReadOnly Property SymbolApply() As String
            Get
                Return Resources.ResourceManager.GetString("SymbolApply")
            End Get
        End Property

        Public ReadOnly Property SymbolDelete() As String
            Get
                Return Resources.ResourceManager.GetString("SymbolDelete")
            End Get
        End Property
    End Module

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Public Module RecursoEstilo

        Public ReadOnly Property [Default]() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoEstilo_Default")
            End Get
        End Property

        Public ReadOnly Property DefaultBar() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoEstilo_DefaultBar")
            End Get
        End Property

        Public ReadOnly Property DefaultBar_Buttons() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoEstilo_DefaultBar_Buttons")
            End Get
        End Property

        Public ReadOnly Property DefaultBar_HeaderTitle() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoEstilo_DefaultBar_HeaderTitle")
            End Get
        End Property

        Public ReadOnly Property DefaultBar_StatusBar() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoEstilo_DefaultBar_StatusBar")
            End Get
        End Property

        Public ReadOnly Property DefaultBar_StatusBar_Items() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoEstilo_DefaultBar_StatusBar_Items")
            End Get
        End Property

        Public ReadOnly Property DefaultBar_StatusBar_Progress() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoEstilo_DefaultBar_StatusBar_Progress")
            End Get
        End Property

        Public ReadOnly Property DefaultForm_BottomButtons() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoEstilo_DefaultForm_BottomButtons")
            End Get
        End Property

        Public ReadOnly Property DefaultForm_Control() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoEstilo_DefaultForm_Control")
            End Get
        End Property

        Public ReadOnly Property DefaultForm_InformationBar() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoEstilo_DefaultForm_InformationBar")
            End Get
        End Property

        Public ReadOnly Property DefaultForm_InformationBar_Title() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoEstilo_DefaultForm_InformationBar_Title")
            End Get
        End Property

        Public ReadOnly Property DefaultForm_Label() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoEstilo_DefaultForm_Label")
            End Get
        End Property

        Public ReadOnly Property DefaultForm_ShadowPanel() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoEstilo_DefaultForm_ShadowPanel")
            End Get
        End Property

        Public ReadOnly Property DefaultForm_TextBoxX() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoEstilo_DefaultForm_TextBoxX")
            End Get
        End Property

        Public ReadOnly Property DefaultForm_WorkArea() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoEstilo_DefaultForm_WorkArea")
            End Get
        End Property
    End Module

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Public Module RecursoCore

        Public ReadOnly Property FontDefaultControl() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoCore_FontDefaultControl")
            End Get
        End Property

        Public ReadOnly Property FontLabelNoDatos() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoCore_FontLabelNoDatos")
            End Get
        End Property
    End Module

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Public Module SentenciasSQL

        Public ReadOnly Property msgError() As String
            Get
                Return Resources.ResourceManager.GetString("SentenciasSQL_msgError")
            End Get
        End Property

        Public ReadOnly Property msgFillingRecords() As String
            Get
                Return Resources.ResourceManager.GetString("SentenciasSQL_msgFillingRecords")
            End Get
        End Property

        Public ReadOnly Property msgFillingRecord() As String
            Get
                Return Resources.ResourceManager.GetString("SentenciasSQL_msgFillingRecord")
            End Get
        End Property

        Public ReadOnly Property msgUpdatingRecords() As String
            Get
                Return Resources.ResourceManager.GetString("SentenciasSQL_msgUpdatingRecords")
            End Get
        End Property

        Public ReadOnly Property msgUpdatingRecord() As String
            Get
                Return Resources.ResourceManager.GetString("SentenciasSQL_msgUpdatingRecord")
            End Get
        End Property

        Public ReadOnly Property msgDeletingRecords() As String
            Get
                Return Resources.ResourceManager.GetString("SentenciasSQL_msgDeletingRecords")
            End Get
        End Property

        Public ReadOnly Property msgDeletingRecord() As String
            Get
                Return Resources.ResourceManager.GetString("SentenciasSQL_msgDeletingRecord")
            End Get
        End Property

        Public ReadOnly Property msgAddingRecord() As String
            Get
                Return Resources.ResourceManager.GetString("SentenciasSQL_msgAddingRecord")
            End Get
        End Property
    End Module

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Public Module ValoresComunesDeControles

        Public ReadOnly Property Nulo() As String
            Get
                Return Resources.ResourceManager.GetString("ValoresComunesDeControles_Nulo")
            End Get
        End Property
    End Module

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Public Module RecursoComun

        Public ReadOnly Property RFC() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoComun_RFC")
            End Get
        End Property

        Public ReadOnly Property CURP() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoComun_CURP")
            End Get
        End Property

        Public ReadOnly Property Sigla() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoComun_Sigla")
            End Get
        End Property

        Public ReadOnly Property Prefijo() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoComun_Prefijo")
            End Get
        End Property

        Public ReadOnly Property Municipio() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoComun_Municipio")
            End Get
        End Property

        Public ReadOnly Property Estado() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoComun_Estado")
            End Get
        End Property

        Public ReadOnly Property Búsqueda() As String
            Get
                Return Resources.ResourceManager.GetString("RecursoComun_Búsqueda")
            End Get
        End Property
    End Module
End Namespace
