using System;
using Dormeto.Translation;
using C1.Win.Ribbon;

namespace Easy_HVSR
{
    /// <summary>
    /// Gestione di elementi gui per informatizzare i calcoli
    /// </summary>
    [Serializable()]
    static public class cAvanzamento
    {
        public static cAvanzamentoCustom avc;
        private static RibbonLabel testo;
        /// <summary>
        /// Barra di stato o visualizzazione a finestre popup
        /// </summary>
        private static RibbonProgressBar Barra;

        #region ImpostazioneGUI
        /// <summary>
        /// Imposta il massimo dela barra
        /// </summary>
        /// <param name="max">massimo</param>
        public static void ImpostaMassimo(int max)
        {
            // Every setter does nothing when no bar is set, so the calculation can run without a
            // GUI.
            if (Barra == null) return;
            Barra.Maximum = max;
        }
        /// <summary>
        /// Imposta il passo di incremento barra
        /// </summary>
        /// <param name="step">passo</param>
        /// <returns>true operazione corretta false operazione no corretta</returns>
        public static bool ImpostaStep(int step)
        {
            if (Barra == null) return false;
            // A step equal to or larger than the maximum is rejected; since inity sets the maximum
            // to mpts, a one-dimensional problem is left with the step it had before.
            if (step >= Barra.Maximum) return false;
            Barra.Step = step;
            return true;
        }
        /// <summary>
        /// Imposta il valore della barra
        /// </summary>
        /// <param name="val">valore</param>
        /// <returns>true operazione corretta false operazione non corretta</returns>
        public static bool ImpostaValore(int val)
        {
            if (Barra == null) return false;
            // Only values above the maximum are rejected. DoEvents pumps messages so the bar
            // repaints and a stop button can fire during the calculation, which also allows
            // re-entrant clicks.
            if (val > Barra.Maximum) return false;
            Barra.Value = val;
            System.Windows.Forms.Application.DoEvents();
            return true;
        }
        /// <summary>
        /// Eseguiil passo della barra
        /// </summary>
        /// <returns></returns>
        public static bool EseguiStep()
        {
            if (Barra == null) return false;
            Barra.PerformStep();
            System.Windows.Forms.Application.DoEvents();
            return true;
        }

        /// <summary>
        /// Imposta il testo barra di stato / Etichetta
        /// </summary>
        /// <param name="str">testo</param>
        /// <returns>true operazione eseguita correttamente false operazione non corretta</returns>
        public static bool ImpostaTesto(string str)
        {
            if (testo == null) return false;
            // The text passed in is ignored; the label is always cleared.
            testo.Text = "";
            return true;
        }

        /// <summary>
        /// Imposta il puntatore alla barra di stato
        /// </summary>
        /// <param name="BarraEsterna">Barra di stato</param>
        public static void ImpostaBarra(RibbonProgressBar BarraEsterna)
        {
            Barra = BarraEsterna;
            // Each new bar also creates a new adapter object, which replaces the previous avc.
            avc = new cAvanzamentoCustom();
        }

        /// <summary>
        /// Imposta il puntatore all'etichetta
        /// </summary>
        /// <param name="etichetta">etichetta</param>
        public static void ImpostaLabel(RibbonLabel etichetta)
        {
            testo = etichetta;
            // The label is given the "ready" text as soon as it is attached; passing null throws
            // here.
            testo.Text = ClassTranslate.Translate().Lr(5168, "Pronto");
        }

        #endregion
        /// <summary>
        /// Campiona una classe per l'integrazione con la libreria di calcolo
        /// </summary>
        [Serializable()]
        public class cAvanzamentoCustom : HVInversion.cAvanzamentoHV
        {
            /// <summary>
            /// Imposta il valore massimomassimo della barra
            /// </summary>
            /// <param name="max">massimo</param>
            void HVInversion.cAvanzamentoHV.ImpostaMassimo(int max)
            {
                cAvanzamento.ImpostaMassimo(max);
            }
            /// <summary>
            /// Imposta lo step della barra
            /// </summary>
            /// <param name="step">step</param>
            /// <returns>true operazione eseguita correttamente false operazione non corretta</returns>
            bool HVInversion.cAvanzamentoHV.ImpostaStep(int step)
            {
                return cAvanzamento.ImpostaStep(step);
            }
            /// <summary>
            /// Imposta il valore barra
            /// </summary>
            /// <param name="val">valore</param>
            /// <returns>true operazione eseguita correttamente false operazione non corretta</returns>
            bool HVInversion.cAvanzamentoHV.ImpostaValore(int val)
            {
                return cAvanzamento.ImpostaValore(val);
            }
            /// <summary>
            /// Esegue lo step
            /// </summary>
            /// <returns>true operazione eseguita correttamente false operazione non corretta</returns>
            bool HVInversion.cAvanzamentoHV.EseguiStep()
            {
                return cAvanzamento.EseguiStep();
            }
            /// <summary>
            /// Imposta il testo della barra
            /// </summary>
            /// <param name="str">testo etichetta operazione in corso sulla barra</param>
            /// <returns>true operazione eseguita correttamente false operazione non corretta</returns>
            bool HVInversion.cAvanzamentoHV.ImpostaTesto(string str)
            {
                return cAvanzamento.ImpostaTesto(str);
            }
        }
    }
}
