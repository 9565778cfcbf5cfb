Namespace Fenritix
<Serializable> Public Class ClassFenritix

    Public Tracce As List(Of ClassTracciaFenritix)
    Private _numeroTracce As Integer = 24
    Private _nomeCompagnia, _nStrumento, _nomeOperatore, _riferimentoJob, _data, _ora, _disponibile1, _disponibile2 As String
    Private _nCampioni As Integer
    Private _note As String
    Private _tempoTotAcquisizione As Double
    Private _frequenzaTaglioPassaBasso As String
    Private _mSecRitardoTrigger As String
    Private _amplificazione() As String

    Public ReadOnly Property NumeroTracce As Integer
        Get
            Return _numeroTracce
        End Get
    End Property
    Public ReadOnly Property NomeCompagnia As String
        Get
            Return _nomeCompagnia
        End Get
    End Property
    Public ReadOnly Property NumeroStrumento As String
        Get
            Return _nStrumento
        End Get
    End Property
    Public ReadOnly Property NomeOperatore As String
        Get
            Return _nomeOperatore
        End Get
    End Property
    Public ReadOnly Property RiferimentoJob As String
        Get
            Return _riferimentoJob
        End Get
    End Property
    Public ReadOnly Property Data As String
        Get
            Return _data
        End Get
    End Property
    Public ReadOnly Property NumeroCampioni As Integer
        Get
            Return _nCampioni
        End Get
    End Property
    Public ReadOnly Property Note As String
        Get
            Return _note
        End Get
    End Property

    Public ReadOnly Property TempoTotaleAcquisizione As Double
        Get
            Return _tempoTotAcquisizione
        End Get
    End Property

    ''' <summary>
    ''' Unlike the per-trace SAMPLE_INTERVAL, this is not divided by 1000. With a total of 500 and
    ''' 1000 samples it gives 0.5. When NumeroCampioni is 0, Double division yields Infinity, or NaN
    ''' if the total is also 0.
    ''' </summary>
    Public ReadOnly Property SampleInterval As Double
        Get
            Return _tempoTotAcquisizione / _nCampioni
        End Get
    End Property

    ''' <summary>
    ''' Indexes outside 0 to NumeroTracce-1 give Nothing rather than an exception.
    ''' </summary>
    Default Public ReadOnly Property Amplificazione(ByVal index As Integer) As String
        Get
            If index >= 0 And index < _numeroTracce Then
                Return _amplificazione(index)
            Else : Return Nothing
            End If

        End Get
    End Property

    Public Sub New()
        _mSecRitardoTrigger = ""
        _nStrumento = ""
        _nomeOperatore = ""
        ' The array is sized from the field initializer's value of 24, so it holds one gain string
        ' per trace, indexes 0 to 23.
        _amplificazione = New String(_numeroTracce - 1) {}
        _disponibile1 = ""
        _numeroTracce = 24
        _riferimentoJob = ""
        _data = ""
        _ora = ""
        _disponibile2 = ""
        _nCampioni = 0
        _nomeCompagnia = ""
        Tracce = New List(Of ClassTracciaFenritix)
        _tempoTotAcquisizione = 0
        _note = ""
        _frequenzaTaglioPassaBasso = ""
    End Sub

    Private Function GetLine(ByVal s As String) As String
        Return s.Replace("=", "")
    End Function

    ''' <summary>
    ''' Reads a text file line by line in a fixed order: 13 header lines, then one gain line per
    ''' trace, then the sample values. A missing file leaves every field at its constructor default.
    ''' </summary>
    Sub estrai(ByVal Fname As String)
        If Not IO.File.Exists(Fname) Then Exit Sub
        Using StreamR As New IO.StreamReader(Fname)
        ' Only the first line keeps any '=' characters; every later text field has all of them
        ' removed by GetLine.
        _nomeCompagnia = StreamR.ReadLine
        _nStrumento = GetLine(StreamR.ReadLine)
        _nomeOperatore = GetLine(StreamR.ReadLine)
        _riferimentoJob = GetLine(StreamR.ReadLine)
        _data = GetLine(StreamR.ReadLine)
        _ora = GetLine(StreamR.ReadLine)
        _disponibile1 = GetLine(StreamR.ReadLine)
        _disponibile2 = GetLine(StreamR.ReadLine)
        _nCampioni = CInt(Utility.ClassUtility.ValR(StreamR.ReadLine))
        _note = GetLine(StreamR.ReadLine)
        _tempoTotAcquisizione = Utility.ClassUtility.ValR(StreamR.ReadLine)
        _frequenzaTaglioPassaBasso = GetLine(StreamR.ReadLine)
        _mSecRitardoTrigger = GetLine(StreamR.ReadLine)
        Dim max As Integer = _numeroTracce - 1
        Dim i As Integer = 0
        ' The loop consumes exactly NumeroTracce lines, one gain per trace, before the sample
        ' block begins.
        If i <= max Then
            Do
                _amplificazione(i) = GetLine(StreamR.ReadLine)
                i += 1
            Loop Until i > max
        End If

        ' This expects Tracce to be empty on entry, as it is after New, so that Tracce(n) is the
        ' trace just added.
        For n As Integer = 0 To _numeroTracce - 1
            Dim t As New ClassTracciaFenritix
            Tracce.Add(t)
            Tracce(n).Samples = New Double(_nCampioni - 1) {}
            ' The per-trace interval is the header total divided by the sample count and then by
            ' 1000, matching the seconds unit noted on SAMPLE_INTERVAL. With a total of 500 and
            ' 1000 samples it is 0.0005.
            Tracce(n).SAMPLE_INTERVAL = _tempoTotAcquisizione / _nCampioni / 1000
        Next
        For j As Integer = 0 To _nCampioni - 1
            For k As Integer = 0 To Tracce.Count - 1
                Tracce(k).Samples(j) = Utility.ClassUtility.ValR(StreamR.ReadLine)
            Next
        Next
        End Using
    End Sub


