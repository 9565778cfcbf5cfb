using System.Windows.Forms;
using C1.Win.InputPanel;

namespace Easy_HVSR
{
    /// <summary>
    /// Riquadro di colore dentro un input panel (finestra opzioni): il colore è il BackColor,
    /// il Text è la chiave della riga e non si vede.
    /// </summary>
    public class PanelControlHost : InputControlHost
    {
        public PanelControlHost() : base(new Panel { BorderStyle = BorderStyle.FixedSingle })
        {
        }
    }
}
