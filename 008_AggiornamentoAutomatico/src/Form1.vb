Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
''' Downloads and applies an update for another program, driven by a command line of the form
''' target-exe-path|download-url|language-number. Form1_Load parses that line and shows a
''' confirmation prompt. The first OK click runs EseguiAggiornamenti, which waits for the target
''' program to exit, picks a download path and calls downloadAsync. When the WebClient finishes,
''' downloadCompleted calls EstraiEdEsegui, which either unpacks a zip over the target's folder or
''' prepares an installer, then sets stato to Concluso so that the next OK click launches
''' FileDaAprire and ends the process. ButtonAnnulla sets AbortAll, which the long-running steps
''' check between stages, and every status text goes through Lr.
''' </summary>
Public Class Form1


   ''' <summary>
   ''' Folder of the program being updated, kept with its trailing separator because copiaDir and
   ''' EstraiEdEsegui append file names to it directly.
   ''' </summary>
   Private percorso As String
   ''' <summary>
   ''' File name of the target executable, used to build FileDaAprire and, without ".exe", as the
   ''' process name to wait for.
   ''' </summary>
   Private exename As String
   ''' <summary>
   ''' Download file name taken from the URL; it is set and used only when isSetup is True.
   ''' </summary>
   Private zipName As String
   ''' <summary>
   ''' Path started by the OK button once stato is Concluso: the updated executable, an extracted
   ''' setup.exe or the downloaded installer itself.
   ''' </summary>
   Private FileDaAprire As String
   Private url As String
   ''' <summary>
   ''' True when the URL contains "_setup", ".msi" or ".exe"; it switches from unpacking a zip over
   ''' percorso to saving into a user-chosen folder and running an installer.
   ''' </summary>
   Private isSetup As Boolean = False
   ''' <summary>
   ''' Maps each message ID, as a text key, to its string in the selected language; caricaLingua
   ''' fills it and Lr reads it.
   ''' </summary>
   Private Language As Collection
   ''' <summary>
   ''' Set by Cancel and checked between stages, so work stops at the next checkpoint rather than
   ''' immediately.
   ''' </summary>
   Private AbortAll As Boolean = False
   ''' <summary>
   ''' 1 selects the IT column, 2 EN, 3 ES and 4 RO; any other value leaves Language empty.
   ''' </summary>
   Private lingua As Integer = 1
   ''' <summary>
   ''' Local path of the downloaded file, rebuilt by EseguiAggiornamenti before each download.
   ''' </summary>
   Private fname As String

   ''' <summary>
   ''' Appends lpszLongPath unchanged to lpszShortPath and returns its length, ignoring cchBuffer,
   ''' so callers receive the long path as it is.
   ''' </summary>
   Private Function GetShortPathName(ByVal lpszLongPath As String, ByVal lpszShortPath As StringBuilder, ByVal cchBuffer As Integer) As Integer
      lpszShortPath.Append(lpszLongPath)
      Return lpszLongPath.Length
   End Function

   ''' <summary>
   ''' ButtonOk_Click compares stato with the numbers 0 and 5, so PreAvvioRicercaAggiornamento must
   ''' stay first and Concluso sixth.
   ''' </summary>
   Private Enum EStato
      PreAvvioRicercaAggiornamento
      ControlloSoftwareAttivo
      RicercaInformazioni
      Download
      Estrazione
      Concluso
   End Enum

   Dim stato As EStato = EStato.PreAvvioRicercaAggiornamento

   ''' <summary>
   ''' One message ID with a text per language column; caricaLingua copies a single column into
   ''' Language.
   ''' </summary>
   Private Class NodeLang
      Public ID As Integer
      Public IT As String
      Public EN As String
      Public ES As String
      Public FR As String
      Public RO As String
   End Class


   ''' <summary>
   ''' Returns the translated text for ID, or Default when the key is absent, for example for any ID
   ''' when lingua is outside 1 to 4. Language must already exist, so caricaLingua has to run first.
   ''' </summary>
   Private Function Lr(ID As Integer, [Default] As String) As String
      If Language.Contains(ID.ToString()) Then
         Return Language(ID.ToString())
      End If
      Return [Default]
   End Function


   Private Sub Form1_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick

   End Sub

   ''' <summary>
   ''' Closing this window ends the whole application.
   ''' </summary>
   Private Sub Form1_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
      Application.Exit()
   End Sub

   ''' <summary>
   ''' Without command-line arguments url stays empty and ButtonOk does nothing. Example:
   ''' "C:\App\Prog.exe|&lt;url&gt;|2" gives percorso "C:\App\", exename "Prog.exe" and English
   ''' texts.
   ''' </summary>
   Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load

      url = ""


      Label1.Text = ""

      stato = EStato.PreAvvioRicercaAggiornamento
      LabelVers.Text = Application.ProductName + " " + Application.ProductVersion

      If Command().Length > 0 Then

         Try
            ' With fewer than three "|" fields the indexing throws, and the catch below logs the
            ' error and disables both buttons.
            Dim itemProject As String = Command().Split("|"c)(0)


            percorso = Path.GetFullPath(itemProject)
            exename = Path.GetFileName(itemProject)
            ' Removing the file name from the full path leaves the folder with its trailing
            ' separator, for example "C:\App\".
            percorso = percorso.Replace(exename, "")

            url = Command().Split("|"c)(1)


            ' Any of these markers selects installer mode; otherwise the download is treated as a
            ' zip to unpack over percorso.
            If url.Contains("_setup") Or url.Contains(".msi") Or url.Contains(".exe") Then
               isSetup = True
               zipName = Path.GetFileName(url)
            End If


            ' The text field is converted implicitly to Integer; non-numeric text throws and lands
            ' in the catch.
            lingua = Command().Split("|"c)(2)

            ' Must run before the Lr calls below, which read Language.
            caricaLingua()
            If (isSetup) Then
               Label1.Text = Lr(114, "Il programma necessita di una nuova installazione, sarà scaricato il file di installazione da eseguire al termine del download. Procedere?")
            Else
               Label1.Text = Lr(113, "Verranno scaricati ed installati i file di aggiornamento dell'applicazione. Procedere?")
            End If

            Label3.Text = Lr(115, "Aggiornerò i file sul tuo computer")

            Application.DoEvents()

         Catch ex As Exception
            WriteError(ex)
            Me.ButtonOk.Enabled = False
            Me.ButtonAnnulla.Enabled = False
         End Try

      End If



   End Sub

   ''' <summary>
   ''' Starts the WebClient download of url into fname, then pumps Windows messages until the client
   ''' is idle, so the caller blocks while the form stays responsive. The progress and completion
   ''' events arrive through the form's message queue, which these loops keep servicing.
   ''' </summary>
   Private Sub downloadAsync(url As String)

      Dim uredl As Uri = New Uri(url)
      PictureBoxSpinner.Visible = True

      ' A fresh client is created for each download and its two handlers are attached to that
      ' instance.
      myfile = New WebClient()
      ' Sends an empty user name and password scoped to the URL's host.
      myfile.Credentials = New NetworkCredential("", "", uredl.Host)
      AddHandler myfile.DownloadProgressChanged, AddressOf DownloadProgressCallback
      AddHandler myfile.DownloadFileCompleted, AddressOf downloadCompleted
      Label1.Text = Lr(104, "Download dei file in corso") + "..."

      Try
         myfile.DownloadFileAsync(uredl, fname)
      Catch wex As WebException
         Label1.Text = Lr(105, "Errore") + " " + wex.Message
         PictureBoxSpinner.Visible = False
      End Try

      ' The first wait ends once the target file appears or the client is already idle; the second
      ' waits until the transfer has finished.
      Do
         Application.DoEvents()
      Loop Until File.Exists(fname) Or myfile.IsBusy = False
      Do : Application.DoEvents()
      Loop While myfile.IsBusy
      PictureBoxSpinner.Visible = False

   End Sub

   ''' <summary>
   ''' Created with the form so that ButtonAnnulla can call CancelAsync even before any download has
   ''' started.
   ''' </summary>
   Private myfile As WebClient = New WebClient()
   ''' <summary>
   ''' Only a transfer that was neither cancelled nor failed reaches extraction; every outcome ends
   ''' in Concluso, which arms the OK button's final branch.
   ''' </summary>
   Private Sub downloadCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
      If e.Cancelled Then
         stato = EStato.Concluso
      ElseIf e.Error IsNot Nothing Then
         Label1.Text = Lr(105, "Errore") + " " + e.Error.Message
         stato = EStato.Concluso
      Else
         EstraiEdEsegui()
         stato = EStato.Concluso
      End If
   End Sub

   ''' <summary>
   ''' Zip mode extracts into a temp folder and copies the files over percorso; installer mode
   ''' either extracts a "_setup" archive into the temp folder or keeps the downloaded file as it
   ''' is. Returns False after writing a message to Label1 on an empty file, an exception or an
   ''' abort, and sets FileDaAprire on success.
   ''' </summary>
   Private Function EstraiEdEsegui() As Boolean
      Try

         Dim finfo As System.IO.FileInfo = New System.IO.FileInfo(fname)
         ' A zero-byte download counts as a failure and is logged with its path.
         If (finfo.Length = 0) Then
            Label1.Text = Lr(106, "Errore: Impossibile completare l'aggiornamento a caura di un errore imprevisto.")
            WriteError(New Exception("Finfo error: " + fname))
            Return False
         End If

         Application.DoEvents()

         If AbortAll Then
            Return False
         End If

         stato = EStato.Estrazione
         If Not isSetup Then
            Label1.Text = Lr(107, "Estrazione dei file") + "..."

            Application.DoEvents()

            Threading.Thread.Sleep(500)

            ' Fixed scratch folder under the temp path; it is emptied first so leftover files from
            ' an earlier run are not copied into percorso.
            Dim sPath As String = System.IO.Path.GetTempPath() + "dormeto\"
            If (Directory.Exists(sPath)) Then
               DeleteDir(sPath)
            End If
            Directory.CreateDirectory(sPath)

            Dim ShortPathOldFolder As New StringBuilder(260)
            Dim num As Integer
            num = GetShortPathName(sPath, ShortPathOldFolder, ShortPathOldFolder.Capacity)

            Dim ShortPathSourceFile As New StringBuilder(260)
            num = GetShortPathName(fname, ShortPathSourceFile, ShortPathSourceFile.Capacity)

            ' New String(2) creates three slots, 0 to 2; UnZip receives the archive in slot 0 and
            ' the target folder in slot 1, and slot 2 stays Nothing.
            Dim pr As String() = New String(2) {}
            pr(0) = ShortPathSourceFile.ToString()
            pr(1) = ShortPathOldFolder.ToString()

            Dim es As AggiornamentoAutomatico.DeCompression.UnZipClass = New AggiornamentoAutomatico.DeCompression.UnZipClass
            es.UnZip(pr)

            ' Overwrites the installed files and re-registers DLLs as described at copiaDir.
            copiaDir(sPath, percorso)

            If AbortAll Then
               Return False
            End If

            ' The zip is removed only after the copy has succeeded.
            If File.Exists(fname) Then
               File.Delete(fname)
            End If

            Label1.Text = Lr(108, "Aggiornamento completato correttamente.")
            FileDaAprire = percorso + exename
         Else


            ' A "_setup" name marks an archive holding setup.exe, which is extracted straight into
            ' the temp folder.
            If fname.Contains("_setup") Then
               Dim sPath As String = System.IO.Path.GetTempPath()
               Dim ShortPathOldFolder As New StringBuilder(260)
               Dim num As Integer
               num = GetShortPathName(sPath, ShortPathOldFolder, ShortPathOldFolder.Capacity)

               Dim ShortPathSourceFile As New StringBuilder(260)
               num = GetShortPathName(fname, ShortPathSourceFile, ShortPathSourceFile.Capacity)

               Dim pr As String() = New String(2) {}
               pr(1) = ShortPathOldFolder.ToString()
               pr(0) = ShortPathSourceFile.ToString()

               Dim es As AggiornamentoAutomatico.DeCompression.UnZipClass = New AggiornamentoAutomatico.DeCompression.UnZipClass

               If AbortAll Then
                  Return False
               End If
               es.UnZip(pr)

               ' GetTempPath ends with a separator, so this gives the full path of setup.exe in
               ' the temp folder.
               FileDaAprire = sPath + "setup.exe"

               Label1.Text = Lr(109, "Download completato correttamente.") + vbNewLine + Lr(110, "E' possibile procedere all'installazione degli aggrionamenti")

            Else
               ' Ends at once when the file exists; here the download is the .msi or .exe
               ' installer itself, started later as is.
               Do Until File.Exists(fname)
                  Application.DoEvents()
               Loop

               If AbortAll Then
                  Return False
               End If

               FileDaAprire = fname
               Label1.Text = Lr(109, "Download completato correttamente.") + vbNewLine + Lr(110, "E' possibile procedere all'installazione degli aggrionamenti")

            End If
         End If

      Catch ex As Exception
         WriteError(ex)
         Label1.Text = Lr(106, "Errore: Impossibile completare l'aggiornamento a caura di un errore imprevisto.")
         Return False
      End Try

      Return True

   End Function

   ''' <summary>
   ''' Copies every file of source into dest and recurses into subfolders, creating them as needed;
   ''' dest must end with a separator because names are appended to it. For a DLL already present in
   ''' dest, it runs regsvr32 /s /u on the old copy and waits, then after overwriting runs regsvr32
   ''' /s on the new copy without waiting. Errors from regsvr32 are swallowed so the copy goes on.
   ''' </summary>
   Private Sub copiaDir(ByVal source As String, ByVal dest As String)
      Dim di As New DirectoryInfo(source)

      ' A single Process object serves every regsvr32 call; only its arguments change.
      Dim p As Process = New System.Diagnostics.Process()

      p.StartInfo.FileName = "regsvr32.exe"
      For Each fiSource As FileInfo In di.GetFiles
         If fiSource.Extension.ToLower() = ".dll" Then
            Try
               If File.Exists(dest & fiSource.Name) Then
                  p.StartInfo.Arguments = "/s /u """ & dest & fiSource.Name & """"
                  p.Start()
                  p.WaitForExit()
                  p.Close()
               End If
            Catch ex As Exception
            End Try
         End If

         ' An exception here, such as a file in use, propagates to EstraiEdEsegui's catch and
         ' stops the remaining copy.
         fiSource.CopyTo(dest & fiSource.Name, True)

         Try
            If fiSource.Extension.ToLower() = ".dll" AndAlso File.Exists(dest & fiSource.Name) Then
               p.StartInfo.Arguments = "/s """ & dest & fiSource.Name & """"
               p.Start()
               p.Close()
            End If
         Catch ex As Exception
         End Try

      Next
      For Each fiDir As DirectoryInfo In di.GetDirectories
         If Not Directory.Exists(dest & fiDir.Name & "\") Then
            Directory.CreateDirectory(dest & fiDir.Name & "\")
         End If
         ' Example: a source subfolder "bin" is copied to dest & "bin\".
         copiaDir(fiDir.FullName & "\", dest & fiDir.Name & "\")
      Next
   End Sub

   ''' <summary>
   ''' Deletes every file in dir and in its subfolders but leaves the folders themselves, so the
   ''' later CreateDirectory finds the folder already there.
   ''' </summary>
   Private Sub DeleteDir(ByVal dir As String)
      Dim di As New DirectoryInfo(dir)

      For Each fiSource As FileInfo In di.GetFiles
         fiSource.Delete()
      Next
      For Each fiDir As DirectoryInfo In di.GetDirectories
         DeleteDir(fiDir.FullName)
      Next
   End Sub


   ''' <summary>
   ''' Runs the pre-download steps for the first OK click: waits until no process with the target's
   ''' name is running, sets fname, deletes any old copy and calls downloadAsync, which blocks until
   ''' the transfer ends. Returns False when the folder dialog is cancelled or an exception occurs,
   ''' and True otherwise, even when the download itself fails, because download errors are reported
   ''' through downloadCompleted.
   ''' </summary>
   Private Function EseguiAggiornamenti() As Boolean

      Try
         stato = EStato.ControlloSoftwareAttivo
         Dim processList() As Process
         Do
            ' For exename "Prog.exe" this looks for processes named "Prog", polling once a second
            ' with Cancel disabled until none remain.
            processList = Process.GetProcessesByName(exename.Replace(".exe", ""))
            If (processList.Length > 0) Then
               Label1.Text = Lr(111, "In attesa della chiusura del programma da aggiornare") + "..."

               Application.DoEvents()
               Threading.Thread.Sleep(1000)

               Me.ButtonAnnulla.Enabled = False

            End If
         Loop While processList.Length > 0
         ButtonAnnulla.Enabled = True

         stato = EStato.RicercaInformazioni
         Label1.Text = Lr(102, "Ricerca informazioni in corso") + "..."

         Application.DoEvents()

         Threading.Thread.Sleep(500)

         fname = ""
         ' Zip mode always saves as new.zip in LocalApplicationData; installer mode asks for a
         ' folder, starting at the Desktop, and keeps the file name from the URL.
         If Not isSetup Then
            Dim pathDwn As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
            fname = pathDwn + "\new.zip"
         Else

            Dim pathDwn As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)
            Dim fbd As New FolderBrowserDialog
            fbd.SelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
            If (fbd.ShowDialog() = Windows.Forms.DialogResult.OK) Then
               pathDwn = fbd.SelectedPath
            Else
               Label1.Text = Lr(103, "Aggiornamento interrotto dall'utente")
               Return False
            End If
            fname = pathDwn + "\" + zipName
         End If


         ' The old file must go because downloadAsync's first wait ends as soon as fname exists.
         If System.IO.File.Exists(fname) Then
            System.IO.File.Delete(fname)
         End If

         stato = EStato.Download
         downloadAsync(url)

      Catch ex As Exception
         WriteError(ex)
         Label1.Text = Lr(106, "Errore: Impossibile completare l'aggiornamento a caura di un errore imprevisto.")
         Return False
      End Try

      Return True

   End Function


   ''' <summary>
   ''' ProgressPercentage runs from 0 to 100, matching Maximum.
   ''' </summary>
   Private Sub DownloadProgressCallback(sender As Object, e As DownloadProgressChangedEventArgs)

      ProgressBar2.Maximum = 100
      ProgressBar2.Value = e.ProgressPercentage

   End Sub

   ''' <summary>
   ''' In stato 0 a click runs the whole download and processing; once stato is 5 (Concluso) a click
   ''' starts FileDaAprire and terminates the program. Clicks in any other state do nothing.
   ''' </summary>
   Private Sub ButtonOk_Click(sender As Object, e As EventArgs) Handles ButtonOk.Click


      If (url.Length = 0) Then
         Exit Sub
      End If

      Select Case stato
         Case 0

            If url.Length > 0 Then
               Me.Cursor = Cursors.WaitCursor

               stato = EStato.PreAvvioRicercaAggiornamento
               EseguiAggiornamenti()
               ' Cancel during processing only sets AbortAll, so the form is closed here once
               ' EseguiAggiornamenti returns.
               If AbortAll Then Close()

               Me.Cursor = Cursors.Default

            End If

            Exit Select
         Case 5


            Try
               ' A failure to start the file is ignored and the program still exits.
               Dim p As Process = Process.Start(FileDaAprire)
            Catch ex As Exception

            End Try

            Application.DoEvents()
            ' Close is followed by End, which stops the process immediately.
            Close()
            End

            Exit Select
         Case Else


            Exit Select
      End Select
   End Sub

   ''' <summary>
   ''' Sets AbortAll and cancels any transfer; the form closes here only in the initial state or
   ''' after Concluso, otherwise the running step stops at its next check.
   ''' </summary>
   Private Sub ButtonAnnulla_Click(sender As Object, e As EventArgs) Handles ButtonAnnulla.Click
      Try
         ButtonAnnulla.Enabled = False
         Label1.Text = Lr(112, "Annullamento delle operazioni in corso") + "..."

         AbortAll = True
         myfile.CancelAsync()
      Catch ex As Exception

      End Try

      Try
         If stato = EStato.PreAvvioRicercaAggiornamento Or stato = EStato.Concluso Then Close()
      Catch ex As Exception

      End Try
   End Sub

   ''' <summary>
   ''' Builds 16 entries with IDs 100 to 115 and copies the column matching lingua into Language,
   ''' keyed by the ID as text. Collection.Add throws on a duplicate key, so every ID must be
   ''' unique.
   ''' </summary>
   Private Sub caricaLingua()
      Dim l As List(Of NodeLang) = New List(Of NodeLang)

      Dim n As NodeLang

      n = New NodeLang
      n.ID = 100
      n.IT = "Aggiorna"
      n.EN = "Update"
      n.ES = ""
      n.RO = ""
      l.Add(n)

      n = New NodeLang
      n.ID = 101
      n.IT = "Chiudi"
      n.EN = "Close"
      n.ES = ""
      n.RO = ""
      l.Add(n)

      n = New NodeLang
      n.ID = 102
      n.IT = "Ricerca informazioni in corso"
      n.EN = "Searching Info"
      n.ES = ""
      n.RO = ""
      l.Add(n)

      n = New NodeLang
      n.ID = 103
      n.IT = "Aggiornamento interrotto dall'utente"
      n.EN = "Upgrade aborted by user"
      n.ES = ""
      n.RO = ""
      l.Add(n)

      n = New NodeLang
      n.ID = 104
      n.IT = "Download dei file in corso"
      n.EN = "Download in progress"
      n.ES = ""
      n.RO = ""
      l.Add(n)

      n = New NodeLang
      n.ID = 105
      n.IT = "Errore"
      n.EN = "Error"
      n.ES = ""
      n.RO = ""
      l.Add(n)

      n = New NodeLang
      n.ID = 106
      n.IT = "Errore: Impossibile completare l'aggiornamento a causa di un errore imprevisto."
      n.EN = "Error: Unable to complete the upgrade because of an unexpected error"
      n.ES = ""
      n.RO = ""
      l.Add(n)

      n = New NodeLang
      n.ID = 107
      n.IT = "Estrazione dei file"
      n.EN = "Extracting files"
      n.ES = ""
      n.RO = ""
      l.Add(n)

      n = New NodeLang
      n.ID = 108
      n.IT = "Aggiornamento completato correttamente."
      n.EN = "Update completed successfully."
      n.ES = ""
      n.RO = ""
      l.Add(n)

      n = New NodeLang
      n.ID = 109
      n.IT = "Download completato correttamente."
      n.EN = "Download completed successfully"
      n.ES = ""
      n.RO = ""
      l.Add(n)

      n = New NodeLang
      n.ID = 110
      n.IT = "E' possibile procedere all'installazione degli aggiornamenti"
      n.EN = "You can install new files"
      n.ES = ""
      n.RO = ""
      l.Add(n)

      n = New NodeLang
      n.ID = 111
      n.IT = "In attesa della chiusura del programma da aggiornare"
      n.EN = "Wait until the end of the program to be upgraded"
      n.ES = ""
      n.RO = ""
      l.Add(n)

      n = New NodeLang
      n.ID = 112
      n.IT = "Annullamento delle operazioni in corso"
      n.EN = "Cenceling"
      n.ES = ""
      n.RO = ""
      l.Add(n)

      n = New NodeLang
      n.ID = 113
      n.IT = "Verranno scaricati ed installati i file di aggiornamento dell'applicazione. Procedere?"
      n.EN = "Will be downloaded and installed the update file. Proceed?"
      n.ES = ""
      n.RO = ""
      l.Add(n)

      n = New NodeLang
      n.ID = 114
      n.IT = "Il programma necessita di una nuova installazione, sarà scaricato il file di installazione da eseguire al termine del download. Procedere?"
      n.EN = "The program requires a new installation, will be downloaded the installation file to run after the download. Proceed?"
      n.ES = ""
      n.RO = ""
      l.Add(n)

      n = New NodeLang
      n.ID = 115
      n.IT = "Aggiornerò i file sul tuo computer"
      n.EN = "Files on your compurer will be updated"
      n.ES = ""
      n.RO = ""
      l.Add(n)


      Language = New Collection
      For Each x As NodeLang In l
         ' Any other lingua adds nothing, so Lr then returns its Italian defaults.
         Select Case lingua
            Case 1
               Language.Add(x.IT, x.ID)
            Case 2
               Language.Add(x.EN, x.ID)
            Case 3
               Language.Add(x.ES, x.ID)
            Case 4
               Language.Add(x.RO, x.ID)
         End Select
      Next
   End Sub

   Private Sub BtnInfo_Click(sender As Object, e As EventArgs) Handles BtnInfo.Click
      Dim msg As String = Application.ProductName + " " + Application.ProductVersion
      MessageBox.Show(msg, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)

   End Sub

   Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

   End Sub


   ''' <summary>
   ''' Overwrites logupd.txt in the startup folder with the current time and the exception message,
   ''' so only the latest error is kept.
   ''' </summary>
   Private Sub WriteError(ex As Exception)

      Dim oFraWriter As New System.IO.StreamWriter(Application.StartupPath & "\logupd.txt")

      oFraWriter.WriteLine(Now.ToString("dd/MM/yyyy HH:mm"))
      oFraWriter.WriteLine(ex.Message)

      oFraWriter.Close()


   End Sub

   ''' <summary>
   ''' Opens the product website, using its Italian section when lingua is 1.
   ''' </summary>
   Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
      If (lingua = 1) Then
         Process.Start("http://www.dormeto.com/IT")
      Else
         Process.Start("http://www.dormeto.com")
      End If
   End Sub

   Private Sub PictureBox2_Click(sender As Object, e As EventArgs)
      If (lingua = 1) Then
         Process.Start("http://www.dormeto.com/IT")
      Else
         Process.Start("http://www.dormeto.com")
      End If
   End Sub

   Private _oldCursur As Object
   ''' <summary>
   ''' Remembers the current cursor so that MouseLeave can restore it.
   ''' </summary>
   Private Sub PictureBox2_MouseEnter(sender As Object, e As EventArgs)
      _oldCursur = Cursor
      Cursor = System.Windows.Forms.Cursors.Hand
   End Sub

   Private Sub PictureBox2_MouseLeave(sender As Object, e As EventArgs)
      Cursor = _oldCursur
   End Sub

   Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
      If (lingua = 1) Then
         Process.Start("http://www.dormeto.com/IT")
      Else
         Process.Start("http://www.dormeto.com")
      End If
   End Sub

   Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

   End Sub
End Class
