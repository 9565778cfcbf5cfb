using System;
using System.Drawing;
using System.Threading;
using System.Windows.Forms;

using Dormeto.Translation;
using Dormeto.Updater;

namespace Easy_HVSR.Update
{
    /// <summary>
    /// Form di progress per il download degli aggiornamenti. Il pulsante
    /// Annulla cancella la token passata a DownloadAndStageAsync.
    /// </summary>
    internal class Form_UpdateProgress : Form
    {
        private Label _lblFile;
        private Label _lblStats;
        private ProgressBar _pbProgress;
        private Button _btnCancel;
        private readonly CancellationTokenSource _cts = new CancellationTokenSource();

        public CancellationToken CancellationToken { get { return _cts.Token; } }

        public Form_UpdateProgress()
        {
            BuildUi();
        }

        private void BuildUi()
        {
            string lang = CurrentLanguage();
            this.Text = UpdaterStrings.Tr("title", lang);
            this.ClientSize = new Size(500, 140);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.StartPosition = FormStartPosition.CenterScreen;
            // Niente TopMost qui: la form non deve coprire le MessageBox
            // mostrate dopo il download.
            this.ShowInTaskbar = true;

            _lblFile = new Label {
                Location = new Point(12, 12),
                Size = new Size(476, 20),
                AutoEllipsis = true,
                Text = UpdaterStrings.Tr("progress_start", lang)
            };
            _pbProgress = new ProgressBar {
                Location = new Point(12, 38),
                Size = new Size(476, 22),
                Style = ProgressBarStyle.Continuous,
                Minimum = 0,
                Maximum = 100
            };
            _lblStats = new Label {
                Location = new Point(12, 66),
                Size = new Size(476, 20),
                Text = string.Empty
            };
            _btnCancel = new Button {
                Text = UpdaterStrings.Tr("btn_cancel", lang),
                Location = new Point(403, 100),
                Size = new Size(85, 28),
                DialogResult = DialogResult.Cancel
            };
            _btnCancel.Click += OnCancelClicked;
            this.CancelButton = _btnCancel;

            this.Controls.AddRange(new Control[] {
                _lblFile, _pbProgress, _lblStats, _btnCancel
            });
        }

        protected override void OnShown(EventArgs e)
        {
            base.OnShown(e);
            // TopMost solo per portare la form in primo piano all'apertura,
            // poi si toglie il flag per non coprire la messagebox finale.
            TopMost = true;
            Activate();
            BringToFront();
            TopMost = false;
        }

        private void OnCancelClicked(object sender, EventArgs e)
        {
            _btnCancel.Enabled = false;
            _lblFile.Text = UpdaterStrings.Tr("progress_cancel", CurrentLanguage());
            _cts.Cancel();
        }

        public void ReportProgress(DownloadProgress p)
        {
            if (IsDisposed) return;
            if (InvokeRequired)
            {
                try { BeginInvoke(new Action(() => ReportProgress(p))); }
                catch { /* form chiusa tra i due thread */ }
                return;
            }

            string lang = CurrentLanguage();
            _lblFile.Text = string.Format(UpdaterStrings.Tr("progress_download", lang), p.CurrentFile);

            if (p.BytesTotal > 0)
                _pbProgress.Value = (int)Math.Min(100, (p.BytesDone * 100) / p.BytesTotal);

            _lblStats.Text = string.Format(UpdaterStrings.Tr("progress_stats", lang),
                p.FilesDone, p.FilesTotal,
                FormatBytes(p.BytesDone), FormatBytes(p.BytesTotal));
        }

        public void MarkComplete()
        {
            if (IsDisposed) return;
            if (InvokeRequired) { BeginInvoke(new Action(MarkComplete)); return; }
            _lblFile.Text = UpdaterStrings.Tr("progress_complete", CurrentLanguage());
            _pbProgress.Value = 100;
            _btnCancel.Enabled = false;
        }

        private static string CurrentLanguage()
        {
            try { return ClassTranslate.Translate().CurrentLanguage; }
            catch { return "EN"; }
        }

        private static string FormatBytes(long b)
        {
            if (b < 1024) return b + " B";
            if (b < 1024 * 1024) return (b / 1024.0).ToString("N1") + " KB";
            if (b < 1024L * 1024 * 1024) return (b / (1024.0 * 1024)).ToString("N1") + " MB";
            return (b / (1024.0 * 1024 * 1024)).ToString("N2") + " GB";
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) _cts.Dispose();
            base.Dispose(disposing);
        }
    }
}
