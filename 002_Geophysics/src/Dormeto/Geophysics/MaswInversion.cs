using System.Collections.Generic;

namespace Dormeto.Geophysics;

/// <summary>
/// MASW inverse problem solver: Nelder-Mead simplex minimisation of the
/// weighted phase-velocity residual.
/// </summary>
/// <remarks>
/// <para>
/// Typical use:
/// </para>
/// <code>
/// var inversion = new MaswInversion(layers, omega, observedVelocity, nModes: 3);
/// var result = inversion.Run(options);
/// Console.WriteLine($"Best misfit: {result.Misfit}");
/// </code>
/// </remarks>
public sealed class MaswInversion {

    // Simplex algorithm constants (Nelder-Mead reference values).
    private const double ALFA = 1.0;  // reflection
    private const double BETA = 0.5;  // contraction
    private const double GAMMA = 2.0; // expansion
    private const double DELTA = 0.5; // shrink

    private readonly int _nLayers;
    private readonly double[] _vsInit;
    private readonly double[] _thickInit;
    private readonly double[] _rho;
    private readonly double[] _poisson;
    private readonly bool[] _vsLocked;
    private readonly bool[] _thickLocked;

    private readonly double[] _omega;
    private readonly double[] _yDati;
    private readonly int _nModes;
    private readonly int _nSamples;

    // Parameter space (free parameters only).
    private readonly int _nPar;
    private readonly double[] _vInit;
    private readonly double[] _vMin;
    private readonly double[] _vMax;
    private readonly bool[] _vsIncreasing;

    // Working state.
    private double[,] _verMat = new double[0, 0];
    private double[] _verVal = System.Array.Empty<double>();
    private double[] _centre = System.Array.Empty<double>();
    private double[] _x = System.Array.Empty<double>();
    private long _nVert;
    private System.Random _rng = new();

    /// <param name="layers">
    /// Layered model. The last layer is treated as a half-space
    /// (no thickness variable in the inversion).
    /// </param>
    /// <param name="omega">
    /// Angular frequencies (rad/s) of the observed dispersion data.
    /// </param>
    /// <param name="observedVelocity">
    /// Row-major <c>nModes × nSamples</c> array of observed phase
    /// velocities (m/s). Missing values must be encoded as <c>-1</c>.
    /// </param>
    /// <param name="nModes">Number of dispersion modes.</param>
    public MaswInversion(IReadOnlyList<InversionLayer> layers, double[] omega, double[] observedVelocity, int nModes) {
        _nLayers = layers.Count;
        _omega = omega;
        _nSamples = omega.Length;
        _nModes = nModes;
        _yDati = observedVelocity;

        if (observedVelocity.Length != nModes * _nSamples) {
            throw new System.ArgumentException("observedVelocity length must be nModes × nSamples.", nameof(observedVelocity));
        }

        _vsInit = new double[_nLayers];
        _thickInit = new double[_nLayers];
        _rho = new double[_nLayers];
        _poisson = new double[_nLayers];
        _vsLocked = new bool[_nLayers];
        _thickLocked = new bool[_nLayers];
        for (int i = 0; i < _nLayers; i++) {
            var l = layers[i];
            _vsInit[i] = l.Vs;
            _thickInit[i] = l.Thickness;
            _rho[i] = l.Rho;
            _poisson[i] = l.Poisson;
            _vsLocked[i] = l.VsLocked;
            // The last layer is a half-space, so its thickness is always locked and never becomes
            // a free parameter.
            _thickLocked[i] = l.ThicknessLocked || i == _nLayers - 1;
        }

        // Build the free-parameter vectors (Vs + Thickness,
        // skipping locked values).
        var v = new List<double>();
        var mn = new List<double>();
        var mx = new List<double>();
        var inc = new List<bool>();
        for (int i = 0; i < _nLayers; i++) {
            if (!_vsLocked[i]) {
                v.Add(layers[i].Vs);
                mn.Add(layers[i].VsMin);
                mx.Add(layers[i].VsMax);
                inc.Add(layers[i].VsIncreasing);
            }
        }
        for (int i = 0; i < _nLayers - 1; i++) {
            // Last layer is always a half-space.
            if (!_thickLocked[i]) {
                double tmin = layers[i].ThicknessMin;
                // A 1 m floor keeps every free thickness strictly positive whatever minimum the
                // caller gives.
                if (tmin < 1.0) tmin = 1.0; // avoid zero thickness
                v.Add(layers[i].Thickness);
                mn.Add(tmin);
                mx.Add(layers[i].ThicknessMax);
                inc.Add(false);
            }
        }

        // Free parameters are stored 0-based here, while simplex vertices store them 1-based.
        // Every _vMin, _vMax and _vsIncreasing lookup therefore uses index − 1.
        _nPar = v.Count;
        _vInit = v.ToArray();
        _vMin = mn.ToArray();
        _vMax = mx.ToArray();
        _vsIncreasing = inc.ToArray();
    }

