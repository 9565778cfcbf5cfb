using System;
using System.Drawing;

namespace Easy_HVSR
{
    /// <summary>
    /// Classe per la gestione dei dati del Committente
    /// </summary>
    [Serializable()]
    public class cDatiStudio
    {
        /// <summary>
        /// Nome del Committente
        /// </summary>
        public string Intestazione;
        /// <summary>
        /// Via del Committente
        /// </summary>
        public string Via;
        /// <summary>
        /// Comune del Committente
        /// </summary>
        public string Comune;
        /// <summary>
        /// Provincia del Committente
        /// </summary>
        public string Provincia;
        /// <summary>
        /// Telefono fisso del committente
        /// </summary>
        public string Fisso;
        /// <summary>
        /// Telefono mobile del committente
        /// </summary>
        public string Mobile;
        /// <summary>
        /// Codice Fiscale del Committente
        /// </summary>
        public string Cod_Fiscale;
        /// <summary>
        /// CAP del Committente
        /// </summary>
        public string CAP;
        /// <summary>
        /// Fax del committente
        /// </summary>
        public string FAX;
        /// <summary>
        /// Mail del Committente
        /// </summary>
        public string Mail;
        /// <summary>
        /// Partita IVA del committente
        /// </summary>
        public string P_IVA;
        /// <summary>
        ///  Pagina web del Committente
        /// </summary>
        public string Web;
        /// <summary>
        /// Immagine del Committente
        /// </summary>
        public Image Logo;

        /// <summary>
        /// Costruttore
        /// </summary>
        public cDatiStudio()
        {
            // Empty strings rather than null let report and letterhead code use the text fields
            // without null checks; Logo alone may be null, meaning no image.
            Intestazione = "";
            Via = "";
            Comune = "";
            Provincia = "";
            Fisso = "";
            Mobile = "";
            Cod_Fiscale = "";
            CAP = "";
            FAX = "";
            Mail = "";
            P_IVA = "";
            Web = "";
            Logo = null;
        }
    }
}
