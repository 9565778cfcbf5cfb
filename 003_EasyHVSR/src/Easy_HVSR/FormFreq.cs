using System;
using System.Drawing;
using System.Windows.Forms;
using Dormeto.Translation;

namespace Easy_HVSR
{
    /// <summary>
    /// Chiede la frequenza di campionamento delle tracce, quando il file non la indica.
    /// </summary>
    public class FormFreq : Form
    {
        /// <summary>Frequenza di campionamento [Hz]</summary>
        public double freq = 100;

        private readonly NumericUpDown numericFreq;

        public FormFreq()
        {
            Text = Application.ProductName;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MinimizeBox = false;
            MaximizeBox = false;
            ShowInTaskbar = false;
            ClientSize = new Size(330, 100);

            Label etichetta = new Label { Text = ClassTranslate.Translate().Lr(5374, "Frequenza di campionamento [Hz]:"), Location = new Point(12, 16), Size = new Size(210, 20) };
            numericFreq = new NumericUpDown { Minimum = 1, Maximum = 100000, DecimalPlaces = 2, Value = (decimal)freq, Location = new Point(226, 14), Size = new Size(92, 22) };
            Button ok = new Button { Text = ClassTranslate.Translate().Lr(1400, "OK"), DialogResult = DialogResult.OK, Location = new Point(243, 62), Size = new Size(75, 26) };
            Controls.AddRange(new Control[] { etichetta, numericFreq, ok });
            AcceptButton = ok;
            // The value in the box is taken however the window is closed: the caller always
            // needs a frequency.
            FormClosed += (s, e) => freq = (double)numericFreq.Value;
        }
    }
}
