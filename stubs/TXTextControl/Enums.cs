// Stand-in for TX Text Control (see TXTextControl.csproj): the enumerations the program uses.
namespace TXTextControl
{
    /// <summary>Tab stop kinds. Both spellings found in the program name the same kinds.</summary>
    public enum TabType
    {
        Left = 1,
        LeftTab = 1,
        Right = 2,
        Center = 3,
        CenterTab = 3,
        DecimalTab = 4,
    }

    public enum FontUnderlineStyle
    {
        None = 0,
        Single = 1,
    }

    public enum HorizontalAlignment
    {
        Left = 0,
        Center = 1,
        Right = 2,
        Justify = 3,
    }

    public enum VerticalAlignment
    {
        Top = 0,
        Center = 1,
    }

    /// <summary>Formats for Load. The stand-in reads a Word file saved as RTF, or plain text.</summary>
    public enum StreamType
    {
        MSWord = 1,
    }

    public enum ImageInsertionMode
    {
        MatchPrintingCapabilities = 1,
    }
}
