''' <summary>
''' Texts of the activation and About windows. ID is the text's number in the language tables;
''' the text given is the one shown.
''' </summary>
Friend Module Lingua
    Friend Function Lr(ByVal ID As Integer, ByVal Testo As String) As String
        Return Testo
    End Function
End Module
