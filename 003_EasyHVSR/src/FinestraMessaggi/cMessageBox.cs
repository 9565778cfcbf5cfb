using System.Windows.Forms;

namespace FinestraMessaggi
{
    /// <summary>
    /// Finestra dei messaggi del programma
    /// </summary>
    public static class cMessageBox
    {
        /// <summary>
        /// Mostra il messaggio e restituisce il bottone premuto.
        /// </summary>
        /// <param name="testo">messaggio</param>
        /// <param name="titolo">titolo della finestra</param>
        /// <param name="bottoni">bottoni mostrati</param>
        public static DialogResult ShowForm(string testo, string titolo, MessageBoxButtons bottoni)
        {
            // A message with only OK informs; one with a choice asks.
            MessageBoxIcon icona = bottoni == MessageBoxButtons.OK ? MessageBoxIcon.Information : MessageBoxIcon.Question;
            return MessageBox.Show(testo, titolo, bottoni, icona);
        }
    }
}
