using System;
using System.Collections.Generic;
using System.Xml;

namespace HVInversion
{
    /// <summary>
    /// Modello stratigrafico: strati (l'ultimo è il semispazio) e curve calcolate per modo
    /// (velocità di fase in _Modi, ellitticità in _Ellitticita)
    /// </summary>
    [Serializable]
    public class cStratigrafia
    {
        public cLayer[] Strati;
        public int nModi;
        public int nCampioni;
        public double[,] _Modi;
        public double[,] _Ellitticita;
        public double[] Frequenze;
        public double MisFit;
        public double ProfonditaPianoPosa;

        public cStratigrafia()
        {
            Strati = new cLayer[0];
            nModi = 1;
        }

        /// <summary>
        /// Velocità equivalente delle onde di taglio (NTC 2018): H / Σ(h_i/Vs_i), dal piano di posa
        /// fino al substrato (primo strato con Vs ≥ 800 m/s) o fino a 30 m se il substrato è più
        /// profondo. L'ultimo strato è il semispazio.
        /// </summary>
        public double Vseq
        {
            get
            {
                if (Strati == null || Strati.Length == 0) return 0;
                double zInizio = ProfonditaPianoPosa, zFine = ProfonditaPianoPosa + 30;
                double z = 0, h = 0, t = 0;
                for (int i = 0; i < Strati.Length && z < zFine; i++)
                {
                    double fondo = (i == Strati.Length - 1) ? zFine : Math.Min(z + Strati[i].H, zFine);
                    double cima = Math.Max(z, zInizio);
                    if (Strati[i].Vs >= 800 && h > 0) break;
                    if (fondo > cima)
                    {
                        h += fondo - cima;
                        t += (fondo - cima) / Strati[i].Vs;
                    }
                    z += Strati[i].H;
                }
                return t > 0 ? h / t : 0;
            }
        }

        public void AggiungiStrato()
        {
            List<cLayer> l = new List<cLayer>(Strati ?? new cLayer[0]);
            l.Add(new cLayer());
            Strati = l.ToArray();
        }

        /// <summary>
        /// Inserisce un nuovo strato nella posizione indicata
        /// </summary>
        public bool InserisciStrato(int indice)
        {
            if (Strati == null || indice < 0 || indice > Strati.Length) return false;
            List<cLayer> l = new List<cLayer>(Strati);
            l.Insert(indice, new cLayer());
            Strati = l.ToArray();
            return true;
        }

        public bool RimuoviStrato(int indice)
        {
            if (Strati == null || indice < 0 || indice >= Strati.Length) return false;
            List<cLayer> l = new List<cLayer>(Strati);
            l.RemoveAt(indice);
            Strati = l.ToArray();
            return true;
        }

        public cStratigrafia Clona()
        {
            cStratigrafia s = new cStratigrafia();
            if (Strati != null)
            {
                s.Strati = new cLayer[Strati.Length];
                for (int i = 0; i < Strati.Length; i++)
                    s.Strati[i] = Strati[i].Clona();
            }
            else
                s.Strati = null;
            s.nModi = nModi;
            s.nCampioni = nCampioni;
            if (_Modi != null) s._Modi = (double[,])_Modi.Clone();
            if (_Ellitticita != null) s._Ellitticita = (double[,])_Ellitticita.Clone();
            if (Frequenze != null) s.Frequenze = (double[])Frequenze.Clone();
            s.MisFit = MisFit;
            s.ProfonditaPianoPosa = ProfonditaPianoPosa;
            return s;
        }

        /// <summary>
        /// Legge gli strati dal nodo "Layers": ogni nodo figlio è uno strato
        /// </summary>
        public bool LeggiDaXML(XmlNode Strati)
        {
            if (Strati == null) return false;
            List<cLayer> l = new List<cLayer>();
            foreach (XmlNode n in Strati.ChildNodes)
            {
                cLayer c = new cLayer();
                if (c.LeggiStratoDaXML(n)) l.Add(c);
            }
            this.Strati = l.ToArray();
            return true;
        }

        /// <summary>
        /// Scrive gli strati sotto il nodo "Layers", un nodo "Layer" per strato
        /// </summary>
        public bool ScriviXML(XmlNode root)
        {
            if (root == null || root.OwnerDocument == null || Strati == null) return false;
            bool OK = true;
            for (int i = 0; i < Strati.Length; i++)
            {
                XmlNode n = root.AppendChild(root.OwnerDocument.CreateNode(XmlNodeType.Element, "Layer", ""));
                OK &= Strati[i].ScriviXML(n);
            }
            return OK;
        }
    }
}
