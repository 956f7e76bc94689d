Imports MySql.Data.MySqlClient
Imports ZenriTor.JALRINIX.Módulos

Namespace Forms

    ''' <summary>
    ''' Existencia global (INVEXIGLO; Punto de venta's global stock button opens the same key): the form its menu
    ''' entry names (`New Forms.FrmInvExi`). It lists each
    ''' article's stock (invexi) in every branch (gensuc): one column per branch, then the total. It only reads.
    ''' </summary>
    Public Class FrmInvExi
        Inherits Core.Forms.Templates.CatalogForm

        Friend WithEvents ctrExistencias As New DataGridView With {.Name = "ctrExistencias", .Dock = DockStyle.Fill, .ReadOnly = True,
            .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersVisible = False,
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}

        ''' <summary>Set by EjecutaAplicación as for every form; the global stock takes nothing from it.</summary>
        Public Property Referencias As Aplicaciones.Referencias

        Public Sub New()
            InicializaControles()
            Text = "Existencia global"
            Size = New Size(800, 500)
            StartPosition = FormStartPosition.CenterParent
            ctrPanelWorkArea.Controls.Add(ctrExistencias)
        End Sub

        Private Sub FrmInvExi_Load(sender As Object, e As EventArgs) Handles Me.Load
            Cursor = Cursors.WaitCursor
            Try
                Dim Sucursales As New Database.Módulos.Generales.Sucursales.Colección
                Sucursales.FillRecords()
                ctrExistencias.Columns.Add("Artículo", "Artículo")
                ctrExistencias.Columns.Add("Nombre", "Nombre")
                For Each Sucursal In Sucursales
                    ctrExistencias.Columns.Add(Sucursal.Código, Sucursal.Nombre)
                Next
                ctrExistencias.Columns.Add("Total", "Total")
                For i = 2 To ctrExistencias.Columns.Count - 1
                    ctrExistencias.Columns(i).DefaultCellStyle.Format = "#,##0.00"
                    ctrExistencias.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Next

                ' Every stock row with its article's name (the data class's own select: invexi joined to invart).
                Dim Sentencia = Database.Módulos.Inventarios.Existencias.Registro.GetSentenciaSelect("iexi_art,iart_nom,iexi_suc,IFNULL(iexi_exi,0)",
                                    New Core.Database.Parámetros With {.OrderBy = "iexi_art"})
                Using Conexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString()), Comando As New MySqlCommand(Sentencia, Conexión)
                    Conexión.Open()
                    Using Lector = Comando.ExecuteReader()
                        Dim Renglón As DataGridViewRow = Nothing
                        While Lector.Read()
                            If Renglón Is Nothing OrElse CStr(Renglón.Cells(0).Value) <> Lector.GetString(0) Then
                                Renglón = ctrExistencias.Rows(ctrExistencias.Rows.Add())
                                Renglón.Cells(0).Value = Lector.GetString(0)
                                Renglón.Cells(1).Value = If(Lector.IsDBNull(1), "", Lector.GetString(1))
                                For i = 2 To ctrExistencias.Columns.Count - 1
                                    Renglón.Cells(i).Value = 0D
                                Next
                            End If
                            If ctrExistencias.Columns.Contains(Lector.GetString(2)) Then Renglón.Cells(Lector.GetString(2)).Value = Lector.GetDecimal(3)
                            Renglón.Cells("Total").Value = CDec(Renglón.Cells("Total").Value) + Lector.GetDecimal(3)
                        End While
                    End Using
                End Using
            Catch ex As Exception
                Mensajes.ShowErrorMessage(ex, Me)
            End Try
            Cursor = Cursors.Default
        End Sub

    End Class

End Namespace