    /// <summary>Number of free parameters being inverted.</summary>
    public int FreeParameterCount => _nPar;

    // -----------------------------------------------------------------
    //   PUBLIC ENTRY POINT
    // -----------------------------------------------------------------

    /// <summary>
    /// Runs the Nelder-Mead minimisation. If there is no free parameter
    /// (<c>nPar == 0</c>), evaluates the objective on the initial model.
    /// </summary>
    public InversionResult Run(InversionOptions? options = null) {
        options ??= new InversionOptions();
        // A fixed seed makes the random vertices, and so the whole run, reproducible.
        _rng = options.Seed.HasValue
            ? new System.Random(options.Seed.Value)
            : new System.Random();

        // With no free parameter there is no simplex to build; the fixed model is scored once.
        if (_nPar == 0) {
            var x0 = BuildXFromInitial();
            var fx0 = Core(x0);
            return BuildResult(x0, fx0, cycles: 0);
        }

        // Shared buffer Vercalc fills before calling Core; slot 0 stays unused.
        _x = new double[_nPar + 1];

        Simples(out var iBestV, out var iWorstV, out var valBV, out var valWV, out var valDf,
                randomPerturbation: true, _vInit);

        var solution = ExtractVertex(iBestV);
        double minQuality = valBV;
        long iterations = 0L;
        long nCC = 0L;
        double[] bestP = new double[_nPar + 1];

        do {
            Simplex(
                ref iBestV, ref iWorstV,
                ref valBV, ref valWV, ref valDf,
                ref iterations, ref nCC,
                bestP);

            // The simplex's best value can rise after a restart, so the best value seen is kept
            // separately.
            if (valBV < minQuality) {
                minQuality = valBV;
                solution = (double[])bestP.Clone();
            }

            // The simplex has collapsed — restart it around the current
            // best vertex.
            if (valDf < options.MinDeltaMisfit) {
                var perturbed = new double[_nPar];
                for (int i = 0; i < _nPar; i++) {
                    // bestP is 1-based while Simples expects a 0-based parameter array.
                    perturbed[i] = bestP[i + 1];
                }
                Simples(out iBestV, out iWorstV, out valBV, out valWV, out valDf,
                        randomPerturbation: true, perturbed);
                if (valBV < minQuality) {
                    minQuality = valBV;
                    solution = ExtractVertex(iBestV);
                }
            }

            options.Progress?.Invoke((int)iterations, options.MaxCycles, minQuality);
        }
        while (iterations < options.MaxCycles);

        // Iterations counts Simplex calls, so it ends equal to MaxCycles when MaxCycles is at
        // least 1.
        return BuildResult(solution, minQuality, (int)iterations);
    }

    // -----------------------------------------------------------------
    //   FORWARD MODEL + OBJECTIVE FUNCTION
    // -----------------------------------------------------------------

