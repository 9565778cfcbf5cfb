/*
 * Exercises the H/V pipeline on synthetic recordings. Traces are wrapped into a cHV, cut into
 * windows by GeneraFinestre and turned into smoothed spectra by AnalisiSpettrale. HV then reduces
 * them to a curve whose peak gives f0 and MaxHV, and the SESAME checks read those values; in these
 * tests the calls always come in that order. Further tests cover number parsing under Italian
 * culture, the equivalent shear velocity of a layered soil, the static undo/redo stack and the XML
 * form of the layers.
 */
using System;
using System.Globalization;
using System.Xml;
using HVInversion;
using UndoRedoNamespace;
using Xunit;

namespace EasyHVSR.Tests
{
    public class HVInversionTests
    {
        /// <summary>
        /// A progress sink for cHV that ignores every value and returns true from each call.
        /// </summary>
        class Avanzamento : cAvanzamentoHV
        {
            public void ImpostaMassimo(int max) { }
            public bool ImpostaStep(int step) { return true; }
            public bool ImpostaValore(int val) { return true; }
            public bool EseguiStep() { return true; }
            public bool ImpostaTesto(string str) { return true; }
        }

        public HVInversionTests()
        {
            // Italian culture uses a comma as its decimal separator, so any parsing or formatting
            // that silently depends on the current culture shows up here; xUnit builds a new
            // instance, and so runs this, for every test.
            CultureInfo.CurrentCulture = new CultureInfo("it-IT");
        }

        /// <summary>
        /// Builds an analysis object over three traces at the same sampling rate, passed in NS, EO,
        /// V order.
        /// </summary>
        static cHV Registrazione(double fs, double[] ns, double[] eo, double[] v)
        {
            cHV hv = new cHV(new Avanzamento());
            sTraccia tNS = sTraccia.NuovaTraccia(fs, ns), tEO = sTraccia.NuovaTraccia(fs, eo), tV = sTraccia.NuovaTraccia(fs, v);
            hv._TracceInput = sRedordings.NuovaRegistrazione(ref tNS, ref tEO, ref tV, 0);
            return hv;
        }

        /// <summary>
        /// Gives n samples uniform in [-1, 1); the seeded Random keeps each test reproducible.
        /// </summary>
        internal static double[] Rumore(Random r, int n)
        {
            double[] x = new double[n];
            for (int k = 0; k < n; k++) x[k] = 2 * r.NextDouble() - 1;
            return x;
        }

        /// <summary>White noise plus a second noise through a band-pass (peak gain 1) at fr with Q 4, times a.</summary>
        internal static double[] Risonanza(Random r, int n, double fr, double fs, double a)
        {
            double[] x = Rumore(r, n), y = Rumore(r, n), b = new double[n];
            // These are band-pass biquad coefficients: w is the centre frequency in radians per
            // sample and al = sin(w)/(2Q) with Q = 4. For fr = 2 Hz at fs = 100, w ≈ 0.126 and al
            // ≈ 0.0157.
            double w = 2 * Math.PI * fr / fs, al = Math.Sin(w) / 8, a0 = 1 + al;
            // The loop starts at 2 so the two previous outputs exist; b[0] and b[1] stay 0 as the
            // filter's initial state.
            for (int k = 2; k < n; k++)
                b[k] = (al * (x[k] - x[k - 2]) + 2 * Math.Cos(w) * b[k - 1] - (1 - al) * b[k - 2]) / a0;
            // The resonant component is added to a fresh, independent noise y, so a sets how far
            // the band stands above the flat floor.
            for (int k = 0; k < n; k++) y[k] += a * b[k];
            return y;
        }

