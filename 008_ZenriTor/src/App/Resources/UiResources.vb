Namespace App.Resources

    ''' <summary>
    ''' Textos y nombres del lanzador. Los de nombre legible son constantes del programa; los de
    ''' nombre sin sentido (hx, hy...) son claves de texto oculto de LocalizedResources: devuelven
    ''' su propio nombre y el .resx guarda un valor en blanco bajo esa clave.
    ''' </summary>
    Friend Module UiResources

        ' Clave de permiso y de ayuda del formulario Seleccionar.
        Friend Function CLAVE_SELECCIONAR() As String
            ' The value differs from NAME_FORM ("Seleccionar"), so using one in place of the other
            ' would look up a different key.
            Return "SeleccionarEmpresa"
        End Function

        ''' <summary>
        ''' The module holds no fields and each function only returns a literal, so calls need no
        ''' order and share no state.
        ''' </summary>
        Friend Function NAME_FORM() As String
            Return "Seleccionar"
        End Function

        Friend Function NAME_BUTTONSBAR() As String
            Return "ctrButtonsBar"
        End Function

        Friend Function NAME_CANCELAR() As String
            Return "ctrCancelar"
        End Function

        Friend Function NAME_VERSION() As String
            ' The value contains an accented ó, so an ASCII spelling such as "ctrVersion" is a
            ' different string and will not match this Name.
            Return "ctrVersión"
        End Function

        Friend Function NAME_SHADOWPANEL() As String
            Return "ctrShadowPanel"
        End Function

        Friend Function NAME_LISTADO() As String
            Return "ctrListado"
        End Function

        Friend Function NAME_COL_NOMBRE() As String
            Return "ctrColNombre"
        End Function

        Friend Function NAME_COL_VERSION() As String
            ' This value also carries the accented ó; any control Name it is matched against must
            ' use exactly the same spelling.
            Return "ctrColVersión"
        End Function

        Friend Function NAME_ELEMENT_STYLE() As String
            ' The trailing 2 is part of the style name and must be kept when the value is compared
            ' or looked up.
            Return "ElementStyle2"
        End Function

        ' Nombres de estilo de la imagen corporativa (los mismos de CatalogForm).
        Friend Function ESTILO_TOOLBAR() As String
            ' Default .NET string comparison is ordinal, so case and accents in these style names
            ' count: "BarraHerramientasBotón" and "BarraHerramientasBoton" are different keys.
            Return "BarraHerramientas"
        End Function

        Friend Function ESTILO_TOOLBAR_ITEM() As String
            ' This value and ESTILO_DESCRIPCION start with the toolbar style name but are separate
            ' literals, so renaming ESTILO_TOOLBAR does not change them.
            Return "BarraHerramientasBotón"
        End Function

        Friend Function ESTILO_DESCRIPCION() As String
            Return "BarraHerramientasDescripción"
        End Function

        Friend Function ESTILO_STATUSBAR() As String
            ' ESTILO_STATUSBAR_ITEM and ESTILO_STATUSBAR_PROGRESO repeat this prefix in their own
            ' literals, so a rename has to be made in all three.
            Return "BarraEstado"
        End Function

        Friend Function ESTILO_STATUSBAR_ITEM() As String
            Return "BarraEstadoMensaje"
        End Function

        Friend Function ESTILO_STATUSBAR_PROGRESO() As String
            Return "BarraEstadoProgreso"
        End Function

        Friend Function ESTILO_INFORMATIONBAR() As String
            ' ESTILO_INFORMATION_TITULO repeats this prefix, accent included, in its own literal.
            Return "BarraInformación"
        End Function

        Friend Function ESTILO_INFORMATION_TITULO() As String
            Return "BarraInformaciónTítulo"
        End Function

        Friend Function ESTILO_PANEL_WORKAREA() As String
            Return "AreaDeTrabajo"
        End Function

        Friend Function ESTILO_AVISO() As String
            Return "Aviso"
        End Function

        Friend Function ESTILO_SUPERTOOLTIP() As String
            ' The function name says SuperTooltip, but the style name it returns is just
            ' "ToolTip"; only the returned text matters to a lookup.
            Return "ToolTip"
        End Function

        Friend Function ESTILO_BUTTONSBAR() As String
            Return "BarraBotones"
        End Function

        Friend Function ESTILO_BUTTON() As String
            Return "Botón"
        End Function

        Friend Function STYLE_CLASS_TREE_BORDER() As String
            ' The Key suffix is part of the returned name, not something added by a caller.
            Return "TreeBorderKey"
        End Function

        Friend Function LICENSE_KEY_ADVTREE() As String
            Return ""
        End Function

        Friend Function PATH_SEPARATOR() As String
            ' STR_TAG__1 and STR_TAG__2 also contain ";" (for example ";Jet OLEDB:Database
            ' Password="), so splitting a whole connection string on this separator would also cut
            ' it apart.
            Return ";"
        End Function

        ' Símbolos (código de la fuente de símbolos): edificio, información, cerrar.
        Friend Function SYMBOL_TITULO() As String
            ' The codes are returned as text that starts with the &H prefix, not as Integer or
            ' Char values, so a caller has to convert them before using them as characters.
            Return "&Hf1ad"
        End Function

        Friend Function SYMBOL_VERSION() As String
            Return "&Hf05a"
        End Function

        Friend Function SYMBOL_CANCELAR() As String
            Return "&Hf00d"
        End Function

        Friend Function STR_TITULO() As String
            ' The same word appears as the table name in the SQL statements and in
            ' NOMBRE_ARCHIVO_ACCESO_DATOS, but each is a separate literal and can change on its
            ' own.
            Return "Empresas"
        End Function

        Friend Function STR_TOOLBAR_DESCRIPCION() As String
            Return "Seleccionar empresa"
        End Function

        Friend Function STR_VERSION() As String
            ' When used as WinForms label or button text, the & is not shown and the letter after
            ' it becomes the Alt access key: here V, and C for "&Cerrar".
            Return "&Versión de la base"
        End Function

        Friend Function STR_CANCELAR() As String
            Return "&Cerrar"
        End Function

        Friend Function STR_COL_NOMBRE() As String
            Return "Nombre"
        End Function

        Friend Function STR_COL_VERSION() As String
            Return "Versión"
        End Function

        ' Claves del .resx del formulario.
        Friend Function RES_ICON() As String
            ' In designer-generated .resx files the $this prefix names the form itself, so this
            ' key and RES_BACKGROUND_IMAGE read the form's own properties.
            Return "$this.Icon"
        End Function

        Friend Function RES_BACKGROUND_IMAGE() As String
            Return "$this.BackgroundImage"
        End Function

        Friend Function RES_INFORMATION_DESCRIPCION_IMAGE() As String
            ' This key is the control Name followed by the property name, so it must change
            ' whenever that control is renamed.
            Return "ctrInformationItemDescripción.Image"
        End Function

        Friend Function STR_ACCESO_DATOS() As String
            Return "Acceso a datos"
        End Function

        ' Archivo de Access con la lista de empresas, en AppState.SecuritySettings.DataPath.
        Friend Function NOMBRE_ARCHIVO_ACCESO_DATOS() As String
            ' With a data path X:\datos, the source becomes X:\datos\Empresas.mdb, and that full
            ' path is what goes between STR_TAG__1 and STR_TAG__2.
            Return "Empresas.mdb"
        End Function

        ' Cadena OleDb del archivo de Access: proveedor + archivo + contraseña (vacía).
        Friend Function STR_TAG__1() As String
            ' The file path is appended right after "Data Source=" with no quotes, so the path
            ' itself must not contain ";".
            Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
        End Function

        Friend Function STR_TAG__2() As String
            ' The leading ";" ends the Data Source value; the password follows the final "="
            ' directly, giving STR_TAG__1 + path + STR_TAG__2 + password.
            Return ";Jet OLEDB:Database Password="
        End Function

        ' Separador del Tag de cada nodo: Id, este carácter, cadena de conexión.
        Friend Function STR_TAG__3() As String
            ' The connection string itself contains "=", so a Tag such as 7=Server=h;Database=d
            ' must be split at its first "=" to get Id 7 and the full string back.
            Return "="
        End Function

        ' Separa el nombre de la cadena de conexión en el valor cifrado.
        Friend Function DELIMITADOR() As String
            ' For example, name Norte and string Server=h;Database=d join as
            ' Norte|Server=h;Database=d; to get them back, split at the first "|", which means the
            ' name must not contain one.
            Return "|"
        End Function

        Friend Function SQL_SELECT_ACCESO_DATOS() As String
            ' There is no WHERE or ORDER BY clause, so every row comes back in whatever order the
            ' engine returns it; the column order matches COL_NAME_ACCESO_DATOS_ID and
            ' COL_NAME_ACCESO_DATOS_CADENACONEXION.
            Return "SELECT Id, CadenaConexion FROM Empresas"
        End Function

        Friend Function SQL_INSERT_ACCESO_DATOS() As String
            ' Only CadenaConexion is inserted; Id is left for the database to assign, and
            ' SQL_SELECT_LAST_ID then reads it back.
            Return "INSERT INTO Empresas (CadenaConexion) VALUES (@CadenaConexion)"
        End Function

        Friend Function SQL_UPDATE_ACCESO_DATOS() As String
            ' OleDb binds parameters by position, not by name, so @CadenaConexion has to be added
            ' to the command before @Id to match this text.
            Return "UPDATE Empresas SET CadenaConexion = @CadenaConexion WHERE Id = @Id"
        End Function

        Friend Function SQL_DELETE_ACCESO_DATOS() As String
            Return "DELETE FROM Empresas WHERE Id = @Id"
        End Function

        Friend Function SQL_SELECT_LAST_ID() As String
            ' @@IDENTITY gives the last identity on the current connection, so this has to run on
            ' the same open connection right after the INSERT.
            Return "SELECT @@IDENTITY"
        End Function

        Friend Function COL_NAME_ACCESO_DATOS_ID() As String
            Return "Id"
        End Function

        Friend Function COL_NAME_ACCESO_DATOS_CADENACONEXION() As String
            ' This must match the column name in SQL_SELECT_ACCESO_DATOS exactly, or reading the
            ' row by name fails.
            Return "CadenaConexion"
        End Function

        Friend Function PARAM_NAME_ACCESO_DATOS_ID() As String
            Return "@Id"
        End Function

        Friend Function PARAM_NAME_ACCESO_DATOS_CADENACONEXION() As String
            ' The value must match the placeholder text in the INSERT and UPDATE statements.
            Return "@CadenaConexion"
        End Function

        ' Versión de la base de la empresa (tabla version de JALRINIX; no guarda fecha).
        Friend Function SQL_SELECT_BD_VERSION() As String
            ' With ver_may 3 and ver_men 12 the query returns "3.12"; in MySQL, CONCAT returns
            ' NULL if either part is NULL; Fecha is always NULL, so readers get DBNull for it.
            Return "SELECT CONCAT(ver_may, '.', ver_men) AS Version, NULL AS Fecha FROM version"
        End Function

        Friend Function COL_NAME_BD_VERSION_VERSION() As String
            Return "Version"
        End Function

        Friend Function COL_NAME_BD_VERSION_FECHA() As String
            Return "Fecha"
        End Function

        Friend Function STR_VERSION_INFO() As String
            ' The trailing space here and the spaces around " de fecha " are part of the texts, so
            ' STR_VERSION_INFO + "3.12" + STR_DE_FECHA + date needs no extra spaces.
            Return "Versión "
        End Function

        Friend Function STR_DE_FECHA() As String
            Return " de fecha "
        End Function

        Friend Function STR_VACIO() As String
            Return ""
        End Function

        Friend Function STR_CARGANDO_LISTADO() As String
            Return "Cargando el listado de empresas..."
        End Function

        Friend Function STR_NEGOCIO_NOTIFICACION_READY() As String
            Return "Listo..."
        End Function

        Friend Function STR_ERROR_LEER_LAS_EMPRESAS_EN_CURSO() As String
            Return "Error al leer las empresas..."
        End Function

        Friend Function STR_ERROR_TITULO() As String
            ' Despite the name, the value is the same text Mensajes uses as its default
            ' CheckBoxText.
            Return "NO VOLVER A PREGUNTAR"
        End Function

        ' Texto oculto.
        Friend Function hx() As String
            Return "hx"
        End Function
        Friend Function hy() As String
            Return "hy"
        End Function
        Friend Function hz() As String
            Return "hz"
        End Function
        Friend Function ia() As String
            Return "ia"
        End Function
        Friend Function ib() As String
            Return "ib"
        End Function
        Friend Function ic() As String
            Return "ic"
        End Function
        Friend Function id() As String
            Return "id"
        End Function
        Friend Function ie() As String
            Return "ie"
        End Function
        ''' <summary>
        ''' The run goes from ie straight to ig because If, like In and Is further on, is a VB
        ''' keyword and cannot be used as a plain function name.
        ''' </summary>
        Friend Function ig() As String
            Return "ig"
        End Function
        Friend Function ih() As String
            Return "ih"
        End Function
        Friend Function ii() As String
            Return "ii"
        End Function
        Friend Function ij() As String
            Return "ij"
        End Function
        Friend Function ik() As String
            Return "ik"
        End Function
        Friend Function il() As String
            Return "il"
        End Function
        Friend Function im() As String
            Return "im"
        End Function
        ''' <summary>
        ''' "in" is missing between im and io for the same keyword reason.
        ''' </summary>
        Friend Function io() As String
            Return "io"
        End Function
        Friend Function ip() As String
            Return "ip"
        End Function
        Friend Function iq() As String
            Return "iq"
        End Function
        Friend Function ir() As String
            Return "ir"
        End Function
        ''' <summary>
        ''' "is" is missing between ir and it for the same keyword reason.
        ''' </summary>
        Friend Function it() As String
            Return "it"
        End Function
        Friend Function iu() As String
            Return "iu"
        End Function
        Friend Function iv() As String
            Return "iv"
        End Function
        Friend Function iw() As String
            Return "iw"
        End Function
        Friend Function ix() As String
            Return "ix"
        End Function
        Friend Function iy() As String
            Return "iy"
        End Function
        Friend Function iz() As String
            Return "iz"
        End Function
        Friend Function ja() As String
            Return "ja"
        End Function
        Friend Function jb() As String
            Return "jb"
        End Function
        Friend Function jc() As String
            Return "jc"
        End Function
        Friend Function jd() As String
            Return "jd"
        End Function
        Friend Function je() As String
            Return "je"
        End Function
        Friend Function jf() As String
            Return "jf"
        End Function
        Friend Function jg() As String
            Return "jg"
        End Function
        Friend Function jh() As String
            Return "jh"
        End Function
        Friend Function ji() As String
            Return "ji"
        End Function
        Friend Function jj() As String
            Return "jj"
        End Function
        Friend Function jk() As String
            Return "jk"
        End Function
        Friend Function jl() As String
            Return "jl"
        End Function
        Friend Function jm() As String
            Return "jm"
        End Function
        Friend Function jn() As String
            Return "jn"
        End Function
        Friend Function jo() As String
            Return "jo"
        End Function
        Friend Function jp() As String
            Return "jp"
        End Function
        Friend Function jq() As String
            Return "jq"
        End Function
        Friend Function jr() As String
            Return "jr"
        End Function
        Friend Function js() As String
            Return "js"
        End Function
        Friend Function jt() As String
            Return "jt"
        End Function
        Friend Function ju() As String
            Return "ju"
        End Function
        Friend Function jv() As String
            Return "jv"
        End Function
        Friend Function jw() As String
            Return "jw"
        End Function
        Friend Function jx() As String
            Return "jx"
        End Function
        Friend Function jy() As String
            Return "jy"
        End Function
        Friend Function jz() As String
            Return "jz"
        End Function
        Friend Function ka() As String
            Return "ka"
        End Function
        Friend Function kb() As String
            Return "kb"
        End Function
        Friend Function kc() As String
            Return "kc"
        End Function
        Friend Function kd() As String
            Return "kd"
        End Function
        Friend Function ke() As String
            Return "ke"
        End Function
        Friend Function kf() As String
            Return "kf"
        End Function
        Friend Function kg() As String
            Return "kg"
        End Function
        Friend Function kh() As String
            Return "kh"
        End Function
        Friend Function ki() As String
            Return "ki"
        End Function
        Friend Function kj() As String
            Return "kj"
        End Function
        Friend Function kk() As String
            Return "kk"
        End Function
        Friend Function kl() As String
            Return "kl"
        End Function
        Friend Function km() As String
            Return "km"
        End Function
        Friend Function kn() As String
            Return "kn"
        End Function
        Friend Function ko() As String
            Return "ko"
        End Function
        Friend Function kp() As String
            Return "kp"
        End Function
        Friend Function kq() As String
            Return "kq"
        End Function
        Friend Function kr() As String
            Return "kr"
        End Function
        Friend Function ks() As String
            Return "ks"
        End Function
        Friend Function kt() As String
            Return "kt"
        End Function
        Friend Function ku() As String
            Return "ku"
        End Function
        Friend Function kv() As String
            Return "kv"
        End Function
        Friend Function kw() As String
            Return "kw"
        End Function
        Friend Function kx() As String
            Return "kx"
        End Function
        Friend Function ky() As String
            Return "ky"
        End Function
        Friend Function kz() As String
            Return "kz"
        End Function
        Friend Function la() As String
            Return "la"
        End Function
        Friend Function lb() As String
            Return "lb"
        End Function
        Friend Function lc() As String
            Return "lc"
        End Function
        Friend Function ld() As String
            Return "ld"
        End Function
        Friend Function le() As String
            Return "le"
        End Function
        Friend Function lf() As String
            Return "lf"
        End Function
        Friend Function lg() As String
            Return "lg"
        End Function
        Friend Function lh() As String
            Return "lh"
        End Function
        Friend Function li() As String
            Return "li"
        End Function
        Friend Function lj() As String
            Return "lj"
        End Function
        Friend Function lk() As String
            Return "lk"
        End Function
        Friend Function ll() As String
            Return "ll"
        End Function
        Friend Function lm() As String
            Return "lm"
        End Function
        Friend Function ln() As String
            Return "ln"
        End Function
        Friend Function lo() As String
            Return "lo"
        End Function
        Friend Function lp() As String
            Return "lp"
        End Function
        Friend Function lq() As String
            Return "lq"
        End Function
        Friend Function lr() As String
            Return "lr"
        End Function
        Friend Function ls() As String
            Return "ls"
        End Function
        Friend Function lt() As String
            Return "lt"
        End Function
        Friend Function lu() As String
            Return "lu"
        End Function
        Friend Function lv() As String
            Return "lv"
        End Function
        Friend Function lw() As String
            ' A new key is added the same way: a function that returns its own name, plus an entry
            ' under that name in the .resx.
            Return "lw"
        End Function

    End Module
End Namespace
