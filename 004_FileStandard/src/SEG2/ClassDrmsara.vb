' Reads a binary file whose first 50000 bytes hold CR-terminated key=value lines and whose
' remainder holds the samples, filling the ClassSeg2 header and traces. Estrai splits the header
' into lines and passes each one to SetInfo. SetInfo keeps the current channel and pending values
' in Static locals, so later keys act on the trace chosen by earlier ones. Samples are then read
' trace by trace, using each trace's NumberOfSamples.
Imports System.IO
Imports System.Math
Imports FileStandard.Utility.ClassUtility

Namespace SEG2
<Serializable()>
Public Class ClassDRMSara
    Inherits ClassSeg2

    ''' <summary>
    ''' Deserialization constructor that hands the stored data to the ClassSeg2 constructor.
    ''' </summary>
    <System.Security.Permissions.SecurityPermission(System.Security.Permissions.SecurityAction.Demand, SerializationFormatter:=True)>
    Public Sub New(ByVal info As Runtime.Serialization.SerializationInfo, ByVal context As Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub

    Public Sub New()

    End Sub

    Public Sub SetInfo(ByVal Key_Value As String)

        ' Lines without '=' are ignored. The key is the trimmed text before the first '=', and the
        ' value is the trimmed text between the first '=' and any second one.
        If Key_Value.Contains("=") Then

            Dim key As String = Key_Value.Split("="c)(0).Trim()
            Dim value As String = Key_Value.Split("="c)(1).Trim()
            ' Static locals keep their values between calls on this instance and carry state from
            ' one header line to the next. channel stays -1 until a channel is selected.
            Static channel As Integer = -1
            Static intervallo_campionamento As Single
            Static numero_campioni As Integer
            Static sorgente_1 As String
            Static sorgente_2 As String
            Static sorgente_3 As String
            Static ricevitore_1 As String
            Static ricevitore_2 As String
            Static ricevitore_3 As String

            Select Case key.ToLower()
                Case "format_field"
                    TRACE_SORT = "AS ACQUIRED"
                    UNITS = "METERS"

                Case "shot_number_field"
                    ACQUISITION_DATE = value
                Case "profile_field"
                    ACQUISITION_TIME = value


                Case "sample_interval_field"
                    ' Stored as the reciprocal, e.g. 1000 gives 0.001.
                    intervallo_campionamento = 1 / (ValR(value))


                Case "record_length_field"
                    numero_campioni = ValR(value)


                Case "source_name_field"

                Case "source_location_field2"
                    sorgente_1 = value

                Case "source_location_field3"
                    If value.Length > 0 Then
                        sorgente_2 = value
                    Else
                        sorgente_2 = ""
                    End If

                Case "source_location_field4"
                    If value.Length > 0 Then
                        sorgente_3 = value
                    Else
                        sorgente_3 = ""
                    End If

                Case "source_location_field1"
                    ' Replaces the trace list with this many empty traces, so it must come before
                    ' any channel key.
                    numeroTracce = ValR(value)
                    Tracce = New List(Of ClassTracciaSeg2)()
                    For i As Integer = 1 To numeroTracce
                        Tracce.Add(New ClassTracciaSeg2())
                    Next

                Case "note"
                    NOTE = value

                'Chiave per informazioni canale e altre caratteristiche.
                Case "number_of_traces_field"
                    ' Channels are counted from 1 in the file, e.g. value 3 selects Tracce(2) and
                    ' keeps 3 as CHANNEL_NUMBER. Interval and sample count are copied at this
                    ' point, so their keys must come earlier.
                    channel = CInt(ValR(value) - 1)
                    Tracce(channel).CHANNEL_NUMBER = channel + 1
                    Tracce(channel).DELAY = 0
                    Tracce(channel).DESCALING_FACTOR = 1
                    Tracce(channel).NumberOfSamples = numero_campioni
                    Tracce(channel).SAMPLE_INTERVAL = intervallo_campionamento
                    Tracce(channel).Samples = New Double(numero_campioni - 1) {}

                Case "receiver_location_field1"
                    ricevitore_1 = CStr(ValR(value))

                Case "receiver_location_field2"
                    ' An empty value leaves ricevitore_2 as it was for the previous channel,
                    ' whereas empty source fields are reset to empty.
                    If value.Length > 0 Then
                        ricevitore_2 = CStr(ValR(value))
                    End If

                Case "receiver_location_field3"
                    If value.Length > 0 Then
                        ricevitore_3 = CStr(ValR(value))
                    End If
                    ' The parts are joined as text with ';', e.g. sorgente_1 "12" with the other
                    ' two empty gives "12;;".
                    Tracce(channel).SOURCE_LOCATION = sorgente_1 & ";" & sorgente_2 & ";" & sorgente_3
                    Tracce(channel).RECEIVER_LOCATION = ricevitore_1 & ";" & ricevitore_2 & ";" & ricevitore_3

                Case "number_of_sources_field"
                Case "number_of_components_field"
                Case "source_location_field5"
                Case "receiver_location_field4"
                Case "receiver_location_field5"
            End Select


        End If
    End Sub

    ''' <summary>
    ''' The header is read byte by byte up to position 50000. After that come little-endian Int32
    ''' samples, trace after trace. Data after the last trace is not read.
    ''' </summary>
    Public Sub Estrai(ByVal fname As String)
        Dim i, j As Integer
        Dim buff As Byte

        'get basic info
        Dim b As New IO.BinaryReader(File.Open(fname, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read))
        Try
        Dim UsefulInfo As String = ""
        Tracce = New List(Of ClassTracciaSeg2)

        If b.BaseStream.Position <> b.BaseStream.Length Then

            UsefulInfo = ""

            ' Each byte becomes one character through Chr. On CR (13) the following byte is
            ' consumed as the line feed and the collected line goes to SetInfo. Text after the
            ' last CR before position 50000 is never passed on.
            While (b.BaseStream.Position < 50000)
                buff = b.ReadByte()

                'if buff return, newline
                If (buff = 13) Then
                    buff = b.ReadByte()
                    SetInfo(UsefulInfo)
                    UsefulInfo = ""
                    Continue While
                End If

                UsefulInfo = UsefulInfo + Chr(buff)

            End While

            ' ReadInt32 reads little-endian 32-bit integers. Each one is stored as a Double
            ' sample, filling each trace in turn.
            For i = 0 To Tracce.Count() - 1

                For j = 0 To Tracce(i).NumberOfSamples - 1
                    Tracce(i).Samples(j) = b.ReadInt32()
                Next

            Next
        End If
        Finally
        ' The Finally block closes the reader and its file even when parsing throws.
        b.Close()
        End Try

    End Sub
End Class
End Namespace