        [Fact]
        public void HVPeaksAtTheResonanceOfTheHorizontals()
        {
            double fs = 100;
            int n = 30000;
            Random r = new Random(7);
            // Both horizontals carry a 2 Hz resonance with gain 8 while the vertical is plain
            // noise, so H/V must peak near 2 Hz; 30000 samples at 100 Hz are 300 s.
            cHV hv = Registrazione(fs, Risonanza(r, n, 2, fs, 8), Risonanza(r, n, 2, fs, 8), Rumore(r, n));
            // Uses 20 s windows with no overlap, from 0 to 300 s.
            Assert.True(hv.GeneraFinestre(20, 0, true, 0, 300));
            // The arguments are f_max, f_min and f_delta, so the grid is 0.5 + 0.15·j Hz and f0
            // can land on 1.85, 2.0 or 2.15 Hz, all inside the range checked below.
            Assert.True(hv.AnalisiSpettrale(15, 0.5, 0.15, 0.1));
            Assert.True(hv.HV());
            Assert.InRange(hv.f0, 1.85, 2.2);
            Assert.True(hv.MaxHV > 4);

            // Konno-Ohmachi from 0.05 Hz: the band of the first point starts at 0 Hz.
            hv.StatoOggetto.f_min = 0.05;
            cPulizia.ImpostaLisciamento(eTipoLisciamento.Konno_Ohmachi);
            try
            {
                Assert.True(hv.AnalisiSpettrale(15, 0.05, 0.15, 0.1));
            }
            finally
            {
                // The smoothing type is static, so it is put back even when the assertion throws;
                // otherwise it would carry into later tests.
                cPulizia.ImpostaLisciamento(eTipoLisciamento.Triangolare);
            }
            Assert.True(hv.HV());
            // A band starting at 0 Hz must not turn into NaN values anywhere in the curve.
            Assert.DoesNotContain(hv._HVA, double.IsNaN);
            Assert.InRange(hv.f0, 1.85, 2.2);
        }

        [Fact]
        public void WindowsStartAtTheGivenTime()
        {
            double[] rampa = new double[30000];
            for (int k = 0; k < rampa.Length; k++) rampa[k] = k;
            cHV hv = Registrazione(100, rampa, rampa, rampa);
            Assert.True(hv.GeneraFinestre(20, 0, true, 100, 300));
            // The ramp's value equals its sample index, so a start at 100 s at 100 Hz must give
            // 10000 as the first vertical sample.
            Assert.Equal(100, hv._Windows[0].TempoIniziale);
            Assert.Equal(10000, hv._Windows[0][eDirezioniTracce.V][0]);
        }

        [Fact]
        public void OverlappingWindowsStayInsideTheRecording()
        {
            double[] x = new double[1050];
            cHV hv = Registrazione(100, x, x, x);
            // 1050 samples at 100 Hz are 10.5 s. Windows of 2 s at 50% overlap start every second
            // at 0, 1, … 8 s, and one starting at 9 s would end past 10.5 s, which gives 9
            // windows.
            Assert.True(hv.GeneraFinestre(2, 0.5, true, 0, 10.5));
            Assert.Equal(9, hv._Windows.Length);
        }

        [Fact]
        public void SesameChecksScanTheBandAroundF0()
        {
            cHV hv = new cHV();
            hv.f0 = 1;
            hv.MaxHV = 4;
            // Grid 0.5 + 0.15·j: index 2 is 0.8 Hz (in f0/4..f0 and f0/2..2f0), 5 is 1.25 Hz (in f0..4f0).
            hv._HVA = Curva(2, 4, 1);
            // The value 1 at 0.8 Hz is below half of MaxHV, which the criterion looks for below
            // f0.
            Assert.True(hv.VerCrit1());
            hv._HVA = Curva(5, 4, 1);
            // The same dip moved to 1.25 Hz satisfies the criterion on the side above f0.
            Assert.True(hv.VerCrit2());
            hv._StdDev = Curva(2, 0.1, 3);
            // A single deviation of 3 at 0.8 Hz, inside f0/2..2f0, is enough to fail the check.
            Assert.False(hv.VerSigma());
        }

        /// <summary>
        /// Returns a 96-point curve held at a constant value, except for the one sample at index j.
        /// </summary>
        static double[] Curva(int j, double valore, double valoreInJ)
        {
            double[] c = new double[96];
            for (int k = 0; k < c.Length; k++) c[k] = valore;
            c[j] = valoreInJ;
            return c;
        }

