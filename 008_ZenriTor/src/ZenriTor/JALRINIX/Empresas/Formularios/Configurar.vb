Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Forms.Templates

Namespace ZenriTor.JALRINIX.Empresas.Formularios
''' <summary>
''' Editor de una conexión de empresa: su nombre y la cadena de conexión a su base de datos MariaDB
''' (servidor, puerto, base de datos, usuario y contraseña). Seleccionar lo abre para agregar o
''' modificar una empresa y lee Nombre y CadenaDeConexión cuando regresa OK.
''' </summary>
Public Class Configurar
    Inherits Form

    ''' <summary>
    ''' This must be set before ShowDialog, because Load reads it for the title: Añadir gives "Nueva
    ''' empresa", and any other value, Ninguna included, gives "Modificar empresa".
    ''' </summary>
    Public Property DatabaseAcción As CatalogForm.DatabaseAcciónEnum = CatalogForm.DatabaseAcciónEnum.Ninguna

    ' Guarda las opciones de la cadena que el editor no muestra (SslMode...), para devolverlas igual.
    Private mCadena As New MySqlConnectionStringBuilder()

    Private WithEvents ctrNombre As New TextBox With {.Width = 260}
    Private WithEvents ctrServidor As New TextBox With {.Width = 260}
    Private WithEvents ctrPuerto As New NumericUpDown With {.Width = 90, .Minimum = 1, .Maximum = 65535, .Value = 3306}
    Private WithEvents ctrBaseDeDatos As New TextBox With {.Width = 260}
    Private WithEvents ctrUsuario As New TextBox With {.Width = 260}
    Private WithEvents ctrContraseña As New TextBox With {.Width = 260, .UseSystemPasswordChar = True}
    Private WithEvents ctrAceptar As New Button With {.Text = "&Aceptar", .Width = 85}
    Private WithEvents ctrCancelar As New Button With {.Text = "&Cancelar", .Width = 85, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.AcceptButton = ctrAceptar
        Me.CancelButton = ctrCancelar
        Me.ClientSize = New Size(400, 250)
        Dim y As Integer = 12
        ' Labels go at x 12 and fields at x 120, in rows 32 apart starting at y 12; after the six
        ' rows y is 204, so the buttons sit at y 210 inside the 250 height. The CType on the first
        ' element makes every tuple (String, Control).
        For Each Par In {("Nombre:", CType(ctrNombre, Control)), ("Servidor:", ctrServidor), ("Puerto:", ctrPuerto),
                         ("Base de datos:", ctrBaseDeDatos), ("Usuario:", ctrUsuario), ("Contraseña:", ctrContraseña)}
            Me.Controls.Add(New Label With {.Text = Par.Item1, .Location = New Point(12, y + 3), .AutoSize = True})
            Par.Item2.Location = New Point(120, y)
            Me.Controls.Add(Par.Item2)
            y += 32
        Next
        ctrAceptar.Location = New Point(204, y + 6)
        ctrCancelar.Location = New Point(296, y + 6)
        Me.Controls.Add(ctrAceptar)
        Me.Controls.Add(ctrCancelar)
        ' These defaults last only until the CadenaDeConexión setter runs, because it replaces
        ' mCadena completely.
        mCadena.Port = 3306
        mCadena.SslMode = MySqlSslMode.None
    End Sub

    Public Property Nombre As String
        Get
            Return ctrNombre.Text.Trim()
        End Get
        Set(value As String)
            ctrNombre.Text = value
        End Set
    End Property

    Public Property CadenaDeConexión As String
        Get
            ' The getter writes the fields into mCadena on every read, so options the form does
            ' not show come back unchanged with the edited values.
            mCadena.Server = ctrServidor.Text.Trim()
            mCadena.Port = CUInt(ctrPuerto.Value)
            mCadena.Database = ctrBaseDeDatos.Text.Trim()
            mCadena.UserID = ctrUsuario.Text.Trim()
            mCadena.Password = ctrContraseña.Text
            Return mCadena.ConnectionString
        End Get
        Set(value As String)
            ' A string the builder cannot parse throws here, before any field is changed.
            mCadena = New MySqlConnectionStringBuilder(value)
            ctrServidor.Text = mCadena.Server
            ' A port of 0 is raised to 1 because the spinner's Minimum is 1; a value above 65535
            ' would be outside its range.
            ctrPuerto.Value = Math.Max(1, CInt(mCadena.Port))
            ctrBaseDeDatos.Text = mCadena.Database
            ctrUsuario.Text = mCadena.UserID
            ctrContraseña.Text = mCadena.Password
        End Set
    End Property

    Private Sub Configurar_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = If(DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Añadir, "Nueva empresa", "Modificar empresa")
    End Sub

    Private Sub ctrAceptar_Click(sender As Object, e As EventArgs) Handles ctrAceptar.Click
        ' Sin nombre, servidor o base de datos la conexión no sirve: se pide completarla.
        If Nombre = "" OrElse ctrServidor.Text.Trim() = "" OrElse ctrBaseDeDatos.Text.Trim() = "" Then
            MessageBox.Show(Me, "Escriba el nombre, el servidor y la base de datos.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' For a modal dialog, setting DialogResult closes the form, and the caller then reads
        ' Nombre (trimmed) and CadenaDeConexión.
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
End Namespace
