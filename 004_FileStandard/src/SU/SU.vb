' Reads a whole file as a run of traces with no file header, each decoded with the trace layout
' above, sample format 1 and byte reversal on, until the stream position reaches its length.
Imports System.IO
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.Windows.Forms.VisualStyles
Imports FileStandard.Utility


Namespace SU
<Serializable()> _
Public Class ClassSU
    Public Tracce As List(Of ClassTracciaSU)

    Public Sub New(ByVal Fname As String)
        Dim f1 As FileStream = File.Open(Fname, FileMode.Open, FileAccess.Read)
        Try
        Tracce = New List(Of ClassTracciaSU)

        Dim reader As BinaryReader = New BinaryReader(f1)

        ' A partial trace at the end of the file makes a header or sample read fail, so
        ' construction throws.
        While reader.BaseStream.Position < reader.BaseStream.Length
            Dim Traccia As New ClassTracciaSU(reader)
            Tracce.Add(Traccia)
        End While

        Finally
        ' Runs even when a read fails, so the file handle is released.
        f1.Close()
        End Try

    End Sub
End Class

<Serializable()> _
Public Class ClassTracciaSU
    Inherits SEGY.ClassTracciaSEGY

    Sub New(ByVal reader As BinaryReader)
        ' U must be set before Estrai because the base's protected constructor leaves it unset.
        U = New ClassUtility(False)
        Estrai(reader, 1)
    End Sub
End Class
End Namespace
