/*
 * Wraps the licence object's update check and reports the result through the Complete event,
 * either on the calling thread or through a BackgroundWorker. checkv copies the update flag,
 * version, download link and expiry date from the licence object into fields. The event args and
 * the read-only properties both read those fields. Errors are not thrown but appended to Errore,
 * one message per line.
 */
using RenbeRel;
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;

/// <summary>
/// Snapshot of one check's result, handed to Complete handlers.
/// </summary>
public class CheckVersionEventArgs : EventArgs
{
    public bool Aggiornabile;
    public string VersioneAggiornamento;
    public string UrlDownload;
    public DateTime AggiornamentoScadeIl;

    public CheckVersionEventArgs(bool aggiornabile, string versioneAggiornamento, string urlDownload, DateTime AggiornamentoScadeIl)
    {
        Aggiornabile = aggiornabile;
        VersioneAggiornamento = versioneAggiornamento;
        UrlDownload = urlDownload;
        this.AggiornamentoScadeIl = AggiornamentoScadeIl;
    }
}

public class ClassCheckVersion
{
    private string _errore;
    private bool _aggiornabile;
    private string _versioneAggiornamento;
    private string _urlDownload;
    private bool _isInizialized;
    private DateTime _AggiornamentoScadeIl;
    private int _idSoftware;
    private string _versioneAttuale;
    private Class_WPActivation _licenzaGPA_WP;
    private CompleteDelegate _completato;

    [DllImport("kernel32", EntryPoint = "GetTickCount")]
    private static extern long GetTickCount();

    public event CompleteHandler complete;
    public event CompleteEventHandler Complete;

    /// <summary>
    /// The constructor sets this to false, so CheckUpdates runs synchronously until
    /// CheckAsyncUpdates has been called. After that it stays true, and CheckUpdates also runs in
    /// the background.
    /// </summary>
    private bool _isAsync = true;

    public ClassCheckVersion(ref Class_WPActivation LicenzaGPA_WP, string versioneAttuale)
    {
        _errore = "";
        _idSoftware = 0;
        _versioneAttuale = versioneAttuale;
        _licenzaGPA_WP = LicenzaGPA_WP;
        _isAsync = false;
    }

    public void CheckUpdates()
    {
        if (_isAsync)
        {
            // checkv runs on a pool thread. RunWorkerCompleted, and with it Complete, runs on the
            // starting thread when that thread has a synchronization context, such as the WinForms
            // UI thread.
            var worker = new BackgroundWorker();
            worker.DoWork += (sender, e) => checkv();
            worker.RunWorkerCompleted += (sender, e) => CallbackMethod();
            worker.RunWorkerAsync();
            return;
        }

        // On the synchronous path Complete is raised right after checkv, and IsInizialized is left
        // unchanged.
        checkv();
        if (Complete != null)
            Complete(this, new CheckVersionEventArgs(_aggiornabile, _versioneAggiornamento, _urlDownload, _AggiornamentoScadeIl));
    }

    public void CheckAsyncUpdates()
    {
        _isAsync = true;
        var worker = new BackgroundWorker();
        worker.DoWork += (sender, e) => checkv();
        worker.RunWorkerCompleted += (sender, e) => CallbackMethod();
        worker.RunWorkerAsync();
    }

    private void CallbackMethod()
    {
        // Set before Complete is raised, so handlers already see IsInizialized as true.
        _isInizialized = true;
        try
        {
            if (Complete != null)
                Complete(this, new CheckVersionEventArgs(_aggiornabile, _versioneAggiornamento, _urlDownload, _AggiornamentoScadeIl));
        }
        catch (Exception ex)
        {
            // An exception thrown by a Complete handler is recorded here instead of propagating
            // out of the callback.
            if (_errore.Length > 0)
                _errore += Environment.NewLine;
            _errore += ex.Message;
        }
    }

    private bool checkv()
    {
        try
        {
            // The fields are overwritten only after the licence object's own check returns. If it
            // throws, the previous values stay and the message is appended to _errore.
            _licenzaGPA_WP.CheckUpdates();
            _aggiornabile = false;
            _aggiornabile = _licenzaGPA_WP.UpdateAvailable;
            _versioneAggiornamento = _licenzaGPA_WP.UpdateVersion;
            _urlDownload = _licenzaGPA_WP.UpdateLinkExe;
            _AggiornamentoScadeIl = _licenzaGPA_WP.ExpirationForuser;
            return _aggiornabile;
        }
        catch (Exception ex)
        {
            if (_errore.Length > 0)
                _errore += Environment.NewLine;
            _errore += ex.Message;
        }

        return false;
    }

    public bool Aggiornabile
    {
        get { return _aggiornabile; }
    }

    public string VersioneAggiornmento
    {
        get { return _versioneAggiornamento; }
    }

    public string UrlDownload
    {
        get { return _urlDownload; }
    }

    public bool IsInizialized
    {
        get { return _isInizialized; }
    }

    public bool IsAsync
    {
        get { return _isAsync; }
    }

    public DateTime AggiornamentoScadeIl
    {
        get { return _AggiornamentoScadeIl; }
    }

    public string Errore
    {
        get { return _errore; }
    }

    private delegate void AsyncMethodCaller();
    public delegate void CompleteDelegate(object sender, CheckVersionEventArgs e);
    public delegate void CompleteEventHandler(object sender, CheckVersionEventArgs e);
    public delegate void CompleteHandler(object sender, CheckVersionEventArgs e);

    private struct InfoProgram
    {
        public int ID;
        public string Nome;
        public string DataAgg;
        public int V1_Major;
        public int V2_Minor;
        public int V3_Build;
        public int V4_Revision;
        public string URL;
        public string URLFullDownload;
    }
}
