// Stand-in for the ComponentOne super tooltip (C1.Win.SuperTooltip), written from the program's
// calls: a WinForms tooltip with the font and reading order it is given.
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win.SuperTooltip
{
    public class C1SuperTooltip : ToolTip
    {
        public C1SuperTooltip() { }

        public C1SuperTooltip(IContainer container) : base(container) { }

        public Font Font { get; set; } = SystemFonts.DefaultFont;

        public RightToLeft RightToLeft { get; set; }
    }
}
