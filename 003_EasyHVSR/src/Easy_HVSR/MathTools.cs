using System; using System.Collections.Generic; using System.Drawing; using System.Linq; using System.Windows.Forms;
#region  GRAPH LIST COLOR  
namespace Easy_HVSR
{
    // Colour set of 3D.
    public enum ColorSetEnum
    {
        /// <summary>
        /// Rainbow starts at 1, so zero is not a named member.
        /// </summary>
        Rainbow = 1, RevRainbow, Heat, RevHeat, GrayScale, RevGrayScale, Spectrum, RevSpectrum, Terrain, RevTerrain
    }
    // Symbols of 3D.
    public enum SymbolShapeEnum
    {
        /// <summary>
        /// None means series points are drawn without a symbol.
        /// </summary>
        None,
        Dot,
        Box,
        Triangle,
        Diamond
    }
    // Compass component 3D.
    public enum CompassEnum
    {
        North,
        South,
        East,
        West
    }
    // Annotation Method of 3D
    public enum AnnotationMethodEnum
    {
        /// <summary>
        /// None leaves axis annotation off.
        /// </summary>
        None,
        ValueLabels,
        Numeric
    }
    public enum AxisTypeEnum
    {
        AxisX,
        AxisY,
        AxisZ
    }
    // Display of Series
    public enum SeriesDisplayEnum
    {
        Show,
        Hide
    }
    /// <summary>
	/// 2D mouse tool tips.
	/// </summary>
	public delegate void ShowTooltipEventHandler2D(object sender, ShowTooltipEventArgs2D e);
}
#endregion GRAPH LIST COLOR 
namespace SimplessoNameSpace
{
	///<summary>Simplessa delegate funzione</summary>
	public delegate Double Funzione(Double[] vet);
}
