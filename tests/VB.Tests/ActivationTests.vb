Imports System.Net
Imports System.Net.Sockets
Imports System.Runtime.ExceptionServices
Imports System.Windows.Forms
Imports RenbeRel
Imports Xunit

''' <summary>
''' The activation window against the licence-server stand-in (stubs/LicenseServer), which refuses
''' every licence request: the licence stays not activated.
''' </summary>
Public Class ActivationTests
    Implements IDisposable

    ''' <summary>
    ''' Settings name shared by every test here; Dispose deletes its section, so data one test saves
    ''' cannot fill the window in the next test.
    ''' </summary>
    Private Const KEYSOFT As String = "RenbeRel VB.Tests"
    ''' <summary>
    ''' Lines the server process writes to standard output. They arrive through OutputDataReceived
    ''' on another thread while the test reads them, so every access locks the list.
    ''' </summary>
    Private ReadOnly richieste As New List(Of String)
    Private server As Process

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Setting keysoft first reads whatever was saved under that name; settingDelete then
        ' removes the section and clears the typed fields and the proxy.
        Dim lic As New Class_WPActivation With {.keysoft = KEYSOFT}
        lic.settingDelete()
        If server IsNot Nothing Then
            server.Kill()
            server.Dispose()
        End If
    End Sub

    Private Shared Function PortaLibera() As Integer
        ' Port 0 lets the system pick a free loopback port. Stopping the listener releases that
        ' port for the server process, or leaves it unused in the no-server test.
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        PortaLibera = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    ''' <summary>Starts the stand-in on a free loopback port and returns its URL.</summary>
    Private Function AvviaServer() As String
        Dim porta As Integer = PortaLibera()
        server = New Process()
        ' The arguments are the port to listen on, the version the server offers in update checks,
        ' and the link it returns. The offered version is higher than the one Licenza sets.
        server.StartInfo = New ProcessStartInfo(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LicenseServer.exe"),
                                                porta & " 2026.2.0 http://127.0.0.1/setup.exe") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        AddHandler server.OutputDataReceived, Sub(s, e)
                                                  SyncLock richieste
                                                      If e.Data IsNot Nothing Then richieste.Add(e.Data)
                                                  End SyncLock
                                              End Sub
        server.Start()
        server.BeginOutputReadLine()
        Dim url As String = "http://127.0.0.1:" & porta
        Dim lic As Class_WPActivation = Licenza(url)
        ' Polls /ping until the process answers, so the first real request does not hit a port
        ' nobody listens on yet.
        Attendi(Function() lic.IsWebConnected())
        Return url
    End Function

    ''' <summary>The licence object as Program.initRegistration sets it up.</summary>
    Private Shared Function Licenza(url As String) As Class_WPActivation
        Dim lic As New Class_WPActivation
        ' Language and mode go with every request. keysoft is set after Init, and setting it reads
        ' back any activation data saved under KEYSOFT.
        lic.Init("36", "IT", url, "Trial")
        lic.keysoft = KEYSOFT
        lic.KeyRegSoft_DTR = 4
        lic.version = "2026.1.0"
        Return lic
    End Function

    ''' <summary>
    ''' Checks at most 100 times, 100 ms apart, so about 10 s. It returns without failing when the
    ''' condition never holds, and the caller's assertions then report it.
    ''' </summary>
    Private Shared Sub Attendi(condizione As Func(Of Boolean))
        For i As Integer = 1 To 100
            If condizione() Then Return
            Threading.Thread.Sleep(100)
        Next
    End Sub

    ''' <summary>
    ''' Waits for a logged line that starts with the path, then returns the first such line. It
    ''' returns Nothing when none came in time, which Assert.NotNull catches.
    ''' </summary>
    Private Function Richiesta(percorso As String) As String
        Attendi(Function()
                    SyncLock richieste
                        Return richieste.Any(Function(r) r.StartsWith(percorso))
                    End SyncLock
                End Function)
        SyncLock richieste
            Return richieste.FirstOrDefault(Function(r) r.StartsWith(percorso))
        End SyncLock
    End Function

    Private Shared Function Controllo(Of T As Control)(f As Form, nome As String) As T
        ' searchAllChildren True also finds nested controls; a missing name makes the (0) index
        ' throw and the test fail.
        Return CType(f.Controls.Find(nome, True)(0), T)
    End Function

    ''' <summary>
    ''' Opens the activation window as the program does (ShowWindowActivation, modal), runs azione
    ''' on it once shown, then closes it if azione has not.
    ''' </summary>
    Private Shared Sub SullaFinestra(lic As Class_WPActivation, azione As Action(Of Form))
        ' ShowWindowActivation swallows every exception, so a failed assertion inside azione is
        ' captured here. It is rethrown with its original stack once the window has closed.
        Dim errore As ExceptionDispatchInfo = Nothing
        ' A Windows Forms timer ticks on this thread's message loop, which ShowDialog keeps
        ' running, so the handler runs while the modal window is open.
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   Dim f As Form = Application.OpenForms("FRM_ACTIVATION")
                                   If f Is Nothing OrElse Not f.Visible Then Return
                                   ' Stopped before azione, which can pump messages, so no second
                                   ' tick runs azione again.
                                   t.Stop()
                                   Try
                                       azione(f)
                                   Catch ex As Exception
                                       errore = ExceptionDispatchInfo.Capture(ex)
                                   End Try
                                   ' Closing the window ends ShowDialog, which lets
                                   ' ShowWindowActivation and this method return.
                                   If Not f.IsDisposed Then f.Close()
                               End Sub
            t.Start()
            lic.ShowWindowActivation("Easy HVSR", lic)
        End Using
        If errore IsNot Nothing Then errore.Throw()
    End Sub

    ''' <summary>Types name, e-mail and key, accepts the terms and clicks Activate.</summary>
    Private Shared Function Attiva(f As Form) As String
        Controllo(Of TextBox)(f, "TBNameUser").Text = "Mario Rossi"
        ' The spaces and capitals are typed on purpose: the activation test expects the e-mail
        ' sent trimmed and in lower case.
        Controllo(Of TextBox)(f, "TbEmail").Text = " Mario.Rossi@Example.com "
        Controllo(Of TextBox)(f, "TbLicense").Text = "K7Q2M-4XR9T-PL3WZ-8HN5D"
        ' The label read after the click holds the server's message, or the no-answer text that
        ' RichiestaLicenza puts there.
        Controllo(Of CheckBox)(f, "CB_Licenza").Checked = True
        Controllo(Of Button)(f, "BtnActive").PerformClick()
        Return Controllo(Of Label)(f, "LmblLogActivation").Text
    End Function

    Private Shared Function LicMod(lic As Class_WPActivation) As Short
        ' Starts at -1 so that a call leaving licMod untouched would show; CheckUpdateUserCor sets
        ' it to 1 only when Activated.
        Dim modulo As Short = -1
        lic.CheckUpdateUserCor("", modulo, False, False)
        Return modulo
    End Function

    <Fact>
    Public Sub ActivationFromTheWindowReachesTheServerAndIsRefused()
        Dim lic As Class_WPActivation = Licenza(AvviaServer())
        Dim esito As String = ""
        SullaFinestra(lic, Sub(f) esito = Attiva(f))

        ' Uri.EscapeDataString turns the space into %20 and the @ into %40; the key's letters,
        ' digits and hyphens stay as typed.
        Dim r As String = Richiesta("/licence/activate")
        Assert.NotNull(r)
        Assert.Contains("name=Mario%20Rossi", r)
        Assert.Contains("email=mario.rossi%40example.com", r)
        Assert.Contains("code=K7Q2M-4XR9T-PL3WZ-8HN5D", r)
        Assert.Equal("The licence server refused the request.", esito)
        Assert.False(lic.Activated)
        Assert.Equal(0S, LicMod(lic))
    End Sub

    <Fact>
    Public Sub TrialFromTheWindowIsRefused()
        Dim lic As Class_WPActivation = Licenza(AvviaServer())
        ' CountDown stays 0 because StatoLicenza reads days only when the licence state is trial.
        SullaFinestra(lic, Sub(f) Controllo(Of Button)(f, "BtnTrial").PerformClick())

        Assert.NotNull(Richiesta("/licence/trial"))
        Assert.Equal(0, lic.CountDown)
        Assert.Equal(0S, LicMod(lic))
    End Sub

    <Fact>
    Public Sub ActivationWithNoServerEndsNotActivated()
        ' Nothing listens on the freed port, so Richiesta catches the connection failure and
        ' returns Nothing.
        Dim lic As Class_WPActivation = Licenza("http://127.0.0.1:" & PortaLibera())
        Dim esito As String = ""
        SullaFinestra(lic, Sub(f) esito = Attiva(f))

        Assert.StartsWith("No answer from the licence server", esito)
        Assert.False(lic.Activated)
        Assert.Equal(0S, LicMod(lic))
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionTheServerOffers()
        Dim lic As Class_WPActivation = Licenza(AvviaServer())
        ' The test expects the About window still open after ShowAbout returns, so it can be found
        ' by name.
        lic.ShowAbout(lic, 0)

        Dim f As Form = Application.OpenForms("FRM_ABOUT")
        Assert.NotNull(f)
        Try
            ' Xvfb has no window manager to activate the window: raise its Activated as one would.
            ' Raised twice, as when the user comes back to the window: the licence lines are not repeated.
            For volta = 1 To 2
                ' OnActivated is protected, so it is reached through reflection; calling it raises
                ' the form's Activated event.
                GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
            Next
            Assert.Contains("Versione disponibile: 2026.2.0", Controllo(Of TextBox)(f, "FlatEdit2").Text)
            Dim licenza As String = Controllo(Of TextBox)(f, "FlatEdit1").Text
            ' Splitting on the line and skipping the first piece leaves one piece per occurrence,
            ' so Single means the line appears exactly once after two activations.
            Assert.Single(licenza.Split({"Stato licenza: False"}, StringSplitOptions.None).Skip(1))
        Finally
            f.Close()
        End Try
        Assert.NotNull(Richiesta("/update/check"))
    End Sub

    <Fact>
    Public Sub SavedActivationDataFillsTheWindowAgainAndStaysNotActivated()
        Dim primo As Class_WPActivation = Licenza("")
        primo.NameUser = "Mario Rossi"
        primo.Email = "mario.rossi@example.com"
        primo.ActivationCode = "K7Q2M-4XR9T-PL3WZ-8HN5D"
        ' The second object reads these values back when Licenza sets its keysoft.
        primo.SalvaDatiAttivazione()

        Dim lic As Class_WPActivation = Licenza("")
        Dim nome As String = "", email As String = "", codice As String = ""
        SullaFinestra(lic, Sub(f)
                               nome = Controllo(Of TextBox)(f, "TBNameUser").Text
                               email = Controllo(Of TextBox)(f, "TbEmail").Text
                               codice = Controllo(Of TextBox)(f, "TbLicense").Text
                           End Sub)

        Assert.Equal("Mario Rossi", nome)
        Assert.Equal("mario.rossi@example.com", email)
        Assert.Equal("K7Q2M-4XR9T-PL3WZ-8HN5D", codice)
        ' Saved data only fills the window; the licence state still comes from server answers, and
        ' an empty URL gets none.
        Assert.False(lic.Activated)
        Assert.Equal(0S, LicMod(lic))
    End Sub
End Class
