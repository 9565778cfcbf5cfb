' Holds the 400-byte SEG-Y binary file header and copies it field by field between a BinaryReader
' and a BinaryWriter. The constructor reads every field in file order through ClassUtility's
' Read4Bytes and Read2Bytes helpers. ToFile writes the fields back in the same order with
' WriteInt32 and WriteInt16, so the byte layout that is read is the layout that is written. The
' ClassUtility instance made in the constructor is kept for ToFile, so a header is always read
' before it can be written.
Imports FileStandard.Utility
Imports System.IO

Namespace SEGY
	<Serializable()> _
	Public Class ClassHeaderFileSEGY
		Public JobId As Integer
		Public LineNumber As Integer
		Public ReelNumber As Integer
		Public NumberOfDataTracesPerEnsemble As Short
		Public NumberOfAuxiliaryTracesPerEnsemble As Short
		Public SampleInterval As Short
		Public SampleIntervalOriginalFieldRecording As Short
		Public NumberOfSamplesPerDataTrace As Short
		Public NumberOfSamplesPerDataTraceForOriginalField As Short
		Public DataSampleFormatCode As Short
		Public EnsembleFold As Short
		Public TraceSorting As Short
		Public VerticalSumCode As Short
		Public SweepFrequencyAtStart As Short
		Public SweepFrequencyAtEnd As Short
		Public SweepLength As Short
		Public SweepTypeCode As Short
		Public TraceNumberOfSweepChannel As Short
		Public SweepTraceTaperLengthAtStart As Short
		Public SweepTraceTaperLengthAtEnd As Short
		Public Taper As Short
		Public CorrelatedDataTraces As Short
		Public BinaryGainRecovered As Short
		Public AmplitudeRecoveryMethod As Short
		Public MeasurementSystem As Short
		Public ImpulseSignalPolarity As Short
		Public VibratoryPolarityCode As Short
		''' <summary>
		''' Holds 240 bytes, and its length sets how many bytes the constructor reads; this puts
		''' SEGYFormatRevisionNumber at byte offset 300 of the header (12 + 48 + 240).
		''' </summary>
		Public Unassigned1(239) As Byte
		Public SEGYFormatRevisionNumber As Short
		''' <summary>
		''' Declared Integer but read and written as two bytes.
		''' </summary>
		Public FixedLengthTraceFlag As Integer
		Public NumberOf3200byte As Short
		''' <summary>
		''' Sized to 94 bytes in the constructor so that the header totals 400 bytes.
		''' </summary>
		Public Unassigned2() As Byte
		''' <summary>
		''' Set by the constructor and reused by ToFile for writing.
		''' </summary>
		Private U As ClassUtility
		''' <summary>
		''' Consumes 400 bytes from the reader's current position: 12 for three 4-byte fields, 48
		''' for 24 two-byte fields, then 240, 6 and 94 for the rest. ReadBytes returns a shorter
		''' array if the stream ends early.
		''' </summary>
		Public Sub New(ByRef reader As BinaryReader)
			Unassigned2 = New Byte(93) {}
			U = New ClassUtility(True)
			JobId = U.Read4Bytes(reader)
			LineNumber = U.Read4Bytes(reader)
			ReelNumber = U.Read4Bytes(reader)
			NumberOfDataTracesPerEnsemble = U.Read2Bytes(reader)
			NumberOfAuxiliaryTracesPerEnsemble = U.Read2Bytes(reader)
			SampleInterval = U.Read2Bytes(reader)
			SampleIntervalOriginalFieldRecording = U.Read2Bytes(reader)
			NumberOfSamplesPerDataTrace = U.Read2Bytes(reader)
			NumberOfSamplesPerDataTraceForOriginalField = U.Read2Bytes(reader)
			DataSampleFormatCode = U.Read2Bytes(reader)
			EnsembleFold = U.Read2Bytes(reader)
			TraceSorting = U.Read2Bytes(reader)
			VerticalSumCode = U.Read2Bytes(reader)
			SweepFrequencyAtStart = U.Read2Bytes(reader)
			SweepFrequencyAtEnd = U.Read2Bytes(reader)
			SweepLength = U.Read2Bytes(reader)
			SweepTypeCode = U.Read2Bytes(reader)
			TraceNumberOfSweepChannel = U.Read2Bytes(reader)
			SweepTraceTaperLengthAtStart = U.Read2Bytes(reader)
			SweepTraceTaperLengthAtEnd = U.Read2Bytes(reader)
			Taper = U.Read2Bytes(reader)
			CorrelatedDataTraces = U.Read2Bytes(reader)
			BinaryGainRecovered = U.Read2Bytes(reader)
			AmplitudeRecoveryMethod = U.Read2Bytes(reader)
			MeasurementSystem = U.Read2Bytes(reader)
			ImpulseSignalPolarity = U.Read2Bytes(reader)
			VibratoryPolarityCode = U.Read2Bytes(reader)
			Unassigned1 = reader.ReadBytes(Unassigned1.Length)
			SEGYFormatRevisionNumber = U.Read2Bytes(reader)
			FixedLengthTraceFlag = U.Read2Bytes(reader)
			NumberOf3200byte = U.Read2Bytes(reader)
			Unassigned2 = reader.ReadBytes(Unassigned2.Length)
		End Sub

		''' <summary>
		''' Writes the fields in the constructor's read order. The two byte arrays are written at
		''' whatever length they hold, so a header read from a short stream is written shorter than
		''' 400 bytes.
		''' </summary>
		Public Sub ToFile(ByRef wr As BinaryWriter)
			U.WriteInt32(JobId, wr)
			U.WriteInt32(LineNumber, wr)
			U.WriteInt32(ReelNumber, wr)
			U.WriteInt16(NumberOfDataTracesPerEnsemble, wr)
			U.WriteInt16(NumberOfAuxiliaryTracesPerEnsemble, wr)
			U.WriteInt16(SampleInterval, wr)
			U.WriteInt16(SampleIntervalOriginalFieldRecording, wr)
			U.WriteInt16(NumberOfSamplesPerDataTrace, wr)
			U.WriteInt16(NumberOfSamplesPerDataTraceForOriginalField, wr)
			U.WriteInt16(DataSampleFormatCode, wr)
			U.WriteInt16(EnsembleFold, wr)
			U.WriteInt16(TraceSorting, wr)
			U.WriteInt16(VerticalSumCode, wr)
			U.WriteInt16(SweepFrequencyAtStart, wr)
			U.WriteInt16(SweepFrequencyAtEnd, wr)
			U.WriteInt16(SweepLength, wr)
			U.WriteInt16(SweepTypeCode, wr)
			U.WriteInt16(TraceNumberOfSweepChannel, wr)
			U.WriteInt16(SweepTraceTaperLengthAtStart, wr)
			U.WriteInt16(SweepTraceTaperLengthAtEnd, wr)
			U.WriteInt16(Taper, wr)
			U.WriteInt16(CorrelatedDataTraces, wr)
			U.WriteInt16(BinaryGainRecovered, wr)
			U.WriteInt16(AmplitudeRecoveryMethod, wr)
			U.WriteInt16(MeasurementSystem, wr)
			U.WriteInt16(ImpulseSignalPolarity, wr)
			U.WriteInt16(VibratoryPolarityCode, wr)
			wr.Write(Unassigned1)
			U.WriteInt16(SEGYFormatRevisionNumber, wr)
			' FixedLengthTraceFlag goes through WriteInt16, which matches the two-byte read in the
			' constructor.
			U.WriteInt16(FixedLengthTraceFlag, wr)
			U.WriteInt16(NumberOf3200byte, wr)
			wr.Write(Unassigned2)
		End Sub
	End Class
End Namespace
