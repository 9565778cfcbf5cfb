''' <summary>
''' Computes a 32-bit FNV-1a hash over a string's UTF-16 code units; Nothing or empty input returns
''' the offset basis unchanged.
''' </summary>
Friend NotInheritable Class Fnv1aHasher

#Region "GetHashCode FNV"
    Friend Shared Function ComputeHash(ByVal s As [String]) As UInteger
        'Compute FNV hash
        Const p As UInteger = 16777619UI
        Dim hash As UInteger = 2166136261UI
        If s IsNot Nothing Then
            For i As Integer = 0 To s.Length - 1
                ' Multiplying as ULong and masking to 32 bits gives the wrapped product without
                ' overflowing UInteger.
                hash = CUInt((CULng(CUInt(AscW(s(i))) Xor hash) * CULng(p)) And &HFFFFFFFFUL)
            Next
        End If
        Return hash
    End Function
#End Region

End Class
