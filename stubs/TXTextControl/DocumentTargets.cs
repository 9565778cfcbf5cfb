// Stand-in for TX Text Control (see TXTextControl.csproj): document targets (bookmarks).
using System.Collections;
using System.Collections.Generic;

namespace TXTextControl
{
    public class DocumentTarget
    {
        public DocumentTarget(string targetName)
        {
            TargetName = targetName;
        }

        public string TargetName { get; private set; }

        /// <summary>Text position of the target; it moves with the text inserted or removed before it.</summary>
        public int Start { get; internal set; }
    }

    public class DocumentTargetCollection : IEnumerable<DocumentTarget>
    {
        private readonly TextControl tx;
        private readonly List<DocumentTarget> list = new List<DocumentTarget>();

        internal DocumentTargetCollection(TextControl tx)
        {
            this.tx = tx;
        }

        public int Count { get { return list.Count; } }

        /// <summary>Places the target at the input position.</summary>
        public bool Add(DocumentTarget target)
        {
            target.Start = tx.SelStart;
            list.Add(target);
            return true;
        }

        public IEnumerator<DocumentTarget> GetEnumerator()
        {
            return list.GetEnumerator();
        }

        IEnumerator IEnumerable.GetEnumerator()
        {
            return list.GetEnumerator();
        }

        internal void Clear()
        {
            list.Clear();
        }

        /// <summary>
        /// A target marks the text that follows it: text inserted at its position goes before
        /// it, except at the end of the document, where the target marks what comes next.
        /// </summary>
        internal void Inserted(int p, int count, bool insideText)
        {
            foreach (DocumentTarget t in list)
            {
                if (t.Start > p || (t.Start == p && insideText)) t.Start += count;
            }
        }

        internal void Removed(int p, int count)
        {
            foreach (DocumentTarget t in list)
            {
                if (t.Start >= p + count) t.Start -= count;
                else if (t.Start > p) t.Start = p;
            }
        }
    }
}
