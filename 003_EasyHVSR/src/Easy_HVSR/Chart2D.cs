#region Using directives (must be outside namespaces)

using C1.Chart;
using C1.Win.Chart;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Imaging;
using System.Drawing.Printing;
using System.Windows.Forms;

#endregion

namespace Easy_HVSR
{
	// Wrapper sopra il controllo C1.Win.Chart.FlexChart:
	//   - consente l'aggiunta di serie con asse X o Y logaritmico,
	//   - restituisce l'immagine della vista,
	//   - salva l'immagine della vista su file,
	//   - invia il grafico alla stampante (PrintDocument).
	public class Chart2D : System.Windows.Forms.UserControl
	{
		// flag di sincronizzazione differita (handle non ancora creato)
		private bool _syncQueued;
		/// <summary>
		/// Set when a sync is requested before the window handle exists or BeginInvoke fails;
		/// OnHandleCreated then rebuilds series, axes and legend once.
		/// </summary>
		private bool _dirty;

		// larghezza/altezza minime dell'immagine esportata
		internal const int EXPORT_LARGHEZZA_MIN = 1000;
		internal const int EXPORT_ALTEZZA_MIN = 500;

		// ---------------------------------------------------------------------
		// CONTENITORE FlexChart
		// ---------------------------------------------------------------------

		internal readonly FlexChart fc;

		public ChartGroups2D ChartGroups { get; }
		public ChartArea2D   ChartArea   { get; }
		public Legend2D      Legend      { get; }

		// evento di tooltip: il testo viene fornito da chi gestisce l'evento
		public event ShowTooltipEventHandler2D ShowTooltip;
		private readonly ToolTip _tip = new ToolTip();

		// marker verticale (asse X) disegnato dopo il rendering
		private bool _markerActive;
		private double _markerX;
		private string _markerLabel = "";
		private Color _markerColor = Color.Red;

		// etichette a coordinate specifiche -- annotazioni testuali disegnate in Rendered
		private double[] _plX;
		private double[] _plY;
		private string[] _plText;
		private Color _plColor = Color.Black;

		public Chart2D()
		{
			fc = new FlexChart();
			fc.Dock = DockStyle.Fill;
			fc.ChartType = ChartType.Line;
			fc.Legend.Position = Position.None;

			// si disabilita il tooltip nativo; il testo e' fornito dall'evento ShowTooltip
			fc.ToolTip.Active = false;

			Controls.Add(fc);

			ChartGroups = new ChartGroups2D(this);
			ChartArea   = new ChartArea2D(this);
			Legend      = new Legend2D(this);

			// inoltra gli eventi del mouse al controllo contenitore
			fc.MouseDown  += (s, e) => OnMouseDown(e);
			fc.MouseMove  += (s, e) => { OnMouseMove(e); ShowTooltipAt(e.Location); };
			fc.MouseUp    += (s, e) => OnMouseUp(e);
			fc.MouseClick += (s, e) => OnMouseClick(e);
			fc.Click      += (s, e) => OnClick(e);
			fc.DoubleClick+= (s, e) => OnDoubleClick(e);

			// disegna i marker verticali sopra le serie (dopo il rendering)
			fc.Rendered += (s, e) => { DrawMarker(e.Graphics); DrawPointLabels(e.Graphics); };
		}

		// chiamate da ChartGroups / ChartArea quando modificano il modello

		internal void ScheduleSync()
		{
			// Coalesces bursts of model changes into one deferred rebuild: a second call while one
			// is queued does nothing.
			if (_syncQueued) return;
			_syncQueued = true;

			if (IsHandleCreated)
			{
				try
				{
					BeginInvoke(new Action(() =>
					{
						// Cleared before DoSync so changes made during the rebuild can queue a new
						// one.
						_syncQueued = false;
						DoSync();
					}));
				}
				catch
				{
					// BeginInvoke can throw while the handle is being torn down; the work is kept
					// as pending instead of lost.
					_syncQueued = false;
					_dirty = true;
				}
			}
			else
			{
				_syncQueued = false;
				_dirty = true;
			}
		}

