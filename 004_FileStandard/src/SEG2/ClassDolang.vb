' Parses a line-oriented text export into the trace list and header fields inherited from
' ClassSeg2, through Estrai. Each line is tested against keywords. For several keywords the value
' sits on the following line, which Estrai reads at once. The channel count must come before the
' sample count, and both must come before any sample block, because each step indexes traces or
' arrays that the previous step created.
Imports System.IO
Imports FileStandard.Utility.ClassUtility

Namespace SEG2
<Serializable()>
Public Class ClassDolang
    Inherits ClassSeg2


    Dim ALL90 As String
    Dim NUMBER_OF_CHANNELS As Integer
    Dim INTERVAL As Double
    Dim NUMBER_OF_SAMPLES As Long
    ''' <summary>
    ''' Estrai resets this array to one empty slot, so text added by AggiungiInfo starts at index 1.
    ''' </summary>
    Dim righe_info() As String

    Private Structure ByteSlot

        Dim Low As Byte ' in byte => a 8 bit.
        Dim High As Byte
    End Structure


    Private Structure IntSlot
        Dim Index As Integer
    End Structure


    Private Structure TraceBuffer
        Dim Interval As Double
        Dim Samples() As Single
        Dim Texts() As String
    End Structure


    Private Sub AggiungiInfo(ByVal s As String)
        ' Grows the array by one and writes at the new last index: after ReDim righe_info(0), the
        ' first call stores at 1. The array must already exist, since UBound of Nothing throws.
        Dim n As Integer = UBound(righe_info)
        n = n + 1
        ReDim Preserve righe_info(n)
        righe_info(n) = s
    End Sub


    Private Sub AggiungiInfo(ByVal s As String, ByVal buffer As TraceBuffer)
        Dim n As Integer = UBound(buffer.Texts)
        n = n + 1
        ReDim Preserve buffer.Texts(n)
        buffer.Texts(n) = s
    End Sub


    Public Sub Estrai(ByVal fname As String)
        'format code: words are separated by spaces or tabs. All letters are in upper case, except data.

        ReDim righe_info(0)
        Dim index As Long
        Dim indexTr As Integer = 0
        Dim ACQ_DATE_d As String = ""
        Dim ACQ_TIME_d As String = ""
        Dim sp_int As Single = 0
        Dim ch_int As Single = 0
        Using sr As StreamReader = New StreamReader(fname)
        Tracce = New List(Of ClassTracciaSeg2)
        Dim line As String

        Do While Not sr.EndOfStream
            line = sr.ReadLine()
            ' The keyword tests are plain substring checks and do not exclude each other, so one
            ' line can set several fields. Split(...)(1) keeps the text between the first colon
            ' and any second colon.
            If InStr(line, "COMPANY") > 0 Then
                COMPANY = Split(line, ":")(1)

            End If
            If InStr(line, "INSTRUMENT") > 0 Then 'INSTRUMENT: DMS 48 CH MINIVIBRO
                INSTRUMENT = Split(line, ":")(1)

            End If
            If InStr(line, "DATE") > 0 Then
                ACQ_DATE_d = Split(line, ":")(1)

            End If
            If InStr(line, "TIME") > 0 Then
                ACQ_TIME_d = Split(line, ":")(1)

            End If
            ' The count is on the next line. Assigning the string to an Integer converts it, and
            ' one empty trace is added per channel.
            If InStr(line, "CHANNELS") > 0 Then
                line = sr.ReadLine()
                NUMBER_OF_CHANNELS = line

                For i As Integer = 1 To NUMBER_OF_CHANNELS
                    Tracce.Add(New ClassTracciaSeg2())

                Next

            End If
            ' The separator line also contains SAMPLES, so it is excluded here. The next line is
            ' scaled by one millionth, e.g. 250 gives 0.00025.
            If InStr(line, "SAMPLES") > 0 AndAlso InStr(line, "---- SAMPLES ----") = 0 Then
                line = sr.ReadLine()
                INTERVAL = CDbl(Val(line)) / 1000 / 1000

            End If
            If InStr(line, "SP INTERVAL") > 0 Then
                line = sr.ReadLine()
                sp_int = ValR(line)

            End If
            If InStr(line, "CH INTERVAL") > 0 Then
                line = sr.ReadLine()
                ch_int = ValR(line)

            End If

            If InStr(line, "NO OF SAMPLE") > 0 Then
                line = sr.ReadLine()
                NUMBER_OF_SAMPLES = line

                For index = 1 To NUMBER_OF_CHANNELS
                    ' Double(NUMBER_OF_SAMPLES) makes NUMBER_OF_SAMPLES + 1 elements. With 1024,
                    ' the loop below fills indices 0 to 1023 and the last element stays 0.
                    Tracce(index - 1).Samples = New Double(NUMBER_OF_SAMPLES) {}
                Next

            End If
            ' Each separator starts one trace block: the n-th marker fills trace n-1 with
            ' NUMBER_OF_SAMPLES lines, each read with Val.
            If InStr(line, "---- SAMPLES ----") <> 0 Then
                For index = 1 To NUMBER_OF_SAMPLES
                    line = sr.ReadLine()
                    Tracce(indexTr).Samples(index - 1) = Val(line)
                Next

                Tracce(indexTr).CHANNEL_NUMBER = indexTr

                Tracce(indexTr).SOURCE_LOCATION = ch_int
                Tracce(indexTr).SAMPLE_INTERVAL = INTERVAL
                ' Receiver position grows linearly with the block index, e.g. sp_int 2 and the
                ' third block give 4. Channel numbers here start at 0.
                Tracce(indexTr).RECEIVER_LOCATION = indexTr * sp_int
                Tracce(indexTr).DESCALING_FACTOR = 1
                Tracce(indexTr).DELAY = 0
                indexTr = indexTr + 1


            End If


        Loop
        End Using
        ACQUISITION_DATE = ACQ_DATE_d
        ACQUISITION_TIME = ACQ_TIME_d
        ' The sort and unit labels are fixed values, not read from the file.
        TRACE_SORT = "HEXADECIMAL"
        UNITS = "SI"

    End Sub

End Class

End Namespace