    /// <summary>
    /// Computes the weighted residual between observed and theoretical
    /// phase velocities for a candidate parameter vector. Returns
    /// <c>1000</c> when a Vs is not positive, the forward computation
    /// fails or no observation can be compared.
    /// </summary>
    private double Core(double[] x) {
        // 1. Rebuild Vs / thickness for every layer (locked layers keep
        //    their init values; free ones consume from x).
        var vs = new double[_nLayers];
        var h = new double[_nLayers];
        var vp = new double[_nLayers];
        int p = 1;
        // All free Vs values come first, then all free thicknesses. This order must match the
        // constructor and BuildResult, or values land in the wrong layers.
        for (int j = 0; j < _nLayers; j++) {
            vs[j] = _vsLocked[j] ? _vsInit[j] : x[p++];
        }
        for (int j = 0; j < _nLayers; j++) {
            h[j] = _thickLocked[j] ? _thickInit[j] : x[p++];
        }

        // 2. Compute Vp from Vs and Poisson, with a strict validity check.
        for (int j = 0; j < _nLayers; j++) {
            if (vs[j] <= 0.0) return 1000.0;
            // Vs/Vp ratio from Poisson's ratio. For example, Poisson 0.25 gives k = sqrt(0.5 /
            // 1.5) ≈ 0.577, so Vp ≈ 1.732 × Vs.
            var k = System.Math.Sqrt((1.0 - 2.0 * _poisson[j]) / (2.0 * (1.0 - _poisson[j])));
            vp[j] = vs[j] / k;
        }

        // 3. Forward problem: dispersion curve.
        double[] v;
        try {
            v = MaswEngine.RayleighSlowness(_nLayers, h, vp, vs, _rho,
                                            _omega, _nModes, groupSlowness: false);
        }
        catch {
            return 1000.0;
        }

        // 4. Objective: RMS relative misfit, weighted by the number of
        //    valid (non-sentinel) observations.
        int nCount = 0;
        // Counts every observation not marked -1, including those the forward model returns no
        // value for.
        foreach (var t in _yDati) if (t != -1.0) nCount++;

        int n = 0;
        double terr = 0.0;
        for (int i = 0; i < v.Length; i++) {
            if (v[i] > 0.0 && _yDati[i] != -1.0) {
                n++;
                // The engine returns slowness; its reciprocal is the theoretical phase velocity
                // compared with the data.
                double c = 1.0 / v[i];
                // Relative squared error, so high-velocity modes do not outweigh low-velocity
                // ones.
                terr += (_yDati[i] - c) * (_yDati[i] - c) / (_yDati[i] * _yDati[i]);
            }
        }

        // With nothing to compare, return the same 1000 penalty used for invalid models.
        if (n == 0) return 1000.0;

        terr = System.Math.Sqrt(terr / n);
        // Each valid observation the model cannot reproduce raises the multiplier. For example, 10
        // valid points with only 8 compared gives a factor of 1 + 10 − 8 = 3.
        return (1 + nCount - n) * terr;
    }

    // -----------------------------------------------------------------
    //   INITIAL POINT
    // -----------------------------------------------------------------

    private double[] BuildXFromInitial() {
        var x = new double[_nPar + 1];
        for (int i = 0; i < _nPar; i++) {
            x[i + 1] = _vInit[i];
        }
        return x;
    }

    // -----------------------------------------------------------------
    //   FINAL RESULT ASSEMBLY
    // -----------------------------------------------------------------

    private InversionResult BuildResult(double[] x, double misfit, int cycles) {
        var vs = new double[_nLayers];
        var h = new double[_nLayers];
        var vp = new double[_nLayers];

        int p = 1;
        for (int i = 0; i < _nLayers; i++) {
            vs[i] = _vsLocked[i] ? _vsInit[i] : x[p++];
        }
        for (int i = 0; i < _nLayers; i++) {
            h[i] = _thickLocked[i] ? _thickInit[i] : x[p++];
        }

        for (int i = 0; i < _nLayers; i++) {
            var k = System.Math.Sqrt((1.0 - 2.0 * _poisson[i]) / (2.0 * (1.0 - _poisson[i])));
            vp[i] = vs[i] / k;
        }

        return new InversionResult {
            Vs = vs,
            Thickness = h,
            Vp = vp,
            Misfit = misfit,
            Cycles = cycles
        };
    }

    // -----------------------------------------------------------------
    //   SIMPLEX NELDER-MEAD
    // -----------------------------------------------------------------

    /// <summary>
    /// Evaluates the objective on vertex <paramref name="iCalcV"/> of the
    /// simplex.
    /// </summary>
    private double Vercalc(long iCalcV) {
        // Copies vertex row iCalcV into the 1-based buffer Core reads.
        for (int i = 1; i <= _nPar; i++) {
            _x[i] = _verMat[iCalcV, i];
        }
        return Core(_x);
    }

    /// <summary>
    /// Uniform random in <c>[_vMin[ip-1], _vMax[ip-1]]</c>. If
    /// <paramref name="valueMin"/> is non-zero it replaces the lower bound
    /// (used to keep increasing parameters monotonic).
    /// </summary>
    private double RandU(int ip, double valueMin) {
        // Zero means "no override", so a previous vertex value of exactly 0 falls back to the
        // parameter's minimum.
        double mn = (valueMin != 0.0) ? valueMin : _vMin[ip - 1];
        double mx = _vMax[ip - 1];
        return mn + (mx - mn) * _rng.NextDouble();
    }