		protected override void OnHandleCreated(EventArgs e)
		{
			base.OnHandleCreated(e);
			// Any queued BeginInvoke is dropped with the old handle, so the flag is reset here or
			// ScheduleSync would stay blocked forever.
			_syncQueued = false;
			if (_dirty)
			{
				_dirty = false;
				DoSync();
				// DoSync already applies axes and legend; the repeated calls are harmless.
				ApplyAxes();
				ApplyLegend();
			}
		}

		// ricostruisce le serie FlexChart dal modello dati

		private void DoSync()
		{
			fc.BeginUpdate();
			try
			{
				// Series are always rebuilt from scratch, so FlexChart series must not be edited
				// directly: changes are lost on the next sync.
				fc.Series.Clear();

				foreach (ChartDataSeries2D s in ChartGroups.Group0.ChartData.SeriesList.items)
				{
					// Hidden series are skipped, so indices in fc.Series can differ from the model
					// list; the tooltip reports the fc.Series index.
					if (s.Display == SeriesDisplayEnum.Hide) continue;

					ChartType t;
					if (s.SymbolStyle.Shape == SymbolShapeEnum.None) t = ChartType.Line;
					else if (s.SymbolsOnly) t = ChartType.Scatter;
					else t = ChartType.LineSymbols;

					var ser = new C1.Win.Chart.Series();
					ser.ChartType = t;

					// Mismatched X/Y lengths are truncated to the shorter; an empty series gives
					// an empty point list, not an error.
					int n = Math.Min(s.X.Count, s.Y.Count);
					// lista dei punti della serie
					var pts = new System.Collections.Generic.List<XY>(n);
					// Points are copied into XY objects, so later changes to s.X or s.Y need
					// another sync to appear.
					for (int i = 0; i < n; i++) pts.Add(new XY(s.X.data[i], s.Y.data[i]));
					ser.DataSource = pts;
					ser.BindingX = "X";
					ser.Binding  = "Y";

					ser.Style.StrokeColor = s.LineStyle.Color;
					// A thickness of zero or less keeps the FlexChart default width.
					if (s.LineStyle.Thickness > 0)
						ser.Style.StrokeWidth = (float)s.LineStyle.Thickness;

					if (s.SymbolStyle.Shape == SymbolShapeEnum.None)
					{
						ser.SymbolSize = 0;
					}
					else
					{
						ser.SymbolSize   = s.SymbolStyle.Size;
						ser.SymbolMarker = MapMarker(s.SymbolStyle.Shape);
						ser.Style.FillColor = s.LineStyle.Color;
					}

					// A null name keeps the series out of the legend; an empty label still shows
					// an entry.
					ser.Name = s.LegendEntry ? (s.Label ?? "") : null;
					fc.Series.Add(ser);
				}
			}
			finally { fc.EndUpdate(); }

			ApplyAxes();
			ApplyLegend();
		}

		private static SymbolMarker MapMarker(SymbolShapeEnum shape)
		{
			switch (shape)
			{
				case SymbolShapeEnum.Box     : return SymbolMarker.Box;
				case SymbolShapeEnum.Triangle: return SymbolMarker.Triangle;
				case SymbolShapeEnum.Diamond : return SymbolMarker.Diamond;
				// Shapes with no FlexChart equivalent fall back to Dot.
				default                      : return SymbolMarker.Dot;
			}
		}

		// applica assi logaritmici / unita' maggiori (con protezione)
		internal void ApplyAxes()
		{
			ApplyAxis(fc.AxisX, ChartArea.AxisX);
			ApplyAxis(fc.AxisY, ChartArea.AxisY);
		}

