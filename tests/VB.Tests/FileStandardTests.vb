Imports System.Globalization
Imports System.IO
Imports System.Text
Imports FileStandard.Fenritix
Imports FileStandard.SEG1
Imports FileStandard.SEG2
Imports FileStandard.SEGY
Imports FileStandard.SU
Imports Xunit

''' <summary>
''' Each FileStandard reader on a small file written here in the layout the reader expects (the one
''' Easy HVSR's CaricaTracce relies on), and each ToFile writer read back by its reader.
''' </summary>
Public Class FileStandardTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance for each test, so every test gets its own folder; Dispose
    ''' deletes the folder and its files.
    ''' </summary>
    Private ReadOnly Cartella As String = Path.Combine(Path.GetTempPath(), "fs_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        ' Invariant culture makes the numbers the readers format, and those Double.Parse reads
        ' here, use a dot. One Seg1 check switches culture and restores this.
        CultureInfo.CurrentCulture = CultureInfo.InvariantCulture
        Directory.CreateDirectory(Cartella)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Cartella, True)
    End Sub

    Private Function Scrivi(nome As String, dati As Byte()) As String
        Dim fn = Path.Combine(Cartella, nome)
        File.WriteAllBytes(fn, dati)
        Return fn
    End Function

    Private Shared Sub Put(bw As BinaryWriter, b As Byte(), bigEndian As Boolean)
        ' BitConverter gives little-endian bytes on the usual platforms; reversing them gives
        ' big-endian order.
        If bigEndian Then Array.Reverse(b)
        bw.Write(b)
    End Sub

    ''' <summary>SEG-2 string block: [Int16 offset to next][text][00] per entry, then 00 00, padded to 4.</summary>
    Private Shared Function Seg2Stringhe(ParamArray testi As String()) As Byte()
        Dim ms As New MemoryStream, bw As New BinaryWriter(ms)
        For Each t In testi
            ' The offset counts the Int16 itself, the text and one terminator. "INSTRUMENT TEST"
            ' has 15 characters, so its offset is 18. A zero offset ends the list, and zeros pad
            ' the block to a multiple of 4.
            bw.Write(CShort(t.Length + 3))
            bw.Write(Encoding.ASCII.GetBytes(t))
            bw.Write(CByte(0))
        Next
        bw.Write(CShort(0))
        While ms.Length Mod 4 <> 0
            bw.Write(CByte(0))
        End While
        Return ms.ToArray()
    End Function

    ''' <summary>Standard little-endian SEG-2: trace k holds Valore(k, i) in format code codici(k).</summary>
    Private Shared Function Seg2(codici As Byte(), ns As Integer) As Byte()
        Dim n = codici.Length
        Dim info = Seg2Stringhe("ACQUISITION_DATE 01/02/2020", "INSTRUMENT TEST", "NOTE rilievo di prova")
        Dim blocchi As New List(Of Byte())
        For k = 0 To n - 1
            Dim tinfo = Seg2Stringhe("CHANNEL_NUMBER " & (k + 1), "SAMPLE_INTERVAL 0.002", "DESCALING_FACTOR 1", "DELAY 0")
            Dim ms As New MemoryStream, bw As New BinaryWriter(ms)
            For i = 0 To ns - 1
                ' Trace data is written per SEG-2 format code: 1 writes Int16, 2 Int32, 4 Single
                ' and 5 Double.
                Select Case codici(k)
                    Case 1 : bw.Write(CShort(Valore(k, i)))
                    Case 2 : bw.Write(CInt(Valore(k, i)))
                    Case 4 : bw.Write(CSng(Valore(k, i)))
                    Case 5 : bw.Write(Valore(k, i))
                End Select
            Next
            Dim dati = ms.ToArray()
            ms = New MemoryStream : bw = New BinaryWriter(ms)
            ' The trace descriptor is two id bytes, an Int16 block size, an Int32 data length, an
            ' Int32 sample count, the code byte and 19 zeros: 2+2+4+4+1+19 = 32 bytes before the
            ' strings.
            bw.Write(New Byte() {&H22, &H44})
            bw.Write(CShort(32 + tinfo.Length))
            bw.Write(dati.Length)
            bw.Write(ns)
            bw.Write(codici(k))
            bw.Write(New Byte(18) {})
            bw.Write(tinfo)
            bw.Write(dati)
            blocchi.Add(ms.ToArray())
        Next
        Dim f As New MemoryStream, w As New BinaryWriter(f)
        ' The file descriptor is two id bytes, Int16 revision, Int16 pointer-block size (4 bytes
        ' per trace), Int16 trace count, six more bytes and 18 zeros: 32 bytes in all.
        w.Write(New Byte() {&H55, &H3A})
        w.Write(CShort(1)) : w.Write(CShort(4 * n)) : w.Write(CShort(n))
        w.Write(New Byte() {1, 0, 0, 1, &HA, 0})
        w.Write(New Byte(17) {})
        ' The first trace block follows the descriptor, the pointer block and the file strings:
        ' with 3 traces it starts at 32 + 12 + info.Length. Each later pointer adds the previous
        ' block's length.
        Dim p = 32 + 4 * n + info.Length
        For Each b In blocchi
            w.Write(p)
            p += b.Length
        Next
        w.Write(info)
        For Each b In blocchi
            w.Write(b)
        Next
        Return f.ToArray()
    End Function

    ''' <summary>Integer samples for codes 1 and 2, a quarter added for the float codes.</summary>
    Private Shared Function Valore(k As Integer, i As Integer) As Double
        ' Trace 0 sample 3 gives 103, and trace 2 sample 1 gives 301.25. The quarter is exact in a
        ' Single, so the float traces compare exactly.
        Return (k + 1) * 100 + i + If(k >= 2, 0.25, 0)
    End Function

    ''' <summary>
    ''' SEG-Y traces (240-byte header, NS at 114, dt in µs at 116, then samples), after a 3600-byte
    ''' file header when conIntestazione; SU is the same without it, big-endian.
    ''' </summary>
    Private Shared Function Segy(fmt As Short, ntr As Integer, ns As Short, dt As Short, bigEndian As Boolean, conIntestazione As Boolean, valori As Func(Of Integer, Integer, Double)) As Byte()
        Dim ms As New MemoryStream, bw As New BinaryWriter(ms)
        If conIntestazione Then
            bw.Write(Encoding.ASCII.GetBytes(New String(" "c, 3200)))
            Dim bh(399) As Byte
            ' The binary header places the sample interval at byte 16, the sample count at 20 and
            ' the format at 24, matching the SEG-Y standard's binary-header positions.
            Array.Copy(If(bigEndian, BitConverter.GetBytes(dt).Reverse().ToArray(), BitConverter.GetBytes(dt)), 0, bh, 16, 2)
            Array.Copy(If(bigEndian, BitConverter.GetBytes(ns).Reverse().ToArray(), BitConverter.GetBytes(ns)), 0, bh, 20, 2)
            Array.Copy(If(bigEndian, BitConverter.GetBytes(fmt).Reverse().ToArray(), BitConverter.GetBytes(fmt)), 0, bh, 24, 2)
            bw.Write(bh)
        End If
        For k = 0 To ntr - 1
            Put(bw, BitConverter.GetBytes(k + 1), bigEndian)
            ' The Int32 sequence number and 110 zeros put NS at offset 114 and dt at 116; 122 more
            ' zeros fill the header: 4 + 110 + 2 + 2 + 122 = 240.
            bw.Write(New Byte(109) {})
            Put(bw, BitConverter.GetBytes(ns), bigEndian)
            Put(bw, BitConverter.GetBytes(dt), bigEndian)
            bw.Write(New Byte(121) {})
            For i = 0 To ns - 1
                ' Format 2 writes Int32 samples, and any other code here writes a 4-byte Single,
                ' so the SU and format-5 tests read IEEE floats.
                If fmt = 2 Then
                    Put(bw, BitConverter.GetBytes(CInt(valori(k, i))), bigEndian)
                Else
                    Put(bw, BitConverter.GetBytes(CSng(valori(k, i))), bigEndian)
                End If
            Next
        Next
        Return ms.ToArray()
    End Function

    <Fact>
    Public Sub Seg2_LeggeIlFileStandard()
        Dim fn = Scrivi("t.seg2", Seg2(New Byte() {1, 2, 4}, 8))

        Dim seg As New ClassSeg2()
        Assert.True(seg.Estrai(fn))

        Assert.Equal("rilievo di prova", seg.NOTE)
        Assert.NotNull(seg.Tracce)
        Assert.Equal(3, seg.Tracce.Count)
        For k = 0 To 2
            ' Every trace must give back Valore as Double whatever its stored code, so Int16 and
            ' Int32 samples return as whole numbers.
            Assert.Equal(Enumerable.Range(0, 8).Select(Function(i) Valore(k, i)).ToArray(), seg.Tracce(k).Samples)
        Next
    End Sub

    <Fact>
    Public Sub Segy_LeggeCampioniEIntervallo()
        ' Trace k holds (k + 1) × 1000 + i, so trace 2 reads 3000 to 3007, with 4000 µs between
        ' samples.
        Dim fn = Scrivi("t.segy", Segy(2, 4, 8, 4000, False, True, Function(k, i) (k + 1) * 1000 + i))

        Dim seg As New ClassSEGY()
        seg.Estrai(fn)

        Assert.Equal(4, seg.Tracce.Count)
        Assert.Equal(CShort(4000), seg.Tracce(0).SampleInterval)
        For k = 0 To 3
            Assert.Equal(Enumerable.Range(0, 8).Select(Function(i) CSng((k + 1) * 1000 + i)).ToArray(), seg.Tracce(k).Samples)
        Next
    End Sub

    <Fact>
    Public Sub Su_LeggeICampioniFloatSenzaArrotondarli()
        ' The values all end in .5, which shows whether the reader keeps the fraction of a float
        ' sample.
        Dim fn = Scrivi("t.su", Segy(1, 4, 8, 2000, True, False, Function(k, i) k + i + 0.5))

        Dim su As New ClassSU(fn)

        Assert.Equal(4, su.Tracce.Count)
        Assert.Equal(CShort(2000), su.Tracce(0).SampleInterval)
        For k = 0 To 3
            Assert.Equal(Enumerable.Range(0, 8).Select(Function(i) CSng(k + i + 0.5)).ToArray(), su.Tracce(k).Samples)
        Next
    End Sub

    <Fact>
    Public Sub Fenritix_LeggeCampioniDecimaliEIntervallo()
        Dim righe As New List(Of String) From {"ACME", "STR 1", "OPERATORE", "JOB 7", "01/02/2020", "10:00", "", "",
                                               "4", "nota", "40", "100", "0"}
        For g = 1 To 24
            righe.Add("=12")
        Next
        ' Row j holds sample j of all 24 traces, so trace k reads k, k + 0.25, k + 0.5 and k +
        ' 0.75 down the four rows.
        For j = 0 To 3
            For k = 0 To 23
                righe.Add((k + j / 4).ToString(CultureInfo.InvariantCulture))
            Next
        Next
        Dim fn = Path.Combine(Cartella, "t.dta")
        File.WriteAllLines(fn, righe)

        Dim ar As New ClassFenritix()
        ar.estrai(fn)

        Assert.Equal(24, ar.Tracce.Count)
        Assert.Equal(0.01, ar.Tracce(0).SAMPLE_INTERVAL, 12)
        For k = 0 To 23
            Assert.Equal(Enumerable.Range(0, 4).Select(Function(j) k + j / 4).ToArray(), ar.Tracce(k).Samples)
        Next
    End Sub

    <Fact>
    Public Sub DrmSara_LeggeCampioniEIntervallo()
        Dim intestazione As New StringBuilder
        ' A sample interval field of 200 is expected back as 0.005, that is 1/200.
        intestazione.Append("sample_interval_field = 200" & vbCrLf & "record_length_field = 8" & vbCrLf & "source_location_field1 = 3" & vbCrLf)
        For k = 1 To 3
            intestazione.Append("number_of_traces_field = " & k & vbCrLf & "receiver_location_field1 = " & k & vbCrLf &
                                "receiver_location_field2 = 0" & vbCrLf & "receiver_location_field3 = 0" & vbCrLf)
        Next
        Dim ms As New MemoryStream, bw As New BinaryWriter(ms)
        ' The text header is padded with spaces to 50000 bytes, and the Int32 samples begin right
        ' after it.
        bw.Write(Encoding.ASCII.GetBytes(intestazione.ToString().PadRight(50000)))
        For k = 0 To 2
            For i = 0 To 7
                ' Trace k sample i is (k + 1) × 100 − i, so trace 1 runs from 200 down to 193.
                bw.Write((k + 1) * 100 - i)
            Next
        Next
        ' Data after the last trace is left unread.
        bw.Write(-1)
        Dim fn = Scrivi("t.drm", ms.ToArray())

        Dim drm As New ClassDRMSara()
        drm.Estrai(fn)

        Assert.Equal(3, drm.Tracce.Count)
        Assert.Equal(0.005, Double.Parse(drm.Tracce(0).SAMPLE_INTERVAL), 6)
        For k = 0 To 2
            Assert.Equal(Enumerable.Range(0, 8).Select(Function(i) CDbl((k + 1) * 100 - i)).ToArray(), drm.Tracce(k).Samples)
        Next
    End Sub

    <Fact>
    Public Sub Seg1_LeggeCampioniEIntervallo()
        ' "500" in the interval field is expected back as 0.5, and "62.5" as 0.0625, so the field
        ' ends up divided by 1000.
        Dim seg = LeggiSeg1("500")

        Assert.Equal(3, seg.Tracce.Count)
        Assert.Equal(0.5, Double.Parse(seg.Tracce(0).SAMPLE_INTERVAL))
        For k = 1 To 3
            ' The mantissas 1000k, −1000k, 200k and 7k, with exponents 2, 0, 1 and 2, each come
            ' back multiplied by 2 to the power (1 − exponent): 500k, −2000k, 200k and 3.5k.
            Assert.Equal(New Double() {500 * k, -2000 * k, 200 * k, 3.5 * k}, seg.Tracce(k - 1).Samples)
        Next

        ' With a decimal comma the fractional rate keeps its fraction.
        CultureInfo.CurrentCulture = New CultureInfo("it-IT")
        Try
            Assert.Equal(0.0625, Double.Parse(LeggiSeg1("62.5").Tracce(0).SAMPLE_INTERVAL))
        Finally
            CultureInfo.CurrentCulture = CultureInfo.InvariantCulture
        End Try
    End Sub

    Private Function LeggiSeg1(intervallo As String) As ClassSeg1
        Dim ms As New MemoryStream, bw As New BinaryWriter(ms)
        Dim record = {"1", "2", "0315981430", "OP", "MC", "REC", "HT", "DF", "IM", "IS", "O1", "O2", "O3", "O4",
                      "3", "N", "4", intervallo, "0", "HP", "LP", "NF", "SL", "SO", "GN"}.ToList()
        record.AddRange(Enumerable.Repeat("CH", 3 * 7))
        ' Every field is followed by "$$": 25 record fields, then three channels of seven fields
        ' each.
        bw.Write(Encoding.ASCII.GetBytes(String.Join("", record.Select(Function(r) r & "$$"))))
        bw.Write(New Byte() {3, 3})
        ' Per channel one group: four Int16 mantissas, then exponents (sample 4 | sample 3), (sample 2 | sample 1).
        For k = 1 To 3
            bw.Write(CShort(1000 * k)) : bw.Write(CShort(-1000 * k)) : bw.Write(CShort(200 * k)) : bw.Write(CShort(7 * k))
            bw.Write(New Byte() {&H21, &H2})
        Next
        ' The interval is in the name so the two calls write distinct files.
        Dim fn = Scrivi("t" & intervallo & ".seg1", ms.ToArray())

        Dim seg As New ClassSeg1()
        seg.Estrai(fn)
        Return seg
    End Function

    <Fact>
    Public Sub Dolang_LeggeICampioniDiOgniCanale()
        ' The header declares 500 samples while only 6 are written per channel, so only the first
        ' six of each trace are compared.
        Dim righe As New List(Of String) From {"COMPANY: ACME", "INSTRUMENT: DMS 48", "DATE: 01/02/2020", "TIME: 10:00",
                                               "CHANNELS", "3", "SAMPLES", "500", "SP INTERVAL", "2.5", "CH INTERVAL", "1.5",
                                               "NO OF SAMPLE", "6"}
        For k = 0 To 2
            righe.Add("---- SAMPLES ----")
            righe.AddRange(Enumerable.Range(0, 6).Select(Function(i) (k * 10 + i + 0.5).ToString(CultureInfo.InvariantCulture)))
        Next
        Dim fn = Path.Combine(Cartella, "t.dolang")
        File.WriteAllLines(fn, righe)

        Dim dol As New ClassDolang()
        dol.Estrai(fn)

        Assert.Equal(3, dol.Tracce.Count)
        Assert.Equal(0.0005, Double.Parse(dol.Tracce(0).SAMPLE_INTERVAL), 9)
        For k = 0 To 2
            Assert.Equal(Enumerable.Range(0, 6).Select(Function(i) k * 10 + i + 0.5).ToArray(), dol.Tracce(k).Samples.Take(6).ToArray())
        Next
    End Sub

    <Fact>
    Public Sub Seg2_ToFile_SiRileggeConGliStessiCampioni()
        Dim seg As New ClassSeg2()
        ' Codes 1, 2 and 5 make an Int16, an Int32 and a Double trace, which ToFile must write
        ' back unchanged.
        seg.Estrai(Scrivi("t.seg2", Seg2(New Byte() {1, 2, 5}, 8)))
        Dim copia = Path.Combine(Cartella, "copia.seg2")
        ' The note is set on trace 0 alone; the copy must carry it in that trace's strings only.
        seg.Tracce(0).NOTE = "canale 1"

        Assert.True(seg.ToFile(copia))
        Dim riletto As New ClassSeg2()
        riletto.Estrai(copia)

        Assert.NotNull(riletto.Tracce)
        Assert.Equal(3, riletto.Tracce.Count)
        For k = 0 To 2
            Assert.Equal(seg.Tracce(k).Samples, riletto.Tracce(k).Samples)
        Next
        Assert.Equal("rilievo di prova", riletto.NOTE)
        ' As a reader that follows each string's offset: the file's strings, then the first trace's.
        Dim b = File.ReadAllBytes(copia)
        ' The file strings start after the 32-byte descriptor and the pointer block, which is 12
        ' bytes for three traces.
        Assert.Equal({"ACQUISITION_DATE 01/02/2020", "INSTRUMENT TEST", "NOTE rilievo di prova"}, Stringhe(b, 32 + 4 * 3))
        ' The first trace pointer sits at byte 32; adding the trace descriptor's 32 fixed bytes
        ' reaches that trace's strings.
        Assert.Equal({"NOTE canale 1"}, Stringhe(b, BitConverter.ToInt32(b, 32) + 32))
    End Sub

    ''' <summary>The SEG-2 strings from p on: each is [Int16 offset to next][text][one terminator byte], up to a 0 offset.</summary>
    Private Shared Function Stringhe(b As Byte(), p As Integer) As List(Of String)
        Dim testi As New List(Of String)
        Dim n As Short = BitConverter.ToInt16(b, p)
        Do While n <> 0
            ' The offset counts itself and the terminator, so the text is n − 3 bytes: "NOTE
            ' canale 1" has 13 characters and offset 16.
            testi.Add(Encoding.ASCII.GetString(b, p + 2, n - 3))
            p += n
            n = BitConverter.ToInt16(b, p)
        Loop
        Return testi
    End Function

    <Fact>
    Public Sub Segy_ToFile_SiRileggeConGliStessiCampioni()
        Dim seg As New ClassSEGY()
        ' Format 5 stores Singles, and values such as −0.75 are exact in a Single, so the
        ' rewritten file must give the same floats.
        seg.Estrai(Scrivi("t.segy", Segy(5, 4, 8, 4000, False, True, Function(k, i) k - i - 0.75)))
        Dim copia = Path.Combine(Cartella, "copia.segy")

        seg.ToFile(copia)
        Dim riletto As New ClassSEGY()
        riletto.Estrai(copia)

        Assert.Equal(4, riletto.Tracce.Count)
        For k = 0 To 3
            Assert.Equal(Enumerable.Range(0, 8).Select(Function(i) CSng(k - i - 0.75)).ToArray(), riletto.Tracce(k).Samples)
        Next
    End Sub
End Class
