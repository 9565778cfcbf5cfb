' Holds one trace, an array of samples plus a set of keyword strings, and turns it into a byte
' block. getByteTraccia writes a 32-byte fixed descriptor, then the keyword block that
' CreateFullByteT builds with CreateByte and SetBytStringTerminator, then every sample as an
' 8-byte Double. SetInfo fills the keyword fields from "KEY value" lines, and the text in
' DESCALING_FACTOR and SAMPLE_INTERVAL drives the amplitude and time arrays from YToArray, Time
' and XToArray. The terminator fields set by the constructors shape each keyword entry, so they
' must be in place before a block is built. Serialization stores the samples, keyword and header
' fields, but the deserializing constructor restores only the id, samples and keywords and resets
' the header to defaults.
Imports System.Runtime.Serialization
Imports FileStandard.Utility.ClassUtility
Namespace SEG2
  ''' <summary>
  ''' Because the class has both Serializable and ISerializable, formatters write through
  ''' GetObjectData and read through the private constructor that takes SerializationInfo, rather
  ''' than copying fields directly.
  ''' </summary>
  <Serializable()> _
  Public Class ClassTracciaSeg2
    Implements ISerializable
    ''' <summary>
    ''' Used only by serialization; it has no place in the byte block.
    ''' </summary>
    Public Id As Long
    ''' <summary>
    ''' Its length sets the length of every array the methods return and the data block size, at 8
    ''' bytes per sample. Those methods fail while it is Nothing, which is its state after either
    ''' public constructor.
    ''' </summary>
    Public Samples() As Double
    ''' <summary>
    ''' Gives sample i the time i times SAMPLE_INTERVAL, with the text converted to Double at run
    ''' time; if it converts to 0.002, sample 3 sits at 0.006. Non-numeric text makes the conversion
    ''' throw, and an empty Samples gives an empty array.
    ''' </summary>
    Public Function Time() As Double()

      Dim Xl As Double() = New Double((Samples.Count - 1)) {}

      For i As Integer = 0 To Samples.Count - 1

        Xl(i) = i * SAMPLE_INTERVAL


      Next

      Return Xl

    End Function
    ''' <summary>
    ''' Multiplies each sample by the number ValR returns for DESCALING_FACTOR; with a factor of
    ''' 2.5, a sample of 4 comes back as 10. Samples itself is not changed.
    ''' </summary>
    Public Function YToArray
      Dim scalo As Double, yl As Double()
      scalo = ValR(DESCALING_FACTOR)
      ' A zero factor would flatten the trace, so 0 falls back to 1 and the samples come back as
      ' stored.
      If scalo = 0 Then scalo = 1
      yl = New Double(Samples.Count - 1) {}
      For i As Integer = 0 To Samples.Count - 1
        yl(i) = Samples(i) * scalo
      Next
      Return yl
    End Function
    ''' <summary>
    ''' Gives the same times as Time, scaled from seconds to the chosen unit: an interval of 0.00025
    ''' with millisecondi puts sample 4 at 4 × 0.00025 × 1000 = 1.0. A TimeDef value not listed
    ''' keeps the factor 1, that is, seconds.
    ''' </summary>
    Public Function XToArray(ByVal TimeDef As FileStandard.Utility.TimeDef) As Double()
      Dim xl As Double()
      ' Single holds 1,000,000 exactly, so the microsecond factor loses nothing before the product
      ' is widened to Double.
      Dim scalo As Single = 1

      Select Case TimeDef
        Case FileStandard.Utility.TimeDef.microsecondi
          scalo = 1000 * 1000
        Case Utility.TimeDef.millisecondi
          scalo = 1000
        Case Utility.TimeDef.secondi
          scalo = 1
      End Select
      xl = New Double(Samples.Count - 1) {}
      For i As Integer = 0 To Samples.Count - 1
        xl(i) = i * SAMPLE_INTERVAL * scalo
      Next
      Return xl
    End Function

    ''' <summary>
    ''' Parses one "KEY value" line and stores the value in the field whose resource string equals
    ''' KEY. A key that matches no case changes nothing, and a repeated key overwrites the earlier
    ''' value. Any exception, such as the one a Nothing argument raises at the Trim call, is
    ''' swallowed and leaves the fields as they were.
    ''' </summary>
    Public Sub SetInfo(ByVal key_value As String)
      Try
        key_value = key_value.Trim()
        ' UBound of the split is 0 when no space remains after trimming, so a bare key exits here.
        ' "DELAY  0" with two spaces passes, and its value still becomes "0" after the trim below.
        If UBound(key_value.Split(" "c)) < 1 Then Exit Sub
        ' Only the first token is the key; the value keeps its inner spaces, so "NOTE two words"
        ' stores "two words".
        Dim chiave As String = key_value.Split(" "c)(0)
        ' The value is the rest of the line after the key, spaces included, without the 0 that
        ' ends the string in the file.
        Dim valore As String = key_value.Substring(chiave.Length).Trim(" "c, ChrW(0))
        Select Case chiave
          Case ResourceStrings.GetString(24047)
            ALIAS_FILTER = valore
          Case ResourceStrings.GetString(24304)
            AMPLITUDE_RECOVERY = valore
          Case ResourceStrings.GetString(24301)
            BAND_REJECT_FILTER = valore
          Case ResourceStrings.GetString(24280)
            CDP_NUMBER = valore
          Case ResourceStrings.GetString(24259)
            CDP_TRACE = valore
          Case ResourceStrings.GetString(24230)
            CHANNEL_NUMBER = valore
          Case ResourceStrings.GetString(22901)
            DATUM = valore
          Case ResourceStrings.GetString(22855)
            DELAY = valore
          Case ResourceStrings.GetString(22845)
            DESCALING_FACTOR = valore
          Case ResourceStrings.GetString(23028)
            DIGITAL_BAND_REJECT_FILTER = valore
          Case ResourceStrings.GetString(23023)
            DIGITAL_HIGH_CUT_FILTER = valore
          Case ResourceStrings.GetString(22983)
            DIGITAL_LOW_CUT_FILTER = valore
          Case ResourceStrings.GetString(22968)
            END_OF_GROUP = valore
          Case ResourceStrings.GetString(22957)
            FIXED_GAIN = valore
          Case ResourceStrings.GetString(22928)
            HIGH_CUT_FILTER = valore
          Case ResourceStrings.GetString(22912)
            LINE_ID = valore
          Case ResourceStrings.GetString(22920)
            LOW_CUT_FILTER = valore
          Case ResourceStrings.GetString(22655)
            POLARITY = valore
          Case ResourceStrings.GetString(22624)
            RAW_RECORD = valore
          Case ResourceStrings.GetString(22635)
            RECEIVER = valore
          Case ResourceStrings.GetString(22620)
            RECEIVER_GEOMETRY = valore
          Case ResourceStrings.GetString(22606)
            RECEIVER_LOCATION = valore
          Case ResourceStrings.GetString(22584)
            RECEIVER_SPECS = valore
          Case ResourceStrings.GetString(22575)
            RECEIVER_STATION_NUMBER = valore
          Case ResourceStrings.GetString(22535)
            SAMPLE_INTERVAL = valore
          Case ResourceStrings.GetString(22775)
            SHOT_SEQUENCE_NUMBER = valore
          Case ResourceStrings.GetString(22764)
            SKEW = valore
          Case ResourceStrings.GetString(22761)
            SOURCE = valore
          Case ResourceStrings.GetString(22736)
            SOURCE_GEOMETRY = valore
          Case ResourceStrings.GetString(22720)
            SOURCE_LOCATION = valore
          Case ResourceStrings.GetString(22704)
            SOURCE_STATION_NUMBER = valore
          Case ResourceStrings.GetString(22699)
            STACK = valore
          Case ResourceStrings.GetString(22673)
            STATIC_CORRECTIONS = valore
          Case ResourceStrings.GetString(22671)
            TRACE_TYPE = valore
          Case ResourceStrings.GetString(23419)
            NOTE = valore
        End Select
      Catch ex As Exception
      End Try
    End Sub

    ''' <summary>
    ''' Keyword values are kept as text. CreateFullByteT writes an entry only for fields that are
    ''' not Nothing, so an empty string still yields "KEY " with a trailing space, while Nothing
    ''' yields no entry.
    ''' </summary>
    Public ALIAS_FILTER As String
    Public AMPLITUDE_RECOVERY As String
    Public BAND_REJECT_FILTER As String
    Public CDP_NUMBER As String
    Public CDP_TRACE As String
    Public CHANNEL_NUMBER As String
    Public DATUM As String
    Public DELAY As String
    ''' <summary>
    ''' Read through ValR by YToArray to scale the samples.
    ''' </summary>
    Public DESCALING_FACTOR As String
    Public DIGITAL_BAND_REJECT_FILTER As String
    Public DIGITAL_HIGH_CUT_FILTER As String
    Public DIGITAL_LOW_CUT_FILTER As String
    Public END_OF_GROUP As String
    Public FIXED_GAIN As String
    Public HIGH_CUT_FILTER As String
    Public LINE_ID As String
    Public LOW_CUT_FILTER As String
    Public POLARITY As String
    Public RAW_RECORD As String
    Public RECEIVER As String
    Public RECEIVER_GEOMETRY As String
    Public RECEIVER_LOCATION As String
    Public RECEIVER_SPECS As String
    Public RECEIVER_STATION_NUMBER As String
    ''' <summary>
    ''' Converted to Double on each call to Time and XToArray, so it must hold text that converts to
    ''' a number.
    ''' </summary>
    Public SAMPLE_INTERVAL As String
    Public SHOT_SEQUENCE_NUMBER As String
    Public SKEW As String
    Public SOURCE As String
    Public SOURCE_GEOMETRY As String
    Public SOURCE_LOCATION As String
    Public SOURCE_STATION_NUMBER As String
    Public STACK As String
    Public STATIC_CORRECTIONS As String
    Public TRACE_TYPE As String
    Public NOTE As String

    ''' <summary>
    ''' byte0 and byte1 open every block getByteTraccia writes; all three constructors set them to
    ''' the same values.
    ''' </summary>
    Public byte0 As Byte   'non modificabile
    Public byte1 As Byte
    Public SizeOfBlock As Short   '2
    Public SizeOfDataBlock As Integer    '4
    Public DataFormatCode As Byte
    ''' <summary>
    ''' Written whole into the descriptor. It must stay 18 bytes long, or the descriptor stops being
    ''' the 32 bytes that SizeOfBlock counts, and a Nothing array makes that write throw.
    ''' </summary>
    Public Reserved() As Byte
    Public NumberOfSamples As Integer   '4  deve essere variabile
    ''' <summary>
    ''' Count of StringTerminator bytes that close each keyword entry. It must stay between 0 and 2,
    ''' because SetBytStringTerminator copies that many bytes out of a two-byte array and Array.Copy
    ''' throws beyond it.
    ''' </summary>
    Public SizeOfStringTerminator As Byte   '1
    Public StringTerminator() As Byte 's (1 o 2)
    Public SizeOfLineTerminator As Byte 'numero dei byte da mettere in LineTerminator
    Public LineTerminator() As Byte

    ''' <summary>
    ''' Ends one keyword entry with its SizeOfStringTerminator terminator bytes, followed by the
    ''' next entry's two-byte offset, 0 until CreateByte fills it, so 0 ends the list.
    ''' </summary>
    Private Sub SetBytStringTerminator(ByRef _byte() As Byte)
      ' With 10 bytes (UBound 9) and a one-byte terminator, the array grows to 11 and the copy
      ' starts at index 10, the first new slot.
      ReDim Preserve _byte(UBound(_byte) + SizeOfStringTerminator)
      Array.Copy(StringTerminator, 0, _byte, UBound(_byte) + 1 - SizeOfStringTerminator, SizeOfStringTerminator)
      ReDim Preserve _byte(UBound(_byte) + 2)
      _byte(UBound(_byte) - 1) = 0
      _byte(UBound(_byte)) = 0
    End Sub

    ''' <summary>
    ''' Appends the ASCII bytes of str, after writing the entry's length (offset, text and
    ''' terminator) into the two bytes before it. Characters outside ASCII are encoded as "?".
    ''' </summary>
    Private Sub CreateByte(ByRef _Byte() As Byte, ByVal str As String)
      Dim tb() As Byte = System.Text.Encoding.ASCII.GetBytes(str)
      ' Fills the last two bytes, the slot left at the start of the block or by the previous
      ' SetBytStringTerminator, so _Byte must hold at least two bytes. For "DELAY 0" with a
      ' one-byte terminator it writes 2 + 7 + 1 = 10 in machine byte order; a total above 32767
      ' overflows CShort and throws.
      BitConverter.GetBytes(CShort(2 + tb.Length + SizeOfStringTerminator)).CopyTo(_Byte, UBound(_Byte) - 1)

      ' The text goes right after the length slot, one byte per step, so SetBytStringTerminator
      ' must follow to close the entry.
      For j As Integer = 0 To UBound(tb)

        ReDim Preserve _Byte(UBound(_Byte) + 1)
        _Byte(UBound(_Byte)) = tb(j)

      Next

    End Sub

    ''' <summary>
    ''' Builds the keyword block. It starts with the first entry's two-byte offset, then has one
    ''' entry per non-Nothing field in the fixed order below, with NOTE last, and is zero-padded to a
    ''' multiple of 4.
    ''' </summary>
    Private Function CreateFullByteT() As Byte()

      ' The first two bytes are the first entry's offset slot. They start as the terminator bytes
      ' and keep them only if no field is set, which gives a block of those two bytes padded to 4.
      Dim _byte(1) As Byte, stringa As String = ""
      _byte(0) = StringTerminator(0)
      _byte(1) = StringTerminator(1)

      'oggetto
      If ALIAS_FILTER IsNot Nothing Then
        ' Each field follows the same three steps: build "KEY value", let CreateByte fill the open
        ' slot and append the text, then let SetBytStringTerminator close the entry and open the
        ' next slot. Moving a block changes only the order of the entries.
        stringa = "ALIAS_FILTER" + " " + ALIAS_FILTER
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If
      If AMPLITUDE_RECOVERY IsNot Nothing Then
        stringa = "AMPLITUDE_RECOVERY" + " " + AMPLITUDE_RECOVERY
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If
      If BAND_REJECT_FILTER IsNot Nothing Then
        stringa = "BAND_REJECT_FILTER" + " " + BAND_REJECT_FILTER
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If
      If CDP_NUMBER IsNot Nothing Then
        stringa = "CDP_NUMBER" + " " + CDP_NUMBER
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If
      If CDP_TRACE IsNot Nothing Then
        stringa = "CDP_TRACE" + " " + CDP_TRACE
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If
      If CHANNEL_NUMBER IsNot Nothing Then
        stringa = "CHANNEL_NUMBER" + " " + CHANNEL_NUMBER
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If

      If DATUM IsNot Nothing Then
        stringa = "DATUM" + " " + DATUM
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If

      If DELAY IsNot Nothing Then
        stringa = "DELAY" + " " + DELAY
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If

      If DESCALING_FACTOR IsNot Nothing Then
        stringa = "DESCALING_FACTOR" + " " + DESCALING_FACTOR
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If

      If DIGITAL_BAND_REJECT_FILTER IsNot Nothing Then
        stringa = "DIGITAL_BAND_REJECT_FILTER" + " " + DIGITAL_BAND_REJECT_FILTER
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If

      If DIGITAL_HIGH_CUT_FILTER IsNot Nothing Then
        stringa = "DIGITAL_HIGH_CUT_FILTER" + " " + DIGITAL_HIGH_CUT_FILTER
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If

      If DIGITAL_LOW_CUT_FILTER IsNot Nothing Then
        stringa = "DIGITAL_LOW_CUT_FILTER" + " " + DIGITAL_LOW_CUT_FILTER
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If

      If END_OF_GROUP IsNot Nothing Then
        stringa = "END_OF_GROUP" + " " + END_OF_GROUP
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If

      If FIXED_GAIN IsNot Nothing Then
        stringa = "FIXED_GAIN" + " " + FIXED_GAIN
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If
      If HIGH_CUT_FILTER IsNot Nothing Then
        stringa = "HIGH_CUT_FILTER" + " " + HIGH_CUT_FILTER
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If

      If LINE_ID IsNot Nothing Then
        stringa = "LINE_ID" + " " + LINE_ID
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If

      If LOW_CUT_FILTER IsNot Nothing Then
        stringa = "LOW_CUT_FILTER" + " " + LOW_CUT_FILTER
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If
      If POLARITY IsNot Nothing Then
        stringa = "POLARITY" + " " + POLARITY
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If
      If RAW_RECORD IsNot Nothing Then
        stringa = "RAW_RECORD" + " " + RAW_RECORD
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If

      If RECEIVER IsNot Nothing Then
        stringa = "RECEIVER" + " " + RECEIVER
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If

      If RECEIVER_GEOMETRY IsNot Nothing Then
        stringa = "RECEIVER_GEOMETRY" + " " + RECEIVER_GEOMETRY
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If

      If RECEIVER_LOCATION IsNot Nothing Then
        stringa = "RECEIVER_LOCATION" + " " + RECEIVER_LOCATION
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If

      If RECEIVER_SPECS IsNot Nothing Then
        stringa = "RECEIVER_SPECS" + " " + RECEIVER_SPECS
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If

      If RECEIVER_STATION_NUMBER IsNot Nothing Then
        stringa = "RECEIVER_STATION_NUMBER" + " " + RECEIVER_STATION_NUMBER
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If
      If SAMPLE_INTERVAL IsNot Nothing Then
        stringa = "SAMPLE_INTERVAL" + " " + SAMPLE_INTERVAL
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If
      If SHOT_SEQUENCE_NUMBER IsNot Nothing Then
        stringa = "SHOT_SEQUENCE_NUMBER" + " " + SHOT_SEQUENCE_NUMBER
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If
      If SKEW IsNot Nothing Then
        stringa = "SKEW" + " " + SKEW
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If
      If SOURCE IsNot Nothing Then
        stringa = "SOURCE" + " " + SOURCE
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If

      If SOURCE_GEOMETRY IsNot Nothing Then
        stringa = "SOURCE_GEOMETRY" + " " + SOURCE_GEOMETRY
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If

      If SOURCE_LOCATION IsNot Nothing Then
        stringa = "SOURCE_LOCATION" + " " + SOURCE_LOCATION
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If

      If SOURCE_STATION_NUMBER IsNot Nothing Then
        stringa = "SOURCE_STATION_NUMBER" + " " + SOURCE_STATION_NUMBER
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If
      If STACK IsNot Nothing Then
        stringa = "STACK" + " " + STACK
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If
      If STATIC_CORRECTIONS IsNot Nothing Then
        stringa = "STATIC_CORRECTIONS" + " " + STATIC_CORRECTIONS
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If
      If TRACE_TYPE IsNot Nothing Then
        stringa = "TRACE_TYPE" + " " + TRACE_TYPE
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If
      If NOTE IsNot Nothing Then
        stringa = "NOTE" + " " + NOTE
        CreateByte(_byte, stringa)
        SetBytStringTerminator(_byte)
      End If

      ' Worked example: 2 offset bytes + "DELAY 0" (7) + 1 terminator + 2 end-of-list bytes = 12,
      ' already a multiple of 4.
      While _byte.Count Mod 4 <> 0
        ReDim Preserve _byte(UBound(_byte) + 1)
        _byte(UBound(_byte)) = 0
      End While
      ' The length is a multiple of 4 and at least 4, since the two starting bytes alone are
      ' padded to 4.
      Return _byte

    End Function

    ''' <summary>
    ''' Returns the whole trace as bytes: the 32-byte descriptor, the keyword block and the samples,
    ''' with all numbers little-endian as BinaryWriter writes them. With 1000 samples and a 12-byte
    ''' keyword block, the size field is 44, the data size is 8000 and the result is 8044 bytes.
    ''' </summary>
    Public Function getByteTraccia() As Byte()
      Dim tutto As Byte() = CreateFullByteT()
      Dim lungByte As Integer, lungS As Integer
      Dim ms As IO.MemoryStream
      Dim bw As IO.BinaryWriter
      ms = New IO.MemoryStream()
      bw = New IO.BinaryWriter(ms)

      bw.Write(byte0)
      bw.Write(byte1)
      ' 32 is the fixed part written here, 1+1+2+4+4+1+18+1 bytes. Convert.ToInt16 throws
      ' OverflowException once the keyword block passes 32735 bytes.
      bw.Write(Convert.ToInt16(32 + tutto.Count))
      ' 8 bytes per sample, matching the Write(Double) calls below.
      lungByte = 8 * Samples.Count
      bw.Write(Convert.ToInt32(lungByte))
      bw.Write(Convert.ToInt32(Samples.Count))
      bw.Write(CByte(5))
      bw.Write(Reserved)
      bw.Write(CByte(0)) ' 19th reserved byte: the descriptor is 32 bytes, as SizeOfBlock counts it
      bw.Write(tutto)

      lungS = Samples.Count - 1
      Dim _f As Integer = 0
      While _f <= lungS

        bw.Write(Samples(_f))

        _f += 1

      End While

      Dim bt() As System.Byte
      ReDim bt(CType(ms.Length - 1, Integer))
      ' Writing left the position at the end, so without this Seek the Read would copy nothing and
      ' bt would stay all zeros.
      ms.Seek(0, IO.SeekOrigin.Begin)
      ms.Read(bt, 0, ms.Length)
      ' Closing the writer also closes ms, so it has to come after the copy above.
      bw.Close()
      Return bt

    End Function


    ''' <summary>
    ''' Sets the default header: fixed byte0 and byte1, 18 zero reserved bytes, a one-byte string
    ''' terminator of 0, and a one-byte line terminator in an array holding 0 and 1. Samples stays
    ''' Nothing and must be set before any array or byte method is called.
    ''' </summary>
    Sub New()

      byte0 = 34

      byte1 = &H44
      Reserved = New Byte(17) {}
      SizeOfStringTerminator = 1
      StringTerminator = New Byte(1) {}
      SizeOfLineTerminator = 1
      LineTerminator = New Byte(1) {}
      SizeOfStringTerminator = 1
      StringTerminator(0) = 0
      StringTerminator(1) = 0
      SizeOfLineTerminator = 1
      LineTerminator(0) = 0
      LineTerminator(1) = 1

    End Sub
    ''' <summary>
    ''' Copies only the first two bytes of each terminator array, so both arrays must hold at least
    ''' two elements; the sizes are stored as given.
    ''' </summary>
    Sub New(ByVal SizeOfStringTerminator As Byte, ByVal StringTerminator() As Byte, ByVal SizeOfLineTerminator As Byte, ByVal LineTerminator() As Byte)

      byte0 = 34 ' NOT modificabile

      byte1 = &H44
      Reserved = New Byte(17) {}
      ' The parameters share the fields' names, so Me. is needed to reach the fields; the size 1
      ' set here is replaced a few lines down.
      Me.SizeOfStringTerminator = 1
      Me.StringTerminator = New Byte(1) {}
      Me.SizeOfLineTerminator = 1
      Me.LineTerminator = New Byte(1) {}
      Me.SizeOfStringTerminator = SizeOfStringTerminator
      Me.StringTerminator(0) = StringTerminator(0)
      Me.StringTerminator(1) = StringTerminator(1)
      Me.SizeOfLineTerminator = SizeOfLineTerminator
      Me.LineTerminator(0) = LineTerminator(0)
      Me.LineTerminator(1) = LineTerminator(1)
    End Sub

    ''' <summary>
    ''' Stores Id, Samples, every keyword field and the header fields by name. The entry for
    ''' SizeOfLineTerminator is named by a resource string, unlike the others.
    ''' </summary>
    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand, SerializationFormatter:=True)> _
    Private Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext) Implements ISerializable.GetObjectData

      info.AddValue("Id", Id) 'salva la traccia grazio al GetobjectDate
      info.AddValue("Samples", Samples)
      info.AddValue("ALIAS_FILTER", ALIAS_FILTER)
      info.AddValue("AMPLITUDE_RECOVERY", AMPLITUDE_RECOVERY)
      info.AddValue("BAND_REJECT_FILTER", BAND_REJECT_FILTER)
      info.AddValue("CDP_NUMBER", CDP_NUMBER)
      info.AddValue("CDP_TRACE", CDP_TRACE)
      info.AddValue("CHANNEL_NUMBER", CHANNEL_NUMBER)

      info.AddValue("DATUM", DATUM)
      info.AddValue("DELAY", DELAY)
      info.AddValue("DESCALING_FACTOR", DESCALING_FACTOR)
      info.AddValue("DIGITAL_BAND_REJECT_FILTER", DIGITAL_BAND_REJECT_FILTER)

      info.AddValue("DIGITAL_HIGH_CUT_FILTER", DIGITAL_HIGH_CUT_FILTER)
      info.AddValue("DIGITAL_LOW_CUT_FILTER", DIGITAL_LOW_CUT_FILTER)
      info.AddValue("END_OF_GROUP", END_OF_GROUP)
      info.AddValue("FIXED_GAIN", FIXED_GAIN)
      info.AddValue("HIGH_CUT_FILTER", HIGH_CUT_FILTER)
      info.AddValue("LINE_ID", LINE_ID)
      info.AddValue("LOW_CUT_FILTER", LOW_CUT_FILTER)
      info.AddValue("POLARITY", POLARITY)
      info.AddValue("RAW_RECORD", RAW_RECORD)
      info.AddValue("RECEIVER", RECEIVER)
      info.AddValue("RECEIVER_GEOMETRY", RECEIVER_GEOMETRY)
      info.AddValue("RECEIVER_LOCATION", RECEIVER_LOCATION)
      info.AddValue("RECEIVER_SPECS", RECEIVER_SPECS)
      info.AddValue("RECEIVER_STATION_NUMBER", RECEIVER_STATION_NUMBER)
      info.AddValue("SAMPLE_INTERVAL", SAMPLE_INTERVAL)
      info.AddValue("SHOT_SEQUENCE_NUMBER", SHOT_SEQUENCE_NUMBER)
      info.AddValue("SKEW", SKEW)
      info.AddValue("SOURCE", SOURCE)
      info.AddValue("SOURCE_GEOMETRY", SOURCE_GEOMETRY)
      info.AddValue("SOURCE_LOCATION", SOURCE_LOCATION)
      info.AddValue("SOURCE_STATION_NUMBER", SOURCE_STATION_NUMBER)
      info.AddValue("STACK", STACK)
      info.AddValue("STATIC_CORRECTIONS", STATIC_CORRECTIONS)
      info.AddValue("TRACE_TYPE", TRACE_TYPE)
      info.AddValue("NOTE", NOTE)


      info.AddValue("byte0", byte0)
      info.AddValue("byte1", byte1)
      info.AddValue("SizeOfBlock", SizeOfBlock)

      info.AddValue("SizeOfDataBlock", SizeOfDataBlock)
      info.AddValue("DataFormatCode", DataFormatCode)
      info.AddValue("Reserved", Reserved)
      info.AddValue("NumberOfSamples", NumberOfSamples)

      info.AddValue("SizeOfStringTerminator", SizeOfStringTerminator)
      info.AddValue("StringTerminator", StringTerminator)
      info.AddValue(ResourceStrings.GetString(22297), SizeOfLineTerminator)
      info.AddValue("LineTerminator", LineTerminator)

    End Sub ' End GetObjectData

    ''' <summary>
    ''' Rebuilds a trace from what GetObjectData stored, but reads only Id, Samples and the keyword
    ''' fields. The header fields get fixed defaults instead: both terminator arrays are all zeros,
    ''' and SizeOfBlock, SizeOfDataBlock, DataFormatCode and NumberOfSamples are left at 0.
    ''' </summary>
    <System.Security.Permissions.SecurityPermissionAttribute(System.Security.Permissions.SecurityAction.Demand, serializationformatter:=True)> _
    Private Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)

      byte0 = 34 ' NOT modificabile
      byte1 = &H44
      Reserved = New Byte(17) {}
      SizeOfStringTerminator = 1
      StringTerminator = New Byte(1) {}
      SizeOfLineTerminator = 1
      LineTerminator = New Byte(1) {}
      Try

        ' GetInt32 converts the stored Long; an Id outside Integer range throws here and, through
        ' the catch, leaves Samples and every keyword field Nothing.
        Id = info.GetInt32("Id")

        ' Samples may come back as an ArrayList or as an array. The ArrayList elements are
        ' converted to Double one by one, and an empty list gives an empty array.
        If TypeOf info.GetValue("Samples", GetType(Object)) Is ArrayList Then

          Dim Samples1 As New ArrayList
          Samples1 = info.GetValue("Samples", GetType(ArrayList))
          ReDim Samples(Samples1.Count - 1)
          For i As Integer = 0 To Samples1.Count - 1
            Samples(i) = Samples1(i)
          Next

        Else

          ' The stored array is assigned through a runtime conversion to Double(), which succeeds
          ' only for a Double array or Nothing; anything else throws and ends the read here.
          Samples = info.GetValue("Samples", GetType(Array))

        End If

        ' Keys are read in order, so the first missing one stops the rest: a stream lacking SKEW
        ' keeps every field up to SHOT_SEQUENCE_NUMBER and leaves SKEW through NOTE as Nothing.
        ALIAS_FILTER = info.GetString("ALIAS_FILTER")
        AMPLITUDE_RECOVERY = info.GetString("AMPLITUDE_RECOVERY")
        BAND_REJECT_FILTER = info.GetString("BAND_REJECT_FILTER")
        CDP_NUMBER = info.GetString("CDP_NUMBER")

        CDP_TRACE = info.GetString("CDP_TRACE")
        CHANNEL_NUMBER = info.GetString("CHANNEL_NUMBER")
        DATUM = info.GetString("DATUM")
        DELAY = info.GetString("DELAY")

        DESCALING_FACTOR = info.GetString("DESCALING_FACTOR")

        DIGITAL_BAND_REJECT_FILTER = info.GetString("DIGITAL_BAND_REJECT_FILTER")
        DIGITAL_HIGH_CUT_FILTER = info.GetString("DIGITAL_HIGH_CUT_FILTER")

        DIGITAL_LOW_CUT_FILTER = info.GetString("DIGITAL_LOW_CUT_FILTER")
        END_OF_GROUP = info.GetString("END_OF_GROUP")
        FIXED_GAIN = info.GetString("FIXED_GAIN")
        HIGH_CUT_FILTER = info.GetString("HIGH_CUT_FILTER")
        LINE_ID = info.GetString("LINE_ID")
        LOW_CUT_FILTER = info.GetString("LOW_CUT_FILTER")
        POLARITY = info.GetString("POLARITY")
        RAW_RECORD = info.GetString("RAW_RECORD")
        RECEIVER = info.GetString("RECEIVER")

        RECEIVER_GEOMETRY = info.GetString("RECEIVER_GEOMETRY")

        RECEIVER_LOCATION = info.GetString("RECEIVER_LOCATION")
        RECEIVER_SPECS = info.GetString("RECEIVER_SPECS")

        RECEIVER_STATION_NUMBER = info.GetString("RECEIVER_STATION_NUMBER")

        SAMPLE_INTERVAL = info.GetString("SAMPLE_INTERVAL")

        SHOT_SEQUENCE_NUMBER = info.GetString("SHOT_SEQUENCE_NUMBER")
        SKEW = info.GetString("SKEW")
        SOURCE = info.GetString("SOURCE")

        SOURCE_GEOMETRY = info.GetString("SOURCE_GEOMETRY")
        SOURCE_LOCATION = info.GetString("SOURCE_LOCATION")
        SOURCE_STATION_NUMBER = info.GetString("SOURCE_STATION_NUMBER")

        STACK = info.GetString("STACK")
        STATIC_CORRECTIONS = info.GetString("STATIC_CORRECTIONS")
        TRACE_TYPE = info.GetString("TRACE_TYPE")
        NOTE = info.GetString("NOTE")

      Catch ex As Exception
        'Esco con gli oggetti che so leggere
      End Try


    End Sub

  End Class
End Namespace
