// Stand-in for TX Text Control (see TXTextControl.csproj): the selection and its paragraph format.
using System.Collections.Generic;

namespace TXTextControl
{
    /// <summary>
    /// The selection, or the input position when Length is 0. Setting Text replaces the
    /// selection and leaves the input position after the new text; the character attributes
    /// apply to the selected text and to what is typed next.
    /// </summary>
    public class Selection
    {
        private readonly TextControl tx;
        private readonly ParagraphFormat paragraphFormat;

        internal Selection(TextControl tx)
        {
            this.tx = tx;
            paragraphFormat = new ParagraphFormat(tx);
        }

        public int Start
        {
            get { return tx.SelStart; }
            set { tx.SetSelection(value, 0, true); }
        }

        public int Length
        {
            get { return tx.SelLength; }
            set { tx.SetSelection(tx.SelStart, value, false); }
        }

        public string Text
        {
            get { return tx.Text.Substring(tx.SelStart, tx.SelLength); }
            set { tx.ReplaceSelection(value); }
        }

        /// <summary>Font size in twips.</summary>
        public int FontSize
        {
            get { return tx.InputFormat.FontSize; }
            set { tx.ApplyCharFormat(f => f.With(fontSize: value)); }
        }

        public string FontName
        {
            get { return tx.InputFormat.FontName; }
            set { tx.ApplyCharFormat(f => f.With(fontName: value)); }
        }

        public bool Bold
        {
            get { return tx.InputFormat.Bold; }
            set { tx.ApplyCharFormat(f => f.With(bold: value)); }
        }

        public bool Italic
        {
            get { return tx.InputFormat.Italic; }
            set { tx.ApplyCharFormat(f => f.With(italic: value)); }
        }

        public FontUnderlineStyle Underline
        {
            get { return tx.InputFormat.Underline; }
            set { tx.ApplyCharFormat(f => f.With(underline: value)); }
        }

        public ParagraphFormat ParagraphFormat
        {
            get { return paragraphFormat; }
        }

        /// <summary>Inserts the file's content in place of the selection.</summary>
        public void Load(string path, StreamType streamType)
        {
            tx.LoadAtSelection(path);
        }
    }

    /// <summary>Format of the paragraphs the selection touches (of a table cell, inside a table).</summary>
    public class ParagraphFormat
    {
        private readonly TextControl tx;

        internal ParagraphFormat(TextControl tx)
        {
            this.tx = tx;
        }

        public HorizontalAlignment Alignment
        {
            get { return tx.ParaAt(tx.SelStart).Alignment; }
            set { Apply(p => p.Alignment = value); }
        }

        /// <summary>Tab stop positions in twips; a 0 entry is no stop.</summary>
        public int[] TabPositions
        {
            get { return (int[])tx.ParaAt(tx.SelStart).TabPositions.Clone(); }
            set { int[] v = (int[])(value ?? new int[0]).Clone(); Apply(p => p.TabPositions = v); }
        }

        public TabType[] TabTypes
        {
            get { return (TabType[])tx.ParaAt(tx.SelStart).TabTypes.Clone(); }
            set { TabType[] v = (TabType[])(value ?? new TabType[0]).Clone(); Apply(p => p.TabTypes = v); }
        }

        public void ResetTabPositions()
        {
            Apply(p => p.TabPositions = new int[0]);
        }

        public void ResetTabTypes()
        {
            Apply(p => p.TabTypes = new TabType[0]);
        }

        private void Apply(System.Action<ParaFormat> change)
        {
            foreach (ParaFormat p in tx.SelectedParas()) change(p);
            tx.Changed();
        }
    }
}
