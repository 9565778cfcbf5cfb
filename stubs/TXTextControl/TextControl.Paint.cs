// Stand-in for TX Text Control (see TXTextControl.csproj): lays the document out on a page of
// A4 width (text 160 mm wide) and draws it; the page grows with the text.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace TXTextControl
{
    public partial class TextControl
    {
        private const float PxPerTwip = 96f / 1440f;
        private const int PageWidth = 794;
        private const int PageMargin = 94;
        private const float TextWidth = PageWidth - 2 * PageMargin;
        private const float DefaultTab = 1250 * PxPerTwip;
        private const float CellPadding = 4;

        private sealed class DrawOp
        {
            public string Text;
            public Font Font;
            public System.Drawing.Image Picture;
            public float BorderWidth;
            public RectangleF Box; // a border runs from Box.Location to (Box.Right, Box.Bottom)
        }

        private sealed class Token
        {
            public int Kind; // 0 word, 1 space, 2 tab, 3 image, 4 line break
            public string Text;
            public Font Font;
            public System.Drawing.Image Picture;
            public float W, H, X;
            public int First, Last;
        }

        private bool layoutDirty = true;
        private List<DrawOp> ops = new List<DrawOp>();
        private float[] elementY = new float[1];
        private float documentHeight;
        private readonly Dictionary<string, Font> fonts = new Dictionary<string, Font>();
        private readonly Dictionary<Font, Dictionary<string, float>> widths = new Dictionary<Font, Dictionary<string, float>>();
        private Graphics measure;
        private StringFormat stringFormat;

        private Font FontOf(CharFormat f)
        {
            string key = f.FontName + "|" + f.FontSize + "|" + (int)f.Style;
            Font font;
            if (!fonts.TryGetValue(key, out font))
            {
                font = new Font(f.FontName, Math.Max(1, f.FontSize / 20f), f.Style);
                fonts[key] = font;
            }
            return font;
        }

        private float Measure(string s, Font font)
        {
            Dictionary<string, float> cache;
            if (!widths.TryGetValue(font, out cache)) widths[font] = cache = new Dictionary<string, float>();
            float w;
            if (!cache.TryGetValue(s, out w))
            {
                w = measure.MeasureString(s, font, PointF.Empty, stringFormat).Width;
                cache[s] = w;
            }
            return w;
        }

        private void EnsureLayout()
        {
            if (!layoutDirty) return;
            if (measure == null)
            {
                measure = Graphics.FromImage(new Bitmap(1, 1));
                stringFormat = (StringFormat)StringFormat.GenericTypographic.Clone();
                stringFormat.FormatFlags |= StringFormatFlags.MeasureTrailingSpaces;
            }
            ops = new List<DrawOp>();
            elementY = new float[Elements.Count + 1];
            float y = 0;
            int i = 0;
            while (i < Elements.Count)
            {
                TableCell cell = Elements[i].Cell;
                if (cell != null)
                {
                    y += LayoutTable(cell.Table, y);
                    while (i < Elements.Count && Elements[i].Cell != null && Elements[i].Cell.Table == cell.Table) i++;
                    continue;
                }
                int j = i;
                while (j < Elements.Count && Elements[j].Cell == null && Elements[j].Ch != '\n') j++;
                bool ended = j < Elements.Count && Elements[j].Cell == null;
                y += LayoutParagraph(i, j, ended ? j : -1, ended ? Elements[j].Para : LastPara, 0, TextWidth, y);
                i = ended ? j + 1 : j;
            }
            elementY[Elements.Count] = y;
            documentHeight = y + FontOf(InputFormat).GetHeight(measure);
            layoutDirty = false;
            Size min = new Size(PageWidth + 20, (int)documentHeight + 2 * PageMargin + 20);
            if (AutoScrollMinSize != min) AutoScrollMinSize = min;
        }

        /// <summary>Lays out elements [from, to) (end element at term, or -1) as one paragraph; returns its height.</summary>
        private float LayoutParagraph(int from, int to, int term, ParaFormat para, float x0, float width, float y0)
        {
            List<Token> tokens = new List<Token>();
            for (int i = from; i < to; i++)
            {
                Element e = Elements[i];
                Font font = FontOf(e.Format);
                Token t = new Token { Font = font, First = i, Last = i, H = font.GetHeight(measure) };
                if (e.Ch == ImageChar && e.Picture != null)
                {
                    t.Kind = 3;
                    t.Picture = e.Picture.Picture;
                    t.W = t.Picture.Width * e.Picture.HorizontalScaling / 100f;
                    t.H = t.Picture.Height * e.Picture.VerticalScaling / 100f;
                }
                else if (e.Ch == '\t') t.Kind = 2;
                else if (e.Ch == '\n') t.Kind = 4;
                else if (e.Ch == ' ') { t.Kind = 1; t.Text = " "; t.W = Measure(" ", font); }
                else
                {
                    int j = i;
                    while (j + 1 < to && Elements[j + 1].Format == e.Format && !" \t\n".Contains(Elements[j + 1].Ch.ToString()) && Elements[j + 1].Ch != ImageChar) j++;
                    t.Text = Text.Substring(i, j - i + 1);
                    t.W = Measure(t.Text, font);
                    t.Last = j;
                    i = j;
                }
                tokens.Add(t);
            }

            float emptyHeight = FontOf(term >= 0 ? Elements[term].Format : InputFormat).GetHeight(measure);
            float y = y0;
            float x = 0;
            List<Token> line = new List<Token>();
            for (int k = 0; k < tokens.Count; k++)
            {
                Token t = tokens[k];
                if ((t.Kind == 0 || t.Kind == 3) && x + t.W > width && line.Exists(l => l.Kind == 0 || l.Kind == 3))
                {
                    y += PlaceLine(line, para, x0, width, y, emptyHeight);
                    line.Clear();
                    x = 0;
                }
                if (t.Kind == 2) x = NextTab(para, x, tokens, k);
                t.X = x;
                line.Add(t);
                x += t.W;
                if (t.Kind == 4)
                {
                    y += PlaceLine(line, para, x0, width, y, emptyHeight);
                    line.Clear();
                    x = 0;
                }
            }
            y += PlaceLine(line, para, x0, width, y, emptyHeight);
            if (term >= 0) elementY[term] = y0;
            return y - y0;
        }

        private float NextTab(ParaFormat para, float x, List<Token> tokens, int k)
        {
            List<KeyValuePair<float, TabType>> stops = new List<KeyValuePair<float, TabType>>();
            for (int i = 0; i < para.TabPositions.Length; i++)
            {
                if (para.TabPositions[i] <= 0) continue;
                TabType type = i < para.TabTypes.Length && para.TabTypes[i] != 0 ? para.TabTypes[i] : TabType.Left;
                stops.Add(new KeyValuePair<float, TabType>(para.TabPositions[i] * PxPerTwip, type));
            }
            stops.Sort((a, b) => a.Key.CompareTo(b.Key));
            foreach (KeyValuePair<float, TabType> stop in stops)
            {
                if (stop.Key <= x + 0.5f) continue;
                if (stop.Value == TabType.Left) return stop.Key;
                // The text up to the next tab is placed against the stop.
                float segment = 0;
                float beforeDecimal = -1;
                for (int j = k + 1; j < tokens.Count && tokens[j].Kind != 2 && tokens[j].Kind != 4; j++)
                {
                    Token t = tokens[j];
                    if (beforeDecimal < 0 && t.Kind == 0)
                    {
                        int d = t.Text.IndexOfAny(new[] { '.', ',' });
                        if (d >= 0) beforeDecimal = segment + Measure(t.Text.Substring(0, d), t.Font);
                    }
                    segment += t.W;
                }
                float shift = stop.Value == TabType.Right ? segment
                    : stop.Value == TabType.Center ? segment / 2
                    : (beforeDecimal >= 0 ? beforeDecimal : segment);
                return Math.Max(x, stop.Key - shift);
            }
            return (float)(Math.Floor(x / DefaultTab) + 1) * DefaultTab;
        }

        private float PlaceLine(List<Token> line, ParaFormat para, float x0, float width, float y, float emptyHeight)
        {
            float height = 0;
            float right = 0;
            foreach (Token t in line)
            {
                if (t.Kind != 2 && t.Kind != 4) height = Math.Max(height, t.H);
                if (t.Kind == 0 || t.Kind == 3) right = t.X + t.W;
            }
            if (height == 0) height = line.Count > 0 ? line[0].H : emptyHeight;
            float offset = para.Alignment == HorizontalAlignment.Center ? (width - right) / 2
                : para.Alignment == HorizontalAlignment.Right ? width - right : 0;
            offset = Math.Max(0, offset);
            foreach (Token t in line)
            {
                for (int i = t.First; i <= t.Last; i++) elementY[i] = y;
                RectangleF box = new RectangleF(x0 + offset + t.X, y + height - t.H, t.W, t.H);
                if (t.Kind == 0) ops.Add(new DrawOp { Text = t.Text, Font = t.Font, Box = box });
                else if (t.Kind == 3) ops.Add(new DrawOp { Picture = t.Picture, Box = box });
            }
            return height;
        }

        /// <summary>Lays the table out in equal columns across the text width; returns its height.</summary>
        private float LayoutTable(Table table, float y0)
        {
            float columnWidth = TextWidth / table.ColumnCount;
            float y = y0;
            for (int r = 0; r < table.RowCount; r++)
            {
                float rowHeight = 0;
                int[] firstOp = new int[table.ColumnCount];
                float[] cellHeight = new float[table.ColumnCount];
                for (int c = 0; c < table.ColumnCount; c++)
                {
                    TableCell cell = table.CellArray[r, c];
                    int end = CellEnd(cell);
                    firstOp[c] = ops.Count;
                    cellHeight[c] = LayoutParagraph(CellStart(cell), end, end, cell.EndMark.Para, c * columnWidth + CellPadding, columnWidth - 2 * CellPadding, y + CellPadding);
                    rowHeight = Math.Max(rowHeight, cellHeight[c] + 2 * CellPadding);
                }
                int contentEnd = ops.Count;
                for (int c = 0; c < table.ColumnCount; c++)
                {
                    TableCell cell = table.CellArray[r, c];
                    int last = c + 1 < table.ColumnCount ? firstOp[c + 1] : contentEnd;
                    if (cell.VerticalAlignment == VerticalAlignment.Center)
                    {
                        float shift = (rowHeight - 2 * CellPadding - cellHeight[c]) / 2;
                        for (int o = firstOp[c]; o < last; o++) ops[o].Box.Y += shift;
                    }
                    float left = c * columnWidth, right = left + columnWidth, bottom = y + rowHeight;
                    AddBorder(cell.LeftBorderWidth, left, y, left, bottom);
                    AddBorder(cell.RightBorderWidth, right, y, right, bottom);
                    AddBorder(cell.TopBorderWidth, left, y, right, y);
                    AddBorder(cell.BottomBorderWidth, left, bottom, right, bottom);
                }
                y += rowHeight;
            }
            return y - y0;
        }

        private void AddBorder(int twips, float x1, float y1, float x2, float y2)
        {
            if (twips <= 0) return;
            ops.Add(new DrawOp { BorderWidth = Math.Max(1, twips * PxPerTwip), Box = RectangleF.FromLTRB(x1, y1, x2, y2) });
        }

        private PointF PageOrigin()
        {
            return new PointF(Math.Max(10, (ClientSize.Width - PageWidth) / 2f) + AutoScrollPosition.X, 10 + AutoScrollPosition.Y);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            Graphics g = e.Graphics;
            g.Clear(BackColor);
            // While the control is disabled (the report is being composed) the page is not laid
            // out again at each change.
            if (Enabled) EnsureLayout();
            PointF page = PageOrigin();
            g.FillRectangle(Brushes.White, page.X, page.Y, PageWidth, documentHeight + 2 * PageMargin);
            g.DrawRectangle(Pens.Black, page.X, page.Y, PageWidth, documentHeight + 2 * PageMargin);
            float dx = page.X + PageMargin, dy = page.Y + PageMargin;
            foreach (DrawOp op in ops)
            {
                if (op.Box.Bottom + dy < e.ClipRectangle.Top - 2 || op.Box.Top + dy > e.ClipRectangle.Bottom + 2) continue;
                if (op.Text != null)
                {
                    g.DrawString(op.Text, op.Font, Brushes.Black, op.Box.X + dx, op.Box.Y + dy, stringFormat);
                }
                else if (op.Picture != null)
                {
                    g.DrawImage(op.Picture, op.Box.X + dx, op.Box.Y + dy, op.Box.Width, op.Box.Height);
                }
                else
                {
                    using (Pen pen = new Pen(Color.Black, op.BorderWidth))
                    {
                        g.DrawLine(pen, op.Box.Left + dx, op.Box.Top + dy, op.Box.Right + dx, op.Box.Bottom + dy);
                    }
                }
            }
        }

        protected override void OnScroll(ScrollEventArgs se)
        {
            base.OnScroll(se);
            Invalidate();
        }

        protected override void OnMouseWheel(MouseEventArgs e)
        {
            base.OnMouseWheel(e);
            Invalidate();
        }

        protected override void OnEnabledChanged(EventArgs e)
        {
            base.OnEnabledChanged(e);
            Invalidate();
        }

        /// <summary>Scrolls the page so that the text position is at the top of the view.</summary>
        private void ScrollToPosition(int p)
        {
            if (!Enabled || !Visible || !IsHandleCreated) return;
            EnsureLayout();
            AutoScrollPosition = new Point(-AutoScrollPosition.X, (int)(elementY[Math.Min(p, Elements.Count)] + PageMargin));
            Invalidate();
        }
    }
}