End Class

<Serializable> Public Class ClassTracciaFenritix
    Public Samples() As Double
    Public SAMPLE_INTERVAL As Double ' In secondi
    ''' <summary>
    ''' Being ReadOnly, this factor can only be set in the constructor, so it stays 1.
    ''' </summary>
    Public ReadOnly DESCALING_FACTOR As Double
    Public Sub New()
        DESCALING_FACTOR = 1
    End Sub
    ''' <summary>
    ''' Times start at 0 and step by SAMPLE_INTERVAL, so sample i sits at i times the interval in
    ''' seconds.
    ''' </summary>
    Public Function Time() As Double()
        Dim tempo(samples.Count - 1) As Double
        Utility.ClassUtility.ValR(CStr(SAMPLE_INTERVAL))
        For i As Integer = 0 To samples.count - 1
            tempo(i) = i * SAMPLE_INTERVAL
        Next
        Return tempo
    End Function

    Public Function YToArray()
        ' A factor of zero is replaced by 1, so the result is never forced to all zeros.
        Dim DetrendFactor As Double = Utility.ClassUtility.ValR(CStr(DESCALING_FACTOR))
        If DetrendFactor = 0 Then DetrendFactor = 1
        Dim Arr(Samples.Count - 1) As Double
        For i As Integer = 0 To Arr.Length - 1
            Arr(i) = Samples(i) * (DetrendFactor)

        Next
        Return Arr
    End Function

    ''' <summary>
    ''' SAMPLE_INTERVAL is in seconds, and ydenom scales it to the requested unit. Any TimeDef value
    ''' not listed keeps seconds. For example, with 0.0005 s and millisecondi, index 2 gives 2 ×
    ''' 0.0005 × 1000 = 1.0.
    ''' </summary>
    Public Overloads Function XToArray(ByVal TimeDef As Utility.TimeDef) As Double()
        Dim ydenom As Single = 1
        Select Case TimeDef
            Case Utility.TimeDef.microsecondi
                ydenom = 1000000

            Case Utility.TimeDef.millisecondi
                ydenom = 1000
            Case Utility.TimeDef.secondi
                ydenom = 1
        End Select
        Dim Arr(Samples.Count - 1) As Double
        Utility.ClassUtility.ValR(CStr(SAMPLE_INTERVAL))
        For i As Integer = 0 To Arr.Length - 1
            Arr(i) = i * SAMPLE_INTERVAL * ydenom
        Next
        Return Arr

    End Function

End Class

End Namespace
