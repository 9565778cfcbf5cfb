' Reads a SEG-Y file into memory and writes it back in the same layout. Estrai fills the three
' public fields in file order: a 3200-byte ASCII textual header split into 40 lines of 80
' characters, the binary header, then traces until the end of the stream. ToFile writes those
' fields back in that order, so they must already be filled, by Estrai or by hand.
Imports System.IO

Namespace SEGY
<Serializable>
Public Class ClassSEGY

    Public Header As ClassHeaderFileSEGY
    ''' <summary>
    ''' Indexes 0 to 39, so 40 lines; Estrai stores 80 characters in each.
    ''' </summary>
    Public TextualFileHeader(39) As String
    Public Tracce As List(Of ClassTracciaSEGY)

    Public Sub Estrai(Fname As String)
        Dim Fs As FileStream = File.Open(Fname, FileMode.Open, FileAccess.Read)
        Try
        Dim Br As BinaryReader
        Dim Buffer() As Byte
        Dim TextualFileHeaderTMP As String
        Dim TextualFileHeaderString As String
        Dim idx As Int32
        Dim idy As Int32
        Dim idz As Int32
        Br = New BinaryReader(Fs)
        ReDim Buffer(3199)
        '---------------------------------------------------------------------------
        'Lettura dell'Header Testuale
        Br.Read(Buffer, 0, 3200)
        ' ASCII decoding gives one character per byte, so the string has 3200 characters.
        TextualFileHeaderString = New System.Text.ASCIIEncoding().GetString(Buffer, 0, Buffer.Count)
        TextualFileHeaderTMP = ""
        idx = 0
        idz = 0
        ' Takes 80 characters per pass: 3200 / 80 = 40 passes, so idz runs from 0 to 39.
        Do Until idx >= TextualFileHeaderString.Length
            TextualFileHeaderTMP = ""
            For idy = 0 To 79
                TextualFileHeaderTMP = TextualFileHeaderTMP & TextualFileHeaderString(idx)
                idx = idx + 1
            Next
            TextualFileHeader(idz) = TextualFileHeaderTMP
            idz = idz + 1
        Loop
        '---------------------------------------------------------------------------
        'Lettura del Binary Header
        Header = New ClassHeaderFileSEGY(Br)

        'Lettura delle tracce
        Tracce = New List(Of ClassTracciaSEGY)
        ' Each trace constructor must move the reader forward, or this loop never reaches the end
        ' of the stream.
        Do Until Br.BaseStream.Position = Br.BaseStream.Length
            ' The sample format code from the binary header tells each trace how to decode its
            ' samples.
            Dim TMP As New ClassTracciaSEGY(Br, Header.DataSampleFormatCode)
            Tracce.Add(TMP)
        Loop
        Finally
        Fs.Close()
        End Try
    End Sub

    Public Sub ToFile(Fname As String)
        ' FileMode.Create replaces any existing file.
        Dim Fs As FileStream = File.Open(Fname, FileMode.Create)
        Try
        Dim Br As BinaryWriter
        Dim encoding As System.Text.ASCIIEncoding
        Dim idx As Int32
        Dim idy As Int32
        Br = New BinaryWriter(Fs)
        encoding = New System.Text.ASCIIEncoding()
        '---------------------------------------------------------------------------
        'Scrittura degli Header
        For idx = 0 To 39
            ' No padding is added, so the textual header is 3200 bytes only if every line is 80
            ' ASCII characters.
            Br.Write(encoding.GetBytes(TextualFileHeader(idx)))
        Next
        '---------------------------------------------------------------------------
        'Scrittura dell'Header Obbligatorio
        Header.ToFile(Br)
        '---------------------------------------------------------------------------
        'Scrittura delle tracce
        For idy = 0 To Tracce.Count - 1
            Tracce(idy).ToFile(Br)
        Next
        Finally
        Fs.Close()
        End Try
    End Sub

End Class
End Namespace
