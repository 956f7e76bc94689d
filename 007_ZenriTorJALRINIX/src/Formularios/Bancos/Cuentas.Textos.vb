Namespace Formularios.Bancos
Partial Public Class Cuentas

    ' Cuentas (007): textos, piezas de SQL y valores que las piezas nombran.

    ''' <summary>Atributo de estilo con el color de los íconos (Cuentas.vb lo lee del estilo del código).</summary>
    Private Const DeudoresDiversos As String = "ForeColor"

    ''' <summary>Formato del código postal guardado (.Manejadores): cinco cifras.</summary>
    Private Const CodigoPostalFormat As String = "00000"

    ''' <summary>Aviso de la barra de estado tras un cambio (.Manejadores).</summary>
    Private Const NotificaciónInformaciónModificada As String = "Capture la información de la cuenta."

    Private NotInheritable Class Notificaciones
        ''' <summary>Aviso al terminar una operación del trabajo de fondo (Bancos.Cuentas).</summary>
        Public Const CargaFinalizada As String = "Listo"
    End Class

    Private NotInheritable Class Folio
        ''' <summary>Último dígito del folio inicial de una cuenta nueva (.Pantalla lo rellena con ceros a la izquierda).</summary>
        Public Const ValorPredeterminado As String = "1"
    End Class

    ''' <summary>Piezas de las búsquedas de .Manejadores (String.Concat(columna, Igual/IgualQue, texto, O …, ComillasSimples)).</summary>
    Private NotInheritable Class Datos
        Public Const CadenaVacia As String = ""
        Public Const Igual As String = "='"
        Public Const IgualQue As String = " LIKE '"
    End Class

    Private NotInheritable Class Operadores
        Public Const O As String = "' OR "
        Public Const ComillasSimples As String = "'"
    End Class

    ''' <summary>Columnas de bancta que .Manejadores nombra.</summary>
    Private NotInheritable Class NombreColumnas
        Public Const Nombre As String = "bcta_nom"
    End Class

End Class
End Namespace

Namespace Database
    ''' <summary>Columnas clave que las pantallas nombran (Bancos/Cuentas: la de bancta).</summary>
    Public NotInheritable Class Reservados
        Public Const CampoCódigo As String = "bcta_cod"
    End Class

    ''' <summary>Columnas de las colonias que devuelve el control de código postal (Core.Funciones.CódigosPostales).</summary>
    Public NotInheritable Class CodigoPostal
        Public Const Colonia As String = "placeName"
        Public Const Ciudad As String = "adminName3"
        Public Const Municipio As String = "adminName2"
        Public Const Estado As String = "adminName1"
        ''' <summary>País que se escribe con una colonia hallada.</summary>
        Public Const PaisPredeterminado As String = "MÉXICO"
    End Class
End Namespace

Namespace Database.Módulos.Sat.Banco
    ''' <summary>Columnas de satban que Formularios/Bancos/Cuentas (.Manejadores) nombra.</summary>
    Public NotInheritable Class NombreColumnas
        Public Const Código As String = "sban_cod"
        Public Const Nombre As String = "sban_nom"
    End Class

    ''' <summary>Nombre con que Formularios/Bancos/Cuentas carga la lista.</summary>
    Partial Public Class Colección
        Public Function SeleccionarTodos(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function
    End Class
End Namespace

Namespace Database.Módulos.Bancos.Cuentas
    ''' <summary>Nombre con que Formularios/Bancos/Cuentas carga la lista.</summary>
    Partial Public Class Colección
        Public Function SeleccionarTodos(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function
    End Class
End Namespace

Namespace Global.a
    ''' <summary>Cuentas (007): textos ocultos de Cuentas.Pantalla.Designer.vb (Ag.con(n)); devuelve su propio nombre (nada se descifra).</summary>
    Partial Friend Class ag
        Shared Function con(Número As Integer) As String
            Return "con"
        End Function
    End Class
End Namespace