    /// <summary>Uniform random in <c>[valueMin, valueMax]</c>.</summary>
    private double RandU2(double valueMin, double valueMax)
        => valueMin + (valueMax - valueMin) * _rng.NextDouble();

    private double[] ExtractVertex(long iv) {
        var p = new double[_nPar + 1];
        for (int i = 1; i <= _nPar; i++) {
            p[i] = _verMat[iv, i];
        }
        return p;
    }

    private void Simples(out long iBestV, out long iWorstV,
                         out double valBV, out double valWV, out double valDf,
                         bool randomPerturbation, double[] parIn) {
        // Nelder-Mead needs nPar + 1 vertices. Rows 1.._nVert hold vertices, and row 0 holds the
        // trial point of each step.
        _nVert = _nPar + 1;
        _verVal = new double[_nVert + 1];
        _verMat = new double[_nVert + 1, _nPar + 1];
        _centre = new double[_nPar + 1];

        for (long i = 1; i <= _nVert; i++) {
            int j = 0;
            for (int k = 1; k <= _nPar; k++) {
                if (randomPerturbation) {
                    if (i == 1) {
                        // Vertex 1 is the initial (prior) solution.
                        _verMat[i, k] = parIn[j];
                    }
                    else if (_vsIncreasing[k - 1]) {
                        // Each new vertex only moves UP from the previous one,
                        // so Vs remains monotonically increasing.
                        _verMat[i, k] = RandU(k, _verMat[i - 1, k]);
                    }
                    else {
                        _verMat[i, k] = RandU(k, 0.0);
                    }
                    // j tracks the 0-based position in parIn that matches the 1-based column k.
                    j++;
                }
                else {
                    _verMat[i, k] = RandU(k, 0.0);
                }
            }
            _verVal[i] = Vercalc(i);
        }

        // Ties keep the lowest-numbered vertex as both best and worst.
        valBV = _verVal[1];
        iBestV = 1;
        iWorstV = 1;
        valWV = _verVal[1];

        for (long i = 2; i <= _nVert; i++) {
            if (valBV > _verVal[i]) {
                valBV = _verVal[i];
                iBestV = i;
            }
            if (valWV < _verVal[i]) {
                valWV = _verVal[i];
                iWorstV = i;
            }
        }

        // This spread is what Run compares against MinDeltaMisfit to decide on a restart.
        valDf = valWV - valBV;
    }

