Imports ZenriTor.JALRINIX.Database.Módulos.Generales

' Artículos (007): holders the pieces name and the
' routines they call under other names, joined to the piece that does the job.
Namespace Formularios.Inventarios
    Partial Public Class Artículos

#Region "Joins"
        ' State applier (.Estados): ActualizarEstadoFormulario (.Formulario), ActualizaControlador (.Búsquedas) and AplicarFormularioAcción (.Resultados) apply FormularioAcción.
        Private Sub ActualizarEstadoFormulario()
            Form_FormularioAcciónChanged()
        End Sub
        Private Sub ActualizaControlador()
            Form_FormularioAcciónChanged()
        End Sub
        ' .Resultados names its states in its own generation: ActualizandoRegistro is the reset (.Estados's Inicial) and SeleccionandoRegistro
        ' the wait for a code (.Estados's Visualizar); their shared enum values stand the other way round, so AplicarFormularioAcción names them on .Estados's.
        Private Sub AplicarFormularioAcción()
            Select Case FormularioAcción
                Case FormularioAcciónEnum.ActualizandoRegistro : FormularioAcción = FormularioAcciónEnum.Inicial
                Case FormularioAcciónEnum.SeleccionandoRegistro : FormularioAcción = FormularioAcciónEnum.Visualizar
            End Select
            Form_FormularioAcciónChanged()
        End Sub
        ' AplicarDatabaseAcción (.Resultados, after the load): applies the DatabaseAcción the form was opened with (.Estados).
        Private Sub AplicarDatabaseAcción()
            Forms_DatabaseAcciónChanged()
        End Sub
        ' The 7-flag toolbar routine of .Estados is .Búsquedas's HabilitaToolBar.
        Private Sub OnToolBarItemActionChange(Guardar As Boolean, Cerrar As Boolean, Nuevo As Boolean, Editar As Boolean, Eliminar As Boolean, Buscar As Boolean, Imprimir As Boolean)
            HabilitaToolBar(Guardar, Cerrar, Nuevo, Editar, Eliminar, Buscar, Imprimir)
        End Sub
        ' A lookup box accepted its value (.Búsquedas, also on its Validated): the record changed; .Botones's change rule runs.
        Private Sub Me_TextBoxValidado(sender As Object, e As EventArgs)
            If FormularioAcción = FormularioAcciónEnum.Agregar OrElse FormularioAcción = FormularioAcciónEnum.Modificar Then Modificado = True
            Controles_Changed(sender, e)
        End Sub
        ' .Búsquedas forwards Enter to the form's key handler (.Formulario).
        Private Sub Me_KeyPress(sender As Object, e As KeyPressEventArgs)
            Artículos_KeyPress(sender, e)
        End Sub
        ' A field's text changed (.Estados calls it after each state): .Botones's change rule (character counter, CanSave, save button).
        Private Sub txtArtCodigo_TextChanged(sender As Object, e As EventArgs)
            Controles_Changed(sender, e)
        End Sub
        ' Worker load (.Proceso): the taxes for the two combos (.Resultados binds the first collection and copies it into the second).
        Private Sub GetImpuestosTraslado(Impuestos As Impuestos.Colección)
            Impuestos.FillRecords()
            colImpuestosA = Impuestos
        End Sub
        Private Sub GetImpuestosRetenido(Impuestos As Impuestos.Colección)
            colImpuestosB = Impuestos
        End Sub
        Private ReadOnly Property ImpuestosDeCompra As Impuestos.Colección
            Get
                Return colImpuestosA
            End Get
        End Property
        Private ReadOnly Property ImpuestosDeVenta As Impuestos.Colección
            Get
                Return colImpuestosB
            End Get
        End Property
        ' Worker load (.Proceso): the articles (its Where is the article code column, Program.MySqlDatabaseName.ID).
        Private ReadOnly Property GetRegistro As Database.Módulos.Inventarios.Artículos.Colección
            Get
                If colArtículos Is Nothing Then colArtículos = New Database.Módulos.Inventarios.Artículos.Colección
                Return colArtículos
            End Get
        End Property
        Private colArtículos As Database.Módulos.Inventarios.Artículos.Colección
        Private Const IDActivo As String = " IS NOT NULL"
#End Region

#Region "Holders"
        ''' <summary>Catalogue read by Cooperativas/CambioDePrecios (Artículos.Colección.FillRecords' list argument): the articles' own price list, 1.</summary>
        Public Enum TipoCatálogoEnum As Short
            Artículos = 1
        End Enum

        Private NotInheritable Class M
            Friend NotInheritable Class Inventarios
                Friend NotInheritable Class Artículos
                    Friend Const Código As String = "ForeColor"   ' style attribute of the lookup icons' colour
                End Class
            End Class
            Friend NotInheritable Class General
                Friend Const Guion As String = "_"
                Friend Const Vacio As String = " "
                Friend Const PreguntarGuardarCambios As String = Módulos.Constantes.PreguntarGuardarCambios
            End Class
        End Class

        Private NotInheritable Class I
            Friend Shared ReadOnly Property SearchByExample As Image
                Get
                    Return My.Resources.Iconos.Buscar
                End Get
            End Property
        End Class

        Private NotInheritable Class P
            Friend Const VieneDeMenuPrincipal As String = "Menu"
        End Class

        Private NotInheritable Class Nombres
            Friend Const TituloBaseDeDatos As String = "Artículos"
            Friend Const TituloBaseDeDatosClon As String = "Artículos (copia)"
        End Class

        Private NotInheritable Class Program
            Friend NotInheritable Class MySqlDatabaseName
                Friend Const ID As String = "iart_cod"
                Friend Const Código As String = "iart_cod"
                Friend NotInheritable Class UnidadSAT
                    Friend Const ID As String = "suni_cod"
                    Friend Const Código As String = "suni_cod"
                End Class
                Friend NotInheritable Class ProductoSAT
                    Friend Const ID As String = "spro_cod"
                    Friend Const Código As String = "spro_cod"
                End Class
            End Class
            Friend Const ListadoArtículosPreciosCatálogo As String = "SELECT ilpr_cod, ilpr_art, ilpr_pre FROM invlispre ORDER BY ilpr_art, ilpr_cod"
            Friend Const MaxRows As String = " LIMIT 100"
        End Class
#End Region

    End Class

    Partial Public Class Clasificaciones
        Friend Const CódigoRegistroVacio As String = "" ' Artículos (007): no classification stands for "none"
    End Class

End Namespace

Namespace Database.Módulos.Sat.Unidad
    ''' <summary>Artículos (007): the code of the "no SAT unit" record (none).</summary>
    Public Module Artículos_Unidad
        Public Const CódigoRegistroVacio As String = ""
    End Module
End Namespace

Namespace Database.Módulos.Sat.Producto
    ''' <summary>Artículos (007): the code of the "no SAT product" record (none).</summary>
    Public Module Artículos_Producto
        Public Const CódigoRegistroVacio As String = ""
    End Module
End Namespace

Namespace Módulos
    Partial Public Module Constantes
        ' Artículos (007)
        Public Const MensajeSeleccioneRegistro As String = "Seleccione un registro"
        Public Const CaracterSeparador As String = " / "
        Public NotInheritable Class LinkAplicaciones
            Public NotInheritable Class Search
                Public Const GetCode As String = "GetCode"
            End Class
        End Class
    End Module
End Namespace