		private static void ApplyAxis(C1.Win.Chart.Axis target, Axis2D src)
		{
			if (src.IsLogarithmic)
			{
				// LogBase is set here and reset to NaN below when the axis is linear.
				target.LogBase = 10;                  // scala logaritmica in base 10
			}
			else
			{
				target.LogBase = double.NaN;          // scala lineare
			}
			target.Format = "0.######";
			if (src.UnitMajor > 0)
				target.MajorUnit = src.UnitMajor;
			target.MajorGrid = true;
			// Errors from the grid style are ignored so one failing style does not stop the rest
			// of the axis setup.
			try { target.MajorGridStyle.StrokeColor = Color.FromArgb(210, 210, 210); } catch { }
			target.MinorGrid = src.GridMinor.Visible;

			target.Title      = src.Title;
			target.LabelAngle = src.AnnotationRotation;
			target.Reversed   = src.Reversed;

			// NaN makes the axis compute its own limit when the model has no explicit bound.
			target.Min = src.MinN ?? double.NaN;
			target.Max = src.MaxN ?? double.NaN;
		}

		internal void ApplyLegend()
		{
			fc.Legend.Position = Legend.Visible ? Position.Left : Position.None;
		}

		// coordinate di visualizzazione (mouse -> dati del grafico)

		public System.Drawing.PointF PixelToData(double px, double py)
		{
			try
			{
				// Coordinates are narrowed to float; NaN is returned when the chart cannot
				// convert, e.g. before layout.
				return fc.PointToData(new System.Drawing.PointF((float)px, (float)py));
			}
			catch
			{
				return new System.Drawing.PointF(float.NaN, float.NaN);
			}
		}

		public System.Drawing.PointF DataToPixel(double dx, double dy)
		{
			try
			{
				return fc.DataToPoint(new System.Drawing.PointF((float)dx, (float)dy));
			}
			catch
			{
				return new System.Drawing.PointF(float.NaN, float.NaN);
			}
		}

		// area di tracciamento in coordinate del controllo
		internal System.Drawing.RectangleF PlotRectF()
		{
			return fc.PlotRect;
		}

		// tooltip: risolve la serie alla posizione data e ne legge il contenuto
		private void ShowTooltipAt(System.Drawing.Point loc)
		{
			// Copy of the delegate so an unsubscribe between the check and the call cannot cause a
			// null call.
			ShowTooltipEventHandler2D h = ShowTooltip;
			if (h == null) return;

			try
			{
				C1.Chart.HitTestInfo ht = fc.HitTest(loc);
				if (ht != null && ht.PointIndex >= 0)
				{
					int si = -1;
					// risolvi il riferimento alla serie all'interno della collezione locale
					if (ht.Series != null)
					{
						for (int i = 0; i < fc.Series.Count; i++)
						{
							// Reference comparison maps the hit series back to its position in
							// fc.Series; -1 if not found.
							if (object.ReferenceEquals(fc.Series[i], ht.Series))
							{
								si = i;
								break;
							}
						}
					}

					var args = new ShowTooltipEventArgs2D();
					args.SeriesIndex  = si;
					args.PointIndex   = ht.PointIndex;
					args.TooltipText  = "";

					h(this, args);

					// An empty reply leaves the previous tooltip text in place.
					if (!string.IsNullOrEmpty(args.TooltipText))
					{
						_tip.SetToolTip(fc, args.TooltipText);
					}
				}
			}
			catch
			{
			}
		}

		// immagine della vista
		// restituisce una bitmap del grafico nelle dimensioni di visualizzazione
		public Image GetImage()
		{
			return GetImage(0, 0);
		}

		// con risoluzione esplicita (0 = dimensione della vista, con un minimo garantito)
		public Image GetImage(int larghezza, int altezza)
		{
			// Forces a synchronous rebuild so the export matches the model even if a deferred sync
			// is still queued.
			DoSync();
			// Zero or negative sizes use the view size with a floor, e.g. a 640x300 view exports
			// at 1000x500.
			int w = larghezza > 0 ? larghezza : Math.Max(fc.Width, EXPORT_LARGHEZZA_MIN);
			int h = altezza > 0 ? altezza : Math.Max(fc.Height, EXPORT_ALTEZZA_MIN);
			Bitmap bmp = new Bitmap(w, h);
			RenderaSuBitmap(fc, this, bmp, w, h);
			return bmp;
		}

