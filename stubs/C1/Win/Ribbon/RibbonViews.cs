// Stand-in for the ComponentOne ribbon (C1.Win.Ribbon), written from the program's calls:
// the record of the ToolStrip items a host built for its ribbon items, so that a rebuild
// drops the old ones.
using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace C1.Win.Ribbon
{
    internal sealed class RibbonViews
    {
        /// <summary>The record being filled by the host that is building now (UI thread only).</summary>
        [ThreadStatic] internal static RibbonViews Current;

        private readonly List<KeyValuePair<RibbonItem, ToolStripItem>> _views = new List<KeyValuePair<RibbonItem, ToolStripItem>>();

        internal void Add(RibbonItem item, ToolStripItem view)
        {
            _views.Add(new KeyValuePair<RibbonItem, ToolStripItem>(item, view));
        }

        /// <summary>Detaches every recorded view from its item and disposes it (with any control it hosts).</summary>
        internal void Release()
        {
            foreach (KeyValuePair<RibbonItem, ToolStripItem> p in _views)
            {
                p.Key.Views.Remove(p.Value);
                (p.Value as ToolStripControlHost)?.Control.Dispose();
                p.Value.Dispose();
            }
            _views.Clear();
        }

        /// <summary>Runs <paramref name="build"/> recording the views it makes, after dropping the previous ones.</summary>
        internal void Rebuild(Action build)
        {
            Release();
            RibbonViews previous = Current;
            Current = this;
            try { build(); }
            finally { Current = previous; }
        }
    }
}
