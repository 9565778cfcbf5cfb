using System;

namespace Dormeto.Geophysics
{
    /// <summary>
    /// A SeismicModel contains layer thicknesses, velocities and densities of a velocity model.
    /// </summary>
    public sealed class SeismicModel
    {
        private readonly int _layerCount;

        private readonly double[] _h;
        private readonly double[] _slowP;
        private readonly double[] _slowS;
        private readonly double[] _rho;
        private readonly double[] _mu;

        // 最大可容忍的Rayleigh slowness（1.05 * 均值半空间的Rayleigh slowness），用于速度反演约束  
        /// <summary>
        /// Maximum tolerable Rayleigh slowness (1.05 * average half-space Rayleigh slowness) for velocity inversion constraint
        /// </summary>
        private double _maxRayleighSlowness;

        /// <summary>
        /// 最小S波慢度，对应最大S波速度
        /// </summary>
        private double _slowSMin;

        /// <summary>
        /// 最大S波慢度，对应最小S波速度
        /// </summary>
        private double _slowSMax;

        /// <summary>
        /// Layer count
        /// </summary>
        /// <param name="layerCount">地层数</param>
        public SeismicModel(int layerCount)
        {
            if (layerCount < 1)
                throw new ArgumentOutOfRangeException("Model must contain at least one layer.");

            _layerCount = layerCount;
            _h = new double[layerCount];
            _slowP = new double[layerCount];
            _slowS = new double[layerCount];
            _rho = new double[layerCount];
            _mu = new double[layerCount];
        }

        /// <summary>
        /// 地层数
        /// </summary>
        public int LayerCount => _layerCount;

        /// <summary>
        /// 厚度
        /// </summary>
        public double GetThickness(int i) => _h[i];

        /// <summary>
        /// 纵波慢度
        /// </summary>
        public double SlowP(int i) => _slowP[i];

        /// <summary>
        /// 横波慢度
        /// </summary>
        public double SlowS(int i) => _slowS[i];

        /// <summary>
        /// 密度
        /// </summary>
        public double Rho(int i) => _rho[i];
        public double Mu(int i) => _mu[i];

        /// <summary>
        /// 最大Rayleigh波慢度（1.05 * 均值半空间的Rayleigh波慢度），用于反演过程中的约束
        /// </summary>
        public double MaxSlowR => _maxRayleighSlowness;
        public double MinSlowS => _slowSMin;
        public double MaxSlowS => _slowSMax;

        /// <summary>
        /// 设置第 i 层的厚度、vp、vs 和密度
        /// </summary>
        public void SetLayer(int i, double thicknessMeters, double vp, double vs, double rho)
        {
            _h[i] = thicknessMeters;
            // Velocities are stored as reciprocals, so a zero vp or vs gives an infinite slowness.
            _slowP[i] = 1.0 / vp;
            _slowS[i] = 1.0 / vs;
            _rho[i] = rho;
        }

        /// <summary>
        /// 设置第 i 层的厚度
        /// </summary>
        public void SetH(int i, double v) => _h[i] = v;

        /// <summary>
        /// 设置第 i 层的纵波慢度
        /// </summary>
        public void SetSlowP(int i, double v) => _slowP[i] = v;

        /// <summary>
        /// 设置第 i 层的横波慢度
        /// </summary>
        public void SetSlowS(int i, double v) => _slowS[i] = v;

        /// <summary>
        /// 设置第 i 层的密度
        /// </summary>
        public void SetRho(int i, double v) => _rho[i] = v;

        /// <summary>
        /// 计算所有层的剪切模量并更新全局慢度统计量
        /// </summary>
        public void InitCalculation()
        {
            int maxSlowPIdx;

            for (int i = 0; i < _layerCount; i++)
            {
                // mu = rho * vS^2. For example, rho = 2000 and slowS = 0.005 (vS = 200) give 2000
                // / 2.5e-5 = 8e7. A layer with zero S slowness keeps its previous mu.
                if (_slowS[i] != 0.0)
                    _mu[i] = _rho[i] / (_slowS[i] * _slowS[i]);
            }
            // Must run after all layers are set. MinSlowS, MaxSlowS and MaxSlowR stay stale until
            // the next call.
            SlowMinMax(out maxSlowPIdx);
            // Uses the slowest S layer as the half-space, so the bound is 5% above the largest
            // Rayleigh slowness that any single layer could produce.
            _maxRayleighSlowness = 1.05 * HalfSpaceRayleighSlowness(maxSlowPIdx);
        }

        /// <summary>
        /// 检查是否存在速度反演（慢度逆转）
        /// </summary>
        /// <returns>若存在反演，返回反演层的索引（从 1 开始）；否则返回 -1</returns>
        public int CheckVelocityInversion()
        {
            for (int i = 1; i < _layerCount; i++)
            {
                // A layer counts when either its P or its S slowness rises over the layer above.
                // The returned value is the array index of the deeper layer, so it is never 0.
                if (_slowP[i] > _slowP[i - 1] || _slowS[i] > _slowS[i - 1])
                    return i;
            }
            // Also returned for a single-layer model.
            return -1;
        }

        /// <summary>
        /// 查找最小/最大横波慢度及对应层索引
        /// </summary>
        private void SlowMinMax(out int iSlowSMax)
        {
            // The sentinels make the first layer set both bounds. On ties, the earliest layer
            // keeps the max index.
            _slowSMin = 1e99;
            _slowSMax = -1e99;
            iSlowSMax = 0;

            for (int i = 0; i < _layerCount; i++)
            {
                if (_slowS[i] > _slowSMax)
                {
                    _slowSMax = _slowS[i];
                    iSlowSMax = i;
                }
                if (_slowS[i] < _slowSMin)
                    _slowSMin = _slowS[i];
            }
        }

        /// <summary>
        /// 计算半无限均匀介质的 Rayleigh 波慢度
        /// </summary>
        private double HalfSpaceRayleighSlowness(int iLayer)
        {
            double v, sh, f, fs, qh;

            // Newton iteration on the Rayleigh cubic in q = (vR/vS)^2. sh is vS/vP, so f = -16(1 -
            // sh^2) and 8 - f = 24 - 16 sh^2.
            sh = _slowP[iLayer] / _slowS[iLayer];
            f = 16.0 * sh * sh - 16.0;
            // The start value is 0.95 squared, close to the root that lies between 0 and 1.
            qh = 0.9025;

            do
            {
                // Derivative of the cubic with respect to q, used as the Newton step denominator.
                fs = 3.0 * qh * qh - 16.0 * qh + 8.0 - f;
                v = qh * qh * qh - 8.0 * qh * qh + (8.0 - f) * qh + f;
                qh -= v / fs;
            }
            while (Math.Abs(v) > 1e-10);

            // Converts q back to a slowness. Since vR < vS, q < 1 and the Rayleigh slowness
            // exceeds the S slowness.
            return _slowS[iLayer] / Math.Sqrt(qh);
        }
    }

    internal struct Value
    {
        /// <summary>
        /// 值
        /// </summary>
        public double Val;

        /// <summary>
        /// 反演是否成功
        /// </summary>
        public bool Valid;

        public void SetValue(double v) => Val = v;

        public void SetValid(bool b) => Valid = b;

        public static implicit operator Value(double v)
        {
            Value result = default(Value);
            result.Val = v;
            // A plain double converts to a value marked valid. Use SetValid(false) to flag a
            // failed inversion.
            result.Valid = true;
            return result;
        }
    }
}
