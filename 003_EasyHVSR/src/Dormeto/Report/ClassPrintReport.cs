/*
 * Shows a report window with a bookmark tree on the left and a TXTextControl text on the right.
 * Callers write the report into the control from getTxTextControl and call InsertBookMark at each
 * section start. Each call records the new DocumentTarget with its level and visibility in
 * segnalibri, the list that StampaIndiceVeloce and CaricaTV both read. Those two should run after
 * composing, since bookmarks added later are left out. Selecting a tree node moves the text
 * selection to that node's target.
 */
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using TXTextControl;

namespace Dormeto.Report
{
    /// <summary>
    /// Report window: the report is composed in its text control (getTxTextControl). The bookmarks
    /// inserted while composing give the quick index written into the text (StampaIndiceVeloce)
    /// and the tree beside it (CaricaTV), whose nodes take the text to their section.
    /// </summary>
    public class ClassPrintReport
    {
        private sealed class Segnalibro
        {
            public DocumentTarget Target;
            /// <summary>
            /// Nesting depth: it sets the index indentation and the parent a node gets in the tree.
            /// </summary>
            public int Livello;
            /// <summary>
            /// A hidden bookmark is still a document target but is left out of both the index and
            /// the tree.
            /// </summary>
            public bool Visibile;
        }

        private readonly Form finestra;
        private readonly TreeView tvSegnalibri;
        private readonly TextControl tx;
        private readonly List<Segnalibro> segnalibri = new List<Segnalibro>();

        public ClassPrintReport()
        {
            tx = new TextControl();
            tx.Dock = DockStyle.Fill;
            tvSegnalibri = new TreeView();
            tvSegnalibri.Dock = DockStyle.Fill;
            // Keeps the selected node highlighted while focus is in the text.
            tvSegnalibri.HideSelection = false;
            tvSegnalibri.AfterSelect += tvSegnalibri_AfterSelect;
            SplitContainer split = new SplitContainer();
            split.Dock = DockStyle.Fill;
            // The tree keeps its width when the window is resized, and the text takes the change.
            split.FixedPanel = FixedPanel.Panel1;
            split.Panel1.Controls.Add(tvSegnalibri);
            split.Panel2.Controls.Add(tx);
            finestra = new Form();
            finestra.Size = new Size(1100, 800);
            finestra.StartPosition = FormStartPosition.CenterScreen;
            finestra.Controls.Add(split);
            // Set after the split is docked into the 1100-pixel form; on the split's default
            // width, 260 would be past the allowed splitter range.
            split.SplitterDistance = 260;
            SelectedLanguage = "IT";
        }

        /// <summary>Language of the window's own texts (the title and the index heading).</summary>
        public string SelectedLanguage { get; set; }

        public bool Enabled
        {
            get { return finestra.Enabled; }
            set { finestra.Enabled = value; }
        }

        public void showForm(bool visualizza)
        {
            // The title is set on every call, so a language set after construction applies; with
            // false the window gets its title but is not shown.
            finestra.Text = Testo("Relazione", "Report");
            if (visualizza)
            {
                finestra.Show();
                finestra.Activate();
            }
        }

        public TextControl getTxTextControl()
        {
            return tx;
        }

        /// <summary>Marks the section that starts at the input position; a visible one goes into the index and the tree.</summary>
        public void InsertBookMark(string nome, int livello, bool visible)
        {
            DocumentTarget target = new DocumentTarget(nome);
            tx.DocumentTargets.Add(target);
            segnalibri.Add(new Segnalibro { Target = target, Livello = livello, Visibile = visible });
        }

        /// <summary>Replaces every occurrence of testo; false if there is none.</summary>
        public bool FindAndReplace(string testo, string nuovo)
        {
            bool trovato = false;
            int da = 0;
            int i;
            // tx.Text is read again on each pass because every replacement shifts the offsets that
            // follow it.
            while ((i = tx.Text.IndexOf(testo, da, System.StringComparison.Ordinal)) >= 0)
            {
                tx.Selection.Start = i;
                tx.Selection.Length = testo.Length;
                tx.Selection.Text = nuovo ?? "";
                // Searching on from the selection start, not from 0, keeps text already replaced
                // from being searched again when the insertion leaves the start past it.
                da = tx.Selection.Start;
                trovato = true;
            }
            return trovato;
        }

