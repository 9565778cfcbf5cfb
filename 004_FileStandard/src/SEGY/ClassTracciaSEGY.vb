' Holds one seismic trace: a 240-byte header of 2- and 4-byte integers followed by its sample
' values, and moves it between binary streams and memory. Estrai reads the header fields in a
' fixed order, sizes Samples from the header's sample count and reads each sample in the width
' picked by the format code. ToFile writes the same fields back in the same order and uses the
' format code stored during reading. Byte order is left to the ClassUtility in U, which the public
' constructor creates and a subclass must create itself before reading. XToArray and YToArray turn
' the samples into a time axis and an amplitude array of Doubles.
Imports System.IO
Imports FileStandard.Utility
Imports FileStandard.Utility.TimeDef

Namespace SEGY
''' <summary>
''' Serializable covers every instance field, including U, so ClassUtility also carries the
''' attribute.
''' </summary>
<Serializable()> _
Public Class ClassTracciaSEGY

    ''' <summary>
    ''' Only used during the conversion from double to the proper format defined with the "DataSampleFormatCode"
    ''' </summary>
    ''' <remarks></remarks>
    Private SingleValue As Single
    Private int32value As Integer
    Private int16value As Int16

    ''' <summary>
    ''' Set by Estrai and read again by ToFile, so a trace is written with the same sample width it
    ''' was read with; a code outside 1 to 5 matches no Case, so both loops skip every sample.
    ''' </summary>
    Private DataSampleFormatCode As Integer

    ''' <summary>
    ''' Estrai sizes this array from NumberOfSamplesInThisTrace, while ToFile loops over that header
    ''' count and not over Samples.Length, so code that resizes the array must update the count to
    ''' match.
    ''' </summary>
    Public Samples() As Single

    ' Head
    Public TraceSequenceNumber As Integer
    Public TraceSequenceNumberWithinSEGYFile As Integer
    Public OriginalFieldRecordNumber As Integer
    Public TraceNumberWithinTheOriginalFieldRecord As Integer
    Public EnergySourcePointNumber As Integer
    Public EnsembleNumber As Integer
    Public TraceNumberWithinTheEnsemble As Integer
    Public TraceIdentificationCode As Int16
    Public NumberOfVerticallySummedTraces As Int16
    Public NumberOfHorizontallyStackedTraces As Int16
    Public Data As Int16
    Public DistanceFromCenterOfTheSource As Integer
    Public ReceiverGroupElevation As Integer
    Public SurfaceElevation As Integer
    Public SourceDepth As Integer
    Public DatumElevationAtReceiverGroup As Integer
    Public DatumElevationAtSource As Integer
    Public WaterDepthAtSource As Integer
    Public WaterDepthAtGroup As Integer
    Public ScalarToBeAppliedToAllElevations As Int16
    Public ScalarToBeAppliedToAllCoordinates As Int16
    Public SourceCoordinateX As Integer
    Public SourceCoordinateY As Integer
    Public GroupCoordinateX As Integer
    Public GroupCoordinateY As Integer
    Public CoordinateUnits As Int16
    Public WeatheringVelocity As Int16
    Public SubweatheringVelocity As Int16
    Public UpholeTimeAtSource As Int16
    Public UpholeTimeAtGroup As Int16
    Public SourceStaticCorrection As Int16
    Public GroupStaticCorrection As Int16
    Public TotalStaticApplied As Int16
    Public LagTimeA As Int16
    Public LagTimeB As Int16
    Public DelayRecordingTime As Int16
    Public MuteTimeStart As Int16
    Public MuteTimeEnd As Int16
    ''' <summary>
    ''' As an Int16 this caps a trace at 32,767 samples; it drives the ReDim and both sample loops.
    ''' </summary>
    Public NumberOfSamplesInThisTrace As Int16
    ''' <summary>
    ''' XToArray treats this value as microseconds between consecutive samples.
    ''' </summary>
    Public SampleInterval As Int16
    Public GainType As Int16
    Public InstrumentGainConstantDB As Int16
    Public InstrumentEarlyOrInitialGainDB As Int16
    Public Correlated As Int16
    Public SweepFrequencyAtStart As Int16
    Public SweepFrequencyAtEnd As Int16
    Public SweepLength As Int16
    Public SweepType As Int16
    Public SweepTraceTaperLengthAtStart As Int16
    Public SweepTraceTaperLengthAtEnd As Int16
    Public TaperType As Int16
    Public AliasFilterFrequency As Int16
    Public AliasFilterSlope As Int16
    Public NotchFilterFrequency As Int16
    Public NotchFilterSlope As Int16
    Public LowCutFrequency As Int16
    Public HighCutFrequency As Int16
    Public LowCutSlope As Int16
    Public HighCutSlope As Int16
    Public Year As Int16
    Public Day As Int16
    Public Hour As Int16
    Public Minute As Int16
    Public Second As Int16
    Public TimeVasis As Int16
    Public TraceWeightingFactor As Int16
    Public GeophoneGroupNumberOfRollSwitchPositionOne As Int16
    Public GeophoneGroupNumberOfTraceNumberOneWithinOriginal As Int16
    Public GeophoneGroupNumberOfLastTraceWithinOriginal As Int16
    Public GapSize As Int16
    Public OverTravel As Int16
    Public XCoordinateOfEnsemble As Integer
    Public YCoordinateOfEnsemble As Integer
    Public InLinePoststackData3D As Integer
    Public CrossLinePoststackData3D As Integer
    Public ShotpointNumber As Integer
    Public ScalarToBeAppliedToTheShotpointNumber As Int16
    Public TraceValueMeasurementUnit As Int16
    Public TransductionConstant1 As Integer
    Public TransductionConstant2 As Int16
    Public TransductionUnits As Int16
    Public Device_TraceIdentifier As Int16
    Public ScalarToBeAppliedToTimesSpecified As Int16
    Public SourceType_Orientation As Int16
    Public SourceEnergyDirection1 As Integer
    Public SourceEnergyDirection2 As Int16
    Public SourceMeasurement1 As Integer
    Public SourceMeasurement2 As Int16
    Public SourceMeasurementUnit As Int16
    ''' <summary>
    ''' Declared with upper bound 7, so it holds 8 bytes, which close the header at 240 bytes.
    ''' </summary>
    Public Unassigned1(7) As Byte

    ''' <summary>
    ''' Decides byte order for every header and sample read or write; it must be set before Estrai
    ''' or ToFile runs.
    ''' </summary>
    Protected U As ClassUtility

    ''' <summary>
    ''' Leaves U as Nothing, so a derived class must assign U before calling Estrai, as
    ''' ClassTracciaSU does.
    ''' </summary>
    Protected Sub New()

    End Sub

    Public Sub New(ByVal reader As BinaryReader, ByVal DataSampleFormatCode As Integer)

        ' True makes ClassUtility skip byte reversal, so BitConverter decodes the values in the
        ' machine's native order.
        U = New ClassUtility(True)
        Estrai(reader, DataSampleFormatCode)

    End Sub

    ''' <summary>
    ''' Expects the reader to sit at the first byte of a trace header and advances it by 240 bytes
    ''' plus the sample data, which makes successive calls walk a stream trace by trace; for example
    ''' 1000 samples with code 1 consume 240 + 4000 = 4240 bytes, and with code 3 consume 240 + 2000
    ''' = 2240 bytes.
    ''' </summary>
    Public Sub Estrai(ByVal reader As BinaryReader, ByVal DataSampleFormatCode As Integer)
        ' A failing read stops the extraction and the error reaches the caller.

        Me.DataSampleFormatCode = DataSampleFormatCode

        ' Lettura Traccia

        TraceSequenceNumber = U.Read4Bytes(reader)
        TraceSequenceNumberWithinSEGYFile = U.Read4Bytes(reader)
        OriginalFieldRecordNumber = U.Read4Bytes(reader)
        TraceNumberWithinTheOriginalFieldRecord = U.Read4Bytes(reader)
        EnergySourcePointNumber = U.Read4Bytes(reader)
        EnsembleNumber = U.Read4Bytes(reader)
        TraceNumberWithinTheEnsemble = U.Read4Bytes(reader)
        ' The 2-byte fields start here, at byte offset 28 of the header.
        TraceIdentificationCode = U.Read2Bytes(reader)
        NumberOfVerticallySummedTraces = U.Read2Bytes(reader)
        NumberOfHorizontallyStackedTraces = U.Read2Bytes(reader)
        Data = U.Read2Bytes(reader)
        ' Byte offset 36; eight 4-byte values follow up to offset 68.
        DistanceFromCenterOfTheSource = U.Read4Bytes(reader)
        ReceiverGroupElevation = U.Read4Bytes(reader)
        SurfaceElevation = U.Read4Bytes(reader)
        SourceDepth = U.Read4Bytes(reader)
        DatumElevationAtReceiverGroup = U.Read4Bytes(reader)
        DatumElevationAtSource = U.Read4Bytes(reader)
        WaterDepthAtSource = U.Read4Bytes(reader)
        WaterDepthAtGroup = U.Read4Bytes(reader)
        ScalarToBeAppliedToAllElevations = U.Read2Bytes(reader)
        ScalarToBeAppliedToAllCoordinates = U.Read2Bytes(reader)
        SourceCoordinateX = U.Read4Bytes(reader)
        SourceCoordinateY = U.Read4Bytes(reader)
        GroupCoordinateX = U.Read4Bytes(reader)
        GroupCoordinateY = U.Read4Bytes(reader)
        ' Byte offset 88; from here to OverTravel run 46 Int16 fields, bytes 88 to 179.
        CoordinateUnits = U.Read2Bytes(reader)
        WeatheringVelocity = U.Read2Bytes(reader)
        SubweatheringVelocity = U.Read2Bytes(reader)
        UpholeTimeAtSource = U.Read2Bytes(reader)
        UpholeTimeAtGroup = U.Read2Bytes(reader)
        SourceStaticCorrection = U.Read2Bytes(reader)
        GroupStaticCorrection = U.Read2Bytes(reader)
        TotalStaticApplied = U.Read2Bytes(reader)
        LagTimeA = U.Read2Bytes(reader)
        LagTimeB = U.Read2Bytes(reader)
        DelayRecordingTime = U.Read2Bytes(reader)
        MuteTimeStart = U.Read2Bytes(reader)
        MuteTimeEnd = U.Read2Bytes(reader)
        NumberOfSamplesInThisTrace = U.Read2Bytes(reader)
        SampleInterval = U.Read2Bytes(reader)
        GainType = U.Read2Bytes(reader)
        InstrumentGainConstantDB = U.Read2Bytes(reader)
        InstrumentEarlyOrInitialGainDB = U.Read2Bytes(reader)
        Correlated = U.Read2Bytes(reader)
        SweepFrequencyAtStart = U.Read2Bytes(reader)
        SweepFrequencyAtEnd = U.Read2Bytes(reader)
        SweepLength = U.Read2Bytes(reader)
        SweepType = U.Read2Bytes(reader)
        SweepTraceTaperLengthAtStart = U.Read2Bytes(reader)
        SweepTraceTaperLengthAtEnd = U.Read2Bytes(reader)
        TaperType = U.Read2Bytes(reader)
        AliasFilterFrequency = U.Read2Bytes(reader)
        AliasFilterSlope = U.Read2Bytes(reader)
        NotchFilterFrequency = U.Read2Bytes(reader)
        NotchFilterSlope = U.Read2Bytes(reader)
        LowCutFrequency = U.Read2Bytes(reader)
        HighCutFrequency = U.Read2Bytes(reader)
        LowCutSlope = U.Read2Bytes(reader)
        HighCutSlope = U.Read2Bytes(reader)
        Year = U.Read2Bytes(reader)
        Day = U.Read2Bytes(reader)
        Hour = U.Read2Bytes(reader)
        Minute = U.Read2Bytes(reader)
        Second = U.Read2Bytes(reader)
        TimeVasis = U.Read2Bytes(reader)
        TraceWeightingFactor = U.Read2Bytes(reader)
        GeophoneGroupNumberOfRollSwitchPositionOne = U.Read2Bytes(reader)
        GeophoneGroupNumberOfTraceNumberOneWithinOriginal = U.Read2Bytes(reader)
        GeophoneGroupNumberOfLastTraceWithinOriginal = U.Read2Bytes(reader)
        GapSize = U.Read2Bytes(reader)
        OverTravel = U.Read2Bytes(reader)
        ' Byte offset 180, where 4-byte fields resume.
        XCoordinateOfEnsemble = U.Read4Bytes(reader)
        YCoordinateOfEnsemble = U.Read4Bytes(reader)
        InLinePoststackData3D = U.Read4Bytes(reader)
        CrossLinePoststackData3D = U.Read4Bytes(reader)
        ShotpointNumber = U.Read4Bytes(reader)
        ScalarToBeAppliedToTheShotpointNumber = U.Read2Bytes(reader)
        TraceValueMeasurementUnit = U.Read2Bytes(reader)
        TransductionConstant1 = U.Read4Bytes(reader)
        TransductionConstant2 = U.Read2Bytes(reader)
        TransductionUnits = U.Read2Bytes(reader)
        Device_TraceIdentifier = U.Read2Bytes(reader)
        ScalarToBeAppliedToTimesSpecified = U.Read2Bytes(reader)
        SourceType_Orientation = U.Read2Bytes(reader)
        SourceEnergyDirection1 = U.Read4Bytes(reader)
        SourceEnergyDirection2 = U.Read2Bytes(reader)
        SourceMeasurement1 = U.Read4Bytes(reader)
        SourceMeasurement2 = U.Read2Bytes(reader)
        SourceMeasurementUnit = U.Read2Bytes(reader)
        ' Byte offset 232; BinaryReader.ReadBytes returns a shorter array if the stream ends
        ' early, and that shorter array replaces the 8-byte one.
        Unassigned1 = reader.ReadBytes(Unassigned1.Length)

        ' ReDim drops any samples from an earlier read; a count of 0 gives an empty array.
        ReDim Samples(NumberOfSamplesInThisTrace - 1)

        For I As Integer = 0 To NumberOfSamplesInThisTrace - 1
            ' The format code is checked again for each sample, and each Case decides how many
            ' bytes that sample takes from the stream.
            Select Case Me.DataSampleFormatCode
                Case 1
                    ' Codes 1 and 5 both decode the four bytes with BitConverter.ToSingle, as IEEE
                    ' single precision.
                    Samples(I) = U.ReadSingle(reader)
                Case 2
                    ' The Integer is widened to Single, which is exact only up to 16,777,216 in
                    ' magnitude; larger values round to the nearest representable Single.
                    Samples(I) = U.ReadInt32(reader)
                Case 3
                    ' Every Int16 value fits exactly in a Single.
                    Samples(I) = U.ReadInt16(reader)
                Case 4
                    Samples(I) = U.ReadInt32(reader)
                Case 5
                    Samples(I) = U.ReadSingle(reader)
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Save the trace.
    ''' </summary>
    Public Sub ToFile(ByRef wr As BinaryWriter)
        ' Fields are written in exactly the order Estrai reads them, so a trace written with the
        ' same byte order as it was read gives back the same 240 header bytes.
        U.WriteInt32(TraceSequenceNumber, wr)
        U.WriteInt32(TraceSequenceNumberWithinSEGYFile, wr)
        U.WriteInt32(OriginalFieldRecordNumber, wr)
        U.WriteInt32(TraceNumberWithinTheOriginalFieldRecord, wr)
        U.WriteInt32(EnergySourcePointNumber, wr)
        U.WriteInt32(EnsembleNumber, wr)
        U.WriteInt32(TraceNumberWithinTheEnsemble, wr)
        U.WriteInt16(TraceIdentificationCode, wr)
        U.WriteInt16(NumberOfVerticallySummedTraces, wr)
        U.WriteInt16(NumberOfHorizontallyStackedTraces, wr)
        U.WriteInt16(Data, wr)
        U.WriteInt32(DistanceFromCenterOfTheSource, wr)
        U.WriteInt32(ReceiverGroupElevation, wr)
        U.WriteInt32(SurfaceElevation, wr)
        U.WriteInt32(SourceDepth, wr)
        U.WriteInt32(DatumElevationAtReceiverGroup, wr)
        U.WriteInt32(DatumElevationAtSource, wr)
        U.WriteInt32(WaterDepthAtSource, wr)
        U.WriteInt32(WaterDepthAtGroup, wr)
        U.WriteInt16(ScalarToBeAppliedToAllElevations, wr)
        U.WriteInt16(ScalarToBeAppliedToAllCoordinates, wr)
        U.WriteInt32(SourceCoordinateX, wr)
        U.WriteInt32(SourceCoordinateY, wr)
        U.WriteInt32(GroupCoordinateX, wr)
        U.WriteInt32(GroupCoordinateY, wr)
        U.WriteInt16(CoordinateUnits, wr)
        U.WriteInt16(WeatheringVelocity, wr)
        U.WriteInt16(SubweatheringVelocity, wr)
        U.WriteInt16(UpholeTimeAtSource, wr)
        U.WriteInt16(UpholeTimeAtGroup, wr)
        U.WriteInt16(SourceStaticCorrection, wr)
        U.WriteInt16(GroupStaticCorrection, wr)
        U.WriteInt16(TotalStaticApplied, wr)
        U.WriteInt16(LagTimeA, wr)
        U.WriteInt16(LagTimeB, wr)
        U.WriteInt16(DelayRecordingTime, wr)
        U.WriteInt16(MuteTimeStart, wr)
        U.WriteInt16(MuteTimeEnd, wr)
        ' This header count, not Samples.Length, decides how many samples the loop below writes.
        U.WriteInt16(NumberOfSamplesInThisTrace, wr)
        U.WriteInt16(SampleInterval, wr)
        U.WriteInt16(GainType, wr)
        U.WriteInt16(InstrumentGainConstantDB, wr)
        U.WriteInt16(InstrumentEarlyOrInitialGainDB, wr)
        U.WriteInt16(Correlated, wr)
        U.WriteInt16(SweepFrequencyAtStart, wr)
        U.WriteInt16(SweepFrequencyAtEnd, wr)
        U.WriteInt16(SweepLength, wr)
        U.WriteInt16(SweepType, wr)
        U.WriteInt16(SweepTraceTaperLengthAtStart, wr)
        U.WriteInt16(SweepTraceTaperLengthAtEnd, wr)
        U.WriteInt16(TaperType, wr)
        U.WriteInt16(AliasFilterFrequency, wr)
        U.WriteInt16(AliasFilterSlope, wr)
        U.WriteInt16(NotchFilterFrequency, wr)
        U.WriteInt16(NotchFilterSlope, wr)
        U.WriteInt16(LowCutFrequency, wr)
        U.WriteInt16(HighCutFrequency, wr)
        U.WriteInt16(LowCutSlope, wr)
        U.WriteInt16(HighCutSlope, wr)
        U.WriteInt16(Year, wr)
        U.WriteInt16(Day, wr)
        U.WriteInt16(Hour, wr)
        U.WriteInt16(Minute, wr)
        U.WriteInt16(Second, wr)
        U.WriteInt16(TimeVasis, wr)
        U.WriteInt16(TraceWeightingFactor, wr)
        U.WriteInt16(GeophoneGroupNumberOfRollSwitchPositionOne, wr)
        U.WriteInt16(GeophoneGroupNumberOfTraceNumberOneWithinOriginal, wr)
        U.WriteInt16(GeophoneGroupNumberOfLastTraceWithinOriginal, wr)
        U.WriteInt16(GapSize, wr)
        U.WriteInt16(OverTravel, wr)
        U.WriteInt32(XCoordinateOfEnsemble, wr)
        U.WriteInt32(YCoordinateOfEnsemble, wr)
        U.WriteInt32(InLinePoststackData3D, wr)
        U.WriteInt32(CrossLinePoststackData3D, wr)
        U.WriteInt32(ShotpointNumber, wr)
        U.WriteInt16(ScalarToBeAppliedToTheShotpointNumber, wr)
        U.WriteInt16(TraceValueMeasurementUnit, wr)
        U.WriteInt32(TransductionConstant1, wr)
        U.WriteInt16(TransductionConstant2, wr)
        U.WriteInt16(TransductionUnits, wr)
        U.WriteInt16(Device_TraceIdentifier, wr)
        U.WriteInt16(ScalarToBeAppliedToTimesSpecified, wr)
        U.WriteInt16(SourceType_Orientation, wr)
        U.WriteInt32(SourceEnergyDirection1, wr)
        U.WriteInt16(SourceEnergyDirection2, wr)
        U.WriteInt32(SourceMeasurement1, wr)
        U.WriteInt16(SourceMeasurement2, wr)
        U.WriteInt16(SourceMeasurementUnit, wr)
        ' Writes the array at whatever length it currently has, 8 bytes after a full read.
        wr.Write(Unassigned1)

        For I As Integer = 0 To NumberOfSamplesInThisTrace - 1
            Select Case DataSampleFormatCode
                Case 1, 5
                    U.WriteSingle(Samples(I), wr)
                Case 2, 4
                    ' The Single is converted to Integer by rounding to the nearest value, ties to
                    ' even, so 2.5 is written as 2; a value outside the Integer range raises an
                    ' OverflowException.
                    U.WriteInt32(Samples(I), wr)
                Case 3
                    ' The same rounding applies here, and any value outside -32,768 to 32,767
                    ' raises an OverflowException.
                    U.WriteInt16(Samples(I), wr)
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Method to convert the ClassTrace to an Array of X coordinates
    ''' </summary>

    Public Function XToArray(Unit As TimeDef) As Double()
        ' Length comes from Samples, not from the header count; an empty Samples array gives an
        ' empty result.
        Dim X(Samples.Count - 1) As Double
        Dim ConversionFactor As Single
        Dim ConversionType As TimeDef = Unit

        ' Any unit not listed below keeps this factor of 1, so its values stay in microseconds.
        ConversionFactor = 1

        Select Case ConversionType
            Case TimeDef.microsecondi
                ConversionFactor = 1 ' 1 us = 1 us
            Case TimeDef.millisecondi
                ConversionFactor = 0.001 ' 1 us = 0.001 ms
            Case TimeDef.secondi
                ConversionFactor = 0.000001 ' 1 us = 0.000001 s
        End Select

        For I As Integer = 0 To Samples.Count - 1
            ' Integer times Int16 gives an Integer, then times the Single factor gives a Single,
            ' so results carry Single precision; with SampleInterval 2000 in millisecondi, sample
            ' 3 gives 3 * 2000 * 0.001 = 6.
            X(I) = I * SampleInterval * ConversionFactor
        Next
        Return X
    End Function

    ''' <summary>
    ''' Method to convert the ClassTrace to an Array of Y coordinates
    ''' </summary>
    Public Function YToArray() As Double()
        Dim Y(Samples.Count - 1) As Double
        For i As Integer = 0 To Samples.Count - 1
            ' Widening a Single to a Double is exact.
            Y(i) = Samples(i)
        Next
        Return Y
    End Function
End Class
End Namespace