    /// <summary>
    /// One iteration of the Nelder-Mead simplex (reflect / expand /
    /// contract / shrink).
    /// </summary>
    private void Simplex(ref long iBestV, ref long iWorstV,
                         ref double valBV, ref double valWV, ref double valDf,
                         ref long nCiclo, ref long nCC,
                         double[] bestP) {
        // One call is one cycle, whatever mix of reflect, expand, contract or shrink it uses.
        nCiclo++;

        // ---- Compute centroid of all vertices except the worst.
        for (int i = 1; i <= _nPar; i++) {
            double s = 0.0;
            for (long j = 1; j <= _nVert; j++) {
                if (j != iWorstV) {
                    s += _verMat[j, i];
                }
            }
            // All but the worst vertex are averaged, which is _nVert − 1 = nPar points.
            _centre[i] = s / (_nVert - 1);
        }

        // ---- REFLECTION: reflection of worst across centroid.
        for (int i = 1; i <= _nPar; i++) {
            // With ALFA = 1 this is 2 × centre − worst, the mirror image of the worst vertex
            // through the centroid.
            double c = (1.0 + ALFA) * _centre[i] - ALFA * _verMat[iWorstV, i];
            // Every trial point is clamped into the per-parameter bounds before it is evaluated.
            if (c < _vMin[i - 1]) c = _vMin[i - 1];
            if (c > _vMax[i - 1]) c = _vMax[i - 1];
            if (_vsIncreasing[i - 1] && c < _verMat[0, i - 1]) {
                c = RandU2(_verMat[0, i - 1], _verMat[0, i]);
            }
            // Row 0 holds the trial point, so no vertex is overwritten until it is accepted.
            _verMat[0, i] = c;
        }
        _verVal[0] = Vercalc(0);

        if (_verVal[0] < _verVal[iWorstV]) {
            // nCC counts consecutive shrinks; any accepted reflection or contraction resets it.
            nCC = 0;

            if (_verVal[0] < _verVal[iBestV]) {
                // Reflected better than the best — try EXPANSION. The
                // reflected point first takes the place of the worst.
                for (int i = 1; i <= _nPar; i++) {
                    // The reflected point is committed first, so if the expansion fails, the worst
                    // is still replaced by the reflection.
                    _verMat[iWorstV, i] = _verMat[0, i];
                    // With GAMMA = 2 the point lies twice as far from the centroid as the
                    // reflected point.
                    double c = GAMMA * _verMat[iWorstV, i] + (1.0 - GAMMA) * _centre[i];
                    if (c < _vMin[i - 1]) c = _vMin[i - 1];
                    if (c > _vMax[i - 1]) c = _vMax[i - 1];
                    if (_vsIncreasing[i - 1] && c < _verMat[0, i - 1]) {
                        c = RandU2(_verMat[0, i - 1], _verMat[0, i]);
                    }
                    _verMat[0, i] = c;
                }
                // The reflected point's value is kept with it before row 0 is reused for the
                // expansion.
                _verVal[iWorstV] = _verVal[0];

                _verVal[0] = Vercalc(0);

                // Keep the expanded point only if it beats the best.
                if (_verVal[0] < _verVal[iBestV]) {
                    for (int i = 1; i <= _nPar; i++) {
                        _verMat[iWorstV, i] = _verMat[0, i];
                    }
                    _verVal[iWorstV] = _verVal[0];
                }
            }
            else {
                // Reflected is better than the worst only: it replaces it.
                for (int i = 1; i <= _nPar; i++) {
                    _verMat[iWorstV, i] = _verMat[0, i];
                }
                _verVal[iWorstV] = _verVal[0];
            }
        }
        else {
            // Reflected is no better than the worst:
            // CONTRACTION between the worst and the centroid.
            for (int i = 1; i <= _nPar; i++) {
                // With BETA = 0.5 this is the midpoint between the worst vertex and the centroid.
                double c = BETA * _centre[i] + BETA * _verMat[iWorstV, i];
                if (c < _vMin[i - 1]) c = _vMin[i - 1];
                if (c > _vMax[i - 1]) c = _vMax[i - 1];
                if (_vsIncreasing[i - 1] && c < _verMat[0, i - 1]) {
                    c = RandU2(_verMat[0, i - 1], _verMat[0, i]);
                }
                _verMat[0, i] = c;
            }
            _verVal[0] = Vercalc(0);

            if (_verVal[0] < _verVal[iWorstV]) {
                // Contraction worked — the contracted point replaces the worst.
                nCC = 0;
                for (int i = 1; i <= _nPar; i++) {
                    _verMat[iWorstV, i] = _verMat[0, i];
                }
                _verVal[iWorstV] = _verVal[0];
            }
            else {
                // Contraction didn't help — shrink every vertex toward
                // the best vertex (classic NM).
                for (long i = 1; i <= _nVert; i++) {
                    if (i != iBestV) {
                        for (int j = 1; j <= _nPar; j++) {
                            // With DELTA = 0.5 each vertex moves halfway toward the best. Every
                            // moved vertex is re-evaluated, which costs nPar objective calls.
                            double c = DELTA * _verMat[iBestV, j] + DELTA * _verMat[i, j];
                            if (c < _vMin[j - 1]) c = _vMin[j - 1];
                            if (c > _vMax[j - 1]) c = _vMax[j - 1];
                            if (_vsIncreasing[j - 1] && c < _verMat[i, j - 1]) {
                                c = RandU2(_verMat[i, j - 1], _verMat[i, j]);
                            }
                            _verMat[i, j] = c;
                        }
                        _verVal[i] = Vercalc(i);
                    }
                }
                nCC++;
            }
        }

        // ---- Recompute best / worst indices and the quality spread.
        valBV = _verVal[1];
        valWV = _verVal[1];
        iBestV = 1;
        iWorstV = 1;

        for (long i = 2; i <= _nVert; i++) {
            if (_verVal[i] < valBV) {
                valBV = _verVal[i];
                iBestV = i;
            }
            if (_verVal[i] > valWV) {
                valWV = _verVal[i];
                iWorstV = i;
            }
        }

        valDf = valWV - valBV;

        // ---- Store current best for the caller (monitor / progress).
        {
            // The best vertex is copied into the caller's 1-based bestP; slot 0 is left untouched.
            int h = 0;
            for (int i = 1; i <= _nPar; i++) {
                h++;
                bestP[i] = _verMat[iBestV, h];
            }
        }
    }
}
