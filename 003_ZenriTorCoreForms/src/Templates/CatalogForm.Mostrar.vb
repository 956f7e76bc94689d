Namespace Templates
Partial Public Class CatalogForm

    ''' <summary>
    ''' Ventas Documentos (007): EjecutaAplicación abre un catálogo no modal con .Mostrar(ParentForm)
    ''' (sin ventana principal, sin dueño). Lo muestra si aún no se ve y devuelve su DialogResult.
    ''' </summary>
    Public Function Mostrar(Optional ByVal Dueño As IWin32Window = Nothing) As DialogResult
        If Not Visible Then Show(Dueño)
        Return DialogResult
    End Function

End Class
End Namespace
