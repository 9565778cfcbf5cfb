using System.Drawing;
using System.Windows.Forms;

namespace ProgressForm
{
    /// <summary>
    /// Finestra di avanzamento di un'operazione lunga, fatta a passi.
    /// Si chiude da sola quando l'avanzamento arriva al massimo.
    /// </summary>
    public class cProgressForm : Form
    {
        private readonly Label etichetta;
        private readonly ProgressBar barra;

        /// <param name="testo">descrizione dell'operazione</param>
        /// <param name="minimo">valore iniziale</param>
        /// <param name="massimo">valore finale</param>
        /// <param name="passo">incremento di ogni passo</param>
        public cProgressForm(string testo, int minimo, int massimo, int passo)
        {
            Text = Application.ProductName;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            StartPosition = FormStartPosition.CenterScreen;
            ControlBox = false;
            ShowInTaskbar = false;
            TopMost = true;
            ClientSize = new Size(340, 70);

            etichetta = new Label { Text = testo, Location = new Point(12, 10), Size = new Size(316, 18) };
            barra = new ProgressBar { Minimum = minimo, Maximum = massimo, Step = passo, Value = minimo, Location = new Point(12, 34), Size = new Size(316, 22) };
            Controls.Add(etichetta);
            Controls.Add(barra);
        }

        /// <summary>
        /// Mostra la finestra senza fermare il chiamante.
        /// </summary>
        public void ShowForm()
        {
            Show();
            Refresh();
        }

        /// <summary>
        /// Avanza di un passo; all'ultimo passo chiude la finestra.
        /// </summary>
        public void PerformStep()
        {
            barra.PerformStep();
            if (barra.Value >= barra.Maximum)
            {
                Close();
            }
            else
            {
                barra.Refresh();
            }
        }
    }
}
