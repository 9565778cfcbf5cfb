Option Explicit On
Imports System.Collections.BitArray
Imports System.Array
Imports System.IO
Imports System.Text

Namespace SEG2
    ''' <summary>
    ''' Holds one parsed file: the 32-byte file header, an optional set of keyword strings, a table
    ''' of absolute trace offsets and the list of traces. Estrai fills every field from a file and
    ''' ToFile writes the same layout back. GetObjectData and the matching constructor let .NET
    ''' serialization store the object field by field.
    ''' </summary>
    <Serializable()> _
    Public Class ClassSeg2
        Implements System.Runtime.Serialization.ISerializable


        ''' <summary>
        ''' Estrai creates one trace per entry of PointersSubblock. ToFile takes the trace count
        ''' from this list's Count, not from numeroTracce, so the list must be set before writing.
        ''' </summary>
        Public Tracce As List(Of ClassTracciaSeg2)

        ''' <summary>
        ''' The first two bytes of the file. Estrai accepts only the pair 0x55 0x3A, in either
        ''' order, and ToFile writes them back unchanged.
        ''' </summary>
        Public byte0 As Byte
        Public byte1 As Byte

        ''' <summary>
        ''' The keyword fields from ACQUISITION_DATE to NOTE are filled by SetInfo. Nothing means
        ''' the keyword is absent, and getInfoArray then writes no record for it.
        ''' </summary>
        Public ACQUISITION_DATE As String 'optional
        Public ACQUISITION_TIME As String 'optional
        Public CLIENT As String 'optional
        Public COMPANY As String 'optional
        Public GENERAL_CONSTANT As String 'optional
        Public INSTRUMENT As String 'optional
        Public JOB_ID As String 'optional
        Public OBSERVER As String 'optional
        Public PROCESSING_DATE As String 'optional
        Public PROCESSING_TIME As String 'optional
        Public TRACE_SORT As String 'optional
        Public UNITS As String 'optional
        Public NOTE As String 'optional

        Public version As Short = 0

        ''' <summary>
        ''' Estrai reads this value from the header, but ToFile always writes Tracce.Count * 4 in
        ''' its place.
        ''' </summary>
        Public TracePointerSize As Short
        ''' <summary>
        ''' The trace count read from the header. Estrai checks it against the file length before
        ''' sizing the pointer table.
        ''' </summary>
        Public numeroTracce As Short

        ''' <summary>
        ''' A value of 1 means only StringTerminator(0) ends a string. Any other value makes the
        ''' readers look for the two-byte pair StringTerminator(0) followed by StringTerminator(1).
        ''' </summary>
        Public SizeOfStringTerminator As Byte = 1
        Public StringTerminator As Byte() = New Byte(1) {}
        Public SizeOfLineTerminator As Byte = 1
        Public LineTerminator As Byte() = New Byte(1) {}
        ''' <summary>
        ''' This field holds 18 bytes, which completes the fixed header: 2 ID + 2 version + 2
        ''' pointer size + 2 count + 1 + 2 + 1 + 2 + 18 = 32 bytes. Estrai and ToFile both rely on
        ''' the pointer table starting at offset 32.
        ''' </summary>
        Public reserver As Byte() = New Byte(17) {}

        ''' <summary>
        ''' Absolute file offsets of each trace descriptor block, in file order.
        ''' </summary>
        Public PointersSubblock As Int32()

        ''' <summary>
        ''' Takes the first space-delimited word as the key and the rest, trimmed of spaces and
        ''' NULs, as the value. For example, "UNITS  METERS" plus a NUL gives Key "UNITS" and Value
        ''' "METERS". Key matching is exact and case-sensitive, and unknown keys are ignored. Input
        ''' with no inner space returns at once, and any exception is swallowed, so a bad record
        ''' never stops parsing.
        ''' </summary>
        Public Sub SetInfo(ByVal Key_Value As String)
            Dim Value As String
            Key_Value = Key_Value.Trim
            Try
                If UBound(Key_Value.Split(" ")) < 1 Then Exit Sub
                Dim Key As String = Key_Value.Split(" ")(0)
                Value = Key_Value.Substring(Key.Length).Trim(" "c, ChrW(0))
                Select Case Key
                    Case "ACQUISITION_DATE"
                        ACQUISITION_DATE = Value
                    Case "ACQUISITION_TIME"
                        ACQUISITION_TIME = Value
                    Case "CLIENT"
                        CLIENT = Value
                    Case "COMPANY"
                        COMPANY = Value
                    Case "GENERAL_CONSTANT"
                        GENERAL_CONSTANT = Value
                    Case "INSTRUMENT"
                        INSTRUMENT = Value
                    Case "JOB_ID"
                        JOB_ID = Value
                    Case "OBSERVER"
                        OBSERVER = Value
                    Case "PROCESSING_DATE"
                        PROCESSING_DATE = Value
                    Case "PROCESSING_TIME"
                        PROCESSING_TIME = Value
                    Case "TRACE_SORT"
                        TRACE_SORT = Value
                    Case "UNITS"
                        UNITS = Value
                    Case "NOTE"
                        NOTE = Value
                End Select
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Removes every "ABS" and lets Val read the leading numeric prefix. For example, "12.5ABS"
        ''' gives 12.5, and text with no leading digits gives 0.
        ''' </summary>
        Private Shared Function ParseValue(ByVal text As String) As Double
            Return Val(text.Replace("ABS", ""))
        End Function

        ''' <summary>
        ''' Sets defaults so a freshly built object can be written by ToFile. 85 and 58 are hex 55
        ''' and 3A, the byte order Estrai checks first, and the string terminator is byte 10
        ''' followed by 0.
        ''' </summary>
        Public Sub New()
            Me.byte0 = 85
            Me.byte1 = 58
            Me.SizeOfStringTerminator = 1
            Me.StringTerminator(0) = 10
            Me.StringTerminator(1) = 0
            Me.SizeOfLineTerminator = 1
            Me.StringTerminator(0) = 10
            Me.StringTerminator(1) = 0
        End Sub

        ''' <summary>
        ''' Parses the whole file into this object and returns False when the ID bytes or a count or
        ''' offset is out of range. I/O errors are not caught here and reach the caller. The Finally
        ''' block closes the reader on every exit, including the early returns.
        ''' </summary>
        Public Function Estrai(ByVal Fname As String) As Boolean
            Dim br As New BinaryReader(File.Open(Fname, FileMode.Open, FileAccess.Read))
            Try
            Dim offset As Long = 0
            Me.byte0 = br.ReadByte
            Me.byte1 = br.ReadByte()

            ' Hex gives uppercase digits with no leading zero, so the two strings join into "553A"
            ' or "3A55" only for the two accepted byte orders.
            Dim hx1 As String = Hex(Me.byte0)
            Dim hx2 As String = Hex(Me.byte1)

            If (hx1 & hx2 <> "553A" AndAlso hx1 & hx2 <> "3A55") Then
                Return False
            End If

            If hx1 = "55" Then
            ElseIf hx1 = "5A" Then
            End If
            ' BinaryReader always reads little-endian, whichever ID byte order was found.
            Me.version = br.ReadInt16
            Me.TracePointerSize = br.ReadInt16
            Me.numeroTracce = br.ReadInt16
            Me.SizeOfStringTerminator = br.ReadByte
            Me.StringTerminator = br.ReadBytes(2)
            Me.SizeOfLineTerminator = br.ReadByte
            Me.LineTerminator = br.ReadBytes(2)
            Me.reserver = br.ReadBytes(reserver.Count)
            ' The pointer table needs 32 + 4 * n bytes; for example, 24 traces need 128 bytes. The
            ' sum is done in Long so a large count cannot overflow before the comparison.
            If Me.numeroTracce < 0 OrElse 32L + 4L * Me.numeroTracce > br.BaseStream.Length Then
                Return False
            End If
            ReDim PointersSubblock(Me.numeroTracce - 1)
            ' offset mirrors the stream position: 32 after the header plus 4 per pointer, so it
            ' marks where the keyword block starts once the loop ends.
            offset = 32
            For i = 0 To Me.numeroTracce - 1
                Me.PointersSubblock(i) = br.ReadInt32()
                ' Each pointer is only checked to lie inside the file; ordering and overlap are
                ' not checked.
                If Me.PointersSubblock(i) < 0 OrElse Me.PointersSubblock(i) > br.BaseStream.Length Then
                    Return False
                End If
                offset += 4
            Next
            Dim info As String
            info = ""
            Dim infobyte As Byte()
            ' The keyword block runs from the end of the pointer table to the first trace. For
            ' example, with 10 traces and a first pointer of 200, offset is 72 and 128 bytes are
            ' read.
            infobyte = br.ReadBytes(PointersSubblock(0) - offset)
            info = ""
            Dim gotEnd = False
            ' Starts at 2 to skip the first record's two-byte length prefix. Characters, including
            ' the terminator, pile up in info. On a terminator, j += 2 plus the loop's own step
            ' skip the next record's length prefix before the next string begins. Bytes after the
            ' last terminator, such as padding, never reach SetInfo.
            For j As Integer = 2 To infobyte.Length - 1
                info &= Chr(infobyte(j))
                If Me.SizeOfStringTerminator = 1 Then
                    If infobyte(j) = Me.StringTerminator(0) Then
                        j += 2
                        SetInfo(info)
                        gotEnd = True
                        info = ""
                    End If
                Else
                    ' With a two-byte terminator, a match is tested at the second byte, against
                    ' the byte before it.
                    If infobyte(j) = Me.StringTerminator(1) And infobyte(j - 1) = Me.StringTerminator(0) Then
                        j += 2
                        SetInfo(info)
                        info = ""
                        gotEnd = True
                    End If
                End If
            Next
            ' This fallback runs only when no terminator was seen. It walks the block as
            ' length-prefixed records, where n counts the 2-byte prefix, the text and one
            ' terminator byte. For example, n = 15 yields 12 characters from bytestart + 2, and
            ' the next record starts 15 bytes later. A zero length, such as the two zero bytes
            ' ToFile leaves after the last record, or the end of the block stops the walk.
            If Not gotEnd Then
                Dim bytestart As Integer = 0
                Dim n As Int16 = BitConverter.ToInt16(infobyte, 0)
                Dim currInfo As String = System.Text.Encoding.ASCII.GetString(infobyte, bytestart + 2, n - 2 - 1)
                bytestart = bytestart + n
                SetInfo(currInfo)
                While bytestart < infobyte.Length
                    n = BitConverter.ToInt16(infobyte, bytestart)
                    If n = 0 Then Exit While
                    currInfo = System.Text.Encoding.ASCII.GetString(infobyte, bytestart + 2, n - 2 - 1)
                    bytestart = bytestart + n
                    SetInfo(currInfo)
                End While
            End If
            ' Each trace is read independently by seeking to its pointer, so the traces can lie
            ' anywhere in the file.
            Me.Tracce = New List(Of ClassTracciaSeg2)
            For k As Integer = 0 To Me.numeroTracce - 1
                br.BaseStream.Position = Me.PointersSubblock(k)
                ' Each trace receives this file's terminator settings before its own strings are
                ' parsed.
                Dim ct As New ClassTracciaSeg2(Me.SizeOfStringTerminator, Me.StringTerminator, Me.SizeOfLineTerminator, Me.LineTerminator)
                ct.byte0 = br.ReadByte()
                ct.byte1 = br.ReadByte

                ' The fixed trace header is: two ID bytes, an Int16 block size, an Int32 data size
                ' and an Int32 sample count, followed by the format code and the reserved bytes.
                ct.SizeOfBlock = br.ReadInt16
                ct.SizeOfDataBlock = br.ReadInt32
                ct.NumberOfSamples = br.ReadInt32
                ' This is only a coarse cap against the file length, to stop a corrupt count from
                ' sizing a huge sample array.
                If ct.NumberOfSamples < 0 OrElse CLng(ct.NumberOfSamples) > br.BaseStream.Length Then
                    Return False
                End If
                ct.DataFormatCode = br.ReadByte
                Dim dataformatbyte As Integer = 0
                ' The format code is compared against string literals that VB converts, and each
                ' pair of codes selects one reader below: 1 is Int16, 2 is Int32, 3 is packed
                ' 4-sample groups, 4 is Single and 5 is Double. Any other code leaves
                ' dataformatbyte at 0, so no branch reads data and every sample stays 0.
                Select Case ct.DataFormatCode
                    Case "1", "161"
                        dataformatbyte = 1
                    Case "2", "163"
                        dataformatbyte = 2
                    Case "3", "160"
                        dataformatbyte = 3
                    Case "4", "128"
                        dataformatbyte = 4
                    Case "5", "130"
                        dataformatbyte = 5
                End Select

                ct.Reserved = br.ReadBytes(ct.Reserved.Count)
                infobyte = New Byte(0) {}
                ' The trace's string area is whatever the block holds beyond the 32-byte fixed
                ' part.
                infobyte = br.ReadBytes((ct.SizeOfBlock - 32))

                info = ""
                gotEnd = False
                ' Unlike the file header loop, this scan starts at byte 0, and the same j += 2
                ' skipping applies after each terminator.
                Dim j = 0
                For j = 0 To infobyte.Length - 1

                    info &= Chr(infobyte(j))


                    If Me.SizeOfStringTerminator = 1 Then
                        If infobyte(j) = Me.StringTerminator(0) Then
                            j += 2
                            ct.SetInfo(info)
                            info = ""
                            gotEnd = True
                        End If
                    Else
                        Try
                            ' The j - 1 guard keeps the pair test off index -1 at the first byte,
                            ' and the Try swallows any other index failure.
                            If j - 1 >= 0 AndAlso (infobyte(j) = Me.StringTerminator(1) And infobyte(j - 1) = Me.StringTerminator(0)) Then
                                j += 2
                                ct.SetInfo(info)
                                info = ""
                                gotEnd = True
                            End If
                        Catch ex As Exception
                        End Try
                    End If
                Next
                If Not gotEnd Then
                    Dim bytestart As Integer = 0
                    ' A leading zero byte is skipped before the first length prefix is read.
                    If infobyte(0) = 0 Then bytestart = 1
                    Dim n As Int16 = BitConverter.ToInt16(infobyte, bytestart)
                    Dim currInfo As String = System.Text.Encoding.ASCII.GetString(infobyte, bytestart + 2, n - 2 - 1)
                    bytestart = bytestart + n
                    ct.SetInfo(currInfo)
                    Try
                        While bytestart < infobyte.Length
                            n = BitConverter.ToInt16(infobyte, bytestart)
                            If n = 0 Then Exit While
                            currInfo = System.Text.Encoding.ASCII.GetString(infobyte, bytestart + 2, n - 2 - 1)
                            bytestart = bytestart + n
                            ct.SetInfo(currInfo)
                        End While
                    Catch ex As Exception
                    End Try

                End If

                ' Seeking to pointer + SizeOfBlock places the data start right after the
                ' descriptor, however far the string scan actually read.
                br.BaseStream.Position = Me.PointersSubblock(k) + ct.SizeOfBlock
                '--- Data vector
                ReDim ct.Samples(ct.NumberOfSamples - 1)
                Dim jj As Integer = 0
                ' For format 3, the inner loop advances i itself, so one outer iteration fills
                ' four samples.
                For i = 0 To ct.NumberOfSamples - 1
                    jj += 1
                    Select Case dataformatbyte
                        Case 1
                            Dim o As Int16 = br.ReadInt16()
                            ct.Samples(i) = o
                        Case 2
                            Dim o As Int32 = br.ReadInt32()
                            ct.Samples(i) = o
                        Case 3
                            ' Reads a 10-byte group: a 2-byte word of four 4-bit exponents, then
                            ' four 2-byte samples. BitArray puts a byte's least significant bit at
                            ' index 0, so indexes 0–7 are the second byte and 8–15 the first. This
                            ' group layout expects NumberOfSamples to be a multiple of 4.
                            Dim exp = New System.Collections.BitArray(New Byte() {br.ReadByte()}) 'Exponent
                            Dim sign = New System.Collections.BitArray(New Byte() {br.ReadByte()}) 'Sign
                            Dim tutteLeCifreBinarie(15) As Boolean
                            If sign.Count > 0 Then
                                Dim k2 As Integer
                                For k2 = 0 To 7
                                    tutteLeCifreBinarie(k2) = sign.Item(k2)
                                Next
                            End If
                            If exp.Count > 0 Then
                                Dim k2 As Integer
                                For k2 = 8 To 15
                                    tutteLeCifreBinarie(k2) = exp.Item(k2 - 8)
                                Next
                            End If
                            ' Each multiplier is 2 raised to one nibble, from 2^0 to 2^15. The
                            ' four multipliers come from, in order, the first byte's low nibble,
                            ' its high nibble, the second byte's low nibble and its high nibble.
                            Dim expn1 As Double = 2 ^ (CInt(tutteLeCifreBinarie(11)) * (2 ^ 3) + CInt(tutteLeCifreBinarie(10)) * (2 ^ 2) + CInt(tutteLeCifreBinarie(9)) * (2 ^ 1) + CInt(tutteLeCifreBinarie(8)) * (2 ^ 0))
                            Dim exp1 As Double = 2 ^ (CInt(tutteLeCifreBinarie(15)) * (2 ^ 3) + CInt(tutteLeCifreBinarie(14)) * (2 ^ 2) + CInt(tutteLeCifreBinarie(13)) * (2 ^ 1) + CInt(tutteLeCifreBinarie(12)) * (2 ^ 0))
                            Dim expn2 As Double = 2 ^ (CInt(tutteLeCifreBinarie(3)) * (2 ^ 3) + CInt(tutteLeCifreBinarie(2)) * (2 ^ 2) + CInt(tutteLeCifreBinarie(1)) * (2 ^ 1) + CInt(tutteLeCifreBinarie(0)) * (2 ^ 0))
                            Dim exp2 As Double = 2 ^ (CInt(tutteLeCifreBinarie(7)) * (2 ^ 3) + CInt(tutteLeCifreBinarie(6)) * (2 ^ 2) + CInt(tutteLeCifreBinarie(5)) * (2 ^ 1) + CInt(tutteLeCifreBinarie(4)) * (2 ^ 0))
                            For kk = 1 To 4
                                Dim tutteLeCifreBinarie1(7), tutteLeCifreBinarie2(7) As Boolean
                                ' The first byte of each sample supplies bits 0–7 and the second
                                ' byte bits 8–15, so the sample word is little-endian.
                                Dim exp1b = New System.Collections.BitArray(New Byte() {br.ReadByte()}) 'Exponent
                                Dim sign1b = New System.Collections.BitArray(New Byte() {br.ReadByte()}) 'Sign
                                If sign1b.Count > 0 Then
                                    For ik As Integer = 0 To 7
                                        tutteLeCifreBinarie1(ik) = sign1b.Item(ik)
                                    Next
                                End If
                                If exp1b.Count > 0 Then
                                    For ik As Integer = 0 To 7
                                        tutteLeCifreBinarie2(ik) = exp1b.Item(ik)
                                    Next
                                End If
                                Dim firstbit = tutteLeCifreBinarie1(7)
                                ' The top bit weighs -(2^15) + 1 = -32767 rather than -32768, so
                                ' the word is read as ones' complement. For example, 0xFFFE gives
                                ' 32766 - 32767 = -1, and 0xFFFF gives 0.
                                Dim v As Double = CInt(tutteLeCifreBinarie1(7)) * (-(2.0 ^ 15) + 1.0) + CInt(tutteLeCifreBinarie1(6)) * (2.0 ^ 14) + CInt(tutteLeCifreBinarie1(5)) * (2.0 ^ 13) + CInt(tutteLeCifreBinarie1(4)) * (2.0 ^ 12) + CInt(tutteLeCifreBinarie1(3)) * (2.0 ^ 11) + CInt(tutteLeCifreBinarie1(2)) * (2.0 ^ 10) + CInt(tutteLeCifreBinarie1(1)) * (2.0 ^ 9) + CInt(tutteLeCifreBinarie1(0)) * (2.0 ^ 8) + CInt(tutteLeCifreBinarie2(7)) * (2.0 ^ 7) + CInt(tutteLeCifreBinarie2(6)) * (2.0 ^ 6) + CInt(tutteLeCifreBinarie2(5)) * (2 ^ 5) + CInt(tutteLeCifreBinarie2(4)) * (2 ^ 4) + CInt(tutteLeCifreBinarie2(3)) * (2 ^ 3) + CInt(tutteLeCifreBinarie2(2)) * (2 ^ 2) + CInt(tutteLeCifreBinarie2(1)) * (2 ^ 1) + CInt(tutteLeCifreBinarie2(0)) * (2 ^ 0)
                                Dim exp1n As Double = 1
                                Select Case kk
                                    Case 1
                                        exp1n = expn1
                                    Case 2
                                        exp1n = exp1
                                    Case 3
                                        exp1n = expn2
                                    Case 4
                                        exp1n = exp2
                                End Select
                                ' The stored sample is the mantissa times its nibble multiplier,
                                ' with the sign flipped. For example, word 3 with nibble 2 gives 3
                                ' * 4 * -1 = -12.
                                ct.Samples(i) = v * exp1n * -1.0
                                i += 1
                            Next
                            ' Undoes the last increment so the outer Next lands on the first
                            ' sample of the next group.
                            i -= 1
                        Case 4
                            Dim o As Single = br.ReadSingle()
                            ct.Samples(i) = o
                        Case 5
                            Dim o As Double = br.ReadDouble()
                            ct.Samples(i) = o
                    End Select
                Next
                Me.Tracce.Add(ct)
            Next
            Return True
            Finally
            br.Close()
            End Try
        End Function

        ''' <summary>
        ''' Rebuilds the file from the object: the 32-byte header, then one Int32 pointer per trace,
        ''' then the keyword block, then each trace's bytes in list order. FileMode.Create replaces
        ''' any existing file. Exceptions propagate to the caller, and the Finally block closes the
        ''' writer.
        ''' </summary>
        Public Function ToFile(ByVal Fname As String) As Boolean
            Dim bw As New BinaryWriter(File.Open(Fname, FileMode.Create))
            Try
            bw.Write(Me.byte0)
            bw.Write(Me.byte1)
            bw.Write(Me.version)
            ' Convert.ToInt16 throws an OverflowException if the count or count * 4 exceeds 32767.
            bw.Write(Convert.ToInt16(Me.Tracce.Count * 4))
            bw.Write(Convert.ToInt16(Me.Tracce.Count))
            bw.Write(Me.SizeOfStringTerminator)
            bw.Write(Me.StringTerminator)
            bw.Write(Me.SizeOfLineTerminator)
            bw.Write(Me.LineTerminator)
            bw.Write(Me.reserver)

            ' Every trace is serialized first, because each pointer depends on the byte lengths of
            ' all earlier traces.
            Dim tracesInfobytes(Me.Tracce.Count - 1) As Object
            For k = 0 To Me.Tracce.Count - 1
                tracesInfobytes(k) = Me.Tracce(k).getByteTraccia
            Next

            Dim [to] As Integer = 32
            'Calcolo posizione prima traccia
            Dim hd As Byte()
            hd = Me.getInfoArray
            ' The first trace follows the header, the pointer table and the padded keyword block.
            ' For example, 2 traces and a 40-byte block give 32 + 8 + 40 = 80.
            [to] += Me.Tracce.Count * 4 + hd.Count

            For k = 0 To tracesInfobytes.Count - 1
                bw.Write(Convert.ToInt32([to]))
                ' UBound + 1 is the trace's byte length. Continuing the example, a first trace of
                ' 100 bytes puts the second pointer at 180.
                [to] += UBound(tracesInfobytes(k)) + 1
            Next

            ' The keyword block must be written between the pointers and the traces so that the
            ' computed offsets hold.
            bw.Write(hd)

            For k = 0 To tracesInfobytes.Count - 1
                bw.Write(tracesInfobytes(k))
            Next
            Return True
            Finally
            bw.Close()
            End Try
        End Function

        ''' <summary>
        ''' Appends the terminator and then two zero bytes. The next record's length overwrites
        ''' those zeros, and after the last record they remain as the zero length that stops the
        ''' reader's fallback walk.
        ''' </summary>
        Private Overloads Sub AddBytesToInfo(ByRef ar As Byte())
            ReDim Preserve ar(UBound(ar) + Me.SizeOfStringTerminator)
            Array.Copy(Me.StringTerminator, 0, ar, UBound(ar) + 1 - Me.SizeOfStringTerminator, Me.SizeOfStringTerminator)
            ReDim Preserve ar(1 + UBound(ar) + 1)
            ar(UBound(ar) - 1) = 0
            ar(UBound(ar)) = 0
        End Sub
        ''' <summary>
        ''' Writes the record length (2 + text + terminator size) over the last two bytes of ar,
        ''' then appends the ASCII text, so ar must end with two placeholder bytes. Characters
        ''' outside ASCII are encoded as '?'.
        ''' </summary>
        Private Overloads Sub AddBytesToInfo(ByRef ar As Byte(), ByVal info As String)
            Dim a = ASCIIEncoding.ASCII.GetBytes(info)
            BitConverter.GetBytes(CShort(2 + a.Length + Me.SizeOfStringTerminator)).CopyTo(ar, UBound(ar) - 1)
            For j As Integer = 0 To UBound(a)
                ReDim Preserve ar(1 + UBound(ar))
                ar(UBound(ar)) = a(j)
            Next
        End Sub
        ''' <summary>
        ''' Builds the keyword block as [length][text][terminator] records, in field order. The
        ''' initial two bytes are placeholders that the first length overwrites. For example, with
        ''' one terminator byte, "NOTE X" becomes length 9, 6 text bytes, the terminator and 2 zero
        ''' bytes, 11 bytes in all.
        ''' </summary>
        Private Function getInfoArray() As Byte()
            Dim bw As New BinaryWriter(New MemoryStream)
            Dim ar(1) As Byte
            ar(0) = Me.StringTerminator(0)
            ar(1) = Me.StringTerminator(1)
            Dim tostr As String = ""
            If Not ACQUISITION_DATE Is Nothing Then
                tostr = "ACQUISITION_DATE " & Me.ACQUISITION_DATE
                AddBytesToInfo(ar, tostr)
                AddBytesToInfo(ar)
            End If
            If Not ACQUISITION_TIME Is Nothing Then
                tostr = "ACQUISITION_TIME " & Me.ACQUISITION_TIME
                AddBytesToInfo(ar, tostr)
                AddBytesToInfo(ar)
            End If
            If Not CLIENT Is Nothing Then
                tostr = "CLIENT " & Me.CLIENT
                AddBytesToInfo(ar, tostr)
                AddBytesToInfo(ar)
            End If
            If Not COMPANY Is Nothing Then
                tostr = "COMPANY " & Me.COMPANY
                AddBytesToInfo(ar, tostr)
                AddBytesToInfo(ar)
            End If
            If Not GENERAL_CONSTANT Is Nothing Then
                tostr = "GENERAL_CONSTANT " & Me.GENERAL_CONSTANT
                AddBytesToInfo(ar, tostr)
                AddBytesToInfo(ar)
            End If
            If Not INSTRUMENT Is Nothing Then
                tostr = "INSTRUMENT " & Me.INSTRUMENT
                AddBytesToInfo(ar, tostr)
                AddBytesToInfo(ar)
            End If
            If Not JOB_ID Is Nothing Then
                tostr = "JOB_ID " & Me.JOB_ID
                AddBytesToInfo(ar, tostr)
                AddBytesToInfo(ar)
            End If
            If Not OBSERVER Is Nothing Then
                tostr = "OBSERVER " & Me.OBSERVER
                AddBytesToInfo(ar, tostr)
                AddBytesToInfo(ar)
            End If
            If Not PROCESSING_DATE Is Nothing Then
                tostr = "PROCESSING_DATE " & Me.PROCESSING_DATE
                AddBytesToInfo(ar, tostr)
                AddBytesToInfo(ar)
            End If
            If Not PROCESSING_TIME Is Nothing Then
                tostr = "PROCESSING_TIME " & Me.PROCESSING_TIME
                AddBytesToInfo(ar, tostr)
                AddBytesToInfo(ar)
            End If
            If Not TRACE_SORT Is Nothing Then
                tostr = "TRACE_SORT " & Me.TRACE_SORT
                AddBytesToInfo(ar, tostr)
                AddBytesToInfo(ar)
            End If
            If Not UNITS Is Nothing Then
                tostr = "UNITS " & Me.UNITS
                AddBytesToInfo(ar, tostr)
                AddBytesToInfo(ar)
            End If
            If Not NOTE Is Nothing Then
                tostr = "NOTE " & Me.NOTE
                AddBytesToInfo(ar, tostr)
                AddBytesToInfo(ar)
            End If

            ' Pads with zeros to a multiple of 4, so the 11 bytes from the example become 12.
            While ar.Count Mod 4 <> 0
                ReDim Preserve ar(ar.Count)
                ar(ar.Count - 1) = 0
            End While

            Return ar
        End Function
        ''' <summary>
        ''' Joins the present keywords as "KEY value" text with no separators, lengths or
        ''' terminators between them, and returns the ASCII bytes.
        ''' </summary>
        Private Function getInfoArraySerializ() As Byte()
            Dim cad As String = ""
            If Not ACQUISITION_DATE Is Nothing Then
                cad &= "ACQUISITION_DATE " & Me.ACQUISITION_DATE
            End If
            If Not ACQUISITION_TIME Is Nothing Then
                cad &= "ACQUISITION_TIME " & Me.ACQUISITION_TIME
            End If
            If Not CLIENT Is Nothing Then
                cad &= "CLIENT " & Me.CLIENT
            End If
            If Not COMPANY Is Nothing Then
                cad &= "COMPANY " & Me.COMPANY
            End If
            If Not GENERAL_CONSTANT Is Nothing Then
                cad &= "GENERAL_CONSTANT " & Me.GENERAL_CONSTANT
            End If
            If Not INSTRUMENT Is Nothing Then
                cad &= "INSTRUMENT " & Me.INSTRUMENT
            End If
            If Not JOB_ID Is Nothing Then
                cad &= "JOB_ID " & Me.JOB_ID
            End If
            If Not OBSERVER Is Nothing Then
                cad &= "OBSERVER " & Me.OBSERVER
            End If
            If Not PROCESSING_DATE Is Nothing Then
                cad &= "PROCESSING_DATE " & Me.PROCESSING_DATE
            End If
            If Not PROCESSING_TIME Is Nothing Then
                cad &= "PROCESSING_TIME " & Me.PROCESSING_TIME
            End If
            If Not TRACE_SORT Is Nothing Then
                cad &= "TRACE_SORT " & Me.TRACE_SORT
            End If
            If Not UNITS Is Nothing Then
                cad &= "UNITS " & Me.UNITS
            End If
            If Not NOTE Is Nothing Then
                cad &= "NOTE " & Me.NOTE
            End If
            Return ASCIIEncoding.ASCII.GetBytes(cad)
        End Function


#Region "Serializzazione"
        ''' <summary>
        ''' Stores each field under its own name. The deserializing constructor below reads the same
        ''' names back.
        ''' </summary>
        <Security.Permissions.SecurityPermission(Security.Permissions.SecurityAction.Demand, SerializationFormatter:=True)> _
        Public Sub GetObjectData(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext) Implements System.Runtime.Serialization.ISerializable.GetObjectData
            info.AddValue("Tracce", Me.Tracce)
            info.AddValue("byte0", Me.byte0)
            info.AddValue("byte1", Me.byte1)
            info.AddValue("ACQUISITION_DATE", Me.ACQUISITION_DATE)
            info.AddValue("ACQUISITION_TIME", Me.ACQUISITION_TIME)
            info.AddValue("CLIENT", Me.CLIENT)
            info.AddValue("COMPANY", Me.COMPANY)
            info.AddValue("GENERAL_CONSTANT", Me.GENERAL_CONSTANT)
            info.AddValue("INSTRUMENT", Me.INSTRUMENT)
            info.AddValue("JOB_ID", Me.JOB_ID)
            info.AddValue("OBSERVER", Me.OBSERVER)
            info.AddValue("PROCESSING_DATE", Me.PROCESSING_DATE)
            info.AddValue("PROCESSING_TIME", Me.PROCESSING_TIME)
            info.AddValue("TRACE_SORT", Me.TRACE_SORT)
            info.AddValue("UNITS", Me.UNITS)
            info.AddValue("NOTE", Me.NOTE)
            info.AddValue("version", Me.version)
            info.AddValue("TracePointerSize", Me.TracePointerSize)
            info.AddValue("numeroTracce", Me.numeroTracce)
            info.AddValue("SizeOfStringTerminator", Me.SizeOfStringTerminator)
            info.AddValue("StringTerminator", Me.StringTerminator)
            info.AddValue("SizeOfLineTerminator", Me.SizeOfLineTerminator)
            info.AddValue("LineTerminator", Me.LineTerminator)
            info.AddValue("reserver", Me.reserver)
            info.AddValue("PointersSubblock", Me.PointersSubblock)
        End Sub
        ''' <summary>
        ''' Rebuilds the fields from the stored names. Tracce is accepted either as an ArrayList,
        ''' whose items are copied into a new typed list, or as a typed list. Any missing or
        ''' mismatched entry throws, and the empty Catch then ends the restore, so every field after
        ''' that point keeps its initializer value.
        ''' </summary>
        <Security.Permissions.SecurityPermission(Security.Permissions.SecurityAction.Demand, SerializationFormatter:=True)> _
        Public Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            Try
                Me.ACQUISITION_DATE = info.GetString("ACQUISITION_DATE")
                Me.ACQUISITION_TIME = info.GetString("ACQUISITION_TIME")
                Me.CLIENT = info.GetString("CLIENT")
                Me.COMPANY = info.GetString("COMPANY")
                Me.GENERAL_CONSTANT = info.GetString("GENERAL_CONSTANT")
                Me.INSTRUMENT = info.GetString("INSTRUMENT")
                Me.JOB_ID = info.GetString("JOB_ID")
                Me.OBSERVER = info.GetString("OBSERVER")
                Me.PROCESSING_DATE = info.GetString("PROCESSING_DATE")
                Me.PROCESSING_TIME = info.GetString("PROCESSING_TIME")
                Me.TRACE_SORT = info.GetString("TRACE_SORT")
                Me.UNITS = info.GetString("UNITS")
                Me.NOTE = info.GetString("NOTE")
                ' GetValue with Object returns the stored list as is, so its runtime type decides
                ' which branch copies it.
                If TypeOf info.GetValue("Tracce", GetType(Object)) Is System.Collections.ArrayList Then
                    Dim arlist = CType(info.GetValue("Tracce", GetType(System.Collections.ArrayList)), System.Collections.ArrayList)
                    Tracce = New List(Of ClassTracciaSeg2)
                    For k = 0 To arlist.Count - 1
                        Me.Tracce.Add(arlist(k))
                    Next
                Else
                    Tracce = CType(info.GetValue("Tracce", GetType(List(Of ClassTracciaSeg2))), List(Of ClassTracciaSeg2))
                End If
                Me.version = info.GetInt16("version")
                Me.TracePointerSize = info.GetInt16("TracePointerSize")
                Me.numeroTracce = info.GetInt16("numeroTracce")
                Me.SizeOfStringTerminator = info.GetByte("SizeOfStringTerminator")
                ' These assignments convert the stored objects to the field types at run time, not
                ' at compile time.
                Me.StringTerminator = info.GetValue("StringTerminator", GetType(Object))
                Me.SizeOfLineTerminator = info.GetInt16("SizeOfLineTerminator")
                Me.LineTerminator = info.GetValue("LineTerminator", GetType(Object))
                Me.reserver = info.GetValue("reserver", GetType(Object))
                Me.PointersSubblock = info.GetValue("PointersSubblock", GetType(Object))
            Catch ex As Exception
            End Try
        End Sub
#End Region
    End Class
End Namespace
