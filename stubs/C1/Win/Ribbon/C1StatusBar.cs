// Stand-in for the ComponentOne ribbon status bar (C1.Win.Ribbon.C1StatusBar), written from the
// program's calls: a status strip showing its left pane items, then its right pane items at the
// right end; it rebuilds itself when its items change.
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace C1.Win.Ribbon
{
    public class C1StatusBar : StatusStrip, ISupportInitialize, IRibbonHost
    {
        private readonly RibbonViews _views = new RibbonViews();
        private int _initCount;
        private bool _rebuildPending;
        private bool _rebuildPosted;

        public C1StatusBar()
        {
            LeftPaneItems = new RibbonItemCollection(this, RequestRebuild);
            RightPaneItems = new RibbonItemCollection(this, RequestRebuild);
        }

        public RibbonItemCollection LeftPaneItems { get; }
        public RibbonItemCollection RightPaneItems { get; }

        void IRibbonHost.OnItemClick(RibbonItem item) { }

        public void BeginInit() { _initCount++; }

        public void EndInit()
        {
            if (_initCount > 0) _initCount--;
            if (_initCount == 0 && _rebuildPending && IsHandleCreated) Rebuild();
        }

        public void RequestRebuild()
        {
            if (_initCount > 0 || !IsHandleCreated)
            {
                _rebuildPending = true;
                return;
            }
            if (_rebuildPosted) return;
            _rebuildPosted = true;
            BeginInvoke((MethodInvoker)delegate
            {
                _rebuildPosted = false;
                if (!IsDisposed) Rebuild();
            });
        }

        protected override void OnHandleCreated(EventArgs e)
        {
            base.OnHandleCreated(e);
            if (_initCount == 0) Rebuild();
        }

        private void Rebuild()
        {
            _rebuildPending = false;
            SuspendLayout();
            try
            {
                ToolStripItem[] old = new ToolStripItem[Items.Count];
                Items.CopyTo(old, 0);
                Items.Clear();
                foreach (ToolStripItem i in old) i.Dispose();
                _views.Rebuild(delegate
                {
                    foreach (RibbonItem item in LeftPaneItems)
                        foreach (ToolStripItem v in item.CreateViews(ViewKind.Small)) Items.Add(v);
                    Items.Add(new ToolStripStatusLabel { Spring = true });
                    foreach (RibbonItem item in RightPaneItems)
                        foreach (ToolStripItem v in item.CreateViews(ViewKind.Small)) Items.Add(v);
                });
            }
            finally
            {
                ResumeLayout(true);
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) _views.Release();
            base.Dispose(disposing);
        }
    }
}
