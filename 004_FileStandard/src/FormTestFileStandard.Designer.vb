<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTestFileStandard
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTestFileStandard))
        Me.SegyPlotButton = New System.Windows.Forms.Button()
        Me.SuPlotButton = New System.Windows.Forms.Button()
        Me.TraceChart = New C1.Win.C1Chart.C1Chart()
        Me.SaveSegyButton = New System.Windows.Forms.Button()
        Me.Seg2PlotButton = New System.Windows.Forms.Button()
        Me.SaveSeg2Button = New System.Windows.Forms.Button()
        Me.DolangPlotButton = New System.Windows.Forms.Button()
        Me.DrmsaraPlotButton = New System.Windows.Forms.Button()
        Me.ExportButton = New System.Windows.Forms.Button()
        Me.Seg1LoadButton = New System.Windows.Forms.Button()
        Me.TraceGrid = New System.Windows.Forms.DataGridView()
        CType(Me.TraceChart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TraceGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SegyPlotButton
        '
        Me.SegyPlotButton.Location = New System.Drawing.Point(12, 12)
        Me.SegyPlotButton.Name = "Button1"
        Me.SegyPlotButton.Size = New System.Drawing.Size(75, 23)
        Me.SegyPlotButton.TabIndex = 1
        Me.SegyPlotButton.Text = "Segy"
        Me.SegyPlotButton.UseVisualStyleBackColor = True
        '
        'SuPlotButton
        '
        Me.SuPlotButton.Location = New System.Drawing.Point(12, 41)
        Me.SuPlotButton.Name = "Button2"
        Me.SuPlotButton.Size = New System.Drawing.Size(75, 23)
        Me.SuPlotButton.TabIndex = 2
        Me.SuPlotButton.Text = "ToSegy"
        Me.SuPlotButton.UseVisualStyleBackColor = True
        '
        'TraceChart
        '
        Me.TraceChart.Location = New System.Drawing.Point(12, 125)
        Me.TraceChart.Name = "c1Chart1"
        Me.TraceChart.PropBag = resources.GetString("c1Chart1.PropBag")
        Me.TraceChart.Size = New System.Drawing.Size(667, 536)
        Me.TraceChart.TabIndex = 3
        '
        'SaveSegyButton
        '
        Me.SaveSegyButton.Location = New System.Drawing.Point(93, 12)
        Me.SaveSegyButton.Name = "Button3"
        Me.SaveSegyButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveSegyButton.TabIndex = 4
        Me.SaveSegyButton.Text = "ToSeg2"
        Me.SaveSegyButton.UseVisualStyleBackColor = True
        '
        'Seg2PlotButton
        '
        Me.Seg2PlotButton.Location = New System.Drawing.Point(12, 70)
        Me.Seg2PlotButton.Name = "Button4"
        Me.Seg2PlotButton.Size = New System.Drawing.Size(75, 23)
        Me.Seg2PlotButton.TabIndex = 5
        Me.Seg2PlotButton.Text = "Seg2"
        Me.Seg2PlotButton.UseVisualStyleBackColor = True
        '
        'SaveSeg2Button
        '
        Me.SaveSeg2Button.Location = New System.Drawing.Point(93, 70)
        Me.SaveSeg2Button.Name = "Button5"
        Me.SaveSeg2Button.Size = New System.Drawing.Size(75, 23)
        Me.SaveSeg2Button.TabIndex = 6
        Me.SaveSeg2Button.Text = "ToSeg2"
        Me.SaveSeg2Button.UseVisualStyleBackColor = True
        '
        'DolangPlotButton
        '
        Me.DolangPlotButton.Location = New System.Drawing.Point(12, 99)
        Me.DolangPlotButton.Name = "Button8"
        Me.DolangPlotButton.Size = New System.Drawing.Size(75, 23)
        Me.DolangPlotButton.TabIndex = 7
        Me.DolangPlotButton.Text = "Dolang"
        Me.DolangPlotButton.UseVisualStyleBackColor = True
        '
        'DrmsaraPlotButton
        '
        Me.DrmsaraPlotButton.Location = New System.Drawing.Point(12, 125)
        Me.DrmsaraPlotButton.Name = "Button7"
        Me.DrmsaraPlotButton.Size = New System.Drawing.Size(75, 23)
        Me.DrmsaraPlotButton.TabIndex = 8
        Me.DrmsaraPlotButton.Text = "DRMSara"
        Me.DrmsaraPlotButton.UseVisualStyleBackColor = True
        '
        'ExportButton
        '
        Me.ExportButton.Location = New System.Drawing.Point(403, 46)
        Me.ExportButton.Name = "Toseg"
        Me.ExportButton.Size = New System.Drawing.Size(107, 33)
        Me.ExportButton.TabIndex = 9
        Me.ExportButton.Text = "Toseg"
        Me.ExportButton.UseVisualStyleBackColor = True
        '
        'Seg1LoadButton
        '
        Me.Seg1LoadButton.Location = New System.Drawing.Point(220, 12)
        Me.Seg1LoadButton.Name = "CaricaSeg1"
        Me.Seg1LoadButton.Size = New System.Drawing.Size(75, 23)
        Me.Seg1LoadButton.TabIndex = 10
        Me.Seg1LoadButton.Text = "Carica Seg1"
        Me.Seg1LoadButton.UseVisualStyleBackColor = True
        '
        'TraceGrid
        '
        Me.TraceGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.TraceGrid.Location = New System.Drawing.Point(685, 125)
        Me.TraceGrid.Name = "DataGridView1"
        Me.TraceGrid.Size = New System.Drawing.Size(583, 535)
        Me.TraceGrid.TabIndex = 11
        '
        'FormTestFileStandard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1390, 707)
        Me.Controls.Add(Me.TraceGrid)
        Me.Controls.Add(Me.Seg1LoadButton)
        Me.Controls.Add(Me.ExportButton)
        Me.Controls.Add(Me.DrmsaraPlotButton)
        Me.Controls.Add(Me.DolangPlotButton)
        Me.Controls.Add(Me.SaveSeg2Button)
        Me.Controls.Add(Me.Seg2PlotButton)
        Me.Controls.Add(Me.SaveSegyButton)
        Me.Controls.Add(Me.TraceChart)
        Me.Controls.Add(Me.SuPlotButton)
        Me.Controls.Add(Me.SegyPlotButton)
        Me.Name = "FormTestFileStandard"
        Me.Text = "TestFileStandard"
        CType(Me.TraceChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TraceGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SegyPlotButton As System.Windows.Forms.Button
    Friend WithEvents SuPlotButton As System.Windows.Forms.Button
    Friend WithEvents TraceChart As C1.Win.C1Chart.C1Chart
    Friend WithEvents SaveSegyButton As System.Windows.Forms.Button
    Friend WithEvents Seg2PlotButton As System.Windows.Forms.Button
    Friend WithEvents SaveSeg2Button As System.Windows.Forms.Button
    Friend WithEvents DolangPlotButton As System.Windows.Forms.Button
    Friend WithEvents DrmsaraPlotButton As System.Windows.Forms.Button
    Friend WithEvents ExportButton As System.Windows.Forms.Button
    Friend WithEvents Seg1LoadButton As System.Windows.Forms.Button
    Friend WithEvents TraceGrid As System.Windows.Forms.DataGridView

End Class
