using System.Drawing;
using System.Windows.Forms;
using Dormeto.Translation;

namespace Easy_HVSR
{
    /// <summary>
    /// Fa indicare quale traccia del file SEG-2 è la Nord-Sud, la Est-Ovest e la Verticale.
    /// Le tracce si contano da 1 nella finestra; gli indici restituiti partono da 0.
    /// </summary>
    public class FormOrdinaTracceSEG2 : Form
    {
        private readonly NumericUpDown numericNS;
        private readonly NumericUpDown numericEO;
        private readonly NumericUpDown numericV;

        public FormOrdinaTracceSEG2()
        {
            ClassTranslate t = ClassTranslate.Translate();
            Text = t.Lr(5591, "Ordine delle tracce SEG-2");
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MinimizeBox = false;
            MaximizeBox = false;
            ShowInTaskbar = false;
            ClientSize = new Size(260, 150);

            numericNS = Riga(t.Lr(5192, "Nord-Sud"), 1, 12);
            numericEO = Riga(t.Lr(5193, "Est-Ovest"), 2, 42);
            numericV = Riga(t.Lr(1266, "Verticale"), 3, 72);
            Button ok = new Button { Text = t.Lr(1400, "OK"), DialogResult = DialogResult.OK, Location = new Point(173, 112), Size = new Size(75, 26) };
            Controls.Add(ok);
            AcceptButton = ok;
        }

        /// <summary>Indice della traccia Nord-Sud</summary>
        public int IndexNS
        {
            get { return (int)numericNS.Value - 1; }
        }

        /// <summary>Indice della traccia Est-Ovest</summary>
        public int IndexEO
        {
            get { return (int)numericEO.Value - 1; }
        }

        /// <summary>Indice della traccia Verticale</summary>
        public int IndexV
        {
            get { return (int)numericV.Value - 1; }
        }

        private NumericUpDown Riga(string direzione, int traccia, int y)
        {
            Controls.Add(new Label { Text = direzione + ":", Location = new Point(12, y + 2), Size = new Size(150, 20) });
            NumericUpDown n = new NumericUpDown { Minimum = 1, Maximum = 9999, Value = traccia, Location = new Point(168, y), Size = new Size(80, 22) };
            Controls.Add(n);
            return n;
        }
    }
}