		// Render a dimensione esplicita del FlexChart.  Se il chart ha gia' le
		// dimensioni giuste si disegna direttamente; altrimenti si imposta
		// Dock=None, si dimensiona il chart, e nel finally si ripristina sempre.
		internal static void RenderaSuBitmap(FlexChart fc, Control contenitore, Bitmap bmp, int w, int h)
		{
			// Fast path: no relayout when the chart already has the requested size.
			if (fc.Width == w && fc.Height == h)
			{
				fc.DrawToBitmap(bmp, new System.Drawing.Rectangle(0, 0, w, h));
				return;
			}

			DockStyle dock = fc.Dock;
			Rectangle originale = fc.Bounds;
			// Suspends the container so the temporary Dock=None resize does not trigger a layout
			// that re-docks the chart mid-draw.
			contenitore.SuspendLayout();
			try
			{
				fc.Dock = DockStyle.None;
				// Mono keeps the client size of the docked layout when Dock=None gives back the
				// bounds of the previous export, so the size is set again from zero.
				fc.SetBounds(0, 0, 0, 0);
				fc.SetBounds(0, 0, w, h);
				fc.PerformLayout();
				fc.DrawToBitmap(bmp, new System.Drawing.Rectangle(0, 0, w, h));
			}
			finally
			{
				fc.Dock = dock;
				// A docked chart regains its bounds from ResumeLayout; only an undocked one needs
				// them restored by hand.
				if (dock == DockStyle.None) fc.Bounds = originale;
				contenitore.ResumeLayout(true);
				fc.Invalidate();
			}
		}

		// salvataggio su file
		public void SaveImage(string filename, ImageFormat format)
		{
			using (Image img = GetImage())
			{
				img.Save(filename, format);
			}
		}

		// invio a stampa

		public bool PrintChart()
		{
			using (Image img = GetImage())
			{
				using (PrintDocument pd = new PrintDocument())
				{
					// The print handler runs inside pd.Print; a clone is kept so the page image is
					// independent of img, which the using block disposes.
					Image snapshot = (Image)img.Clone();
					pd.PrintPage += (s, e) =>
					{
						System.Drawing.Rectangle box = e.MarginBounds;
						Size fit = ScaleToFit(snapshot.Size, box.Size);
						e.Graphics.DrawImage(snapshot, box.X, box.Y, fit.Width, fit.Height);
						e.HasMorePages = false;
					};
					// The clone is disposed when printing ends, or in the catch if Print throws.
					pd.EndPrint += (s, e) => snapshot.Dispose();

					try
					{
						pd.Print();
						return true;
					}
					catch
					{
						snapshot.Dispose();
						return false;
					}
				}
			}
		}

		private static Size ScaleToFit(Size img, Size box)
		{
			// A zero-sized image would divide by zero; the whole margin box is used instead.
			if (img.Width == 0 || img.Height == 0) return box;
			// Uniform scale keeping aspect: a 1000x500 image in a 700x900 box gives 0.7, so
			// 700x350.
			double s = Math.Min((double)box.Width / img.Width, (double)box.Height / img.Height);
			return new Size((int)(img.Width * s), (int)(img.Height * s));
		}

		// marker verticale

		public void SetVerticalMarker(double dataX, string label, Color color)
		{
			_markerActive = true;
			_markerX = dataX;
			_markerLabel = label ?? "";
			_markerColor = color;
			fc.Invalidate();
		}

		public void ClearVerticalMarker()
		{
			if (!_markerActive) return;
			_markerActive = false;
			fc.Invalidate();
		}

		// etichette a coordinate specifiche
		//   xs[i], ys[i] -- coordinate dati reali; texts[i] -- testo da mostrare accanto al punto
		//   (null o vuoto = nessuna etichetta per quel punto)
		public void SetPointLabels(double[] xs, double[] ys, string[] texts, Color color)
		{
			// The arrays are kept by reference, so later changes by the caller show on the next
			// repaint.
			_plX = xs; _plY = ys; _plText = texts; _plColor = color;
			fc.Invalidate();
		}

