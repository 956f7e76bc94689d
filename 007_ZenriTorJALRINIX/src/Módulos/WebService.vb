Imports System.Web.Script.Serialization
Imports System.ServiceModel

Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.Core
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.Database.Comunes

Imports ZenriTor.JALRINIX.Database.Módulos.Generales
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Database.Módulos.Compras
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta


Namespace Módulos
    Public Module WebService
        ''' <summary>
        ''' Envelope for every response in this module. The Get methods store an already serialized
        ''' JSON string in Respuesta, so Serializar encodes that string a second time and the caller
        ''' has to parse twice. AddPuntoDeVentasDocumentosRegistro stores the document object
        ''' itself, so its data comes out as a nested JSON object instead.
        ''' </summary>
        Public Class ReturnClass
            ''' <summary>
            ''' False until a method reaches the end of its success path. Every failure path either
            ''' leaves it False or sets it False explicitly.
            ''' </summary>
            Public Estatus As Boolean = False
            ''' <summary>
            ''' Keeps the Constantes.CharSinRegistro default unless a Catch block or a validation
            ''' step replaces it with a message.
            ''' </summary>
            Public ErrorMessage As String = Constantes.CharSinRegistro
            ''' <summary>
            ''' Placeholder payload. Each method overwrites it only on success, so a failed response
            ''' carries this empty object.
            ''' </summary>
            Public Respuesta As Object = New Object
            ''' <summary>
            ''' Serializes the whole envelope, including Estatus, ErrorMessage and Respuesta, with
            ''' JavaScriptSerializer. Every method in the module uses it as its final return value.
            ''' </summary>
            Public Function Serializar() As String
                Dim JSON As New System.Web.Script.Serialization.JavaScriptSerializer
                Return JSON.Serialize(Me)
            End Function
        End Class

        Public Function GetAppVersion() As String
            Return My.Application.Info.Version.Major & Constantes.CaracterDePunto & My.Application.Info.Version.Minor
        End Function
        ''' <summary>
        ''' Returns the version record as plain text, not as a ReturnClass envelope. When FillRecord
        ''' finds no row, Registro is set to Nothing and the following ToString call throws. That
        ''' sends control to the Catch block, so a missing row and a database error both produce the
        ''' same resource string.
        ''' </summary>
        Public Function GetDBVersion() As String
            Dim Registro As New Database.Módulos.Comunes.Versión.Registro
            Try
                '<<VERIFICAR EXISTENCIA DEL REGISTRO>>
                If Registro.FillRecord() = 0 Then Registro = Nothing
                '<<REGRESAR VALOR AL WEBSERVICE>>
                Return Registro.ToString
            Catch ex As Exception
                Return My.Resources.Må784
            Finally
                Registro = Nothing
            End Try
        End Function


        ''' <summary>
        ''' Record-style lookup. FillRecord(Parámetros) returning 0 turns Registro into Nothing, and
        ''' JavaScriptSerializer then writes JSON null. The caller therefore gets Estatus True with
        ''' a null payload when nothing matches, and Estatus False only when an exception occurs.
        ''' </summary>
        Public Function GetGeneralesEmpresaRegistro(ByVal Parámetros As Parámetros, ByVal ParámetrosValues As Dictionary(Of String, Object)) As String
            Dim Respuesta As New ReturnClass()
            Dim Registro As New Database.Módulos.Generales.Empresa.Registro
            Try
                '<<VERIFICAR EXISTENCIA DEL REGISTRO>>
                If Registro.FillRecord(Parámetros) = 0 Then Registro = Nothing
                '<<REGRESAR VALOR AL WEBSERVICE>>
                Dim JSON As New System.Web.Script.Serialization.JavaScriptSerializer
                Respuesta.Estatus = True
                ' The payload is a JSON string produced by JavaScriptSerializer. The collection
                ' methods use the Stimulsoft Json.NET serializer instead, so field formatting such
                ' as dates can differ between record and collection responses.
                Respuesta.Respuesta = JSON.Serialize(Registro)
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            Finally
                Registro = Nothing
            End Try
            Return Respuesta.Serializar
        End Function
        ''' <summary>
        ''' Same flow as the company lookup: a missing row gives Estatus True with a JSON null
        ''' payload, and any exception is reported through ErrorMessage.
        ''' </summary>
        Public Function GetGeneralesImpuestosRegistro(ByVal Parámetros As Parámetros, ByVal ParámetrosValues As Dictionary(Of String, Object)) As String
            Dim Respuesta As New ReturnClass()
            Dim Registro As New Database.Módulos.Generales.Impuestos.Registro
            Try
                '<<VERIFICAR EXISTENCIA DEL REGISTRO>>
                If Registro.FillRecord(Parámetros) = 0 Then Registro = Nothing
                '<<REGRESAR VALOR AL WEBSERVICE>>
                Dim JSON As New System.Web.Script.Serialization.JavaScriptSerializer
                Respuesta.Estatus = True
                Respuesta.Respuesta = JSON.Serialize(Registro)
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            Finally
                Registro = Nothing
            End Try
            Return Respuesta.Serializar
        End Function
        ''' <summary>
        ''' Collection lookup. FillRecords is called without checking a count, so an empty result
        ''' still reaches the serializer and is returned with Estatus True.
        ''' </summary>
        Public Function GetGeneralesImpuestosColección(ByVal Parámetros As Parámetros, ByVal ParámetrosValues As Dictionary(Of String, Object)) As String
            Dim Respuesta As New ReturnClass()
            Dim Registro As New Database.Módulos.Generales.Impuestos.Colección
            Try
                Registro.FillRecords(Parámetros)
                '<<REGRESAR VALOR AL WEBSERVICE>>
                Dim JSON As String = Stimulsoft.Base.Json.JsonConvert.SerializeObject(Registro)
                Respuesta.Estatus = True
                Respuesta.Respuesta = JSON
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            Finally
                Registro = Nothing
            End Try
            Return Respuesta.Serializar
        End Function
        ''' <summary>
        ''' Before querying, the optional Sucursal entry of ParámetrosValues is written into the
        ''' shared VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo. It is never restored, so
        ''' the last value given stays in effect for any later call that does not pass one.
        ''' </summary>
        Public Function GetGeneralesSucursalesRegistro(ByVal Parámetros As Parámetros, ByVal ParámetrosValues As Dictionary(Of String, Object)) As String
            Dim Respuesta As New ReturnClass()
            If Not ParámetrosValues Is Nothing Then
                ' This assignment and the CStr conversion run outside the Try block. A value that
                ' cannot be converted raises an exception to the caller instead of producing an
                ' error envelope.
                If ParámetrosValues.ContainsKey(ParámetrosGlobales.Sucursal) Then VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código = CStr(ParámetrosValues(ParámetrosGlobales.Sucursal))
            End If
            Dim Registro As New Database.Módulos.Generales.Sucursales.Registro
            Try
                '<<VERIFICAR EXISTENCIA DEL REGISTRO>>
                If Registro.FillRecord(Parámetros) = 0 Then Registro = Nothing
                '<<REGRESAR VALOR AL WEBSERVICE>>
                Dim JSON As New System.Web.Script.Serialization.JavaScriptSerializer
                Respuesta.Estatus = True
                Respuesta.Respuesta = JSON.Serialize(Registro)
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            Finally
                Registro = Nothing
            End Try
            Return Respuesta.Serializar
        End Function
        ''' <summary>
        ''' Same branch handling as the single-branch lookup, but it returns the whole filtered
        ''' collection and does not treat an empty result as a failure.
        ''' </summary>
        Public Function GetGeneralesSucursalesColección(ByVal Parámetros As Parámetros, ByVal ParámetrosValues As Dictionary(Of String, Object)) As String
            Dim Respuesta As New ReturnClass()
            If Not ParámetrosValues Is Nothing Then
                If ParámetrosValues.ContainsKey(ParámetrosGlobales.Sucursal) Then VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código = CStr(ParámetrosValues(ParámetrosGlobales.Sucursal))
            End If
            Dim Registro As New Database.Módulos.Generales.Sucursales.Colección
            Try
                Registro.FillRecords(Parámetros)
                '<<REGRESAR VALOR AL WEBSERVICE>>
                Dim JSON As String = Stimulsoft.Base.Json.JsonConvert.SerializeObject(Registro)
                Respuesta.Estatus = True
                Respuesta.Respuesta = JSON
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            Finally
                Registro = Nothing
            End Try
            Return Respuesta.Serializar
        End Function
        ''' <summary>
        ''' Lightweight search variant. FillRecordsForFindRecord returns a DataTable, and each row
        ''' is turned into a dictionary keyed by column name, so the payload is a JSON array of flat
        ''' objects.
        ''' </summary>
        Public Function GetGeneralesSucursalesColecciónForFindRecord(ByVal Parámetros As Parámetros, ByVal ParámetrosValues As Dictionary(Of String, Object)) As String
            Dim Respuesta As New ReturnClass()
            If Not ParámetrosValues Is Nothing Then
                If ParámetrosValues.ContainsKey(ParámetrosGlobales.Sucursal) Then VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código = CStr(ParámetrosValues(ParámetrosGlobales.Sucursal))
            End If
            Dim Registro As New Database.Módulos.Generales.Sucursales.Colección
            Try
                Dim dt As DataTable = Registro.FillRecordsForFindRecord(Parámetros)
                Dim serializer = New JavaScriptSerializer()
                ' A table with columns Código and Nombre and two rows becomes a two-element array.
                ' Each element has exactly those two keys, and the DataTable object itself is
                ' never handed to the serializer.
                Dim json = serializer.Serialize(
                      From dr As DataRow In dt.Rows Select dt.Columns.Cast(Of DataColumn)().ToDictionary(Function(x) x.ColumnName, Function(x) dr(x)))
                Respuesta.Estatus = True
                Respuesta.Respuesta = json
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            Finally
                Registro = Nothing
            End Try
            Return Respuesta.Serializar
        End Function
        ''' <summary>
        ''' Record lookup without any branch handling. The ParámetrosValues argument is not read
        ''' here.
        ''' </summary>
        Public Function GetInventariosClasificacionesRegistro(ByVal Parámetros As Parámetros, ByVal ParámetrosValues As Dictionary(Of String, Object)) As String
            Dim Respuesta As New ReturnClass()
            Dim Registro As New Database.Módulos.Inventarios.Clasificaciones.Registro
            Try
                '<<VERIFICAR EXISTENCIA DEL REGISTRO>>
                If Registro.FillRecord(Parámetros) = 0 Then Registro = Nothing
                '<<REGRESAR VALOR AL WEBSERVICE>>
                Dim JSON As New System.Web.Script.Serialization.JavaScriptSerializer
                Respuesta.Estatus = True
                Respuesta.Respuesta = JSON.Serialize(Registro)
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            Finally
                Registro = Nothing
            End Try
            Return Respuesta.Serializar
        End Function
        ''' <summary>
        ''' Returns every matching classification. The only failure signal is an exception raised
        ''' while filling or serializing.
        ''' </summary>
        Public Function GetInventariosClasificacionesColección(ByVal Parámetros As Parámetros, ByVal ParámetrosValues As Dictionary(Of String, Object)) As String
            Dim Respuesta As New ReturnClass()
            Dim Registro As New Database.Módulos.Inventarios.Clasificaciones.Colección
            Try
                Registro.FillRecords(Parámetros)
                '<<REGRESAR VALOR AL WEBSERVICE>>
                Dim JSON As String = Stimulsoft.Base.Json.JsonConvert.SerializeObject(Registro)
                Respuesta.Estatus = True
                Respuesta.Respuesta = JSON
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            Finally
                Registro = Nothing
            End Try
            Return Respuesta.Serializar
        End Function
        ''' <summary>
        ''' Search variant returning one dictionary per DataTable row. With zero rows the payload is
        ''' an empty JSON array with Estatus True.
        ''' </summary>
        Public Function GetInventariosClasificacionesColecciónForFindRecord(ByVal Parámetros As Parámetros, ByVal ParámetrosValues As Dictionary(Of String, Object)) As String
            Dim Respuesta As New ReturnClass()
            Dim Registro As New Database.Módulos.Inventarios.Clasificaciones.Colección

            Try
                Dim dt As DataTable = Registro.FillRecordsForFindRecord(Parámetros)
                Dim serializer = New JavaScriptSerializer()
                Dim json = serializer.Serialize(
                      From dr As DataRow In dt.Rows Select dt.Columns.Cast(Of DataColumn)().ToDictionary(Function(x) x.ColumnName, Function(x) dr(x)))
                Respuesta.Estatus = True
                Respuesta.Respuesta = json
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            Finally
                Registro = Nothing
            End Try
            Return Respuesta.Serializar
        End Function
        ''' <summary>
        ''' Besides the branch, ParámetrosValues may carry a Nivel entry that is passed to
        ''' FillRecord. It defaults to 1 when the entry or the whole dictionary is absent.
        ''' </summary>
        Public Function GetInventariosArtículosRegistro(ByVal Parámetros As Parámetros, ByVal ParámetrosValues As Dictionary(Of String, Object)) As String
            Dim Respuesta As New ReturnClass()
            Dim Nivel As Short = 1
            If Not ParámetrosValues Is Nothing Then
                ' Unlike most methods here, the branch code is assigned without CStr and relies on
                ' implicit late-bound conversion.
                If ParámetrosValues.ContainsKey(ParámetrosGlobales.Sucursal) Then VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código = ParámetrosValues(ParámetrosGlobales.Sucursal)
                ' Short.Parse runs before the Try block. A non-numeric or out-of-range Nivel, for
                ' example 40000, throws straight to the caller instead of being reported in
                ' ErrorMessage.
                If ParámetrosValues.ContainsKey(ParámetrosGlobales.Nivel) Then Nivel = Short.Parse(ParámetrosValues(ParámetrosGlobales.Nivel))
            End If
            Dim Registro As New Database.Módulos.Inventarios.Artículos.Registro
            Try
                '<<VERIFICAR EXISTENCIA DEL REGISTRO>>
                If Registro.FillRecord(Parámetros, Nivel) = 0 Then Registro = Nothing
                '<<REGRESAR VALOR AL WEBSERVICE>>
                Dim JSON As New System.Web.Script.Serialization.JavaScriptSerializer
                Respuesta.Estatus = True
                Respuesta.Respuesta = JSON.Serialize(Registro)
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            Finally
                Registro = Nothing
            End Try
            Return Respuesta.Serializar
        End Function
        ''' <summary>
        ''' Collection counterpart of the article lookup. It uses the same Sucursal and Nivel
        ''' handling, and passes False as the third FillRecords argument.
        ''' </summary>
        Public Function GetInventariosArtículosColección(ByVal Parámetros As Parámetros, ByVal ParámetrosValues As Dictionary(Of String, Object)) As String
            Dim Respuesta As New ReturnClass()
            Dim Nivel As Short = 1
            If Not ParámetrosValues Is Nothing Then
                If ParámetrosValues.ContainsKey(ParámetrosGlobales.Sucursal) Then VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código = ParámetrosValues(ParámetrosGlobales.Sucursal)
                If ParámetrosValues.ContainsKey(ParámetrosGlobales.Nivel) Then Nivel = Short.Parse(ParámetrosValues(ParámetrosGlobales.Nivel))
            End If
            Dim Registro As New Database.Módulos.Inventarios.Artículos.Colección
            Try
                ' Nivel is the value parsed above, or 1 when none was supplied.
                Registro.FillRecords(Parámetros, Nivel, False)
                '<<REGRESAR VALOR AL WEBSERVICE>>
                Dim JSON As String = Stimulsoft.Base.Json.JsonConvert.SerializeObject(Registro)
                Respuesta.Estatus = True
                Respuesta.Respuesta = JSON
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            Finally
                Registro = Nothing
            End Try
            Return Respuesta.Serializar
        End Function
        ''' <summary>
        ''' Search variant for articles. Nivel is forwarded to FillRecordsForFindRecord, and each
        ''' row of the returned DataTable becomes one JSON object keyed by column name.
        ''' </summary>
        Public Function GetInventariosArtículosColecciónForFindRecord(ByVal Parámetros As Parámetros, ByVal ParámetrosValues As Dictionary(Of String, Object)) As String
            Dim Respuesta As New ReturnClass()
            Dim Nivel As Short = 1
            If Not ParámetrosValues Is Nothing Then
                If ParámetrosValues.ContainsKey(ParámetrosGlobales.Sucursal) Then VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código = ParámetrosValues(ParámetrosGlobales.Sucursal)
                If ParámetrosValues.ContainsKey(ParámetrosGlobales.Nivel) Then Nivel = Short.Parse(ParámetrosValues(ParámetrosGlobales.Nivel))
            End If

            Dim Registro As New Database.Módulos.Inventarios.Artículos.Colección
            Try
                Dim dt As DataTable = Registro.FillRecordsForFindRecord(Parámetros, Nivel)
                Dim serializer = New JavaScriptSerializer()
                Dim json = serializer.Serialize(
                      From dr As DataRow In dt.Rows Select dt.Columns.Cast(Of DataColumn)().ToDictionary(Function(x) x.ColumnName, Function(x) dr(x)))
                Respuesta.Estatus = True
                Respuesta.Respuesta = json
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            Finally
                Registro = Nothing
            End Try
            Return Respuesta.Serializar
        End Function
        ''' <summary>
        ''' Sets the shared working branch first, then performs a single-record lookup. A missing
        ''' row yields Estatus True with a JSON null payload.
        ''' </summary>
        Public Function GetInventariosSeriesRegistro(ByVal Parámetros As Parámetros, ByVal ParámetrosValues As Dictionary(Of String, Object)) As String
            Dim Respuesta As New ReturnClass()
            If Not ParámetrosValues Is Nothing Then
                If ParámetrosValues.ContainsKey(ParámetrosGlobales.Sucursal) Then VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código = CStr(ParámetrosValues(ParámetrosGlobales.Sucursal))
            End If
            Dim Registro As New Database.Módulos.Inventarios.Series.Registro
            Try
                If Registro.FillRecord(Parámetros) = 0 Then Registro = Nothing
                '<<REGRESAR VALOR AL WEBSERVICE>>
                Dim JSON As New System.Web.Script.Serialization.JavaScriptSerializer
                Respuesta.Estatus = True
                Respuesta.Respuesta = JSON.Serialize(Registro)
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            Finally
                Registro = Nothing
            End Try
            Return Respuesta.Serializar
        End Function
        ''' <summary>
        ''' Returns the serialized collection. An empty collection is not distinguished from a
        ''' populated one in Estatus.
        ''' </summary>
        Public Function GetInventariosSeriesColección(ByVal Parámetros As Parámetros, ByVal ParámetrosValues As Dictionary(Of String, Object)) As String
            Dim Respuesta As New ReturnClass()
            If Not ParámetrosValues Is Nothing Then
                If ParámetrosValues.ContainsKey(ParámetrosGlobales.Sucursal) Then VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código = CStr(ParámetrosValues(ParámetrosGlobales.Sucursal))
            End If
            Dim Registro As New Database.Módulos.Inventarios.Series.Colección
            Try
                Registro.FillRecords(Parámetros)
                '<<REGRESAR VALOR AL WEBSERVICE>>
                Dim JSON As String = Stimulsoft.Base.Json.JsonConvert.SerializeObject(Registro)
                Respuesta.Estatus = True
                Respuesta.Respuesta = JSON
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            Finally
                Registro = Nothing
            End Try
            Return Respuesta.Serializar
        End Function
        ''' <summary>
        ''' Row-to-dictionary search variant for series, following the same branch preparation as
        ''' the other series methods.
        ''' </summary>
        Public Function GetInventariosSeriesColecciónForFindRecord(ByVal Parámetros As Parámetros, ByVal ParámetrosValues As Dictionary(Of String, Object)) As String
            Dim Respuesta As New ReturnClass()
            If Not ParámetrosValues Is Nothing Then
                If ParámetrosValues.ContainsKey(ParámetrosGlobales.Sucursal) Then VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código = CStr(ParámetrosValues(ParámetrosGlobales.Sucursal))
            End If
            Dim Registro As New Database.Módulos.Inventarios.Series.Colección
            Try
                Dim dt As DataTable = Registro.FillRecordsForFindRecord(Parámetros)
                Dim serializer = New JavaScriptSerializer()
                Dim json = serializer.Serialize(
                      From dr As DataRow In dt.Rows Select dt.Columns.Cast(Of DataColumn)().ToDictionary(Function(x) x.ColumnName, Function(x) dr(x)))
                Respuesta.Estatus = True
                Respuesta.Respuesta = json
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            Finally
                Registro = Nothing
            End Try
            Return Respuesta.Serializar
        End Function

        ''' <summary>
        ''' Supplier record lookup. It writes the optional branch into global state first, then
        ''' serializes the found record or JSON null.
        ''' </summary>
        Public Function GetComprasProveedoresRegistro(ByVal Parámetros As Parámetros, ByVal ParámetrosValues As Dictionary(Of String, Object)) As String
            Dim Respuesta As New ReturnClass()
            If Not ParámetrosValues Is Nothing Then
                If ParámetrosValues.ContainsKey(ParámetrosGlobales.Sucursal) Then VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código = CStr(ParámetrosValues(ParámetrosGlobales.Sucursal))
            End If
            Dim Registro As New Database.Módulos.Compras.Proveedores.Registro
            Try
                '<<VERIFICAR EXISTENCIA DEL REGISTRO>>
                If Registro.FillRecord(Parámetros) = 0 Then Registro = Nothing
                '<<REGRESAR VALOR AL WEBSERVICE>>
                Dim JSON As New System.Web.Script.Serialization.JavaScriptSerializer
                Respuesta.Estatus = True
                Respuesta.Respuesta = JSON.Serialize(Registro)
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            Finally
                Registro = Nothing
            End Try
            Return Respuesta.Serializar
        End Function
        ''' <summary>
        ''' Supplier collection. Only exceptions set Estatus to False.
        ''' </summary>
        Public Function GetComprasProveedoresColección(ByVal Parámetros As Parámetros, ByVal ParámetrosValues As Dictionary(Of String, Object)) As String
            Dim Respuesta As New ReturnClass()
            If Not ParámetrosValues Is Nothing Then
                If ParámetrosValues.ContainsKey(ParámetrosGlobales.Sucursal) Then VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código = CStr(ParámetrosValues(ParámetrosGlobales.Sucursal))
            End If
            Dim Registro As New Database.Módulos.Compras.Proveedores.Colección
            Try
                Registro.FillRecords(Parámetros)
                '<<REGRESAR VALOR AL WEBSERVICE>>
                Dim JSON As String = Stimulsoft.Base.Json.JsonConvert.SerializeObject(Registro)
                Respuesta.Estatus = True
                Respuesta.Respuesta = JSON
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            Finally
                Registro = Nothing
            End Try
            Return Respuesta.Serializar
        End Function
        ''' <summary>
        ''' Supplier search variant returning an array of column-name dictionaries built from the
        ''' DataTable rows.
        ''' </summary>
        Public Function GetComprasProveedoresColecciónForFindRecord(ByVal Parámetros As Parámetros, ByVal ParámetrosValues As Dictionary(Of String, Object)) As String
            Dim Respuesta As New ReturnClass()
            If Not ParámetrosValues Is Nothing Then
                If ParámetrosValues.ContainsKey(ParámetrosGlobales.Sucursal) Then VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código = CStr(ParámetrosValues(ParámetrosGlobales.Sucursal))
            End If
            Dim Registro As New Database.Módulos.Compras.Proveedores.Colección
            Try
                Dim dt As DataTable = Registro.FillRecordsForFindRecord(Parámetros)
                Dim serializer = New JavaScriptSerializer()
                Dim json = serializer.Serialize(
                      From dr As DataRow In dt.Rows Select dt.Columns.Cast(Of DataColumn)().ToDictionary(Function(x) x.ColumnName, Function(x) dr(x)))
                Respuesta.Estatus = True
                Respuesta.Respuesta = json
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            Finally
                Registro = Nothing
            End Try
            Return Respuesta.Serializar
        End Function
        ''' <summary>
        ''' Customer record lookup with the same branch preparation and null-on-missing behaviour as
        ''' the other record methods.
        ''' </summary>
        Public Function GetVentasClientesRegistro(ByVal Parámetros As Parámetros, ByVal ParámetrosValues As Dictionary(Of String, Object)) As String
            Dim Respuesta As New ReturnClass()
            If Not ParámetrosValues Is Nothing Then
                If ParámetrosValues.ContainsKey(ParámetrosGlobales.Sucursal) Then VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código = CStr(ParámetrosValues(ParámetrosGlobales.Sucursal))
            End If
            Dim Registro As New Database.Módulos.Ventas.Clientes.Registro
            Try
                '<<VERIFICAR EXISTENCIA DEL REGISTRO>>
                If Registro.FillRecord(Parámetros) = 0 Then Registro = Nothing
                '<<REGRESAR VALOR AL WEBSERVICE>>
                Dim JSON As New System.Web.Script.Serialization.JavaScriptSerializer
                Respuesta.Estatus = True
                Respuesta.Respuesta = JSON.Serialize(Registro)
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            Finally
                Registro = Nothing
            End Try
            Return Respuesta.Serializar
        End Function
        ''' <summary>
        ''' Customer collection lookup. The extra False argument is passed to FillRecords unchanged
        ''' from the caller's perspective.
        ''' </summary>
        Public Function GetVentasClientesColección(ByVal Parámetros As Parámetros, ByVal ParámetrosValues As Dictionary(Of String, Object)) As String
            Dim Respuesta As New ReturnClass()
            If Not ParámetrosValues Is Nothing Then
                If ParámetrosValues.ContainsKey(ParámetrosGlobales.Sucursal) Then VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código = CStr(ParámetrosValues(ParámetrosGlobales.Sucursal))
            End If
            Dim Registro As New Database.Módulos.Ventas.Clientes.Colección
            Try
                Registro.FillRecords(Parámetros, False)
                '<<REGRESAR VALOR AL WEBSERVICE>>
                Dim JSON As String = Stimulsoft.Base.Json.JsonConvert.SerializeObject(Registro)
                Respuesta.Estatus = True
                Respuesta.Respuesta = JSON
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            Finally
                Registro = Nothing
            End Try

            Return Respuesta.Serializar
        End Function
        ''' <summary>
        ''' Customer search variant. False is forwarded to FillRecordsForFindRecord, and each
        ''' resulting row is emitted as a flat JSON object.
        ''' </summary>
        Public Function GetVentasClientesColecciónForFindRecord(ByVal Parámetros As Parámetros, ByVal ParámetrosValues As Dictionary(Of String, Object)) As String
            Dim Respuesta As New ReturnClass()
            If Not ParámetrosValues Is Nothing Then
                If ParámetrosValues.ContainsKey(ParámetrosGlobales.Sucursal) Then VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código = CStr(ParámetrosValues(ParámetrosGlobales.Sucursal))
            End If
            Dim Registro As New Database.Módulos.Ventas.Clientes.Colección
            Try
                Dim dt As DataTable = Registro.FillRecordsForFindRecord(Parámetros, False)
                Dim serializer = New JavaScriptSerializer()
                Dim json = serializer.Serialize(
                      From dr As DataRow In dt.Rows Select dt.Columns.Cast(Of DataColumn)().ToDictionary(Function(x) x.ColumnName, Function(x) dr(x)))
                Respuesta.Estatus = True
                Respuesta.Respuesta = json
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            Finally
                Registro = Nothing
            End Try
            Return Respuesta.Serializar
        End Function

        ''' <summary>
        ''' Sales document collection. Three False flags are passed to FillRecords, and the
        ''' resulting collection is serialized whole.
        ''' </summary>
        Public Function GetVentasDocumentosColección(ByVal Parámetros As Parámetros, ByVal ParámetrosValues As Dictionary(Of String, Object)) As String
            Dim Respuesta As New ReturnClass()
            If Not ParámetrosValues Is Nothing Then
                If ParámetrosValues.ContainsKey(ParámetrosGlobales.Sucursal) Then VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código = CStr(ParámetrosValues(ParámetrosGlobales.Sucursal))
            End If
            Dim Registro As New Database.Módulos.Ventas.Documentos.Colección
            Try
                Registro.FillRecords(Parámetros, False, False, False)
                '<<REGRESAR VALOR AL WEBSERVICE>>
                Dim JSON As String = Stimulsoft.Base.Json.JsonConvert.SerializeObject(Registro)
                Respuesta.Estatus = True
                Respuesta.Respuesta = JSON
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            Finally
                Registro = Nothing
            End Try
            Return Respuesta.Serializar
        End Function
        ''' <summary>
        ''' Sales document search variant. Unlike the collection method, it passes only Parámetros
        ''' to FillRecordsForFindRecord.
        ''' </summary>
        Public Function GetVentasDocumentosColecciónForFindRecord(ByVal Parámetros As Parámetros, ByVal ParámetrosValues As Dictionary(Of String, Object)) As String
            Dim Respuesta As New ReturnClass()
            If Not ParámetrosValues Is Nothing Then
                If ParámetrosValues.ContainsKey(ParámetrosGlobales.Sucursal) Then VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código = CStr(ParámetrosValues(ParámetrosGlobales.Sucursal))
            End If
            Dim Registro As New Database.Módulos.Ventas.Documentos.Colección
            Try
                Dim dt As DataTable = Registro.FillRecordsForFindRecord(Parámetros)
                Dim serializer = New JavaScriptSerializer()
                Dim json = serializer.Serialize(
                      From dr As DataRow In dt.Rows Select dt.Columns.Cast(Of DataColumn)().ToDictionary(Function(x) x.ColumnName, Function(x) dr(x)))
                Respuesta.Estatus = True
                Respuesta.Respuesta = json
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            Finally
                Registro = Nothing
            End Try
            Return Respuesta.Serializar
        End Function

        ''' <summary>
        ''' Builds and saves a point-of-sale document from a caller-supplied Registro and cart data
        ''' in ParámetrosValues. First it runs a fixed sequence of checks, and the first check that
        ''' fails returns its own resource message. It then fills a Remisión from the cart lines and
        ''' a single-line Pago matching the Remisión totals. Finally it calls AddRecord. Only
        ''' AddRecord is inside Try, so errors while building the document propagate to the caller.
        ''' </summary>
        Public Function AddPuntoDeVentasDocumentosRegistro(ByVal Registro As Database.Módulos.PuntoDeVenta.Documentos.Registro, ByVal ParámetrosValues As Dictionary(Of String, Object),
                                          ByVal Caja As String, ByVal TipoDeVenta As Integer) As String
            Dim Respuesta As New ReturnClass()
            If Not ParámetrosValues Is Nothing Then
                If ParámetrosValues.ContainsKey(ParámetrosGlobales.Sucursal) Then VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código = CStr(ParámetrosValues(ParámetrosGlobales.Sucursal))
            End If

            ' The point-of-sale configuration is required. Its IniciarFoliaciónDiariamente flag is
            ' passed to AddRecord at the end, so a missing configuration stops the method before
            ' anything else is examined.
            Dim RegistroConfiguraciónParámetros As New Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro
            If RegistroConfiguraciónParámetros.FillRecord() = 0 Then RegistroConfiguraciónParámetros = Nothing
            If RegistroConfiguraciónParámetros Is Nothing Then
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = My.Resources.Må785
                Return Respuesta.Serializar()
            End If

            ' The cash register identifier must differ from the Constantes.CharSinRegistro marker.
            ' It is copied onto the document, the Remisión and the Pago below.
            If Caja = Constantes.CharSinRegistro Then
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = My.Resources.Må786
                Return Respuesta.Serializar()
            End If

            ' Zero and negative sale types are rejected before any database lookup for them.
            If TipoDeVenta <= 0 Then
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = My.Resources.Må787
                Return Respuesta.Serializar()
            End If

            Dim RegistroMovimientoTipo As New Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Registro
            ' FillRecord's count is not checked here. Instead, the loaded Código is compared to
            ' the requested TipoDeVenta, so a type like 7 with no matching row leaves a different
            ' Código and triggers the error.
            RegistroMovimientoTipo.FillRecord(New Parámetros With {.Where = WhereCodigo & TipoDeVenta})
            If Not RegistroMovimientoTipo.Código = TipoDeVenta Then
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = My.Resources.Må788
                Return Respuesta.Serializar()
            End If

            Dim RegistroTipoVentas As New Database.Módulos.Ventas.Configuración.Movimientos.Registro
            ' The sales movement with code 3 must exist. It becomes the Tipo of the Remisión, and
            ' its Código is stamped on every cart line.
            RegistroTipoVentas.FillRecord(New Parámetros With {.Where = WhereCódigoIgualA & 3})
            If Not RegistroTipoVentas.Código = 3 Then
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = My.Resources.Må789
                Return Respuesta.Serializar()
            End If

            Dim RegistroTipoVentasPagos As New Database.Módulos.Ventas.Configuración.Movimientos.Registro
            ' The sales movement with code 5 must exist. It becomes the Tipo of the Pago.
            RegistroTipoVentasPagos.FillRecord(New Parámetros With {.Where = WhereCódigoIgualA & 5})
            If Not RegistroTipoVentasPagos.Código = 5 Then
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = My.Resources.Må790
                Return Respuesta.Serializar()
            End If

            ' From here the caller's Registro is modified in place. Sucursal is not set in this
            ' method, so the Pago below takes its branch from whatever the caller put on Registro.
            With Registro
                '<<DOCUMENTO CAJA>>
                .Caja = Caja

                '<<DOCUMENTO REFERNCIA>>
                .ReferenciaTipo = 3
                ' Folio and ReferenciaFolio start as the Constantes.CharSinRegistro marker. Lines
                ' and the payment line copy that marker because they read Folio before AddRecord
                ' runs.
                .ReferenciaFolio = Constantes.CharSinRegistro

                '<<DOCUMENTO DATOS PRINCIPALES>>
                .Tipo = RegistroMovimientoTipo
                ' The document date is taken from the server clock at the time of the call, not
                ' from the cart data.
                .Fecha = Now
                .Folio = Constantes.CharSinRegistro
                .Nombre = My.Resources.Må791

                ' All non-cash payment amounts are zeroed, whatever the caller sent.
                .PagoTarjeta = 0.0
                .PagoDébito = 0.0
                .PagoTransferencia = 0.0
                .PagoCambio = 0.0

                '<<REGISTRO>>
                With .Remisión
                    ' ParámetrosValues(Registro) is read as nested late-bound objects. The
                    ' Sucursal and Cliente codes are taken from its sub-entries, so both
                    ' sub-entries and their CampoCódigo keys must exist or the lookup throws
                    ' outside Try.
                    If ParámetrosValues IsNot Nothing AndAlso ParámetrosValues.ContainsKey(ParámetrosGlobales.Registro) Then
                        .Sucursal.Código = ParámetrosValues.Item(ParámetrosGlobales.Registro)(ParámetrosGlobales.Sucursal)(CampoCódigo)
                        .Cliente.Código = ParámetrosValues.Item(ParámetrosGlobales.Registro)(ParámetrosGlobales.Cliente)(CampoCódigo)
                        .Fecha = Now
                        .FechaDeVencimiento = Now
                        .Estatus = Constantes.EstatusActivo
                    End If
                    ' Tipo must be assigned before the lines loop, because each line reads
                    ' Registro.Remisión.Tipo.Código.
                    .Caja = Registro.Caja
                    .Tipo = RegistroTipoVentas
                    .Folio = Constantes.FolioInicial
                    Dim SumaSubTotal As Double = 0.0
                    Dim SumaTotal As Double = 0.0

                    '<<RENGLONES>>
                    With .Renglones
                        ' Each cart item is an indexable late-bound object. A missing key in any
                        ' item throws, and the exception escapes the method.
                        If ParámetrosValues IsNot Nothing AndAlso ParámetrosValues.ContainsKey(ParámetrosGlobales.Renglones) Then
                            For Each itCartItem As Object In ParámetrosValues.Item(ParámetrosGlobales.Renglones)
                                Dim CostoRenglón As Double = 0.0
                                '<<BUSCAR INFORMACION DEL ARTICULO>>
                                Dim objART As New Database.Módulos.Inventarios.Artículos.Registro
                                ' The article code is embedded in a SQL text filter. Backslashes
                                ' are doubled and single quotes are doubled before closing with
                                ' ComillaSimple, so a code like AB'1 becomes AB''1 inside the
                                ' literal. Level 1 is requested.
                                objART.FillRecord(New Parámetros With {.Where = WhereCódigoArtículo & CStr(itCartItem(CamposClave.Artículo)).Replace("\", "\\").Replace("'", "''") & ComillaSimple}, 1)
                                '<<AÑADIR RENGLON AL CARRITO>>
                                Dim Renglón = New Database.Módulos.Ventas.Documentos.Renglones.Registro()
                                ' Sucursal and Cliente for each line come from the cart item
                                ' itself, not from the Remisión header set above.
                                Renglón.Sucursal = itCartItem(ParámetrosGlobales.Sucursal)
                                Renglón.Tipo = Registro.Remisión.Tipo.Código
                                Renglón.Folio = Registro.Folio
                                Renglón.Cliente = itCartItem(ParámetrosGlobales.Cliente)
                                Renglón.Renglón = itCartItem(CamposClave.Renglón)
                                Renglón.Cantidad = itCartItem(CampoCantidad)
                                Renglón.Unidad = itCartItem(CampoUnidad)
                                Renglón.Artículo = objART
                                Renglón.Descripción = itCartItem(CampoDescripción)
                                Renglón.SubTotalUnitario = itCartItem(CampoPrecio)
                                ' The cart field under ParámetrosGlobales.Impuesto holds the line
                                ' total including tax. For example, Impuesto 116, Cantidad 2 and
                                ' Precio 50 give 116/2 − 50 = 8 tax per unit.
                                Renglón.ImpuestoUnitario = (itCartItem(ParámetrosGlobales.Impuesto) / itCartItem(CampoCantidad)) - itCartItem(CampoPrecio)
                                Renglón.SubTotalTotal = itCartItem(ParámetrosGlobales.SubTotal)
                                Renglón.Descuento = itCartItem(CampoDescuento)
                                ' Continuing the example, 2 × 8 gives ImpuestoTotal 16, while
                                ' Total keeps the cart's 116.
                                Renglón.ImpuestoTotal = itCartItem(CampoCantidad) * Renglón.ImpuestoUnitario
                                Renglón.ISRRetenido = 0.0
                                Renglón.IVARetenido = 0.0
                                Renglón.Total = itCartItem(ParámetrosGlobales.Impuesto)
                                ' Cost is scaled by the article's conversion factor. For example,
                                ' Costo 30 with FactorDeConversión 6 gives 5 per unit, so a
                                ' quantity of 2 costs 10.
                                Renglón.CostoUnitario = objART.Costo / objART.FactorDeConversión
                                Renglón.CostoTotal = Renglón.Cantidad * Renglón.CostoUnitario
                                .Add(Renglón)
                                ' Recomputes the same line cost, here 2 × 30 / 6 = 10, and adds it
                                ' to Remisión.Costo. The sum therefore builds on whatever Costo
                                ' value the Remisión already had.
                                CostoRenglón = (itCartItem(CampoCantidad) * objART.Costo) / objART.FactorDeConversión
                                SumaSubTotal += itCartItem(ParámetrosGlobales.SubTotal)
                                SumaTotal += itCartItem(ParámetrosGlobales.Impuesto)
                                '<<AÑADIR COSTO>>
                                Registro.Remisión.Costo += CostoRenglón
                            Next
                        End If
                    End With

                    '<<TOTALES>>
                    .SubTotal = FormatNumber(SumaSubTotal)
                    ' Totals are rounded through FormatNumber, which uses the regional decimal
                    ' setting. With two decimals, 100.004 becomes 100.00 and 116.006 becomes
                    ' 116.01.
                    .Descuento = 0.0
                    ' Tax is computed from the already rounded strings. In the example above,
                    ' 116.01 − 100.00 gives 16.01, so SubTotal + Impuesto always equals the
                    ' rounded Total.
                    .Impuesto = CDec(FormatNumber(SumaTotal) - FormatNumber(SumaSubTotal))
                    .ISRRetenido = 0.0
                    .IVARetenido = 0.0
                    .Total = FormatNumber(SumaTotal)
                    ' The Remisión keeps its full total as Saldo, while the Pago built below
                    ' carries Saldo 0.
                    .Saldo = FormatNumber(SumaTotal)
                End With

                '<<CFDI>>
                With .Pago
                    ' Builds a payment document that mirrors the Remisión's SubTotal, Impuesto and
                    ' Total, under the code-5 movement type.
                    .Sucursal.Código = Registro.Sucursal.Código
                    .Caja = Registro.Caja
                    .Tipo = RegistroTipoVentasPagos
                    .Folio = Constantes.CharSinRegistro
                    ' Passes the Pago's Cliente to Clonar on the Remisión's Cliente, so the
                    ' payment is tied to the same customer that was set from ParámetrosValues.
                    Registro.Remisión.Cliente.Clonar(.Cliente)
                    .Fecha = Registro.Remisión.Fecha
                    .FechaDeVencimiento = .Fecha
                    .FormaDePago.Código = Cadena35
                    .Estatus = Constantes.EstatusActivo
                    .SubTotal = Registro.Remisión.SubTotal
                    .Impuesto = Registro.Remisión.Impuesto
                    .Total = Registro.Remisión.Total
                    ' ReferenciaTipo −1 and the CharSinRegistro markers leave the payment without
                    ' an explicit reference in this record.
                    .Saldo = 0.0
                    .ReferenciaMódulo = Constantes.CharSinRegistro
                    .ReferenciaTipo = -1
                    .ReferenciaFolio = Constantes.CharSinRegistro
                    .MétodoDePago.Código = Cadena24
                    .FormaDePago.Código = Cadena35
                    .UsoDelCFDI.Código = Cadena36
                    .FechaDePago = .Fecha
                    .Caja = Registro.Caja
                    ' The payment has exactly one line, quantity 1, for the article
                    ' ArtículoEspecialPagoPreventa. Its amounts are copied from the Pago header,
                    ' so header and line always agree.
                    .Renglones.Add(New Database.Módulos.Ventas.Documentos.Renglones.Registro() With {
                                   .Sucursal = Registro.Sucursal.Código,
                                   .Tipo = Registro.Pago.Tipo.Código,
                                   .Folio = Registro.Pago.Folio,
                                   .Cliente = Registro.Pago.Cliente.Código,
                                   .Renglón = 1,
                                   .Cantidad = 1,
                                   .Unidad = My.Resources.Må792,
                                   .Artículo = New Database.Módulos.Inventarios.Artículos.Registro() With {.Código = ArtículoEspecialPagoPreventa},
                                   .Descripción = Constantes.CharSinRegistro,
                                   .SubTotalUnitario = Registro.Pago.SubTotal,
                                   .ImpuestoUnitario = Registro.Pago.Impuesto,
                                   .SubTotalTotal = Registro.Pago.SubTotal,
                                   .ImpuestoTotal = Registro.Pago.Impuesto,
                                   .Total = Registro.Pago.Total
                                   })

                End With
            End With

            ' Series stays Nothing when the caller sends none, and Nothing is what AddRecord then
            ' receives.
            Dim Series As List(Of Inventarios.ListadoDeSeries) = Nothing
            If ParámetrosValues IsNot Nothing Then
                '<<CARGAR SERIES SI LAS TIENE>>
                If ParámetrosValues.ContainsKey(ParámetrosGlobales.Series) Then
                    Series = New List(Of Inventarios.ListadoDeSeries)
                    For Each itSeries As Object In ParámetrosValues.Item(ParámetrosGlobales.Series)
                        Dim temp As New List(Of String)
                        temp.Add(itSeries(Serie))
                        ' Each entry produces its own ListadoDeSeries with a single serial and
                        ' Renglón 0. Two serials for the same article therefore yield two list
                        ' entries, not one entry with two serials.
                        Series.Add(New Inventarios.ListadoDeSeries With {.Artículo = itSeries(CamposClave.Artículo), .Renglón = 0, .Series = temp})
                    Next
                End If
            End If

            ' Only the save is guarded. A failure inside AddRecord is reported through
            ' ErrorMessage with Estatus False.
            Try
                Registro.AddRecord(RegistroConfiguraciónParámetros.IniciarFoliaciónDiariamente, Series)
                Respuesta.Estatus = True
                ' The saved Registro object is stored directly, not as a pre-serialized string, so
                ' it appears as a nested object in the final JSON.
                Respuesta.Respuesta = Registro
            Catch ex As Exception
                Respuesta.Estatus = False
                Respuesta.ErrorMessage = ex.Message
            End Try

            ' Serializes the envelope, including the full document graph on success.
            Return Respuesta.Serializar()
        End Function
    End Module
End Namespace
