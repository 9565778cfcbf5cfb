Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports AggiornamentoAutomatico
Imports Xunit

''' <summary>
''' Drives the updater's Form1 by reflection on its non-public fields and methods, without going
''' through its command line.
''' </summary>
Public Class AggiornamentoAutomaticoTests

   ' Form1 is driven as its own command line and buttons set it up: the state its Load would read from
   ' "exe|url|lang" is put in its fields, then its own steps run.
   Private Shared Function NuovoForm(installDir As String, isSetup As Boolean, fname As String) As Form1
      Dim f As New Form1()
      Imposta(f, "percorso", installDir)
      Imposta(f, "exename", "prog.exe")
      Imposta(f, "isSetup", isSetup)
      Imposta(f, "fname", fname)
      Esegui(f, "caricaLingua")
      Return f
   End Function

   Private Shared Sub Imposta(f As Form1, nome As String, valore As Object)
      ' Only non-public instance fields are searched. A wrong name makes GetField return Nothing,
      ' and SetValue then throws, failing the test.
      GetType(Form1).GetField(nome, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, valore)
   End Sub

   Private Shared Function Leggi(f As Form1, nome As String) As Object
      Return GetType(Form1).GetField(nome, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
   End Function

   Private Shared Function Esegui(f As Form1, nome As String, ParamArray args As Object()) As Object
      ' An exception thrown by the invoked method reaches the test wrapped in a
      ' TargetInvocationException.
      Return GetType(Form1).GetMethod(nome, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
   End Function

   Private Shared Function Messaggio(f As Form1) As String
      ' VB compiles a WithEvents control as a property over a hidden field, so the label is
      ' reached with GetProperty and not GetField.
      Return CType(GetType(Form1).GetProperty("Label1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Label).Text
   End Function

   Private Shared Function CartellaTemp() As String
      ' A GUID in N format gives a new folder per call; the trailing separator lets callers append
      ' file names directly.
      Dim d As String = Path.Combine(Path.GetTempPath(), "aggtest-" & Guid.NewGuid().ToString("N"))
      Directory.CreateDirectory(d)
      Return d & Path.DirectorySeparatorChar
   End Function

   <Fact>
   Public Sub EstraiEdEseguiPutsTheZipFilesOverTheInstallFolder()
      Dim root As String = CartellaTemp()
      Dim install As String = root & "install" & Path.DirectorySeparatorChar
      Directory.CreateDirectory(install)
      ' The old prog.exe must be overwritten, while config.txt, which the zip does not contain,
      ' must survive the extraction.
      File.WriteAllText(install & "prog.exe", "vecchio")
      File.WriteAllText(install & "config.txt", "utente")
      Dim zip As String = root & "new.zip"
      ' End Using closes the archive, so the zip is complete on disk before it is extracted.
      Using a As ZipArchive = ZipFile.Open(zip, ZipArchiveMode.Create)
         Using w As New StreamWriter(a.CreateEntry("prog.exe").Open())
            w.Write("nuovo")
         End Using
         Using w As New StreamWriter(a.CreateEntry("leggimi.txt").Open())
            w.Write("dati")
         End Using
      End Using

      Dim f As Form1 = NuovoForm(install, False, zip)
      ' With isSetup False, fname is the zip to extract. The zip is expected gone afterwards and
      ' FileDaAprire set to exename inside the install folder.
      Assert.True(CBool(Esegui(f, "EstraiEdEsegui")))

      Assert.Equal("nuovo", File.ReadAllText(install & "prog.exe"))
      Assert.Equal("dati", File.ReadAllText(install & "leggimi.txt"))
      Assert.Equal("utente", File.ReadAllText(install & "config.txt"))
      Assert.False(File.Exists(zip))
      Assert.Equal(install & "prog.exe", Leggi(f, "FileDaAprire"))
   End Sub

   <Fact>
   Public Sub AFailedDownloadIsReportedAndNothingIsOfferedToRun()
      ' A port nothing listens on, on this machine: the download fails.
      Dim l As New TcpListener(IPAddress.Loopback, 0)
      l.Start()
      Dim porta As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
      l.Stop()
      Dim root As String = CartellaTemp()
      Dim url As String = "http://127.0.0.1:" & porta & "/EasyHVSR_2026.msi"
      Dim fname As String = root & "EasyHVSR_2026.msi"

      Dim f As Form1 = NuovoForm(root, True, fname)
      ' The form's own message loop is not running here: the download's events come on the thread pool.
      SynchronizationContext.SetSynchronizationContext(Nothing)
      ' Nothing listens on the port, so the download fails. The loop pumps messages for at most 20
      ' s while waiting for stato to reach 5, and the assertions run either way.
      Esegui(f, "downloadAsync", url)
      Dim limite As DateTime = Now.AddSeconds(20)
      Do While CInt(Leggi(f, "stato")) <> 5 AndAlso Now < limite
         Application.DoEvents()
         Thread.Sleep(10)
      Loop

      Assert.Null(Leggi(f, "FileDaAprire"))
      Assert.StartsWith("Errore ", Messaggio(f))
      Assert.DoesNotContain("completato", Messaggio(f))

      ' A download that left an empty file is not offered to run either.
      File.WriteAllBytes(fname, New Byte() {})
      ' An empty file at fname makes EstraiEdEsegui return False and still leaves FileDaAprire
      ' unset.
      Assert.False(CBool(Esegui(f, "EstraiEdEsegui")))
      Assert.Null(Leggi(f, "FileDaAprire"))
      Assert.DoesNotContain("completato", Messaggio(f))
   End Sub

   <Fact>
   Public Sub CancellingADownloadEndsTheProgram()
      ' A server on this machine that sends the zip slowly, so the download is still running at Annulla.
      Dim server As New TcpListener(IPAddress.Loopback, 0)
      server.Start()
      Dim porta As Integer = CType(server.LocalEndpoint, IPEndPoint).Port
      ' Serves a single connection. It reads the request once and announces 10,000,000 bytes, then
      ' sends 1000 bytes every 50 ms, 600 times: about 600,000 bytes over 30 s. The body is still
      ' far from complete when Annulla comes at 1.5 s.
      Dim lento As New Thread(
         Sub()
            ' The writes fail once the client drops the connection after Annulla; that error is
            ' ignored.
            Try
               Using c As TcpClient = server.AcceptTcpClient(), s As NetworkStream = c.GetStream()
                  s.Read(New Byte(4095) {}, 0, 4096)
                  Dim h As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: 10000000" & vbCrLf & vbCrLf)
                  s.Write(h, 0, h.Length)
                  For i As Integer = 1 To 600
                     s.Write(New Byte(999) {}, 0, 1000)
                     Thread.Sleep(50)
                  Next
               End Using
            Catch
            End Try
         End Sub)
      ' A background thread cannot keep the test host alive while it is still sending.
      lento.IsBackground = True
      lento.Start()

      Dim root As String = CartellaTemp()
      Dim finito As Boolean = False
      Dim errore As Exception = Nothing
      Dim ui As New Thread(
         Sub()
            Try
               ' The download's completion comes through the thread pool, not through a context
               ' that an earlier test's window thread owns.
               WindowsFormsSynchronizationContext.AutoInstall = False
               SynchronizationContext.SetSynchronizationContext(Nothing)
               Dim f As Form1 = NuovoForm(root, False, Nothing)
               ' A program name that does not exist, so nothing can be started when the updater
               ' finishes.
               Imposta(f, "exename", "nessun-programma.exe")
               Imposta(f, "url", "http://127.0.0.1:" & porta & "/x.zip")
               ' Load would read the test host's command line: the state it reads is set above.
               GetType(Form).GetEvent("Load").RemoveEventHandler(f, [Delegate].CreateDelegate(GetType(EventHandler), f, "Form1_Load"))
               ' Started from Shown, right after ButtonOk starts the download; after 1.5 s it
               ' clicks Annulla once.
               Dim annulla As New System.Windows.Forms.Timer With {.Interval = 1500}
               AddHandler annulla.Tick, Sub()
                                           annulla.Stop()
                                           Esegui(f, "ButtonAnnulla_Click", f, EventArgs.Empty)
                                        End Sub
               AddHandler f.Shown, Sub()
                                      annulla.Start()
                                      Esegui(f, "ButtonOk_Click", f, EventArgs.Empty)
                                   End Sub
               ' Returns only when the form's message loop ends; finito then records that
               ' cancelling ended it.
               Application.Run(f)
               finito = True
            Catch ex As Exception
               errore = ex
            End Try
         End Sub)
      ui.IsBackground = True
      ' The thread that runs Application.Run for a Windows Forms form needs a single-threaded
      ' apartment.
      ui.SetApartmentState(ApartmentState.STA)
      ui.Start()
      ' If the form is still open after 20 s, Join returns anyway and finito stays False, so the
      ' test fails.
      ui.Join(TimeSpan.FromSeconds(20))
      server.Stop()
      ' File.Delete does nothing when the file is absent, so this holds whether or not the
      ' cancelled download left new.zip there.
      File.Delete(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\new.zip")

      Assert.Null(errore)
      Assert.True(finito)
   End Sub

End Class
