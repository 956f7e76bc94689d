Namespace App.Resources
Module AppState

    ''' <summary>
    ''' One shared ConnectionInfo instance: Main fills it at start-up and the message helpers read
    ''' and write its IsConnected field.
    ''' </summary>
    Public Settings As New DatabaseModule.ConnectionInfo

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
                result = (AscW(c) Xor result) * fnv_prime
            Next
        End If

        Return result
    End Function

End Class
End Namespace
