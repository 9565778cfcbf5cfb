''' <summary>
''' Empty class with no members, holding no data and doing nothing.
''' </summary>
Public Class ClassTracciaSeg1

End Class
