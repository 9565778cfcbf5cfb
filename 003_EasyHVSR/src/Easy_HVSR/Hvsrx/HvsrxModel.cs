/*
 * Defines the plain data classes behind the project JSON, with no logic of their own. HvsrxFile is
 * the root: format label and version defaulted from HvsrxFormat, app version, UTC save time and
 * the HvsrxProject. The project groups general site data, analysis settings, the selection range,
 * the Hv section, stratigraphic models and dispersion data. Serialized with
 * HvsrxFormat.JsonOptions, property names become camelCase and null sections are left out of the
 * written file.
 */
using System;
using System.Collections.Generic;

namespace Easy_HVSR.Hvsrx
{
    public sealed class HvsrxFile
    {
        public string AppVersion { get; set; }
        public DateTime SavedUtc { get; set; }
        public HvsrxProject Project { get; set; }
        /// <summary>
        /// The initializers mean a newly created file always carries the current label and version;
        /// values read from JSON overwrite them.
        /// </summary>
        public string Format { get; set; } = HvsrxFormat.FormatLabel;
        public int FormatVersion { get; set; } = HvsrxFormat.CurrentVersion;
    }

    public sealed class HvsrxProject
    {
        public HvsrxGeneral General { get; set; }
        public HvsrxSettings Settings { get; set; }
        public HvsrxSelection Selection { get; set; }
        public HvsrxHv Hv { get; set; }
        public List<HvsrxStratigraphy> Models { get; set; }
        /// <summary>
        /// Activity flags and misfit texts are kept as separate lists next to Models, not as fields
        /// of each model.
        /// </summary>
        public List<bool> ModelsActive { get; set; }
        public List<string> ModelsMisfit { get; set; }
        public HvsrxDispersion Dispersion { get; set; }
    }

    public sealed class HvsrxDispersion
    {
        public bool Use { get; set; }
        public string FileName { get; set; }
        public double WeightHV { get; set; }
        public double WeightDispersion { get; set; }
        public double SpreadLength { get; set; }
        /// <summary>
        /// Null when there are no points, and then omitted from the written JSON.
        /// </summary>
        public List<HvsrxDispersionPoint> Points { get; set; }
    }

    public sealed class HvsrxDispersionPoint
    {
        public string Wave { get; set; }
        public int Mode { get; set; }
        public double Frequency { get; set; }
        public double Velocity { get; set; }
    }

    public sealed class HvsrxGeneral
    {
        public string Name { get; set; }
        public string Locality { get; set; }
        /// <summary>
        /// Coordinates and altitude are stored as strings, so no numeric parsing or unit is applied
        /// here.
        /// </summary>
        public string Latitude { get; set; }
        public string Longitude { get; set; }
        public string Altitude { get; set; }
        public string Client { get; set; }
        public string Site { get; set; }
        public string Zone { get; set; }
        public string Operator { get; set; }
        public string Responsible { get; set; }
        public DateTime Date { get; set; }
        /// <summary>
        /// Refers to an image by id instead of embedding the image in the JSON.
        /// </summary>
        public string ImageId { get; set; }
    }

    public sealed class HvsrxSettings
    {
        public string MeasurementUnit { get; set; }
        public bool ManualSearch { get; set; }
        public bool IncreasingVelocities { get; set; }
        public int MaxIterations { get; set; }
        public bool MultipleModels { get; set; }
        public int MaxUndo { get; set; }
        public bool ResidualWindows { get; set; }
        public bool ShowLegend { get; set; }
        public bool NormalizeEllipticity { get; set; }
        /// <summary>
        /// Each of the three recorded components keeps its own zoom state.
        /// </summary>
        public HvsrxZoom ZoomNorthSouth { get; set; }
        public HvsrxZoom ZoomEastWest { get; set; }
        public HvsrxZoom ZoomVertical { get; set; }
    }

    public sealed class HvsrxZoom
    {
        public double Max { get; set; }
        public double Min { get; set; }
        public double Level { get; set; }
        public double Amplification { get; set; }
    }

    public sealed class HvsrxSelection
    {
        public double Start { get; set; }
        public double End { get; set; }
    }
}
