Option Strict Off
Option Explicit On
Imports System.Collections.Generic
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text

''' <summary>
''' Licence client of the program. The activation data the user types (name, e-mail, licence key,
''' proxy) is kept in the VB settings store under keysoft and fills the activation window again;
''' the licence state comes only from the answers of the licence server at the URL given to Init,
''' so nothing stored or typed makes the program active. No member throws.
''' </summary>
''' <remarks>
''' Request: a POST of form fields (product, version, lang, mode, then the request's own fields)
''' to URL + /ping, /licence/activate, /licence/manual, /licence/trial, /licence/deactivate or
''' /update/check. Answer: text lines key=value: result (ok, refused, error), licence (activated,
''' trial, none), days, duration, expiration, date, message; the update check adds version,
''' versionforuser, link, canupdate and updateexpiration.
''' </remarks>
Public Class Class_WPActivation
    Private Const SEZIONE As String = "Activation"
    Private Const TEMPO_MASSIMO As Integer = 10000

    Private mUrl As String = ""
    Private mLingua As String = ""
    Private mModo As String = ""
    Private mKeysoft As String = ""
    Private mProxyStato As Short
    Private mProxyIndirizzo As String = ""
    Private mProxyPorta As String = ""
    Private mProxyUtente As String = ""
    ' The proxy password stays in memory only: the settings store keeps no password.
    Private mProxyPassword As String = ""
    ' The activation window ShowWindowActivation opened: its log label shows the server's answers.
    Private mFinestra As FRM_ACTIVATION

    Public productID As String = ""
    Public version As String = ""
    Public KeyRegSoft_DTR As Integer
    Public NameUser As String = ""
    Public Email As String = ""
    Public ActivationCode As String = ""
    Public trial As Boolean

    ' Licence state, as the server last gave it.
    Public ReadOnly Property Activated As Boolean
    Public ReadOnly Property CountDown As Integer
    Public ReadOnly Property Duration As Integer
    Public ReadOnly Property ExpirationDateReturnedActivation As Date
    Public ReadOnly Property Activationdate As String = ""

    ' Answer of the last update check: LastCheckResult is "" when the server did not answer.
    Public ReadOnly Property LastCheckResult As String = ""
    Public ReadOnly Property UpdateAvailable As Boolean
    Public ReadOnly Property UpdateMinor As Boolean
    Public ReadOnly Property UserCanUpdate As Boolean
    Public ReadOnly Property UpdateVersion As String = ""
    Public ReadOnly Property UpdateVersionForUser As String = ""
    Public ReadOnly Property UpdateLinkExe As String = ""
    Public ReadOnly Property ExpirationForuser As Date

    Public Sub Init(ByRef productID As String, ByRef language As String, ByRef urlPath As String, ByVal mode As String)
        Me.productID = If(productID, "")
        mLingua = If(language, "")
        mUrl = If(urlPath, "")
        mModo = If(mode, "")
    End Sub

    ''' <summary>
    ''' Name the settings are kept under. Setting it reads the activation data saved there.
    ''' </summary>
    Public Property keysoft As String
        Get
            Return mKeysoft
        End Get
        Set(ByVal value As String)
            mKeysoft = If(value, "")
            LeggiDatiAttivazione()
        End Set
    End Property

    Public Sub Activate()
        RichiestaLicenza("/licence/activate", "name", NameUser, "email", Email, "code", ActivationCode)
    End Sub

    ''' <summary>
    ''' Manual activation (key "MANUAL" in the window): asked of the server by name and e-mail.
    ''' </summary>
    Public Sub ActivationAssembly()
        RichiestaLicenza("/licence/manual", "name", NameUser, "email", Email)
    End Sub

    ''' <summary>
    ''' Asks the server for a trial; only a trial it grants gives CountDown days. The window's Trial
    ''' button passes False, its padlock image True; the request is the same.
    ''' </summary>
    Public Sub VersioneTrial(ByVal b As Boolean)
        RichiestaLicenza("/licence/trial", "name", NameUser, "email", Email)
    End Sub

    ''' <summary>
    ''' True when the server confirmed the deactivation.
    ''' </summary>
    Public Function DeActivate() As Boolean
        Return RichiestaLicenza("/licence/deactivate", "email", Email, "code", ActivationCode) = "ok"
    End Function

    ''' <summary>
    ''' licMod is 1 only for an activation the server confirmed; no network here.
    ''' </summary>
    Public Sub CheckUpdateUserCor(ByVal s As String, ByRef licMod As Short, ByRef licDemo As Boolean, ByRef licTrial As Boolean)
        licMod = If(Activated, 1S, 0S)
        licTrial = Not Activated AndAlso CountDown > 0
        licDemo = Not Activated AndAlso Not licTrial
    End Sub

    ''' <summary>
    ''' Asks the server for the latest version and its download link; the answer also carries the
    ''' licence state of the user's e-mail and key.
    ''' </summary>
    Public Sub CheckUpdates()
        Dim r As Dictionary(Of String, String) = Richiesta("/update/check", "name", NameUser, "email", Email, "code", ActivationCode)
        If r IsNot Nothing Then StatoLicenza(r)
        _LastCheckResult = If(r Is Nothing, "", If(Campo(r, "result") = "ok", "ok", "error"))
        _UpdateVersion = Campo(r, "version")
        _UpdateVersionForUser = Campo(r, "versionforuser")
        _UpdateLinkExe = Campo(r, "link")
        _UserCanUpdate = (Campo(r, "canupdate") = "1")
        Date.TryParse(Campo(r, "updateexpiration"), CultureInfo.InvariantCulture, DateTimeStyles.None, _ExpirationForuser)
        Dim nuova As System.Version = Nothing
        Dim attuale As System.Version = Nothing
        _UpdateAvailable = System.Version.TryParse(UpdateVersion, nuova) AndAlso System.Version.TryParse(version, attuale) AndAlso nuova > attuale
        _UpdateMinor = UpdateAvailable AndAlso nuova.Major = attuale.Major AndAlso nuova.Minor = attuale.Minor
    End Sub

    ''' <summary>
    ''' True when the licence server answers. info tells the way: the proxy or a direct connection.
    ''' </summary>
    Public Function IsWebConnected(Optional ByRef info As String = "") As Boolean
        info = If(mProxyStato = 1 AndAlso mProxyIndirizzo <> "", "proxy " & mProxyIndirizzo & ":" & mProxyPorta, "direct connection")
        Return Richiesta("/ping") IsNot Nothing
    End Function

    Public Sub ShowWindowActivation(ByRef appName As String, ByRef lic As Class_WPActivation)
        Try
            Using frm As New FRM_ACTIVATION
                frm.reg = lic
                frm.Language = lic.mLingua
                frm.LblSoftwareTitle.Text = appName
                frm.LblSoftwareVersion.Text = lic.version
                frm.LblCodiceArt.Text = "ID " & lic.productID
                lic.mFinestra = frm
                frm.ShowDialog()
            End Using
        Catch
        End Try
        If lic IsNot Nothing Then lic.mFinestra = Nothing
    End Sub

    Public Sub ShowAbout(ByRef lic As Class_WPActivation, ByRef modal As Object)
        Try
            Using frm As New FRM_ABOUT(lic)
                frm.IstanzaDLL(lic, modal)
            End Using
        Catch
        End Try
    End Sub

    Public Sub ProxySet(ByVal state As Short, ByVal addr As String, ByVal port As String, ByVal user As String, ByVal pwd As String)
        mProxyStato = state
        mProxyIndirizzo = If(addr, "")
        mProxyPorta = If(port, "")
        mProxyUtente = If(user, "")
        mProxyPassword = If(pwd, "")
    End Sub

    Public Sub ProxyGet(ByRef state As Short, ByRef addr As String, ByRef port As String, ByRef user As String, ByRef pwd As String)
        state = mProxyStato
        addr = mProxyIndirizzo
        port = mProxyPorta
        user = mProxyUtente
        pwd = mProxyPassword
    End Sub

    ''' <summary>
    ''' Keeps the data the user typed in the settings store (keysoft\Activation). The licence
    ''' state is not kept: the server gives it.
    ''' </summary>
    Public Sub SalvaDatiAttivazione()
        Try
            SaveSetting(mKeysoft, SEZIONE, "NameUser", NameUser)
            SaveSetting(mKeysoft, SEZIONE, "Email", Email)
            SaveSetting(mKeysoft, SEZIONE, "ActivationCode", ActivationCode)
            SaveSetting(mKeysoft, SEZIONE, "ProxyState", CStr(mProxyStato))
            SaveSetting(mKeysoft, SEZIONE, "ProxyAddress", mProxyIndirizzo)
            SaveSetting(mKeysoft, SEZIONE, "ProxyPort", mProxyPorta)
            SaveSetting(mKeysoft, SEZIONE, "ProxyUser", mProxyUtente)
        Catch
        End Try
    End Sub

    Private Sub LeggiDatiAttivazione()
        Try
            NameUser = GetSetting(mKeysoft, SEZIONE, "NameUser", NameUser)
            Email = GetSetting(mKeysoft, SEZIONE, "Email", Email)
            ActivationCode = GetSetting(mKeysoft, SEZIONE, "ActivationCode", ActivationCode)
            mProxyStato = CShort(Val(GetSetting(mKeysoft, SEZIONE, "ProxyState", CStr(mProxyStato))))
            mProxyIndirizzo = GetSetting(mKeysoft, SEZIONE, "ProxyAddress", mProxyIndirizzo)
            mProxyPorta = GetSetting(mKeysoft, SEZIONE, "ProxyPort", mProxyPorta)
            mProxyUtente = GetSetting(mKeysoft, SEZIONE, "ProxyUser", mProxyUtente)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the saved activation data and forgets what was typed.
    ''' </summary>
    Public Sub settingDelete()
        Try
            DeleteSetting(mKeysoft, SEZIONE)
        Catch
        End Try
        NameUser = ""
        Email = ""
        ActivationCode = ""
        ProxySet(0, "", "", "", "")
    End Sub

    ''' <summary>
    ''' Sends a licence request, takes the licence state from the answer and shows the server's
    ''' message in the open activation window. Returns the answer's result ("" with no answer).
    ''' </summary>
    Private Function RichiestaLicenza(ByVal percorso As String, ByVal ParamArray campi() As String) As String
        Dim r As Dictionary(Of String, String) = Richiesta(percorso, campi)
        Dim testo As String = "No answer from the licence server " & mUrl
        If r IsNot Nothing Then
            StatoLicenza(r)
            testo = Campo(r, "message")
        End If
        If mFinestra IsNot Nothing Then mFinestra.LmblLogActivation.Text = testo
        Return Campo(r, "result")
    End Function

    Private Sub StatoLicenza(ByVal r As Dictionary(Of String, String))
        Dim stato As String = Campo(r, "licence")
        _Activated = (stato = "activated")
        _CountDown = 0
        If stato = "trial" Then Integer.TryParse(Campo(r, "days"), _CountDown)
        _Duration = 0
        If Activated Then Integer.TryParse(Campo(r, "duration"), _Duration)
        Date.TryParse(Campo(r, "expiration"), CultureInfo.InvariantCulture, DateTimeStyles.None, _ExpirationDateReturnedActivation)
        _Activationdate = Campo(r, "date")
    End Sub

    Private Shared Function Campo(ByVal r As Dictionary(Of String, String), ByVal nome As String) As String
        Dim valore As String = ""
        If r IsNot Nothing Then r.TryGetValue(nome, valore)
        Return If(valore, "")
    End Function

    ''' <summary>
    ''' POSTs the fields to the server and returns the answer's key=value lines, or Nothing when
    ''' the server does not answer.
    ''' </summary>
    Private Function Richiesta(ByVal percorso As String, ByVal ParamArray campi() As String) As Dictionary(Of String, String)
        Try
            Dim tutti As New List(Of String) From {"product", productID, "version", version, "lang", mLingua, "mode", mModo}
            tutti.AddRange(campi)
            Dim corpo As New StringBuilder
            For i As Integer = 0 To tutti.Count - 2 Step 2
                If i > 0 Then corpo.Append("&"c)
                corpo.Append(tutti(i)).Append("="c).Append(Uri.EscapeDataString(If(tutti(i + 1), "")))
            Next
            Dim dati() As Byte = Encoding.UTF8.GetBytes(corpo.ToString())

            Dim req As HttpWebRequest = WebRequest.CreateHttp(mUrl.TrimEnd("/"c) & percorso)
            req.Method = "POST"
            req.ContentType = "application/x-www-form-urlencoded"
            req.Timeout = TEMPO_MASSIMO
            req.Proxy = ProxyRichiesta()
            Using s As Stream = req.GetRequestStream()
                s.Write(dati, 0, dati.Length)
            End Using

            Dim risposta As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Using resp As WebResponse = req.GetResponse(), lettore As New StreamReader(resp.GetResponseStream(), Encoding.UTF8)
                For Each riga As String In lettore.ReadToEnd().Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                    Dim p As Integer = riga.IndexOf("="c)
                    If p > 0 Then risposta(riga.Substring(0, p).Trim()) = riga.Substring(p + 1).Trim()
                Next
            End Using
            Return risposta
        Catch
            Return Nothing
        End Try
    End Function

    Private Function ProxyRichiesta() As IWebProxy
        If mProxyStato <> 1 OrElse mProxyIndirizzo = "" Then Return WebRequest.DefaultWebProxy
        Dim p As New WebProxy(mProxyIndirizzo & If(mProxyPorta = "", "", ":" & mProxyPorta))
        If mProxyUtente <> "" Then p.Credentials = New NetworkCredential(mProxyUtente, mProxyPassword)
        Return p
    End Function
End Class
