Namespace Funciones
''' <summary>
''' Componentes para geolocalizar
''' </summary>
Public Class Gps
    ''' <summary>
    ''' Estructura de datos de la Localización
    ''' </summary>
    Public Structure LocalizaciónStruct
        Dim Latitud As Double
        Dim Longitud As Double
    End Structure

    ''' <summary>
    ''' Devuelve la localización actual si está disponible el GPS
    ''' </summary>
    ''' <returns>LocalizaciónStruct</returns>
    Public Shared Function GetLocation() As LocalizaciónStruct
        ' Zero coordinates are returned when no fix is available or any step fails.
        Dim Coordenadas As New LocalizaciónStruct With {
           .Latitud = 0.0,
           .Longitud = 0.0
        }
        Try
            Using watcher As New Device.Location.GeoCoordinateWatcher
                watcher.TryStart(False, TimeSpan.FromMilliseconds(2000))
                ' Always waits two more seconds after TryStart, so each call takes at least two
                ' seconds.
                Threading.Thread.Sleep(2000)
                Dim Posición As Device.Location.GeoCoordinate
                Posición = watcher.Position.Location
                ' An unknown location leaves the zeros in place.
                If Not Posición.IsUnknown Then
                    Coordenadas.Latitud = Posición.Latitude
                    Coordenadas.Longitud = Posición.Longitude
                End If
            End Using
        Catch ex As Exception
        End Try
        Return Coordenadas
    End Function
End Class

End Namespace
