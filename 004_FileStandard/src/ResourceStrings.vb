''' <summary>
''' The library's string table. The table itself is not part of the sources: each id gives a
''' distinct placeholder, so keys compared against it match nothing in a file.
''' </summary>
Friend Module ResourceStrings

    Friend Function GetString(ByVal id As Integer) As String
        Return "<" & id.ToString() & ">"
    End Function

End Module
