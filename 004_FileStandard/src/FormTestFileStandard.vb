' Loads seismic trace files in several formats through the FileStandard reader classes, shows them
' in a test form and can write SEGY and SEG2 files back out. Each load handler reads the chosen
' file and clears the chart's series list. It then asks every trace for its time axis in
' milliseconds and its sample values, and hands each pair of arrays to DisegnaChart, which adds
' one line series. The SEGY and SEG2 readers stay in form fields so the save buttons can reuse the
' last loaded file. The export button starts an external program chosen by the user.
Imports C1.Win.C1Chart
Imports FileStandard.SEGY
Imports FileStandard.SEG2
Imports FileStandard.SU
Imports FileStandard.Utility
Imports FileStandard.SEG1
Public Class FormTestFileStandard
    ''' <summary>
    ''' Replaced on each SEGY load; SaveSegyButton_Click writes whatever file was loaded last and
    ''' does nothing while this is Nothing.
    ''' </summary>
    Dim SegyFile As FileStandard.SEGY.ClassSEGY

    ''' <summary>
    ''' Same role as SegyFile, for SaveSeg2Button_Click.
    ''' </summary>
    Dim Seg2File As FileStandard.SEG2.ClassSeg2
    ''' <summary>
    ''' The Dolang and DRMSara readers are kept in fields, but only their own plot handlers read
    ''' them.
    ''' </summary>
    Dim DolangFile As FileStandard.SEG2.ClassDolang
    Dim DRMSaraFile As FileStandard.SEG2.ClassDRMSara

    ''' <summary>
    ''' Filled by Seg1LoadButton_Click, which uses it for both the grid and the chart.
    ''' </summary>
    Dim Seg1File As FileStandard.SEG1.ClassSeg1

    

    Private Sub SegyPlotButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SegyPlotButton.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = "SEGY|*.segy"
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            SegyFile = New SEGY.ClassSEGY
            SegyFile.Estrai(ofd.FileName)
            ' Clearing before the loop means the chart shows only the newly loaded file, one
            ' series per trace.
            TraceChart.ChartGroups(0).ChartData.SeriesList.Clear()

            For X As Integer = 0 To SegyFile.Tracce.Count - 1

                Dim ArrayX As Double()
                Dim ArrayY As Double()
                ' Milliseconds match the "MS" label that DisegnaChart puts on the X axis.
                ArrayX = SegyFile.Tracce(X).XtoArray(TimeDef.millisecondi)
                ArrayY = SegyFile.Tracce(X).YtoArray


                DisegnaChart(ArrayX, ArrayY, System.Drawing.Color.Black)

            Next

        End If


    End Sub

    Private Sub SuPlotButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SuPlotButton.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = "All files|*.*"
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The SU reader parses in its constructor and is kept only locally, so SU files have
            ' no save button.
            Dim SuFile As New SU.ClassSU(ofd.FileName)
            TraceChart.ChartGroups(0).ChartData.SeriesList.Clear()

            For X As Integer = 0 To SuFile.Tracce.Count - 1

                Dim ArrayX As Double()
                Dim ArrayY As Double()
                ArrayX = SuFile.Tracce(X).XtoArray(TimeDef.millisecondi)
                ArrayY = SuFile.Tracce(X).YtoArray


                DisegnaChart(ArrayX, ArrayY, System.Drawing.Color.Black)

            Next

        End If

    End Sub

    ''' <summary>
    ''' Adds one series per call and pairs ArrayX(i) with ArrayY(i). The chart-wide settings (plot
    ''' type, axis fonts, grids, background) are set again on every call, so a trace loop gives the
    ''' same final look whatever the number of traces.
    ''' </summary>
    Private Sub DisegnaChart(ByVal ArrayX As Double(), ByVal ArrayY As Double(), ByVal ColoreSerie As Color)

        Dim series1 As ChartDataSeries = TraceChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()

        ' assegna i dati campione per la traccia:
        series1.X.CopyDataIn(ArrayX)
        series1.Y.CopyDataIn(ArrayY)
        series1.LineStyle.Color = ColoreSerie

        TraceChart.ChartGroups(0).ChartType = Chart2DTypeEnum.XYPlot

        ' A Static local is initialised only once, so every call and every trace shares one Font
        ' object.
        Static fnt As New Font("Tahoma", 10, FontStyle.Bold)
        TraceChart.ChartArea.Style.ForeColor = Color.DarkGray
        TraceChart.ChartArea.AxisX.Font = fnt
        TraceChart.ChartArea.AxisX.Text = "MS"
        TraceChart.ChartArea.AxisX.GridMajor.Visible = True
        TraceChart.ChartArea.AxisX.GridMajor.Color = Color.LightGray

        TraceChart.ChartArea.AxisY.Font = fnt
        TraceChart.ChartArea.AxisY.Text = ""
        TraceChart.ChartArea.AxisY.GridMajor.Visible = True
        TraceChart.ChartArea.AxisY.GridMajor.Color = Color.LightGray
        ' aspetto linea della serie
        series1.LineStyle.Color = ColoreSerie
        series1.LineStyle.Pattern = LinePatternEnum.Solid
        series1.LineStyle.Thickness = 1
        ' aspetto simbolo della serie
        series1.SymbolStyle.Shape = SymbolShapeEnum.None
        series1.SymbolStyle.Color = Color.LightPink
        series1.SymbolStyle.OutlineColor = Color.Black
        series1.SymbolStyle.Size = 5
        series1.SymbolStyle.OutlineWidth = 1

        TraceChart.ChartArea.PlotArea.BackColor = Color.White
    End Sub

    Private Sub SaveSegyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSegyButton.Click
        Dim Sfd As New SaveFileDialog
        Sfd.Filter = "All files|*.*"
        ' AndAlso stops the save dialog from opening at all when no SEGY file has been loaded.
        If SegyFile IsNot Nothing AndAlso Sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
            SegyFile.ToFile(Sfd.FileName)

        End If
    End Sub

    Private Sub Seg2PlotButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Seg2PlotButton.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = "SEGY|*.Seg2"
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            Seg2File = New FileStandard.SEG2.ClassSeg2
            Seg2File.Estrai(ofd.FileName)
            TraceChart.ChartGroups(0).ChartData.SeriesList.Clear()
            For X As Integer = 0 To Seg2File.Tracce.Count - 1

                Dim ArrayX As Double()
                Dim ArrayY As Double()
                ArrayX = Seg2File.Tracce(X).XtoArray(TimeDef.millisecondi)
                ArrayY = Seg2File.Tracce(X).YtoArray


                DisegnaChart(ArrayX, ArrayY, System.Drawing.Color.Black)

            Next
        End If
    End Sub

    Private Sub SaveSeg2Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSeg2Button.Click
        Dim Sfd As New SaveFileDialog
        Sfd.Filter = "Seg2|*.SEG2"
        If Seg2File IsNot Nothing AndAlso Sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Writes the most recently loaded SEG2 file, not a file built from the chart.
            Seg2File.ToFile(Sfd.FileName)
        End If


    End Sub
    Private Sub DolangPlotButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DolangPlotButton.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = "DOLANG|*.*"
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Each Dolang load creates a new reader, so nothing from an earlier file carries over.
            DolangFile = New Seg2.ClassDolang()

            DolangFile.Estrai(ofd.FileName)
            TraceChart.ChartGroups(0).ChartData.SeriesList.Clear()



            For X As Integer = 0 To DolangFile.Tracce.Count - 1

                Dim ArrayX As Double()
                Dim ArrayY As Double()
                ArrayX = DolangFile.Tracce(X).XtoArray(TimeDef.millisecondi)
                ArrayY = DolangFile.Tracce(X).YtoArray


                DisegnaChart(ArrayX, ArrayY, System.Drawing.Color.Black)

            Next

        End If
    End Sub

    Private Sub DrmsaraPlotButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DrmsaraPlotButton.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = "DRMSara|*.*"
        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then

            DRMSaraFile = New Seg2.ClassDRMSara()

            DRMSaraFile.Estrai(ofd.FileName)
            TraceChart.ChartGroups(0).ChartData.SeriesList.Clear()


            Dim xx As Double()
            Dim yy As Double()
            Dim nsamples As Integer
            Dim dt As Single

            For X As Integer = 0 To DRMSaraFile.Tracce.Count - 1

                xx = DRMSaraFile.Tracce(X).XtoArray(FileStandard.Utility.TimeDef.millisecondi)
                yy = DRMSaraFile.Tracce(X).YtoArray
                dt = Val(DRMSaraFile.Tracce(X).SAMPLE_INTERVAL.Replace("Â", "")) * 2

                Dim Lista As New List(Of Double)
                Dim Lista2 As New List(Of Double)
                ' nsamples holds the last index, not the count, so the loop copies every sample.
                ' For example, 1000 samples give nsamples = 999 and indices 0 to 999.
                nsamples = xx.Length - 1

                For i As Integer = 0 To nsamples
                    Lista.Add(xx(i))
                    Lista2.Add(yy(i))

                Next
                ' The lists hold copies of the trace arrays, so the chart receives new arrays
                ' rather than the ones the trace returned.
                DisegnaChart(Lista.ToArray, Lista2.ToArray, System.Drawing.Color.Black)

            Next

        End If
    End Sub

    ''' <summary>
    ''' Asks in turn for the converter program, the input SEG2 file and the output SEG1 path.
    ''' Cancelling any dialog leaves its string empty and blocks the launch.
    ''' </summary>
    Private Sub ExportButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportButton.Click
        Dim programma As String = ""
        Dim fileSeg2 As String = ""
        Dim fileSeg1 As String = ""
        Dim Ofd As New Windows.Forms.OpenFileDialog
        Ofd.Filter = "All files|*.*"
        If Ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            programma = Ofd.FileName
        End If
        ' The same dialog is reused; programma was already read before the filter changes.
        Ofd.Filter = "Seg2|*.seg2"

        If Ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
            fileSeg2 = Ofd.FileName
        End If

        Dim sfd As New Windows.Forms.SaveFileDialog
        ' A separate SaveFileDialog is used for the output, so the user can name a file that does
        ' not exist yet.
        sfd.Filter = "Seg1|*.seg1"
        If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
            fileSeg1 = sfd.FileName
        End If

        ' Each path is wrapped in quotes so paths with spaces stay single arguments. For example,
        ' input "a b.seg2" and output "out.seg1" give the argument string "a b.seg2" "out.seg1"
        ' -Usichar.
        If programma.Length > 0 AndAlso fileSeg2.Length > 0 AndAlso fileSeg1.Length > 0 Then
            Process.Start(programma, ControlChars.Quote & fileSeg2 & ControlChars.Quote & " " & ControlChars.Quote & fileSeg1 & ControlChars.Quote & " -Usichar")

        End If

    End Sub

    Private Sub FormTestFileStandard_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Fills a grid with one row per sample and one column per trace, then plots the same traces on
    ''' the chart.
    ''' </summary>
    Private Sub Seg1LoadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Seg1LoadButton.Click
        Dim ofd As Windows.Forms.OpenFileDialog
        ofd = New Windows.Forms.OpenFileDialog
        ofd.Filter = "Seg1|*.seg1"


        If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then

            Seg1File = New SEG1.ClassSeg1
            Seg1File.Estrai(ofd.FileName)


            Dim tabella As New DataTable


            ' Column 0 holds the 1-based sample number; trace columns follow as c1, c2, and so on.
            tabella.Columns.Add("n° samples")
            Dim LastTrace As Integer
            LastTrace = Seg1File.Tracce.Count - 1
            For i As Integer = 0 To LastTrace
                tabella.Columns.Add("c" & (i + 1).ToString)
            Next
            Dim Lastsample As Integer
            ' The row count comes from trace 0, so the file needs at least one trace, and every
            ' trace needs at least as many samples as the first.
            Lastsample = Seg1File.Tracce(0).Samples.Count - 1

            For jj As Integer = 0 To Lastsample

                Dim rowdaaggiungere As DataRow
                rowdaaggiungere = tabella.NewRow
                rowdaaggiungere(0) = (jj + 1).ToString
                For i As Integer = 0 To Seg1File.Tracce.Count - 1

                    ' The offset of one skips the sample-number column, so trace i lands in column
                    ' c(i+1).
                    rowdaaggiungere(i + 1) = Seg1File.Tracce(i).Samples(jj)
                Next
                tabella.Rows.Add(rowdaaggiungere)
            Next

            Me.TraceGrid.DataSource = tabella
            ' The chart is cleared only after the grid is bound, so grid and chart both show the
            ' same new file.
            TraceChart.ChartGroups(0).ChartData.SeriesList.Clear()

            For j As Integer = 0 To Seg1File.Tracce.Count - 1
                DisegnaChart(Seg1File.Tracce(j).XtoArray(TimeDef.millisecondi), Seg1File.Tracce(j).YtoArray, System.Drawing.Color.Black)
            Next
        End If

    End Sub

End Class
