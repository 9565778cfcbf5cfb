''' <summary>
''' Opens the FileStandard viewer: each button reads a file of its format and plots its traces.
''' </summary>
Module Avvio

    <STAThread()>
    Sub Main()
        Application.EnableVisualStyles()
        Application.Run(New FileStandard.FormTestFileStandard())
    End Sub

End Module
