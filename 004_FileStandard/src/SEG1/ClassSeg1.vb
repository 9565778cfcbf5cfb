' Reads a seismic record made of text fields, each ended by "$$", followed by binary sample
' blocks, into this object's fields and its Tracce list. Estrai opens the file and pulls the
' header records one by one through ReadRecord in a fixed order. It then skips the per-channel
' records and the bytes up to a pair of 0x03 markers, and decodes each channel's samples four at a
' time with ConvertSamples4. ConvertFloat turns numeric header text into Single values. Only
' Estrai fills the fields, so they keep their defaults until it has run.
Imports FileStandard.SEG2
Imports System.IO

Namespace SEG1
	<Serializable> _
	Public Class ClassSeg1
		Private FileNumber As String
		Private JobNumber As String
		Private DateS As String
		Private DateD As Date
		Private OperatorNome As String
		Private ManufacturerCode As String
		Private Recordname As String
		Private HeaderType As String
		Private DataFormat As String
		Private InstrumentModel As String
		Private InstrumentSoftware As String
		Private InstrumentDigitalProcessingHistory As String
		Private Operation1 As String
		Private Operation2 As String
		Private Operation3 As String
		Private Operation4 As String
		Private NumberOcChannels As Integer
		Private NormalReverse As Boolean
		Private NumberOfSamples As Integer
		Private SampleRate As Single
		Private DelayTime As Single
		Private HiPassAnalog As String
		Private LowPassAnalog As String
		Private AnalogNotchFilter As String
		Private ShotLocation As String
		Private ShotOffset As String
		Private GeophoneArraynote As String
		''' <summary>
		''' Estrai appends one trace per channel here without clearing the list, so calling Estrai
		''' twice on one object leaves both files' traces in it.
		''' </summary>
		Public Tracce As New List(Of ClassTracciaSeg2)
		Public Sub Estrai(ByVal fname As String)
			Using reader As New BinaryReader(File.Open(fname, FileMode.Open, FileAccess.Read))
			Dim imonth As Integer = 0
			Dim iday As Integer = 0
			Dim iyear As Integer = 0
			Dim ihr As Integer = 0
			Dim imin As Integer = 0
			Dim ii As Integer
			Dim i As Integer
			Dim J As Short
			' The order of these ReadRecord calls must match the record order in the file, because
			' each call consumes text up to and including the next "$$".
			FileNumber = ReadRecord(reader)
			JobNumber = ReadRecord(reader)
			DateS = ReadRecord(reader)
			' DateS is read by character position as MMDDYYHHmm, e.g. "0315..." gives month 3 and
			' day 15; a record shorter than ten characters throws here.
			imonth = CInt(DateS(0) & DateS(1))
			iday = CInt(DateS(2) & DateS(3))
			' The two-digit year is widened to four digits by the invariant culture calendar's
			' two-digit-year rule.
			iyear = System.Globalization.CultureInfo.InvariantCulture.Calendar.ToFourDigitYear(CInt(DateS(4) & DateS(5)))
			ihr = CInt(DateS(6) & DateS(7))
			imin = CInt(DateS(8) & DateS(9))
			DateD = New Date(iyear, imonth, iday, ihr, imin, 0)
			OperatorNome = ReadRecord(reader)
			ManufacturerCode = ReadRecord(reader)
			Recordname = ReadRecord(reader)
			HeaderType = ReadRecord(reader)
			DataFormat = ReadRecord(reader)
			InstrumentModel = ReadRecord(reader)
			InstrumentSoftware = ReadRecord(reader)
			Operation1 = ReadRecord(reader)
			Operation2 = ReadRecord(reader)
			Operation3 = ReadRecord(reader)
			Operation4 = ReadRecord(reader)
			NumberOcChannels = CInt(ReadRecord(reader))
			' The record, trimmed and stripped of every "#", is compared with resource string
			' 24027; any other text, an empty record included, sets NormalReverse to False.
			If ReadRecord(reader).Trim.Replace("#", "") = ResourceStrings.GetString(24027) Then
				NormalReverse = True
			Else
				NormalReverse = False
			End If
			' The record text is converted to Integer implicitly, so non-numeric text throws.
			NumberOfSamples = ReadRecord(reader)
			SampleRate = ConvertFloat(ReadRecord(reader))
			DelayTime = ConvertFloat(ReadRecord(reader))
			HiPassAnalog = ReadRecord(reader)
			LowPassAnalog = ReadRecord(reader)
			AnalogNotchFilter = ReadRecord(reader)
			ShotLocation = ReadRecord(reader)
			ShotOffset = ReadRecord(reader)
			GeophoneArraynote = ReadRecord(reader)
			Dim ff(6) As String
			' Seven records per channel are read into the same seven slots on each pass, which
			' moves the reader past the per-channel section.
			For ii = 1 To NumberOcChannels
				ff(0) = ReadRecord(reader)
				ff(1) = ReadRecord(reader)
				ff(2) = ReadRecord(reader)
				ff(3) = ReadRecord(reader)
				ff(4) = ReadRecord(reader)
				ff(5) = ReadRecord(reader)
				ff(6) = ReadRecord(reader)
			Next
			' Scans byte by byte for two consecutive 0x03 bytes, and trace data begins right after
			' them. A 0x03 followed by any other byte consumes that byte as well, so it is not
			' tested as the start of a new pair.
			For pos As Integer = CInt(reader.BaseStream.Position) To CInt(reader.BaseStream.Length - 1)
				If reader.ReadByte = &H3 Then
					If reader.ReadByte = &H3 Then Exit For
				End If
			Next
			For J = 1 To NumberOcChannels
				Dim ts As New ClassTracciaSeg2
				' SampleRate is divided by 1000, so 500 becomes
				' 0.5.
				ts.SAMPLE_INTERVAL = SampleRate / 1000
				ReDim ts.Samples(NumberOfSamples - 1)
				' Each pass fills four slots, so NumberOfSamples must be a multiple of 4 or the
				' last group indexes past the end of the array.
				For i = 0 To NumberOfSamples - 1 Step 4
					ConvertSamples4(reader, ts.Samples(i), ts.Samples(i + 1), ts.Samples(i + 2), ts.Samples(i + 3))
				Next
				Tracce.Add(ts)
			Next
			End Using
		End Sub

		''' <summary>
		''' Decodes a 10-byte block into four samples returned through the ByRef arguments. The
		''' block holds four little-endian Int16 mantissas, then one byte with the exponents of
		''' samples 4 (high nibble) and 3 (low nibble), then one byte for samples 2 and 1. The
		''' return value is always Nothing, which is 0.
		''' </summary>
		Private Function ConvertSamples4(ByVal Reader As BinaryReader, ByRef b As Single, ByRef b2 As Single, ByRef b3 As Single, ByRef b4 As Single) As Single
			Dim mantissa1 As Short = Reader.ReadInt16
			Dim mantissa2 As Short
			Dim mantissa3 As Short
			Dim mantissa4 As Short

			Dim bits2And1 As System.Collections.BitArray
			Dim bits4And3 As System.Collections.BitArray

			Dim exponents4And3 As Byte
			Dim exponents2And1 As Byte

			Dim factor1 As Double
			Dim factor2 As Double
			Dim factor3 As Double
			Dim factor4 As Double

			mantissa2 = Reader.ReadInt16
			mantissa3 = Reader.ReadInt16
			mantissa4 = Reader.ReadInt16
			exponents4And3 = Reader.ReadByte
			exponents2And1 = Reader.ReadByte
			bits4And3 = New System.Collections.BitArray(New Byte() {exponents4And3})
			bits2And1 = New System.Collections.BitArray(New Byte() {exponents2And1})

			' In Visual Basic a True comparison multiplied by n gives -n, so each factor is 2
			' raised to minus the nibble value; nibble 0101 (5) gives 2^-5 = 1/32.
			factor4 = Math.Pow(2, ((True = bits4And3(7)) * 8) + ((True = bits4And3(6)) * 4) + ((True = bits4And3(5)) * 2) _
			+ ((True = bits4And3(4)) * 1))
			factor3 = Math.Pow(2, ((True = bits4And3(3)) * 8) + ((True = bits4And3(2)) * 4) + ((True = bits4And3(1)) * 2) _
			 + ((True = bits4And3(0)) * 1))
			factor2 = Math.Pow(2, ((True = bits2And1(7)) * 8) + ((True = bits2And1(6)) * 4) + ((True = bits2And1(5)) * 2) _
			 + ((True = bits2And1(4)) * 1))
			factor1 = Math.Pow(2, ((True = bits2And1(3)) * 8) + ((True = bits2And1(2)) * 4) + ((True = bits2And1(1)) * 2) _
					  + ((True = bits2And1(0)) * 1))

			' A nibble of 1111 would give 2^-15; it is set to factor 1 instead.
			If True = bits2And1(3) And True = bits2And1(2) And True = bits2And1(1) And True = bits2And1(0) Then
				factor1 = 1
			End If

			If True = bits2And1(7) And True = bits2And1(6) And True = bits2And1(5) And True = bits2And1(4) Then
				factor2 = 1
			End If

			If True = bits4And3(3) And True = bits4And3(2) And True = bits4And3(1) And True = bits4And3(0) Then
				factor3 = 1
			End If

			If True = bits4And3(7) And True = bits4And3(6) And True = bits4And3(5) And True = bits4And3(4) Then
				factor4 = 1
			End If

			' Each sample is mantissa × factor × 2, so mantissa 100 with nibble 2 gives 100 × 0.25
			' × 2 = 50, and nibble 0 gives 200.
			b = mantissa1 * factor1 * 2
			b2 = mantissa2 * factor2 * 2
			b3 = mantissa3 * factor3 * 2
			b4 = mantissa4 * factor4 * 2
			Return Nothing
		End Function

		''' <summary>
		''' Copies the bits into a two-byte array, with bit 0 going to the lowest bit of the first
		''' byte.
		''' </summary>
		Public Function ConvertToByte(ByVal bits As BitArray) As Byte()
			Dim ret(1) As Byte
			bits.CopyTo(ret, 0)
			Return ret
		End Function
		''' <summary>
		''' Reads characters until "$$" and returns them trimmed. A lone "$" followed by another
		''' character keeps both characters in the result.
		''' </summary>
		Private Function ReadRecord(ByVal Reader As BinaryReader) As String
			Dim ret As String = ""
			Dim c As String = ""
			Dim i As Int64
			For i = Reader.BaseStream.Position To Reader.BaseStream.Length - 1
				c = Reader.ReadChar
				If c = "$" Then
					c = Reader.ReadChar
					If c = "$" Then Exit For
					ret = ret & "$" & c
				Else
					ret = ret & c
				End If
			Next
			Return ret.Trim

		End Function

		''' <summary>
		''' Val reads the leading number and ignores the rest. Every "E" is first turned into "e-",
		''' so "5E3" is read as 5e-3 = 0.005. Any exception returns 0.
		''' </summary>
		Private Function ConvertFloat(ByVal Value As String) As Single
			Try
				Dim t As Double = CDbl(Val(Value.Replace("E", "e-")))
				Return CType(t, Single)
			Catch ex As Exception
				Return CType(0, Single)
			End Try

		End Function

	End Class
End Namespace