		public void ClearPointLabels()
		{
			if (_plX == null) return;
			_plX = _plY = null; _plText = null;
			fc.Invalidate();
		}

		private void DrawPointLabels(System.Drawing.Graphics g)
		{
			if (_plX == null || _plY == null || _plText == null || g == null) return;
			try
			{
				System.Drawing.RectangleF pr = fc.PlotRect;
				if (pr.Width < 2 || pr.Height < 2) return;
				// Arrays of different length are cut to the shortest.
				int n = Math.Min(_plX.Length, Math.Min(_plY.Length, _plText.Length));
				using (System.Drawing.Font f = new System.Drawing.Font("Microsoft Sans Serif", 8f,
					System.Drawing.FontStyle.Bold))
				using (System.Drawing.SolidBrush tbs = new System.Drawing.SolidBrush(_plColor))
				using (System.Drawing.SolidBrush fill = new System.Drawing.SolidBrush(
					System.Drawing.Color.FromArgb(200, System.Drawing.Color.White)))
				{
					for (int i = 0; i < n; i++)
					{
						if (string.IsNullOrEmpty(_plText[i])) continue;
						System.Drawing.PointF p = fc.DataToPoint(new System.Drawing.PointF((float)_plX[i], (float)_plY[i]));
						// A 2-pixel tolerance lets points on the plot edge keep their label;
						// points outside the plot are skipped.
						if (float.IsNaN(p.X) || p.X < pr.Left - 2 || p.X > pr.Right + 2 || p.Y < pr.Top - 2 || p.Y > pr.Bottom + 2) continue;
						System.Drawing.SizeF ss = g.MeasureString(_plText[i], f);
						float cx = p.X + 4;
						// Labels that would cross the right edge are moved to the left of the
						// point.
						if (cx + ss.Width > pr.Right) cx = p.X - ss.Width - 4;
						float cy = p.Y - ss.Height / 2;
						g.FillRectangle(fill, cx - 1, cy, ss.Width + 2, ss.Height);
						g.DrawString(_plText[i], f, tbs, cx, cy);
					}
				}
			}
			catch { }
		}

		private void DrawMarker(System.Drawing.Graphics g)
		{
			if (!_markerActive || g == null) return;

			try
			{
				System.Drawing.RectangleF pr = fc.PlotRect;
				if (pr.Width < 2 || pr.Height < 2) return;

				// coordinata X del dato -> pixel
				PointF pixTop = fc.DataToPoint(new PointF((float)_markerX, 0f));
				float x = pixTop.X;
				if (float.IsNaN(x) || x < pr.Left - 1 || x > pr.Right + 1) return;

				// linea tratteggiata verticale
				using (Pen pen = new Pen(_markerColor, 1.4f))
				{
					pen.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash;
					g.DrawLine(pen, x, pr.Top, x, pr.Bottom);
				}

				// etichetta (in alto, su sfondo semitrasparente)
				if (!string.IsNullOrEmpty(_markerLabel))
				{
					using (Font f = new Font("Microsoft Sans Serif", 8.5f, System.Drawing.FontStyle.Bold))
					using (SolidBrush fill = new SolidBrush(Color.FromArgb(210, Color.White)))
					using (SolidBrush tb = new SolidBrush(_markerColor))
					{
						SizeF s = g.MeasureString(_markerLabel, f);
						float cx = x + 4;
						if (cx + s.Width > pr.Right) cx = x - s.Width - 4;
						float cy = pr.Top + 3;
						g.FillRectangle(fill, cx - 2, cy - 1, s.Width + 4, s.Height + 1);
						g.DrawString(_markerLabel, f, tb, cx, cy);
					}
				}
			}
			catch
			{
				// disegno opzionale
			}
		}

		// finestra delle proprieta' del grafico: non disponibile
		public void ShowProperties()
		{
		}

		private class XY
		{
			public double X { get; set; }
			public double Y { get; set; }
			public XY(double x, double y) { this.X = x; this.Y = y; }
		}
	}
}
