' Computes a 32-bit FNV-1a hash over a string's UTF-16 code units.
Imports ZenriTor.JALRINIX
Namespace Global.b
Friend NotInheritable Class HashCalculos
    Friend Shared Function CalcularHash(ByVal texto As String) As UInt32
        Dim hash As UInt32 = 2166136261UI
        If Not texto Is Nothing Then
            For indice As Integer = 0 To texto.Length - 1
                ' Each code unit is xored in before multiplying by the FNV prime.
                hash = (CUInt(AscW(texto.Chars(indice))) Xor hash) * 16777619UI
            Next
        End If
        ' Null or empty text yields the starting offset basis.
        Return hash
    End Function

End Class
End Namespace
