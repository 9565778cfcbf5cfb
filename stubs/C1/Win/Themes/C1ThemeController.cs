// Stand-in for the ComponentOne theme controller (C1.Win.Themes), written from the program's
// calls: it records the theme named for each control and leaves the controls' look as it is.
using System.Collections.Generic;
using System.ComponentModel;
using System.Windows.Forms;

namespace C1.Win.Themes
{
    public class C1ThemeController : Component, ISupportInitialize
    {
        private readonly Dictionary<Control, string> _themes = new Dictionary<Control, string>();

        /// <summary>Records the theme for the control; no theme files are shipped, so the look stays.</summary>
        public void SetTheme(Control control, string themeName)
        {
            _themes[control] = themeName;
        }

        public void BeginInit() { }

        public void EndInit() { }
    }
}
