' Turns 2- and 4-byte integers and singles into bytes and back for BinaryReader and BinaryWriter,
' reversing the bytes when LittleEndian is False. BitConverter works in the machine's own byte
' order, so reversal gives big-endian data on little-endian hardware. Each read takes its bytes
' with ReadBytes and converts them, and each write converts with GetBytes and then writes. ValR is
' a shared helper for parsing text numbers.
Imports System.IO


Namespace Utility

<Serializable()> _
Public Class ClassUtility
    ''' <summary>
    ''' Set to True LittleEndian, False BigEndian. The Default value is BigEndian 
    ''' </summary>
    ''' <remarks></remarks>
    Private LittleEndian As Boolean = False

    Sub New(ByVal LittleEndian As Boolean)
        Me.LittleEndian = LittleEndian
    End Sub

    ''' <summary>
    ''' At the end of the stream ReadBytes returns fewer than 2 bytes, and BitConverter.ToInt16 then
    ''' throws; ReadInt16 works the same way.
    ''' </summary>
    Public Function Read2Bytes(ByRef br As BinaryReader) As Int16
        Dim b(1) As Byte
        ' The array declared above is replaced by the one ReadBytes returns.
        b = br.ReadBytes(2)
        If Not LittleEndian Then
            Array.Reverse(b)
        End If
        Return BitConverter.ToInt16(b, 0)
    End Function

    Public Function Read4Bytes(ByRef br As BinaryReader) As Integer
        Dim b(3) As Byte
        b = br.ReadBytes(4)
        If Not LittleEndian Then
            Array.Reverse(b)
        End If
        Return BitConverter.ToInt32(b, 0)
    End Function

    Public Function ReadInt16(ByRef br As BinaryReader) As Int16
        Dim b(1) As Byte
        b = br.ReadBytes(2)
        If Not LittleEndian Then
            Array.Reverse(b)
        End If
        Return BitConverter.ToInt16(b, 0)
    End Function

    Public Function ReadInt32(ByRef br As BinaryReader) As Integer
        Dim b(3) As Byte
        b = br.ReadBytes(4)
        If Not LittleEndian Then
            Array.Reverse(b)
        End If
        Return BitConverter.ToInt32(b, 0)
    End Function

    Public Function ReadSingle(ByRef br As BinaryReader) As Single
        Dim b(3) As Byte
        b = br.ReadBytes(4)
        If Not LittleEndian Then
            Array.Reverse(b)
        End If
        Return BitConverter.ToSingle(b, 0)
    End Function

    Public Sub WriteInt32(ByRef num As Int32, ByRef bw As BinaryWriter)
        Dim b(3) As Byte
        ' GetBytes gives the 4 bytes in machine order; they are reversed below for the big-endian
        ' layout.
        b = BitConverter.GetBytes(num)
        If Not LittleEndian Then
            Array.Reverse(b)
        End If
        bw.Write(b)
    End Sub

    Public Sub WriteInt16(ByRef num As Int16, ByRef bw As BinaryWriter)
        Dim b(1) As Byte
        b = BitConverter.GetBytes(num)
        If Not LittleEndian Then
            Array.Reverse(b)
        End If
        bw.Write(b)
    End Sub


    Public Sub WriteSingle(ByRef num As Single, ByRef bw As BinaryWriter)
        Dim b(3) As Byte
        b = BitConverter.GetBytes(num)
        If Not LittleEndian Then
            Array.Reverse(b)
        End If
        bw.Write(b)
    End Sub


    ''' <summary>
    ''' Nothing becomes an empty string, and commas turn into dots so "3,5" parses as 3.5; Val stops
    ''' at the first character it cannot use, so "1,234.5" becomes "1.234.5" and yields 1.234.
    ''' </summary>
    Public Shared Function ValR(ByVal tx As String) As Double
        If tx = Nothing Then
            tx = ""
        End If
        Return Val(tx.Replace(",", "."))
    End Function


End Class
End Namespace
