Namespace Database.Módulos.Compras.Saldos

    ''' <summary>
    ''' Piezas de SQL, columnas y parámetros de comsal que nombra Registro: las que guarda la tabla oculta a.ag
    ''' la alcanzan (siguen ocultas, así que sus sentencias fallan al ejecutarse); las demás, con el valor que fija su uso.
    ''' </summary>
    Partial Public Class Registro
        ' Formato del saldo, parámetros de AddParámetros y comienzo de las sentencias.
        Private Const hds As String = "#,##0.00"
        Private Const klp As String = "@csal_suc"
        Private Const ovf As String = "@csal_sal"
        Private Const ota As String = "SELECT "

        Private Shared Function pev() As String
            Return ag.pev()
        End Function
        Private Shared Function pew() As String
            Return ag.pew()
        End Function
        Private Shared Function pej() As String
            Return ag.pej()
        End Function
        Private Shared Function pao() As String
            Return ag.pao()
        End Function
        Private Shared Function pex() As String
            Return ag.pex()
        End Function
        Private Shared Function pey() As String
            Return ag.pey()
        End Function
        Private Shared Function pez() As String
            Return ag.pez()
        End Function
        Private Shared Function pfa() As String
            Return ag.pfa()
        End Function
        Private Shared Function pfb() As String
            Return ag.pfb()
        End Function
        Private Shared Function pfc() As String
            Return ag.pfc()
        End Function
        Private Shared Function pfd() As String
            Return ag.pfd()
        End Function
        Private Shared Function pfe() As String
            Return ag.pfe()
        End Function
        Private Shared Function pff() As String
            Return ag.pff()
        End Function
        Private Shared Function pfg() As String
            Return ag.pfg()
        End Function
        Private Shared Function pfh() As String
            Return ag.pfh()
        End Function

        ''' <summary>Sentencia vacía: no hay cambios que guardar.</summary>
        Private Shared Function hen() As String
            Return ""
        End Function
    End Class

End Namespace