        /// <summary>Replaces every occurrence of testo with the image, scaled by scala percent.</summary>
        public bool FindAndReplaceImage(string testo, System.Drawing.Image immagine, float scala)
        {
            bool trovato = false;
            int da = 0;
            int i;
            while ((i = tx.Text.IndexOf(testo, da, System.StringComparison.Ordinal)) >= 0)
            {
                tx.Selection.Start = i;
                tx.Selection.Length = testo.Length;
                tx.Selection.Text = "";
                TXTextControl.Image img = new TXTextControl.Image(immagine);
                // The float percentage is truncated: 75.9 becomes 75.
                img.HorizontalScaling = (int)scala;
                img.VerticalScaling = (int)scala;
                tx.Images.Add(img, -1);
                da = tx.Selection.Start;
                trovato = true;
            }
            return trovato;
        }

        /// <summary>Writes the index of the visible bookmarks before the first of them.</summary>
        public void StampaIndiceVeloce()
        {
            List<Segnalibro> voci = segnalibri.FindAll(s => s.Visibile);
            if (voci.Count == 0)
            {
                return;
            }
            // The index goes before the earliest visible target by position, not list order:
            // targets starting at 120 and 40 put it at 40.
            int inizio = tx.Text.Length;
            foreach (Segnalibro s in voci)
            {
                inizio = System.Math.Min(inizio, s.Target.Start);
            }
            tx.Selection.Start = inizio;
            // The font size and bold state at the insertion point are saved so the heading alone
            // is enlarged and bold.
            int dimensione = tx.Selection.FontSize;
            bool grassetto = tx.Selection.Bold;
            tx.Selection.Bold = true;
            tx.Selection.FontSize = dimensione + 80;
            tx.Selection.Text = Testo("Indice", "Index");
            tx.Selection.Bold = false;
            tx.Selection.FontSize = dimensione;
            string righe = "\n\n";
            foreach (Segnalibro s in voci)
            {
                // Four spaces per level: a level-2 entry is indented 8 spaces.
                righe += new string(' ', 4 * s.Livello) + s.Target.TargetName + "\n";
            }
            tx.Selection.Text = righe + "\n\n";
            tx.Selection.Bold = grassetto;
            // Moves the caret to the end so further text is appended after the report.
            tx.Selection.Start = tx.Text.Length;
        }

        /// <summary>Fills the tree with the visible bookmarks, nested by level.</summary>
        public void CaricaTV()
        {
            tvSegnalibri.BeginUpdate();
            // Cleared first, so each call rebuilds the tree instead of adding to it.
            tvSegnalibri.Nodes.Clear();
            List<KeyValuePair<int, TreeNode>> aperti = new List<KeyValuePair<int, TreeNode>>();
            foreach (Segnalibro s in segnalibri)
            {
                if (!s.Visibile)
                {
                    continue;
                }
                TreeNode nodo = new TreeNode(s.Target.TargetName);
                nodo.Tag = s.Target;
                // Pops every open node at the same or a deeper level, so the new node hangs under
                // the nearest earlier node with a smaller level. Levels 0, 1, 1, 0 give A with
                // children B and C, then D at the root.
                while (aperti.Count > 0 && aperti[aperti.Count - 1].Key >= s.Livello)
                {
                    aperti.RemoveAt(aperti.Count - 1);
                }
                if (aperti.Count == 0)
                {
                    tvSegnalibri.Nodes.Add(nodo);
                }
                else
                {
                    aperti[aperti.Count - 1].Value.Nodes.Add(nodo);
                }
                aperti.Add(new KeyValuePair<int, TreeNode>(s.Livello, nodo));
            }
            tvSegnalibri.ExpandAll();
            tvSegnalibri.EndUpdate();
        }

        private void tvSegnalibri_AfterSelect(object sender, TreeViewEventArgs e)
        {
            // Nodes whose Tag is not a DocumentTarget leave the selection where it is.
            DocumentTarget target = e.Node.Tag as DocumentTarget;
            if (target != null)
            {
                tx.Selection.Start = target.Start;
            }
        }

        private string Testo(string italiano, string inglese)
        {
            // Only "IT", in any case, gives Italian; any other value, null included, gives
            // English.
            return string.Equals(SelectedLanguage, "IT", System.StringComparison.OrdinalIgnoreCase) ? italiano : inglese;
        }
    }
}
