Imports ZenriTor.Core.Database


Namespace Módulos

  ''' <summary>
  ''' Restaurant helpers that store and read a named ticket for each register in the working branch,
  ''' and split preparation rows into one printout per classification.
  ''' </summary>
  Public Module Restaurantes

    ''' <summary>
    ''' One row to send to preparation. Clasificación chooses the printer, and Nodo, when set,
    ''' decides whether the row still counts.
    ''' </summary>
    Public Class RenglonesPreparación
      Public Property Nodo As DevComponents.AdvTree.Node
      Public Property Cantidad As Double
      Public Property Descripción As String
      Public Property Comentario As String
      Public Property Clasificación As String
    End Class

    ''' <summary>
    ''' Fills a record using a filter built from the working branch code, Caja and Nombre. Returns
    ''' the record only when its Sucursal equals the working branch; otherwise returns Nothing.
    ''' </summary>
    Public Function LeerTicketTemporal(Caja As String, Nombre As String) As ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Temporales.Registro
      Dim Ninguno As ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Temporales.Registro = Nothing
      Dim Registro As New ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Temporales.Registro
      Try
        With Registro
          Dim Where As New Parámetros
          Where.Where = a.ag.mdv() & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código &
                        a.ag.mdw() & Caja &
                        a.ag.mfa() & Nombre & a.ag.hmp()
          .FillRecord(Where)
        End With
        ' Any record from another branch falls through to Nothing.
        If Registro IsNot Nothing AndAlso Registro.Sucursal = VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código Then Return Registro
      Catch ex As Exception
        Throw
      End Try
      Return Ninguno
    End Function

    ''' <summary>
    ''' Adds a new record that holds the XML text under the working branch, Caja and Nombre. Returns
    ''' True on success and rethrows any failure.
    ''' </summary>
    Public Function GuardarTicketTemporal(Caja As String, Nombre As String, Xml As ZenriTor.Core.Funciones.XML) As Boolean
      Try
        With New ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta.Temporales.Registro With {
            .Sucursal = VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código,
            .Caja = Caja,
            .Nombre = Nombre,
            .Información = Xml.ToString()
        }
          .AddRecord()
        End With
        Xml = Nothing
        Return True
      Catch ex As Exception
        Xml = Nothing
        Throw ex
      End Try
    End Function

    Public Sub ImprimeTicketPreparación(ParentForm As Object, RenglonesPreparación As List(Of ZenriTor.JALRINIX.Módulos.Restaurantes.RenglonesPreparación), ConfiguraciónReporte As String, ImpresorasPreparación As Dictionary(Of String, String), Optional NombreTicket As String = "")
      ' With empty input nothing prints, and this early exit leaves the list as it was.
      If RenglonesPreparación.Count = 0 Then Exit Sub
      Dim Clasificaciones As New List(Of String)
      ' The first pass keeps each distinct Clasificación once, in first-seen order. Rows whose
      ' Nodo reports index -1 are ignored, while rows without a Nodo are kept.
      For Each RenPre As ZenriTor.JALRINIX.Módulos.Restaurantes.RenglonesPreparación In RenglonesPreparación
        If RenPre.Nodo Is Nothing OrElse RenPre.Nodo.Index <> -1 Then
          Dim Clasificación As String = RenPre.Clasificación
          For Each Existente As String In Clasificaciones
            If Existente = Clasificación Then
              ' A repeat is replaced with the same value tested below, so it is not added again.
              Clasificación = a.ag.hen()
              Exit For
            End If
          Next
          If Clasificación <> a.ag.hen() Then
            Clasificaciones.Add(Clasificación)
          End If
        End If
      Next
      ' For example, rows classed A, B, A give two printouts: A with rows one and three, then B
      ' with row two.
      For Each Clas As String In Clasificaciones
        Dim Renglones As New List(Of ImpresiónDirecta.DetallePreparaciónStruct)
        For Each RenPre As ZenriTor.JALRINIX.Módulos.Restaurantes.RenglonesPreparación In RenglonesPreparación
          If RenPre.Nodo Is Nothing OrElse RenPre.Nodo.Index <> -1 Then
            If RenPre.Clasificación = Clas Then
              Renglones.Add(New ImpresiónDirecta.DetallePreparaciónStruct With {.Cantidad = RenPre.Cantidad, .Descripción = RenPre.Descripción, .Comentario = RenPre.Comentario})
            End If
          End If
        Next
        If Renglones.Count > 0 Then
          ' Every classification needs a key in ImpresorasPreparación, because the Dictionary
          ' indexer throws KeyNotFoundException for a missing key.
          ImpresiónDirecta.ImprimeTicketPreparación(ParentForm, ConfiguraciónReporte, ImpresorasPreparación(Clas), Renglones, NombreTicket)
        End If
      Next
      ' The caller's list is emptied only after every printout succeeds; if a print throws, the
      ' list keeps its rows.
      RenglonesPreparación.Clear()
    End Sub

  End Module

End Namespace