        [Fact]
        public void VerNcCountsWindows()
        {
            double[] x = new double[20000];
            cHV hv = Registrazione(100, x, x, x);
            Assert.True(hv.GeneraFinestre(20, 0, true, 0, 200));
            hv.f0 = 0.5;
            // 20 s × 9 windows × 0.5 Hz = 90 cycles, below SESAME's 200.
            Assert.False(hv.VerNc());
        }

        [Fact]
        public void ToDoubleReadsDotDecimalsUnderItalianCulture()
        {
            // Under it-IT the dot is a group separator, so culture-dependent parsing would read
            // 15; the helper must give 1.5.
            Assert.Equal(1.5, Ottility.ToDouble("1.5"));
        }

        [Fact]
        public void VseqDownToTheBedrockOrTo30m()
        {
            cStratigrafia s = new cStratigrafia();
            s.AggiungiStrato(); s.AggiungiStrato(); s.AggiungiStrato();
            s.Strati[0].H = 10; s.Strati[0].Vs = 200;
            s.Strati[1].H = 10; s.Strati[1].Vs = 400;
            s.Strati[2].Vs = 900;
            // 900 m/s counts as bedrock, so the average stops at its top, 20 m deep: 20 / (0.05 +
            // 0.025) ≈ 266.67 m/s.
            Assert.Equal(20 / (10 / 200.0 + 10 / 400.0), s.Vseq, 6);
            s.Strati[2].Vs = 500;
            // At 500 m/s the third layer is not bedrock, so the average runs to 30 m and takes the
            // first 10 m of that layer: 30 / 0.095 ≈ 315.79 m/s.
            Assert.Equal(30 / (10 / 200.0 + 10 / 400.0 + 10 / 500.0), s.Vseq, 6);
        }

        [Fact]
        public void UndoRestoresTheLayerAndRedoReappliesTheChange()
        {
            // The undo stack is static; clearing it keeps changes recorded by other tests out of
            // this one.
            cUndoRedo.AzzeraModifiche();
            cLayer s = new cLayer { Vs = 200 };
            // A clone of the layer is recorded before the edit and the edit is made afterwards;
            // Undo then writes the old values back into the same object s.
            cUndoRedo.AggiungiModifica(s, s.Clona());
            s.Vs = 300;

            cUndoRedo.Undo();
            Assert.Equal(200, s.Vs);
            cUndoRedo.Redo();
            Assert.Equal(300, s.Vs);
        }

        [Fact]
        public void StratigrafiaXmlRoundTrip()
        {
            cStratigrafia s = new cStratigrafia();
            s.AggiungiStrato();
            s.AggiungiStrato();
            s.Strati[0].H = 12.5; s.Strati[0].Vs = 210; s.Strati[0].v = 0.35; s.Strati[0].Rho = 1.9;
            s.Strati[1].H = 20; s.Strati[1].Vs = 850; s.Strati[1].v = 0.3; s.Strati[1].Rho = 2.2;
            XmlDocument d = new XmlDocument();
            XmlNode strati = d.AppendChild(d.CreateElement("SoilSampling")).AppendChild(d.CreateElement("Layers"));
            // The layers are written under a Layers element inside a SoilSampling root, and are
            // read back from that same element.
            Assert.True(s.ScriviXML(strati));

            cStratigrafia letta = new cStratigrafia();
            Assert.True(letta.LeggiDaXML(d.DocumentElement["Layers"]));
            Assert.Equal(2, letta.Strati.Length);
            for (int i = 0; i < 2; i++)
            {
                Assert.Equal(s.Strati[i].H, letta.Strati[i].H, 9);
                Assert.Equal(s.Strati[i].Vs, letta.Strati[i].Vs, 9);
                Assert.Equal(s.Strati[i].v, letta.Strati[i].v, 9);
                Assert.Equal(s.Strati[i].Rho, letta.Strati[i].Rho, 9);
            }
        }
    }
}
