Namespace App.Resources
Module AppState

    ''' <summary>
    ''' One shared ConnectionInfo instance: Main fills it at start-up and the Mensajes routines read
    ''' and write its MensajesExpandidos field.
    ''' </summary>
    Public Settings As New DatabaseModule.ConnectionInfo

    ''' <summary>
    ''' Ruta y llave del archivo de acceso a datos (la lista de empresas, cifrada con KEY256).
    ''' </summary>
    Public NotInheritable Class SecuritySettings
        ''' <summary>Carpeta del programa (Marca\Nombre, la que Main deja en Settings.Carpeta), con la barra final.</summary>
        Public Shared ReadOnly Property DataPath As String
            Get
                Return Settings.Carpeta + My.Resources.BarraInvertida
            End Get
        End Property

        ''' <summary>Llave de Seguridad.CifrarAscii/DescifrarAscii: la misma cadena de seguridad de JALRINIX (007), que lee el mismo archivo.</summary>
        Public Const KEY256 As String = "zenritor"
    End Class

End Module

NotInheritable Class Fnv1aHasher

    Friend Shared Function ComputeHash(ByVal input As String) As UInt32
        ' This is the 32-bit FNV-1a hash function (see http://en.wikipedia.org/wiki/Fowler_Noll_Vo_hash#FNV-1a_hash )
        Const fnv_offset_basis As UInt32 = 2166136261
        Const fnv_prime As UInt32 = 16777619

        ' Null or empty input never enters the loop and returns the offset basis 2166136261.
        Dim result = fnv_offset_basis

        If (input IsNot Nothing) Then
            ' Hashes UTF-16 code units, not bytes, so non-ASCII text gives a different value than
            ' FNV-1a over UTF-8 bytes.
            For Each c As Char In input
                ' Multiplied in 64 bits and cut to the low 32, as FNV-1a wraps (a UInt32 product overflows).
                result = CUInt((CULng(AscW(c) Xor result) * fnv_prime) And &HFFFFFFFFUL)
            Next
        End If

        Return result
    End Function

End Class
End Namespace
