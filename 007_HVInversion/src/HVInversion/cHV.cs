/*
 * Computes the horizontal-to-vertical spectral ratio of a three-component recording and tests its
 * peak against fixed thresholds. GeneraFinestre cuts the input traces into windows.
 * AnalisiSpettrale, AnalisiSpettraleHV or tAnalisiSpettrale then Fourier-transforms the windows,
 * optionally smooths them, averages the component amplitude spectra and builds per-window and
 * per-angle ratios. HV then derives the mean ratio curve, a per-frequency relative standard
 * deviation and the peak f0, which the VerF0, VerNc, VerSigma and VerCrit methods read through the
 * f_min/f_delta grid. Ellitticita works apart from this chain: it combines a managed Rayleigh
 * engine with the external gpell program to fill model curves in Stratigrafia. All steps share the
 * public result fields, the Media delegate chosen by the analysis, and the static Interrompi flag
 * that is polled inside the loops.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using Dormeto.Geophysics;
using NumeriComplessi;

namespace HVInversion
{
	/// <summary>
	/// Descrive l'analisi del rapporto H/Z
	/// </summary>
	/// <example>Eseguiamo l'analisi spettrale con:
	/// <code>
	///		cHV analizzaHV = new cHV(avanzamento);
	///		cArgomenti a = new cArgomenti(this.Parent.Parent.Parent.Parent.Name);
	///		RegistrazioneTriassiale r = a.Recording;
	///		analizzaHV.GeneraFinestre(20,0,true,0,(int)(r[eComponenti.V].Traccia.Length*r[eComponenti.V].FrequenzaCampionamento-40));
	///		analizzaHV.AnalisiSpettraleHV(15, 0.5, 0.15,true,false);
	/// </code></example>
	[Serializable()]
    public class cHV
    {
		//INPUT

		public sRedordings _TracceInput;
		/// <summary>
		/// Windows built by GeneraFinestre; in each window, _Registrazioni[0], [1] and [2] hold the
		/// NS, EO and V traces, in the order they are passed to NuovaRegistrazione.
		/// </summary>
		public sRedordings[] _Windows;
		public double _Overlap;
		

		/// <summary>
		/// After HV these hold NS/V and EO/V of the mean spectra; after CalcolaHV they hold instead
		/// the upper and lower band, mean ratio plus and minus the standard deviation.
		/// </summary>
		public double[] _NS_V;
		public double[] _EO_V;
		/// <summary>
		/// Mean H/V curve with one value per frequency sample; index j stands for f_min + j·f_delta
		/// on the smoothed grid.
		/// </summary>
		public double[] _HVA;
		

		public double _LongPeriod;
		public double _ShortPeriod;
		public double _UB_lpa_spa;
		public double _LB_lpa_spa;
		/// <summary>
		/// Per-window ratio, indexed [window, frequency]; rows of windows skipped because of
		/// SoloSelezionate stay at zero.
		/// </summary>
		public double[,] _Spettri;
		public double[] _Spettro_NS;
		public double[] _Spettro_EO;
		public double[] _Spettro_V;
		/// <summary>
		/// Ratio as a function of horizontal direction, indexed [angle in degrees, frequency].
		/// </summary>
		public double[,] _Direzione;
		/// <summary>
		/// In HV this is the standard deviation divided by _HVA, so it is relative; the VerSigma
		/// and VerCrit checks read it in that form.
		/// </summary>
		public double[] _StdDev;
		public double Sigmaf;
		/// <summary>
		/// f0, MaxHV and MaxHVIndex are set by HV. MaxHVIndex is -1 when no positive value has been
		/// found or after a reset.
		/// </summary>
		public double f0;
		public double MaxHV;
		public int MaxHVIndex;

		/// <summary>
		/// Holds the settings. Its f_min and f_delta are the grid that every index-to-frequency
		/// conversion in this class uses.
		/// </summary>
		public sStato StatoOggetto;

		/// <summary>
		/// Stratigrafia del modello
		/// </summary>
		public cStratigrafia Stratigrafia;

		/// <summary>
		/// Delegate that combines the two horizontal amplitudes and the vertical one into a ratio.
		/// It is picked from SommaDirezionale by the analysis methods, and by HV when it is still
		/// null.
		/// </summary>
		private TipoMedia Media;

		/// <summary>
		/// Avanzamento di quanto sta facendo l'oggetto
		/// </summary>
		public cAvanzamentoHV av;
		/// <summary>
		/// Set to null here and copied by reference in Clona.
		/// </summary>
		public double[] NormHV;

		/// <summary>
		/// Interrompe l'analisi dell'ultimo oggetto cHV
		/// </summary>
		public static bool Interrompi;

		/// <summary>
		/// Copia dell'oggetto durante l'analisi
		/// </summary>
		public cHV buffer;


		/// <summary>
		/// Numero di finestre selezionate
		/// </summary>
		public int nFinestreAttive
		{
			get
			{
				// Counts the windows flagged FinestraSelezionata, and gives 0 before any window
				// exists. The analyses divide by this count when SoloSelezionate is set.
				if (_Windows == null) return 0;
				int _n = 0;
				for (int i = 0; i < _Windows.Length; i++)
				{
					if (_Windows[i].FinestraSelezionata) _n++;
				}
				return _n;
			}
		}

		/// <summary>
		/// Crea un nuovo oggetto cHV
		/// </summary>
		public cHV()
		{
			// Defaults: a 0.5–15 Hz grid with a 0.15 Hz step, triangular smoothing 0.1, a 5% taper
			// and Konno coefficient 40. av stays null, and the progress-reporting methods call av
			// with no null check, so av must be assigned before they run.
			_TracceInput = new sRedordings();
			_Windows = null;
			_HVA = null;
			_NS_V = null;
			_EO_V = null;
			_Spettri = null;
			_Spettro_EO = null;
			_Spettro_NS = null;
			_Spettro_V = null;
			_StdDev = null;
			_Direzione = null;
			StatoOggetto = new sStato();
			_Overlap = 0;
			
			StatoOggetto.Filtrato = false;
			Stratigrafia = new cStratigrafia();
			
			StatoOggetto.Padding = false;
			StatoOggetto.TipoLisciamento = eTipoLisciamento.Triangolare;
			StatoOggetto.SommaDirezionale = eTipoSommaDirezionale.Aritmetica;
			StatoOggetto.Lisciamento = 0.1;
			StatoOggetto.f_max = 15;
			StatoOggetto.f_min = 0.5;
			StatoOggetto.f_delta = 0.15;
			StatoOggetto.CoeffKonno = 40;
			StatoOggetto.Tapering = 0.05;
			StatoOggetto.TAPERED = true;
			_LongPeriod = 20;
			_ShortPeriod = 1;
			_UB_lpa_spa = 3;
			_LB_lpa_spa = 0.1;
			av = null;
			// Interrompi is static, so creating an instance this way clears a pending stop request
			// for all instances.
			Interrompi = false;
			NormHV = null;
			buffer = null;
		}
		/// <summary>
		/// Crea un nuovo oggetto cHV
		/// </summary>
		/// <param name="avanzamento"></param>
		public cHV(cAvanzamentoHV avanzamento)
		{
			// Sets the same defaults as the parameterless constructor but leaves the static
			// Interrompi flag as it is.
			_TracceInput = new sRedordings();
			_Windows = null;
			_HVA = null;
			_NS_V = null;
			_EO_V = null;
			_Spettri = null;
			_Spettro_EO = null;
			_Spettro_NS = null;
			_Spettro_V = null;
			_StdDev = null;
			_Direzione = null;
			StatoOggetto = new sStato();
			_Overlap = 0;

			StatoOggetto.Filtrato = false;
			Stratigrafia = new cStratigrafia();
		
			StatoOggetto.Padding = false;
			StatoOggetto.TipoLisciamento = eTipoLisciamento.Triangolare;
			StatoOggetto.SommaDirezionale = eTipoSommaDirezionale.Aritmetica;
			StatoOggetto.Lisciamento = 0.1;
			StatoOggetto.f_max = 15;
			StatoOggetto.f_min = 0.5;
			StatoOggetto.f_delta = 0.15;
			StatoOggetto.CoeffKonno = 40;
			StatoOggetto.Tapering = 0.05;
			StatoOggetto.TAPERED = true;
			_LongPeriod = 20;
			_ShortPeriod = 1;
			_UB_lpa_spa = 3;
			_LB_lpa_spa = 0.1;
			av = avanzamento;
		}

		/// <summary>
		/// Suddivide le tracce in ingresso in finestre
		/// </summary>
		/// <param name="Period">durata delle finestre</param>
		/// <param name="Overlap">sovrapposizione tra le finestre</param>
		/// <param name="padding">se falso la lunghezza delle finestre è portata alla potenza di 2 successiva</param>
		/// <param name="t_inziale">tempo iniziale</param>
		/// <param name="t_finale">tempo finale</param>
		/// <returns></returns>
		public bool GeneraFinestre(double Period, double Overlap, bool padding, double t_inziale, double t_finale)
		{
			// Overlap is a fraction in [0, 1). Times are in seconds, and the window length, end
			// time and V trace must all fit within the recording length of the V trace.
			if (_TracceInput[eDirezioniTracce.V].Traccia == null) return false;
			if (Overlap > Period) return false;
			if (Overlap >= 1 || Overlap < 0) return false;
			if (Period > _TracceInput[eDirezioniTracce.V].TempoRegistrazione) return false;
			if (t_inziale < 0) return false;
			if (t_finale > _TracceInput[eDirezioniTracce.V].TempoRegistrazione) return false;
			if (t_finale <= t_inziale) return false;

			double _fc = _TracceInput[eDirezioniTracce.V].FrequenzaCampionamento;
			// Window length in samples. For example, 20 s at 100 Hz gives 2000.
			int _nCampioni = (int)(Period * _fc);
			if (!padding)
			{
				// When padding is false, the length is rounded up to the next power of two:
				// log2(2000) ≈ 10.97 gives 2048 samples, so the window then lasts longer than
				// Period. Exact powers of two are kept. Fewer than 2 samples is rejected.
				double _esp = Math.Log10(_nCampioni) / Math.Log10(2);
				if (_esp < 1) return false;
				if (_esp - Math.Truncate(_esp) > 0) _nCampioni = (int)Math.Pow(2, Math.Truncate(_esp) + 1);
			}
			List<sRedordings> _finestre = new List<sRedordings>();
			// Overlap in samples. With 0.1 and 2048 samples this is 204, so each window starts
			// 1844 samples after the previous one.
			int _sovrapposizione = (int)(Overlap * _nCampioni);
			int _inizio = (int)(t_inziale * _fc);
			double _tempo = t_inziale;
			// Latest allowed start time: t_finale minus the stride duration. With t_finale 600,
			// 2048 samples at 100 Hz and an overlap of 0.1, this is 600 − 18.432 = 581.568 s.
			double _tempoMax = t_finale - _nCampioni / _fc * (1 - Overlap);
			// Progress is counted in whole seconds of start time.
			av.ImpostaMassimo((int)_tempoMax);
			av.ImpostaTesto("Generazione finestre");
			av.ImpostaValore(0);
			// The loop stops when a window would run past the end of the V trace or the start time
			// reaches _tempoMax. NS and EO are read at the same indices, so they must be at least
			// as long as V.
			while (_inizio + _nCampioni <= _TracceInput[eDirezioniTracce.V].Traccia.Length && _tempo < _tempoMax)
			{
				// A stop request discards every window and result through AzzeraSelezioneFinestre.
				// That call also clears Interrompi again.
				if (Interrompi)
				{
					AzzeraSelezioneFinestre();
					return false;
				}
				sTraccia _ns = sTraccia.NuovaTraccia(_fc, new double[_nCampioni]);
				sTraccia _eo = sTraccia.NuovaTraccia(_fc, new double[_nCampioni]);
				sTraccia _v = sTraccia.NuovaTraccia(_fc, new double[_nCampioni]);
				for (int c = 0; c < _nCampioni; c++)
				{
					_ns[c] = _TracceInput[eDirezioniTracce.NS][_inizio + c];
					_eo[c] = _TracceInput[eDirezioniTracce.EO][_inizio + c];
					_v[c] = _TracceInput[eDirezioniTracce.V][_inizio + c];
				}
				// Each window keeps its start time in seconds. CalcolaHV filters windows on this
				// value.
				sRedordings _finestra = sRedordings.NuovaRegistrazione(ref _ns, ref _eo, ref _v, _tempo);
				_finestre.Add(_finestra);
				// The sample start moves by the integer stride, and the time moves by the window
				// duration times (1 − Overlap).
				_inizio += _nCampioni - _sovrapposizione;
				_tempo += _nCampioni / _ns.FrequenzaCampionamento * (1 - Overlap);
				av.ImpostaValore((int)_tempo);
			}
			// The previous windows are replaced only once the loop has finished without being
			// interrupted.
			_Windows = _finestre.ToArray();
			av.ImpostaValore((int)_tempoMax);
			return true;
		}

		/// <summary>
		/// Calcola, e salva, il rapporto spettrale
		/// </summary>
		/// <param name="F_Max">frequenza più alta da cercare</param>
		/// <param name="F_Min">frequenza più bassa da cercare</param>
		/// <param name="F_delta">variazione di frequenza</param>
		/// <param name="Lisciamento">lisciamento</param>
		/// <param name="Trasforma">decide se eseguire o meno la trasformazione</param>
		/// <param name="Liscia">decide se effettuare o meno il lisciamento</param>
		/// <returns></returns>
		/// <example>Eseguiamo l'analisi spettrale con:
		/// <code>
		///		cHV analizzaHV = new cHV(avanzamento);
		///		analizzaHV.AnalisiSpettralHV(15, 0.5, 0.15,true,false);
		/// </code></example>
		public bool AnalisiSpettraleHV(double F_Max, double F_Min, double F_delta, double Lisciamento, bool Trasforma = true, bool Liscia = true, bool SoloSelezionate = false)
		{
			// Needs all three input traces, at least two windows and a frequency range with 0 ≤
			// F_Min ≤ F_Max, F_Max > 0 and 0 < F_delta ≤ F_Max − F_Min.
			if (_TracceInput[eDirezioniTracce.V].Traccia == null
				|| _TracceInput[eDirezioniTracce.NS].Traccia == null
				|| _TracceInput[eDirezioniTracce.EO].Traccia == null)
			{
				return false;
			}
			if (_Windows == null || _Windows.Length <= 1)
			{
				return false;
			}
			if (F_Max < F_Min || F_delta > (F_Max - F_Min) || F_Min < 0 || F_Max <= 0 || F_delta <= 0)
			{
				return false;
			}
			// buffer holds a copy of the state before the analysis. It goes back to null only on
			// success, so after an interruption it still holds the copy.
			buffer = Clona();

			_HVA = null;
			// If SommaDirezionale matches none of these cases, Media keeps whatever value it had
			// before.
			switch (StatoOggetto.SommaDirezionale)
			{
				case eTipoSommaDirezionale.Aritmetica:
					Media = Media_Aritmetica;
					break;
				case eTipoSommaDirezionale.Geometrica:
					Media = Media_Geometrica;
					break;
				case eTipoSommaDirezionale.Quadratica:
					Media = Media_Quadratica;
					break;
				case eTipoSommaDirezionale.NS:
					Media = Media_NS;
					break;
				case eTipoSommaDirezionale.EO:
					Media = Media_EO;
					break;
			}
			// The smoothing function is installed only while it is still null, so changing
			// TipoLisciamento later does not replace one that is already set.
			if (cPulizia.Lisciamento == null) cPulizia.ImpostaLisciamento(StatoOggetto.TipoLisciamento);
			if (SoloSelezionate)
			{
				// The progress total counts two steps per window, plus the number of component
				// traces in the first window, plus one step per angle.
				av.ImpostaMassimo(2 * nFinestreAttive + _Windows[0]._Registrazioni.Length + 180);
			}
			else
			{
				av.ImpostaMassimo(2 * _Windows.Length + _Windows[0]._Registrazioni.Length + 180);
			}
			av.ImpostaTesto("Analisi spettrale");
			av.ImpostaValore(0);
			av.ImpostaStep(1);
			double _tapering = 0;
			// The smoothing receives the taper fraction only when tapering is on. The transform
			// itself gets the flag and the fraction.
			if (StatoOggetto.TAPERED) _tapering = StatoOggetto.Tapering;
			int i;
			// With Trasforma false, no window is transformed or smoothed, and the spectra already
			// stored in the windows are reused.
			for (i = 0; i < _Windows.Length & Trasforma; i++)
			{
				if (Interrompi) return false;
				// The non-short-circuit | takes every window when SoloSelezionate is false, and
				// only the selected windows otherwise.
				if (SoloSelezionate == false | _Windows[i].FinestraSelezionata == true)
				{
					_Windows[i]._Registrazioni[0].TrasformataFourier(StatoOggetto.TAPERED, StatoOggetto.Tapering);
					_Windows[i]._Registrazioni[1].TrasformataFourier(StatoOggetto.TAPERED, StatoOggetto.Tapering);
					_Windows[i]._Registrazioni[2].TrasformataFourier(StatoOggetto.TAPERED, StatoOggetto.Tapering);
					if (Liscia)
					{
						// Smoothing replaces each FFT spectrum with real values on the
						// F_Min..F_delta grid. HV and the checks convert indices with
						// StatoOggetto.f_min and f_delta, so the values passed here should match
						// those.
						_Windows[i]._Registrazioni[0]._Spettro =
							Complesso.FromDoubleArray(
							cPulizia.Lisciamento(ref _Windows[i]._Registrazioni[0], Lisciamento, F_Max, F_Min, F_delta, StatoOggetto.CoeffKonno, _tapering));
						_Windows[i]._Registrazioni[1]._Spettro =
							Complesso.FromDoubleArray(
							cPulizia.Lisciamento(ref _Windows[i]._Registrazioni[1], Lisciamento, F_Max, F_Min, F_delta, StatoOggetto.CoeffKonno, _tapering));
						_Windows[i]._Registrazioni[2]._Spettro =
							Complesso.FromDoubleArray(
							cPulizia.Lisciamento(ref _Windows[i]._Registrazioni[2], Lisciamento, F_Max, F_Min, F_delta, StatoOggetto.CoeffKonno, _tapering));									
						// Progress advances here only when smoothing is on.
						av.EseguiStep();
					}
				}
			}

			// The spectrum length is taken from the first selected window, or is 1 if none is
			// selected. Every window that is read later must have a spectrum at least this long.
			int arrayLength = 1;
			i = 0;
			while (i < _Windows.Length && _Windows[i].FinestraSelezionata == false) i++;
			if (i < _Windows.Length) arrayLength = _Windows[i][eDirezioniTracce.V]._Spettro.Length;

			_Spettri = new double[_Windows.Length, arrayLength];
			_Spettro_NS = new double[arrayLength];
			_Spettro_EO = new double[_Spettro_NS.Length];
			_Spettro_V = new double[_Spettro_NS.Length];
			for (i = 0; i < _Windows.Length; i++)
			{
				if (Interrompi) return false;
				if (SoloSelezionate == false | _Windows[i].FinestraSelezionata == true)
				{
					for (int j = 0; j < _Spettro_NS.Length; j++)
					{
						// Per-window ratio at frequency j. For example, with arithmetic mode, NS
						// 4, EO 2 and V 1.5 give (4 + 2) / 2 / 1.5 = 2.
						_Spettri[i, j] =
								Media(
									_Windows[i]._Registrazioni[0]._Spettro[j].Abs,
									_Windows[i]._Registrazioni[1]._Spettro[j].Abs,
									_Windows[i]._Registrazioni[2]._Spettro[j].Abs);														 
					}
					av.EseguiStep();
				}
			}
			// Mean amplitude per component over the windows included. The divisor is the selected
			// count under SoloSelezionate and the total window count otherwise.
			for (i = 0; i < _Spettro_NS.Length; i++)
			{
				if (Interrompi) return false;
				_Spettro_NS[i] = 0;
				_Spettro_EO[i] = 0;
				_Spettro_V[i] = 0;
				for (int j = 0; j < _Windows.Length; j++)
				{
					if (SoloSelezionate == false | _Windows[j].FinestraSelezionata == true)
					{
						_Spettro_NS[i] += _Windows[j]._Registrazioni[0]._Spettro[i].Abs;

						_Spettro_EO[i] += _Windows[j]._Registrazioni[1]._Spettro[i].Abs;

						_Spettro_V[i] += _Windows[j]._Registrazioni[2]._Spettro[i].Abs;
					}
				}
				if (SoloSelezionate)
				{
					int _d = nFinestreAttive;
					_Spettro_NS[i] = _Spettro_NS[i] / _d;
					_Spettro_EO[i] = _Spettro_EO[i] / _d;
					_Spettro_V[i] = _Spettro_V[i] / _d;
				}
				else
				{
					_Spettro_NS[i] = _Spettro_NS[i] / _Windows.Length;
					_Spettro_EO[i] = _Spettro_EO[i] / _Windows.Length;
					_Spettro_V[i] = _Spettro_V[i] / _Windows.Length;
				}
				av.EseguiStep();
			}

			// Quadratic combination is the fallback if no case below matches.
			TipoMedia _mediaNorm = Media_Quadratica;
			switch (StatoOggetto.SommaDirezionale)
			{
				case eTipoSommaDirezionale.Aritmetica:
					_mediaNorm = Media_Aritmetica;
					break;
				case eTipoSommaDirezionale.Geometrica:
					_mediaNorm = Media_Geometrica;
					break;
				case eTipoSommaDirezionale.Quadratica:
					_mediaNorm = Media_Quadratica;
					break;
				case eTipoSommaDirezionale.NS:
					_mediaNorm = Media_NS;
					break;
				case eTipoSommaDirezionale.EO:
					_mediaNorm = Media_EO;
					break;
			}
			// For angle i in degrees, NS is weighted by sin and EO by cos before combining. At 0°
			// only EO counts, and at 90° only NS does. Angles 180° apart flip both signs, which
			// the absolute value cancels, so 180 rows are enough.
			_Direzione = new double[180, _Spettro_NS.Length];
			for (i = 0; i < 180; i++)
			{
				if (Interrompi) return false;
				double _cos = Math.Cos(Math.PI * i / 180);
				double _sin = Math.Sin(Math.PI * i / 180);
				for (int j = 0; j < _Spettro_NS.Length; j++)
				{
					_Direzione[i, j] =
						Math.Abs(
						_mediaNorm(
							_Spettro_NS[j] * _sin,
							_Spettro_EO[j] * _cos,
							_Spettro_V[j])					
						);
				}
				av.EseguiStep();
			}
			// A zero mean V amplitude at the first frequency would give an infinite or undefined
			// ratio, so that column is set to zero for every angle.
			if (_Spettro_V[0] == 0)
			{
				for (i = 0; i < 180; i++)
				{
					_Direzione[i, 0] = 0;
				}
			}
			buffer = null;
			return true;
		}


		/// <summary>
		/// Calcola il rapporto H/V
		/// </summary>
		/// <param name="Finestre">larghezza delle finestre</param>
		/// <param name="Overlap">sovrapposizione tra le finestre</param>
		/// <param name="ShortPeriod"></param>
		/// <param name="UpperBound"></param>
		/// <param name="LowerBound"></param>
		/// <param name="tapering"></param>
		/// <param name="taperAlfa"></param>
		/// <returns></returns>
		private bool CalcolaHV(double Finestre, double Overlap, double ShortPeriod, double UpperBound, double LowerBound, bool tapering, double taperAlfa)
		{
			// Runs a fixed-parameter pipeline: transient and saturation cleaning, a start-time
			// filter, transform, smoothing on a 0–64 Hz grid with a 0.1 Hz step, and then the
			// ratio, standard deviation and directional curves.
			if (_TracceInput[eDirezioniTracce.V].Traccia == null
				   || _TracceInput[eDirezioniTracce.NS].Traccia == null
				   || _TracceInput[eDirezioniTracce.EO].Traccia == null) return false;
			_Overlap = Overlap;
			Finestre = 20;

			//elimina i transienti nei segnali
			_Overlap = 0;
			// Windows are replaced by the arrays cPulizia returns, so _Windows must already exist.
			_Windows = cPulizia.EliminaTransienti(_Windows, 1, 32, 3, 0.1, true);
			//sostituisci aree di saturazione con onda lineare di raccordo
			_Windows = cPulizia.RiduciSaturazione(ref _TracceInput, ref _Windows, 0.95);
			//escludo finestre inferiori a 5 minuti e superiori a 19 minuti
			List<sRedordings> _buffWind = new List<sRedordings>();
			for(int wi = 0; wi<_Windows.Length; wi++)
			{
				// Windows that start exactly at 300 s or 1140 s are excluded too.
				if (_Windows[wi].TempoIniziale <= 300 || _Windows[wi].TempoIniziale >=1140) continue;
				_buffWind.Add(_Windows[wi]);
			}
			_Windows = _buffWind.ToArray();





			for (int i = 0; i < _Windows.Length; i++)
			{
				// The transform uses the caller's taper. The smoothing that follows uses fixed
				// arguments, so index j stands for j·0.1 Hz here.
				_Windows[i]._Registrazioni[0].TrasformataFourier(tapering, taperAlfa);
				_Windows[i]._Registrazioni[1].TrasformataFourier(tapering, taperAlfa);
				_Windows[i]._Registrazioni[2].TrasformataFourier(tapering, taperAlfa);

				_Windows[i]._Registrazioni[0]._Spettro =
					NumeriComplessi.Complesso.FromDoubleArray(
					cPulizia.Lisciamento(ref _Windows[i]._Registrazioni[0], 0.1, 64, 0, 0.1, 0, 0));
				_Windows[i]._Registrazioni[1]._Spettro =
					NumeriComplessi.Complesso.FromDoubleArray(
					cPulizia.Lisciamento(ref _Windows[i]._Registrazioni[1], 0.1, 64, 0, 0.1, 0, 0));
				_Windows[i]._Registrazioni[2]._Spettro =
					NumeriComplessi.Complesso.FromDoubleArray(
					cPulizia.Lisciamento(ref _Windows[i]._Registrazioni[2], 0.1, 64, 0, 0.1, 0, 0));
			}
			// Sizes are taken from the first remaining window, so at least one window must pass
			// the start-time filter.
			_HVA = new double[_Windows[0][eDirezioniTracce.V]._Spettro.Length];	
			_NS_V = new double[_HVA.Length];
			_EO_V = new double[_HVA.Length];
			_Spettri = new double[_Windows.Length, _HVA.Length];
			_Spettro_NS = new double[_HVA.Length];
			_Spettro_EO = new double[_HVA.Length];
			_Spettro_V = new double[_HVA.Length];
			_StdDev = new double[_HVA.Length];
			for (int i = 0; i < _Windows.Length; i++)
			{
				// Bins 0–2, which are 0, 0.1 and 0.2 Hz on this grid, are left at zero in
				// _Spettri.
				for (int j = 3; j < _HVA.Length; j++)
				{
					//CALCOLO HV
					_Spettri[i, j] =
						(_Windows[i]._Registrazioni[0]._Spettro[j].Abs
						+ _Windows[i]._Registrazioni[1]._Spettro[j].Abs)
						/ _Windows[i]._Registrazioni[2]._Spettro[j].Abs
						/ 2;
				}
			}
			for (int j = 0; j < _HVA.Length; j++)
			{
				_Spettro_NS[j] = 0;
				_Spettro_EO[j] = 0;
				_Spettro_V[j] = 0;
				for (int i = 0; i < _Windows.Length; i++)
				{
					_Spettro_NS[j] += _Windows[i]._Registrazioni[0]._Spettro[j].Abs;
					
					_Spettro_EO[j] += _Windows[i]._Registrazioni[1]._Spettro[j].Abs;
					
					_Spettro_V[j] += _Windows[i]._Registrazioni[2]._Spettro[j].Abs;
				}
				_Spettro_NS[j] = _Spettro_NS[j] / _Windows.Length;
				_Spettro_EO[j] = _Spettro_EO[j] / _Windows.Length;
				_Spettro_V[j] = _Spettro_V[j] / _Windows.Length;
				// The mean curve is the average of NS/V and EO/V taken from the mean spectra.
				_NS_V[j] = _Spettro_NS[j] / _Spettro_V[j];
				_EO_V[j] = _Spettro_EO[j] / _Spettro_V[j];
				_HVA[j] = (_NS_V[j] + _EO_V[j]) / 2;

				//deviazione standard
				_StdDev[j] = 0;
				for (int i = 0; i < _Windows.Length; i++)
				{
					double _HV =
						(_Windows[i]._Registrazioni[0]._Spettro[j].Abs
						+ _Windows[i]._Registrazioni[1]._Spettro[j].Abs)
						/ _Windows[i]._Registrazioni[2]._Spettro[j].Abs
						/ 2;
					// Population variance, divided by N, of the per-window ratios around the ratio
					// of the means.
					_StdDev[j] += Math.Pow(_HV - _HVA[j], 2);
				}
				_StdDev[j] /= _Windows.Length;
				_StdDev[j] = Math.Sqrt(_StdDev[j]);
				// From here on, _NS_V and _EO_V hold the band _HVA ± σ rather than component
				// ratios.
				_NS_V[j] = _HVA[j] + _StdDev[j];
				_EO_V[j] = _HVA[j] - _StdDev[j];

			}
			// 90 angles with ratio (NS·sin + EO·cos) / V / 2, starting from bin 3 like the
			// per-window ratios.
			_Direzione = new double[90,_HVA.Length];
			for(int angolo = 0; angolo<90; angolo++)
			{
				double _cos = Math.Cos(Math.PI / 180 * angolo);
				double _sin = Math.Sin(Math.PI / 180 * angolo);
				//il resto delle direzioni è simmertrico
				for (int _f = 3; _f < _HVA.Length; _f++)
				{
					double _direz = (_Spettro_NS[_f]*_sin + _Spettro_EO[_f]*_cos);
					_Direzione[angolo, _f] = _direz /_Spettro_V[_f] / 2;
				}
			}
			
			return true;
		}

		/// <summary>
		/// Arithmetic mean of the horizontals over V. For example, h1 3, h2 1 and v 2 give 1.
		/// Callers pass the NS amplitude as h1 and EO as h2.
		/// </summary>
		private double Media_Aritmetica(double h1, double h2, double v)
		{
			return (h1 + h2) / 2 / v;
		}
		/// <summary>
		/// Single-component ratios: EO/V here, and NS/V in Media_NS.
		/// </summary>
		private double Media_EO(double h1, double h2, double v)
		{
			return h2 / v;
		}
		private double Media_NS(double h1, double h2, double v)
		{
			return h1 / v;
		}
		/// <summary>
		/// Vector magnitude of the two horizontals over V. For example, 3 and 4 with v 1 give 5.
		/// </summary>
		private double Media_Geometrica(double h1, double h2, double v)
		{
			return Math.Sqrt(h1 * h1 + h2 * h2) / v;
		}
		private double Media_Quadratica(double h1, double h2, double v)
		{

			// Root mean square of the horizontals over V. For example, 3 and 4 with v 1 give √12.5
			// ≈ 3.54.
			double _a = Math.Sqrt((h1 * h1 + h2 * h2) / 2) / v;
			return _a;
		}

		/// <summary>
		/// verifica se la frequenza fondamentale supera il limite imposto dalla BU-SESAME
		/// </summary>
		/// <returns></returns>
		public bool VerF0()
		{
			// Window duration comes from the first window's NS trace. For example, a 20.48 s
			// window needs f0 ≥ 0.488 Hz. Needs windows and a prior HV run.
			double _t0 = _Windows[0]._Registrazioni[0].TempoRegistrazione;
			return (f0 >= (10 / _t0));
		}
		/// <summary>
		/// verifica se il numero dei cicli stazionari è superiore al limite imposto dalla BU-SESAME
		/// </summary>
		/// <returns></returns>
		public bool VerNc()
		{
			// The product of window duration, number of selected windows and f0 must exceed 200.
			double _t0 = _Windows[0]._Registrazioni[0].TempoRegistrazione;
			// For example, 20.48 s × 30 selected windows × 2 Hz = 1228.8, which passes.
			double _n = nFinestreAttive;
			return _t0 * _n * f0 > 200;
		}
		/// <summary>
		/// verifica se la deviazione standard della curva H/V supera il limite imposto dalla BU-SESAME
		/// </summary>
		/// <returns></returns>
		public bool VerSigma()
		{
			// Scans the relative standard deviation over [f0/2, 2·f0]. Any value ≥ 2 fails when f0
			// > 0.5 Hz, and any value ≥ 3 fails otherwise.
			double _i = 0.5 * f0;
			double _f = 2 * f0;
			double _j;
			_j = _i;
			// Frequency-to-index conversion on the f_min/f_delta grid. For example, f_min 0.5,
			// f_delta 0.15 and f0 2 give a start index of (1 - 0.5) / 0.15 = 3.
			int j = (int)((_i - StatoOggetto.f_min) / StatoOggetto.f_delta);
			// A lower bound below the grid start is clamped to index 0 and frequency f_min.
			if (_i < StatoOggetto.f_min) { j = 0; _j = StatoOggetto.f_min; }
			if (f0 > 0.5)
			{
				// The index and the running frequency advance together, and the scan stops at 2·f0
				// or at the end of the array.
				while (_j <= _f & j < _StdDev.Length)
				{
					if (_StdDev[j] >= 2) return false;
					j++;
					_j += StatoOggetto.f_delta;
				}
			}
			else
			{
				while (_j <= _f & j < _StdDev.Length)
				{
					if (_StdDev[j] >= 3) return false;
					j++;
					_j += StatoOggetto.f_delta;
				}
			}
			return true;
		}
		//E' possibile definire un picco H/V come significativo solo se esistono delle 
		//frequenze contenute nell'intervallo f0/4 -4f0 per le quali il valore di HV scende 
		//sotto la metà dell'ampiezza del picco
		/// <summary>
		/// prima delle seguenti verifiche:
		/// verifica se esistono delle frequenze contenute all'interno dell'intervallo 
		/// frequenza_fondamentale/4 -4*frequenza_fondamentale per le quali il valore di HV 
		/// scende sotto la metà dell'ampiezza del picco
		/// </summary>
		/// <returns></returns>
		public bool VerCrit1()
		{			
			// Returns true at the first sample from f0/4 up to f0 where the mean curve drops below
			// half of MaxHV, and false if none does. For example, f0 2 with the default grid scans
			// 0.5–2 Hz.
			double _y;
			double _i = f0 / 4;
			double _f = f0;
			_y = MaxHV / 2;
			double _x = _i;
			int j = (int)((_i - StatoOggetto.f_min) / StatoOggetto.f_delta);
			if (_i < StatoOggetto.f_min) { j = 0; _x = StatoOggetto.f_min; }
			while (_x <= _f & j < _HVA.Length)
			{
				if (_HVA[j] < _y) return true;
				j++;
				_x += StatoOggetto.f_delta;
			}
			return false;
		}
		/// <summary>
		/// verifica se esistono delle frequenze contenute all'interno dell'intervallo 
		/// frequenza_fondamentale/4 -4*frequenza_fondamentale per le quali il valore di HV 
		/// scende sotto la metà dell'ampiezza del picco
		/// </summary>
		/// <returns></returns>
		public bool VerCrit2()
		{
			// Same test for f0 up to 4·f0. The start index is not clamped, so it relies on f0 ≥
			// f_min, as HV produces when it finds a peak.
			double _y;
			double _i = f0;
			double _f = 4 * f0;
			_y = MaxHV / 2;
			double _x = _i;
			int j = (int)((_i - StatoOggetto.f_min) / StatoOggetto.f_delta);
			while (_x <= _f & j < _HVA.Length)
			{
				if (_HVA[j] < _y) return true;
				j++;
				_x += StatoOggetto.f_delta;
			}
			return false;
		}
		/// <summary>
		/// Verifica se A0 supera il valore di 2 (limite imposto per il criterio di Sesame)
		/// </summary>
		/// <returns></returns>
		public bool VerCrit3()
		{
			// MaxHV is the peak of the mean curve found by HV.
			return MaxHV > 2;
		}
		/// <summary>
		/// Verifica se due frequenze vicino al picco e parte alta e bassa delle devizioni standard siano 
		/// sufficientemente vicine al picco(10% del massimo)
		/// </summary>
		/// <returns></returns>
		public bool VerCrit4()
		{
			// Finds the index of the largest _HVA + σ and of the largest _HVA − σ. Both maxima
			// start at 0, so only positive values count.
			double _Amp = 0;
			double _MinAmp = 0;
			int i;
			int _jA = -1;
			int _jM = -1;
			for (i = 0; i < _HVA.Length; i++)
			{
				if (_HVA[i] + _StdDev[i] > _Amp)
				{
					{
						_Amp = _HVA[i] + _StdDev[i];
						_jA = i;
					}
				}
				if ((_HVA[i] - _StdDev[i] > _MinAmp))
				{
					{
						_MinAmp = _HVA[i] - _StdDev[i];
						_jM = i;
					}
				}
			}
			// No positive value was found for one of the two curves.
			if (_jA < 0 || _jM < 0) return false;
			// Each index, converted to a frequency, must lie within 5% of f0. For f0 2 Hz that is
			// 1.9–2.1 Hz.
			if (Math.Abs(_jA * StatoOggetto.f_delta + StatoOggetto.f_min - f0) / f0 > 0.05) return false;
			if (Math.Abs(_jM * StatoOggetto.f_delta + StatoOggetto.f_min - f0) / f0 > 0.05) return false;
			return true;
		}
		/// <summary>
		/// controlla se le prime e le seconde curve dopo la frequenza principale distratano 
		/// dalla posizione di questa. Imposta il valore di deviazione standard dal valore principale sigmaf
		/// </summary>
		/// <returns></returns>
		public bool VerCrit5()
		{
			// Admissible spread by f0 band: 25% below 0.2 Hz, 20% up to 0.5, 15% up to 1, 10% up
			// to 2, and 5% above. For example, f0 3 Hz allows 0.15 Hz.
			double _DetaFreqAdmit;
			if (f0 < 0.2)
			{
				_DetaFreqAdmit = 0.25 * f0;
			}
			else if (f0 <= 0.5)
			{
				_DetaFreqAdmit = 0.2 * f0;
			}
			else if (f0 <= 1)
			{
				_DetaFreqAdmit = 0.15 * f0;
			}
			else if (f0 <= 2)
			{
				_DetaFreqAdmit = 0.1 * f0;
			}
			else
			{
				_DetaFreqAdmit = 0.05 * f0;
			}

			double _Amp = 0;
			double _MinAmp = 0;
			int i;
			int _jA = -1;
			int _jM = -1;
			// Same search for the two band maxima as in VerCrit4.
			for (i = 0; i < _HVA.Length; i++)
			{
				if (_HVA[i] + _StdDev[i] > _Amp)
				{
					{
						_Amp = _HVA[i] + _StdDev[i];
						_jA = i;
					}
				}
				if ((_HVA[i] - _StdDev[i] > _MinAmp))
				{
					{
						_MinAmp = _HVA[i] - _StdDev[i];
						_jM = i;
					}
				}
			}
			if (_jA < 0 || _jM < 0) return false;
			// Sigmaf becomes the larger distance of the two maxima from the peak, in Hz, and
			// replaces the value HV stored. For example, indices 12 and 9 with the peak at 10 give
			// 2 × 0.15 = 0.3 Hz.
			if (Math.Abs(_jA - MaxHVIndex) > Math.Abs(_jM - MaxHVIndex))
			{
				Sigmaf = Math.Abs(_jA - MaxHVIndex) * StatoOggetto.f_delta;
			}
			else
			{
				Sigmaf = Math.Abs(_jM - MaxHVIndex) * StatoOggetto.f_delta;
			}
			return Sigmaf < _DetaFreqAdmit;
		}
		/// <summary>
		/// verifica se c'è letteratura sul segnale
		/// </summary>
		/// <returns></returns>
		public bool VerCrit6()
		{
			// Threshold on the relative standard deviation at the peak: 3 up to 0.2 Hz, 2.5 up to
			// 0.5, 2.0 up to 1, 1.78 up to 2, and 1.58 above. Needs MaxHVIndex ≥ 0.
			double Sigmafmax;
			if (f0 <= 0.2)
			{
				Sigmafmax = 3;
			}
			else if (f0 <= 0.5)
			{
				Sigmafmax = 2.5;
			}
			else if (f0 <= 1)
			{
				Sigmafmax = 2.0;
			}
			else if (f0 <= 2)
			{
				Sigmafmax = 1.78;
			}
			else
			{
				Sigmafmax = 1.58;
			}
			return _StdDev[MaxHVIndex] < Sigmafmax;
		}

		/// <summary>
		/// Calcola, e salva, il rapporto spettrale
		/// </summary>
		/// <param name="F_Max">frequenza più alta da cercare</param>
		/// <param name="F_Min">frequenza più bassa da cercare</param>
		/// <param name="F_delta">variazione di frequenza</param>
		/// <param name="Lisciamento">lisciamento</param>
		/// <param name="Trasforma">decide se eseguire o meno la trasformazione</param>
		/// <param name="Liscia">decide se effettuare o meno il lisciamento</param>
		/// <returns></returns>
		/// <example>Eseguiamo l'analisi spettrale con:
		/// <code>
		///		cHV analizzaHV = new cHV(avanzamento);
		///		cArgomenti a = new cArgomenti(this.Parent.Parent.Parent.Parent.Name);
		///		RegistrazioneTriassiale r = a.Recording;
		///		analizzaHV.AnalisiSpettrale(15, 0.5, 0.15,0.001,true,false);
		/// </code></example>
		public bool AnalisiSpettrale(double F_Max, double F_Min, double F_delta, double Lisciamento, bool Trasforma = true, bool Liscia = true, bool SoloSelezionate = false)
		{
			// Same pipeline as AnalisiSpettraleHV. The one difference in the entry checks is that
			// a single window is accepted.
			if (_TracceInput[eDirezioniTracce.V].Traccia == null
				   || _TracceInput[eDirezioniTracce.NS].Traccia == null
				   || _TracceInput[eDirezioniTracce.EO].Traccia == null)
			{
				return false;
			}
			if (_Windows == null || _Windows.Length < 1)
			{
				return false;
			}
			if (F_Max < F_Min || F_delta > (F_Max - F_Min) || F_Min < 0 || F_Max <= 0 || F_delta <= 0)
			{
				return false;
			}
			// buffer is cleared only when the method reaches its end.
			buffer = Clona();

			_HVA = null;
			switch (StatoOggetto.SommaDirezionale)
			{
				case eTipoSommaDirezionale.Aritmetica:
					Media = Media_Aritmetica;
					break;
				case eTipoSommaDirezionale.Geometrica:
					Media = Media_Geometrica;
					break;
				case eTipoSommaDirezionale.Quadratica:
					Media = Media_Quadratica;
					break;
				case eTipoSommaDirezionale.NS:
					Media = Media_NS;
					break;
				case eTipoSommaDirezionale.EO:
					Media = Media_EO;
					break;
			}
			if (cPulizia.Lisciamento == null) cPulizia.ImpostaLisciamento(StatoOggetto.TipoLisciamento);
			if (SoloSelezionate)
			{
				av.ImpostaMassimo(2 * nFinestreAttive + _Windows[0]._Registrazioni.Length + 180);
			}
			else
			{
				av.ImpostaMassimo(2 * _Windows.Length + _Windows[0]._Registrazioni.Length + 180);
			}
			av.ImpostaTesto("Analisi spettrale");
			av.ImpostaValore(0);
			av.ImpostaStep(1);
			double _tapering = 0;
			if (StatoOggetto.TAPERED) _tapering = StatoOggetto.Tapering;
			int i;
			// With Trasforma false, the existing window spectra are reused as they are.
			for (i = 0; i < _Windows.Length & Trasforma; i++)
			{
				if (Interrompi) return false;
				if (SoloSelezionate == false | _Windows[i].FinestraSelezionata == true)
				{
					_Windows[i]._Registrazioni[0].TrasformataFourier(StatoOggetto.TAPERED, StatoOggetto.Tapering);
					_Windows[i]._Registrazioni[1].TrasformataFourier(StatoOggetto.TAPERED, StatoOggetto.Tapering);
					_Windows[i]._Registrazioni[2].TrasformataFourier(StatoOggetto.TAPERED, StatoOggetto.Tapering);
					if (Liscia)
					{
						_Windows[i]._Registrazioni[0]._Spettro =
							Complesso.FromDoubleArray(
							cPulizia.Lisciamento(ref _Windows[i]._Registrazioni[0], Lisciamento, F_Max, F_Min, F_delta, StatoOggetto.CoeffKonno, _tapering));
						_Windows[i]._Registrazioni[1]._Spettro =
							Complesso.FromDoubleArray(
							cPulizia.Lisciamento(ref _Windows[i]._Registrazioni[1], Lisciamento, F_Max, F_Min, F_delta, StatoOggetto.CoeffKonno, _tapering));
						_Windows[i]._Registrazioni[2]._Spettro =
							Complesso.FromDoubleArray(
							cPulizia.Lisciamento(ref _Windows[i]._Registrazioni[2], Lisciamento, F_Max, F_Min, F_delta, StatoOggetto.CoeffKonno, _tapering));
						av.EseguiStep();
					}
				}
			}

			int arrayLength = 1;
			i = 0;
			while (i < _Windows.Length && _Windows[i].FinestraSelezionata == false) i++;
			// The length comes from the first selected window, or is 1 if none is selected.
			if (i < _Windows.Length) arrayLength = _Windows[i][eDirezioniTracce.V]._Spettro.Length;

			_Spettri = new double[_Windows.Length, arrayLength];
			_Spettro_NS = new double[arrayLength];
			_Spettro_EO = new double[_Spettro_NS.Length];
			_Spettro_V = new double[_Spettro_NS.Length];
			for (i = 0; i < _Windows.Length; i++)
			{
				if (Interrompi) return false;
				if (SoloSelezionate == false | _Windows[i].FinestraSelezionata == true)
				{
					for (int j = 0; j < _Spettro_NS.Length; j++)
					{
						_Spettri[i, j] =
								Media(
									_Windows[i]._Registrazioni[0]._Spettro[j].Abs,
									_Windows[i]._Registrazioni[1]._Spettro[j].Abs,
									_Windows[i]._Registrazioni[2]._Spettro[j].Abs);
					}
					av.EseguiStep();
				}
			}
			// Means over the included windows. The divisor follows SoloSelezionate, as in the
			// per-window loop.
			for (i = 0; i < _Spettro_NS.Length; i++)
			{
				if (Interrompi) return false;
				_Spettro_NS[i] = 0;
				_Spettro_EO[i] = 0;
				_Spettro_V[i] = 0;
				for (int j = 0; j < _Windows.Length; j++)
				{
					if (SoloSelezionate == false | _Windows[j].FinestraSelezionata == true)
					{
						_Spettro_NS[i] += _Windows[j]._Registrazioni[0]._Spettro[i].Abs;
						_Spettro_EO[i] += _Windows[j]._Registrazioni[1]._Spettro[i].Abs;
						_Spettro_V[i] += _Windows[j]._Registrazioni[2]._Spettro[i].Abs;
					}
				}
				if (SoloSelezionate)
				{
					int _d = nFinestreAttive;
					_Spettro_NS[i] = _Spettro_NS[i] / _d;
					_Spettro_EO[i] = _Spettro_EO[i] / _d;
					_Spettro_V[i] = _Spettro_V[i] / _d;
				}
				else
				{
					_Spettro_NS[i] = _Spettro_NS[i] / _Windows.Length;
					_Spettro_EO[i] = _Spettro_EO[i] / _Windows.Length;
					_Spettro_V[i] = _Spettro_V[i] / _Windows.Length;
				}
				av.EseguiStep();
			}

			TipoMedia _mediaNorm = Media_Quadratica;
			switch (StatoOggetto.SommaDirezionale)
			{
				case eTipoSommaDirezionale.Aritmetica:
					_mediaNorm = Media_Aritmetica;
					break;
				case eTipoSommaDirezionale.Geometrica:
					_mediaNorm = Media_Geometrica;
					break;
				case eTipoSommaDirezionale.Quadratica:
					_mediaNorm = Media_Quadratica;
					break;
				case eTipoSommaDirezionale.NS:
					_mediaNorm = Media_NS;
					break;
				case eTipoSommaDirezionale.EO:
					_mediaNorm = Media_EO;
					break;
			}
			// 180 angles are enough because the absolute value makes opposite directions equal.
			_Direzione = new double[180, _Spettro_NS.Length];
			for (i = 0; i < 180; i++)
			{
				if (Interrompi) return false;
				double _cos = Math.Cos(Math.PI * i / 180);
				double _sin = Math.Sin(Math.PI * i / 180);
				for (int j = 0; j < _Spettro_NS.Length; j++)
				{
					_Direzione[i, j] =
						Math.Abs(
						_mediaNorm(
							_Spettro_NS[j] * _sin,
							_Spettro_EO[j] * _cos,
							_Spettro_V[j])					
						);
				}
				av.EseguiStep();
			}
			// Avoids an infinite or undefined first column when the mean V amplitude at bin 0 is
			// zero.
			if (_Spettro_V[0] == 0)
			{
				for (i = 0; i < 180; i++)
				{
					_Direzione[i, 0] = 0;
				}
			}
			buffer = null;
			return true;
		}
		/// <summary>
		/// Calcola il rapporto H/Z
		/// </summary>
		/// <returns></returns>
		public bool HV()
		{
			// Needs the averaged spectra from one of the analyses, plus input traces and at least
			// two windows.
			if(_Spettro_NS == null || _Spettro_NS.Length == 0)
			{
				return false;
			}
			if (_TracceInput[eDirezioniTracce.V].Traccia == null
				   || _TracceInput[eDirezioniTracce.NS].Traccia == null
				   || _TracceInput[eDirezioniTracce.EO].Traccia == null)
			{
				return false;
			}
			if (_Windows == null || _Windows.Length <= 1)
			{
				return false;
			}
			buffer = Clona();
			_HVA = new double[_Spettro_NS.Length];
			_NS_V = new double[_HVA.Length];
			_EO_V = new double[_HVA.Length];
			_StdDev = new double[_HVA.Length];

			// The combination chosen by the last analysis is kept, even if SommaDirezionale has
			// changed since. A clone starts with null and picks it here.
			if (Media == null)
			{
				switch (StatoOggetto.SommaDirezionale)
				{
					case eTipoSommaDirezionale.Aritmetica:
						Media = Media_Aritmetica;
						break;
					case eTipoSommaDirezionale.Geometrica:
						Media = Media_Geometrica;
						break;
					case eTipoSommaDirezionale.Quadratica:
						Media = Media_Quadratica;
						break;
					case eTipoSommaDirezionale.NS:
						Media = Media_NS;
						break;
					case eTipoSommaDirezionale.EO:
						Media = Media_EO;
						break;
				}
			}


			av.ImpostaMassimo(_HVA.Length);
			av.ImpostaTesto("Spettro H/V");
			av.ImpostaValore(0);
			av.ImpostaStep(1);
			//calcolo HV medio
			MaxHV = 0;
			MaxHVIndex = -1;
			for (int j = 0; j < _HVA.Length; j++)
			{
				if (Interrompi) return false;
				//CALCOLO HV
				_NS_V[j] = _Spettro_NS[j] / _Spettro_V[j];
				_EO_V[j] = _Spettro_EO[j] / _Spettro_V[j];
				// The mean curve is the combination of the mean spectra, not the mean of the
				// per-window ratios.
				_HVA[j] = Media(_Spettro_NS[j], _Spettro_EO[j], _Spettro_V[j]);
				if (_HVA[j] > MaxHV)
				{
					MaxHV = _HVA[j];
					MaxHVIndex = j;
				}
				//deviazione standard
				_StdDev[j] = 0;
				double _HV = 0;
				int _ni = 0;
				// The spread uses only the selected windows, whatever SoloSelezionate was in the
				// analysis. For example, ratios 1.5 and 2.5 around _HVA 2 give σ 0.5 and a
				// relative value of 0.25.
				for (int i = 0; i < _Windows.Length; i++)
				{
					if (_Windows[i].FinestraSelezionata)
					{
						_HV =
							Media(_Windows[i]._Registrazioni[0]._Spettro[j].Abs,
							_Windows[i]._Registrazioni[1]._Spettro[j].Abs,
							_Windows[i]._Registrazioni[2]._Spettro[j].Abs);
						_StdDev[j] += Math.Pow(_HV - _HVA[j], 2);
						_ni++;
					}
				}
				_StdDev[j] /= _ni;
				_StdDev[j] = Math.Sqrt(_StdDev[j]);
				_StdDev[j] /= _HVA[j];
				av.EseguiStep();
			}
			// Converts the peak index to a frequency. For example, index 10 gives 0.5 + 1.5 = 2
			// Hz. With no peak, f0 becomes f_min − f_delta and Sigmaf keeps its old value.
			f0 = StatoOggetto.f_min + StatoOggetto.f_delta * MaxHVIndex;
			// Sigmaf is the relative σ at the peak, rounded to two decimals. VerCrit5 later
			// replaces it.
			if (MaxHVIndex >= 0) Sigmaf = Math.Round(_StdDev[MaxHVIndex], 2);
			buffer = null;
			return true;
		}
		/// <summary>
		/// calcola l'ellitticità del modello. Prima del calcolo assegna delle sigma e phi fittizzie ai
		/// valori presenti sulla stratigrafia
		/// </summary>
		/// <returns></returns>
		public bool Ellitticita()
		{

			int _i;


			int _ns = Stratigrafia.Strati.Length;

			double[] _d = new double[_ns];
			for (_i = 0; _i < _ns; _i++)
			{
				_d[_i] = Stratigrafia.Strati[_i].H;
			}


			double[] _vp = new double[_ns];
			double[] _vs = new double[_ns];
			for (_i = 0; _i < _ns; _i++)
			{
				_vs[_i] = Stratigrafia.Strati[_i].Vs;
				// For example, with v = 0.25 the divisor is √(0.5/1.5) ≈ 0.577, so _vp ≈ 1.732 ·
				// _vs.
				_vp[_i] = _vs[_i] / Math.Sqrt((1 - 2 * Stratigrafia.Strati[_i].v) / (2 * (1 - Stratigrafia.Strati[_i].v)));
			}


			double[] _rho = new double[_ns];
			for (_i = 0; _i < _ns; _i++)
			{
				// Density is scaled by 1000 before being passed to the Rayleigh engine.
				_rho[_i] = Stratigrafia.Strati[_i].Rho * 1000;
			}

			// The sample count is truncated. The defaults give (15 − 0.5) / 0.15 ≈ 96.7, so 96
			// samples covering 0.5 to 14.75 Hz.
			Stratigrafia.nCampioni = (int)((StatoOggetto.f_max - StatoOggetto.f_min) / StatoOggetto.f_delta);
			double[] _w = new double[Stratigrafia.nCampioni];
			for (_i = 0; _i < _w.Length; _i++)
			{
				// Angular frequency ω = 2πf for each grid sample.
				_w[_i] = (_i * StatoOggetto.f_delta + StatoOggetto.f_min) * 2 * Math.PI;
			}
			//variabili
			int _gr = 0;
			int _cnt = Stratigrafia.nCampioni;
			int _md = Stratigrafia.nModi;
			int _nlg = _ns;
			// Slowness and ellipticity from the managed Rayleigh engine, which takes the argument
			// list of the native dispersion_curve_rayleigh_el.
			var _rayleigh = MaswEngine.RayleighSlownessAndEllipticity(_nlg, _d, _vp, _vs, _rho, _w, _md, _gr != 0);
			// Engine results are laid out mode by mode: sample j of mode i sits at i·_cnt + j.
			double[] _st = _rayleigh.Slowness;
			double[] _el = _rayleigh.Ellipticity;
			for (_i = 0; _i < _el.Length; _i++)
			{
				_el[_i] = Math.Abs(_el[_i]);
			}

			// Both arrays are indexed [mode, sample], with _cnt samples per mode.
			Stratigrafia._Modi = new double[_md, _cnt];
			Stratigrafia._Ellitticita = new double[_md, _cnt];

			// The stored ellipticity is the one returned by gpell. The Rayleigh engine supplies the
			// slowness used for _Modi.
			_el = getEllipticity(StatoOggetto.f_min, StatoOggetto.f_min + (_cnt - 1) * StatoOggetto.f_delta, _cnt, _md, _d, _vp, _vs, _rho);
			//HV
			for (int i = 0; i < _md; i++)
			{
				for (int j = 0; j < _cnt; j++)
				{
					// Phase velocity is the reciprocal of slowness, so a zero slowness gives
					// infinity.
					Stratigrafia._Modi[i, j] = 1 / _st[i * _cnt + j];
					Stratigrafia._Ellitticita[i, j] = _el[i * _cnt + j];
				}
			}
			return true;
		}
		/// <summary>
		/// chiama gpell e ne raccoglie il risultato in ascii
		/// </summary>
		/// <param name="f_min"></param>
		/// <param name="f_max"></param>
		/// <param name="count"></param>
		/// <param name="modes"></param>
		/// <param name="h"></param>
		/// <param name="vp"></param>
		/// <param name="vs"></param>
		/// <param name="rho"></param>
		/// <returns></returns>
		private double[] getEllipticity(double f_min, double f_max, int count, int modes, double[] h, double[] vp, double[] vs, double[] rho)
		{
			// Runs gpell.exe with no shell and no window. The layer model goes in through standard
			// input, and the per-mode table is read back from standard output.
			Process p = new Process();
			p.StartInfo.FileName = "gpell.exe";
			p.StartInfo.UseShellExecute = false;
			p.StartInfo.CreateNoWindow = true;
			p.StartInfo.RedirectStandardInput = true;
			// gpell is run with a frequency scale of count points from f_min to f_max, for the
			// given number of Rayleigh modes. The numbers in the arguments are written with a
			// decimal point, as gpell reads them.
			p.StartInfo.Arguments = "-min " + f_min.ToString(CultureInfo.InvariantCulture) + " -max " + f_max.ToString(CultureInfo.InvariantCulture) + " -s frequency -n " + count.ToString() + " -R "
				+ modes.ToString();
			p.StartInfo.RedirectStandardOutput = true;
			p.StartInfo.WindowStyle = ProcessWindowStyle.Hidden;
			p.Start();
			StreamWriter sw = p.StandardInput;
			// Input format: the layer count first, then one line per layer with four values.
			sw.WriteLine(h.Length);
			for (int i = 0; i < h.Length; i++)
			{
				string line = string.Format("{0} {1} {2} {3}", h[i].ToString("0.0").Replace(" ", ""), vp[i].ToString("0.0000").Replace(" ", ""),
					vs[i].ToString("0.0000").Replace(" ", ""), rho[i].ToString("0.0000").Replace(" ", ""));
				// Numbers formatted with a comma decimal separator under the current culture are
				// turned into dots so gpell can read them.
				line = line.Replace(",", ".");
				sw.WriteLine(line);
			}
			// Closing standard input ends the model, so gpell can compute and write its output.
			sw.Close();

			StreamReader sr = p.StandardOutput;
			// Grid step matching gpell's sampling: the program's f_delta, e.g. 0.5–14.75 Hz with 96
			// points gives 0.15 Hz.
			double _d = (f_max - f_min) / (count - 1);
			// Results are laid out mode by mode, with count values per mode, the same layout
			// Ellitticita reads.
			double[] _res = new double[count * modes];
			int _numModo = 0;
			List<string> lines = new List<string>();
			// All output is read before WaitForExit, so the child is never blocked on a full
			// output pipe while this side waits for it to exit.
			while (!sr.EndOfStream)
			{
				lines.Add(sr.ReadLine());
			}
			foreach (string line in lines)
			{
				// Lines containing '#' are headers. The mode counter advances only on one that, in
				// upper case, equals "# MODE " followed by the next number. Other header lines are
				// skipped.
				if (line.Contains('#'))
				{
					if (line.ToUpper() == "# MODE " + (_numModo + 1).ToString())
					{
						_numModo++;
					}
					continue;
				}
				double _valore = 0;
				string[] _linea = line.Split(' ');
				double _freq;
				// Values are split on single spaces. A field that fails to parse stays 0.
				Double.TryParse(_linea[0], NumberStyles.Float, CultureInfo.InvariantCulture, out _freq);
				Double.TryParse(_linea[1], NumberStyles.Float, CultureInfo.InvariantCulture, out _valore);
				// The frequency is snapped to the nearest grid index. For example, 2.0 Hz with
				// f_min 0.5 and step 0.15 gives index 10.
				int j = (int)Math.Round((_freq - f_min) / _d);
				_res[j + _numModo * count] = _valore;
			}
			p.WaitForExit();
			p.Close();
			return _res;
		}

		/// <summary>
		/// elaborazione
		/// </summary>
		/// <param name="nLayers"></param>
		/// <param name="h"></param>
		/// <param name="vp"></param>
		/// <param name="vs"></param>
		/// <param name="rho"></param>
		/// <param name="nSamples"></param>
		/// <param name="omega"></param>
		/// <param name="nModes"></param>
		/// <param name="slowness"></param>
		/// <param name="group"></param>
		/// <param name="el"></param>
		[DllImport("DormeToWave2011.dll")]
		public static extern unsafe void dispersion_curve_rayleigh_el(
			int* nLayers,
			double* h,
			double* vp,
			double* vs,
			double* rho,
			int* nSamples,
			double* omega,
			int* nModes,
			double* slowness,
			int* group,
			double* el);
		/// <summary>
		/// primo lancio
		/// </summary>
		/// <param name="verbose"></param>
		[DllImport("DormeToWave2011.dll")]
		public static extern unsafe void dispersion_curve_init_(
			int* verbose);

		/// <summary>
		/// check
		/// </summary>
		/// <returns></returns>
		public cHV Clona()
		{
			// Arrays are cloned element by element. Traces, windows, state and stratigraphy are
			// copied through their Clona methods. av and NormHV are shared by reference. Media and
			// buffer are not carried over.
			cHV _h = new cHV(av);

			if (_Direzione != null) _h._Direzione = (double[,])_Direzione.Clone();
			if (_EO_V != null) _h._EO_V = (double[])_EO_V.Clone();
			if (_HVA != null) _h._HVA = (double[])_HVA.Clone();
			_h._LB_lpa_spa = _LB_lpa_spa;
			_h._LongPeriod = _LongPeriod;
			if (_NS_V != null) _h._NS_V = (double[])_NS_V.Clone();
			_h._Overlap = _Overlap;
			_h._ShortPeriod = _ShortPeriod;
			if (_Spettri != null) _h._Spettri = (double[,])_Spettri.Clone();
			if (_Spettro_EO != null) _h._Spettro_EO = (double[])_Spettro_EO.Clone();
			if (_Spettro_NS != null) _h._Spettro_NS = (double[])_Spettro_NS.Clone();
			if (_Spettro_V != null) _h._Spettro_V = (double[])_Spettro_V.Clone();
			if (_StdDev != null) _h._StdDev = (double[])_StdDev.Clone();
			_h._TracceInput = _TracceInput.Clona();
			_h._UB_lpa_spa = _UB_lpa_spa;
			if (_Windows != null)
			{
				_h._Windows = new sRedordings[_Windows.Length];
				for (int i = 0; i < _Windows.Length; i++)
				{
					_h._Windows[i] = _Windows[i].Clona();
				}
			}
			_h.f0 = f0;
			_h.MaxHV = MaxHV;
			_h.MaxHVIndex = MaxHVIndex;
			_h.Sigmaf = Sigmaf;
			_h.StatoOggetto = StatoOggetto.Clona();
			if (Stratigrafia != null)
				_h.Stratigrafia = Stratigrafia.Clona();
			_h.av = av;
			_h.NormHV = NormHV;
			return _h;
		}
	
		/// <summary>
		/// Interrompe l'analisi dell'istanza della classe
		/// </summary>
		public static void InterrompiAnalisi()
		{
			// The flag is static, so it stops every running loop that polls it in any instance. It
			// stays set until the parameterless constructor or AzzeraAnalisiHV clears it.
			Interrompi = true;
		}

		/// <summary>
		/// Azzera le finestre, e quindi l'analisi
		/// </summary>
		public void AzzeraSelezioneFinestre()
		{
			// Clearing cascades: the windows, then the spectral results, then the H/V results.
			AzzeraAnalisiSpettrale();
			_Windows = null;
		}
		/// <summary>
		/// Azzera l'analisi spettrale
		/// </summary>
		public void AzzeraAnalisiSpettrale()
		{
			AzzeraAnalisiHV();
			_Spettri = null;
			_Direzione = null;
			_EO_V = null;
			_NS_V = null;
			_Spettro_V = null;
		}
		/// <summary>
		/// Azzera l'analisi HV
		/// </summary>
		public void AzzeraAnalisiHV()
		{
			// This reset also clears the static stop flag, so after an interrupted window
			// generation a new analysis can run.
			_HVA = null;
			_StdDev = null;
			_Spettro_EO = null;
			_Spettro_NS = null;
			_Spettro_V = null;
			f0 = 0;
			MaxHV = 0;
			MaxHVIndex = -1;
			Interrompi = false;
		}


		/// <summary>
		/// Calcola, e salva, il rapporto spettrale
		/// </summary>
		/// <param name="F_Max">frequenza più alta da cercare</param>
		/// <param name="F_Min">frequenza più bassa da cercare</param>
		/// <param name="F_delta">variazione di frequenza</param>
		/// <param name="Lisciamento">lisciamento</param>
		/// <param name="Trasforma">decide se eseguire o meno la trasformazione</param>
		/// <param name="Liscia">decide se effettuare o meno il lisciamento</param>
		/// <returns></returns>
		public bool tAnalisiSpettrale(double F_Max, double F_Min, double F_delta, double Lisciamento, bool Trasforma = true, bool Liscia = true, bool SoloSelezionate = false)
		{
			// Variant of AnalisiSpettrale: windows are transformed without per-window smoothing,
			// directions cover 360° without Media, and smoothing, when asked for, is applied
			// afterwards to the averaged spectra.
			if (_TracceInput[eDirezioniTracce.V].Traccia == null
				|| _TracceInput[eDirezioniTracce.NS].Traccia == null
				|| _TracceInput[eDirezioniTracce.EO].Traccia == null)
			{
				return false;
			}
			if (_Windows == null || _Windows.Length <= 1)
			{
				return false;
			}
			if (F_Max < F_Min || F_delta > (F_Max - F_Min) || F_Min < 0 || F_Max <= 0 || F_delta <= 0)
			{
				return false;
			}
			buffer = Clona();

			_HVA = null;
			switch (StatoOggetto.SommaDirezionale)
			{
				case eTipoSommaDirezionale.Aritmetica:
					Media = Media_Aritmetica;
					break;
				case eTipoSommaDirezionale.Geometrica:
					Media = Media_Geometrica;
					break;
				case eTipoSommaDirezionale.Quadratica:
					Media = Media_Quadratica;
					break;
				case eTipoSommaDirezionale.NS:
					Media = Media_NS;
					break;
				case eTipoSommaDirezionale.EO:
					Media = Media_EO;
					break;
			}
			if (cPulizia.Lisciamento == null) cPulizia.ImpostaLisciamento(StatoOggetto.TipoLisciamento);
			if (SoloSelezionate)
			{
				av.ImpostaMassimo(2 * nFinestreAttive + _Windows[0]._Registrazioni.Length + 180);
			}
			else
			{
				av.ImpostaMassimo(2 * _Windows.Length + _Windows[0]._Registrazioni.Length + 180);
			}
			av.ImpostaTesto("Analisi spettrale");
			av.ImpostaValore(0);
			av.ImpostaStep(1);
			int i;
			// One progress step per transformed window, whether or not smoothing is on.
			for (i = 0; i < _Windows.Length & Trasforma; i++)
			{
				if (Interrompi) return false;
				if (SoloSelezionate == false | _Windows[i].FinestraSelezionata == true)
				{
					_Windows[i]._Registrazioni[0].TrasformataFourier(StatoOggetto.TAPERED, StatoOggetto.Tapering);
					_Windows[i]._Registrazioni[1].TrasformataFourier(StatoOggetto.TAPERED, StatoOggetto.Tapering);
					_Windows[i]._Registrazioni[2].TrasformataFourier(StatoOggetto.TAPERED, StatoOggetto.Tapering);
					av.EseguiStep();
				}
			}

			int arrayLength = 1;
			i = 0;
			while (i < _Windows.Length && _Windows[i].FinestraSelezionata == false) i++;
			// The length is that of the unsmoothed transform, taken from the first selected
			// window.
			if (i < _Windows.Length) arrayLength = _Windows[i][eDirezioniTracce.V]._Spettro.Length;

			_Spettri = new double[_Windows.Length, arrayLength];
			_Spettro_NS = new double[arrayLength];
			_Spettro_EO = new double[_Spettro_NS.Length];
			_Spettro_V = new double[_Spettro_NS.Length];
			for (i = 0; i < _Windows.Length; i++)
			{
				if (Interrompi) return false;
				if (SoloSelezionate == false | _Windows[i].FinestraSelezionata == true)
				{
					for (int j = 0; j < _Spettro_NS.Length; j++)
					{
						_Spettri[i, j] =
								Media(
									_Windows[i]._Registrazioni[0]._Spettro[j].Abs,
									_Windows[i]._Registrazioni[1]._Spettro[j].Abs,
									_Windows[i]._Registrazioni[2]._Spettro[j].Abs);
					}
					av.EseguiStep();
				}
			}
			for (i = 0; i < _Spettro_NS.Length; i++)
			{
				if (Interrompi) return false;
				_Spettro_NS[i] = 0;
				_Spettro_EO[i] = 0;
				_Spettro_V[i] = 0;
				for (int j = 0; j < _Windows.Length; j++)
				{
					if (SoloSelezionate == false | _Windows[j].FinestraSelezionata == true)
					{
						_Spettro_NS[i] += _Windows[j]._Registrazioni[0]._Spettro[i].Abs;
						_Spettro_EO[i] += _Windows[j]._Registrazioni[1]._Spettro[i].Abs;
						_Spettro_V[i] += _Windows[j]._Registrazioni[2]._Spettro[i].Abs;
					}
				}
				if (SoloSelezionate)
				{
					int _d = nFinestreAttive;
					_Spettro_NS[i] = _Spettro_NS[i] / _d;
					_Spettro_EO[i] = _Spettro_EO[i] / _d;
					_Spettro_V[i] = _Spettro_V[i] / _d;
				}
				else
				{
					_Spettro_NS[i] = _Spettro_NS[i] / _Windows.Length;
					_Spettro_EO[i] = _Spettro_EO[i] / _Windows.Length;
					_Spettro_V[i] = _Spettro_V[i] / _Windows.Length;
				}
				av.EseguiStep();
			}

			// Signed ratio (NS·sin + EO·cos) / V over 360 degrees. Rows i and i + 180 have
			// opposite signs, so all 360 rows are kept.
			_Direzione = new double[360, _Spettro_NS.Length];
			for (i = 0; i < 360; i++)
			{
				if (Interrompi) return false;
				double _cos = Math.Cos(Math.PI * i / 180);
				double _sin = Math.Sin(Math.PI * i / 180);
				for (int j = 0; j < _Spettro_NS.Length; j++)
				{
					double _direz = _Spettro_NS[j] * _sin + _Spettro_EO[j] * _cos;
					_Direzione[i, j] = _direz / _Spettro_V[j];
				}
				av.EseguiStep();
			}
			// A temporary trace built from the first window's NS sampling rate and samples carries
			// each averaged spectrum through the smoothing in turn. _Spettri and _Direzione were
			// built before this step, so they stay on the unsmoothed axis.
			if (Liscia)
			{
				sTraccia _traccia;
				_traccia = new sTraccia();
				_traccia = sTraccia.NuovaTraccia(_Windows[0]._Registrazioni[0].FrequenzaCampionamento, _Windows[0]._Registrazioni[0].Traccia);
				_traccia._Spettro = Complesso.FromDoubleArray(_Spettro_NS);
				_Spettro_NS = cPulizia.Lisciamento(ref _traccia, Lisciamento, F_Max, F_Min, F_delta, StatoOggetto.CoeffKonno, 0);
				_traccia._Spettro = Complesso.FromDoubleArray(_Spettro_EO);
				_Spettro_EO = cPulizia.Lisciamento(ref _traccia, Lisciamento, F_Max, F_Min, F_delta, StatoOggetto.CoeffKonno, 0);
				_traccia._Spettro = Complesso.FromDoubleArray(_Spettro_V);
				_Spettro_V = cPulizia.Lisciamento(ref _traccia, Lisciamento, F_Max, F_Min, F_delta, StatoOggetto.CoeffKonno, 0);
			}
			buffer = null;
			return true;
		}
    }
}
