/*
 * Holds one soil layer's Vs, v, Rho and H, plus a flag, a lower bound and an upper bound for each
 * parameter. The flags and bounds are looked up by casting an eTipoParametroStrato value to an
 * array index. getParametro and setParametro map the same enum onto the four fields, so callers
 * can treat parameters generically. LeggiStratoDaXML fills the fields from a layer node, and
 * ScriviXML writes the node shape that the reader expects. The stored Rho value is divided by 9.81
 * on read and multiplied by 9.81 on write, so it round-trips between file and memory.
 */
using System;
using System.Xml;
using System.ComponentModel;

namespace HVInversion
{
    [Serializable]
    public class cLayer
    {
        public double Vs;
        public double v;
        public double Rho;
        public double H;

        /// <summary>
        /// _Vincoli, _UB and _LB each have four entries indexed by the enum's integer value. An
        /// enum value outside 0..3 makes the setters and getUB/getLB throw
        /// IndexOutOfRangeException.
        /// </summary>
        bool[] _Vincoli;
        double[] _UB;
        double[] _LB;

        public cLayer()
        {
            Vs = 0;
            v = 0;
            Rho = 0;
            H = 0;
            // The arrays must exist before the setVincolo/setLB/setUB calls below, since those
            // write straight into them.
            _Vincoli = new bool[4];
            _UB = new double[4];
            _LB = new double[4];

            //Set default values
            setVincolo(eTipoParametroStrato.H, false);
            // After these calls only Rho and v are flagged true. H is false, and Vs keeps the bool
            // array default of false.
            setVincolo(eTipoParametroStrato.Rho, true);
            setVincolo(eTipoParametroStrato.v, true);
            setVincolo(eTipoParametroStrato.H, false);

            // Default ranges: H 1–100, Rho 1.5–3, v 0–0.5, Vs 100–2000.
            setLB(eTipoParametroStrato.H, 1); // Strato H
            setLB(eTipoParametroStrato.Rho, 1.5);
            setLB(eTipoParametroStrato.v, 0);
            setLB(eTipoParametroStrato.Vs, 100);

            setUB(eTipoParametroStrato.H, 100);
            setUB(eTipoParametroStrato.Rho, 3);
            setUB(eTipoParametroStrato.v, 0.50);
            setUB(eTipoParametroStrato.Vs, 2000);

        }

        /// <summary>
        /// Copies the four values but hands over the same three array references, so clone and
        /// original share flags and bounds: a later setUB or setVincolo on either is seen by both.
        /// The arrays the constructor allocates for the clone are replaced by the initializer.
        /// </summary>
        public cLayer Clona()
        {
            return new cLayer() { H = this.H, Rho = this.Rho, v = this.v, Vs = this.Vs, _Vincoli = this._Vincoli, _UB = this._UB, _LB = this._LB };
        }

        public bool getVincolo(eTipoParametroStrato t)
        {
            // Any exception from the index, such as an out-of-range enum value, is swallowed and
            // read as false. getUB and getLB let it propagate instead.
            try
            {
                return _Vincoli[(int)t];
            }
            catch (Exception e1)
            { }
            return false;
        }

        public void setVincolo(eTipoParametroStrato t, bool value)
        {
            _Vincoli[(int)t] = value;
        }

        public double getUB(eTipoParametroStrato t)
        {
            return _UB[(int)t];
        }

        public double getLB(eTipoParametroStrato t)
        {
            return _LB[(int)t];
        }

        public void setUB(eTipoParametroStrato t, double value)
        {
            _UB[(int)t] = value;
        }

        public void setLB(eTipoParametroStrato t, double value)
        {
            _LB[(int)t] = value;
        }

        /// <summary>
        /// A value matching none of the four cases reads as 0; setParametro ignores such values.
        /// </summary>
        public double getParametro(eTipoParametroStrato t)
        {
            switch (t) 
            {
                case eTipoParametroStrato.H:
                    return H;
                case eTipoParametroStrato.Rho:
                    return Rho;
                case eTipoParametroStrato.v:
                    return v;
                case eTipoParametroStrato.Vs:
                    return Vs;
                default:
                    return 0;
            }
        }

        public void setParametro(eTipoParametroStrato t, double value)
        {
            switch (t)
            {
                case eTipoParametroStrato.H:
                    H = value;
                    break;
                case eTipoParametroStrato.Rho:
                    Rho = value;
                    break;
                case eTipoParametroStrato.v:
                    v = value;
                    break;
                case eTipoParametroStrato.Vs:
                    Vs = value;
                    break;
            }
        }

        /// <summary>
        /// Returns false only when the node has no children. Otherwise it returns true, and each
        /// missing item falls back to a default: 0 for H, v and Vs, and 1 for Rho.
        /// </summary>
        public bool LeggiStratoDaXML(XmlNode Strato)
        {
            if (!Strato.HasChildNodes) return false;
            XmlNode T;
            XmlNode currentNode;
            XmlNode measure;

            // CercaNodo searches depth first starting at Strato itself, so the first element named
            // Thickness anywhere in the subtree is used.
            currentNode = CercaNodo(Strato , "Thickness");
            if (currentNode == null)
            {
                H = 0;
            }
            else
            {
                H = Ottility.ToDouble(currentNode.InnerText.Trim());
            }

            //Peso volume naturale ------------------------------
            T = CercaValore(Strato, ClassEnumType.GetSymbol(ClassEnumType.EnumNomeParametro.PesoVolumeNaturale));
            // A parameter is found by its symbol text. CercaValore returns the first node whose
            // InnerText equals the symbol, normally the Symbol element. Its parent, the Parameter,
            // is then searched for Measure, matching the Parameter/Measures/Measure layout that
            // ScriviXML writes.
            if (T == null) 
            {
                Rho = 1;
            }
            else 
            {
                measure = CercaNodo(T.ParentNode, "Measure");
                if (measure == null)
                {
                    Rho = 1;
                }
                else
                {
                    Rho = Ottility.ToDouble(measure.InnerText);
                }
                // The division only runs when the symbol was found. A missing symbol leaves Rho =
                // 1, while a missing Measure gives 1 / 9.81 ≈ 0.102. A stored value of 18 becomes
                // about 1.835.
                Rho = Rho / 9.81;
            }


            //Poisson ---------------------------------------------
            T = CercaValore(Strato, ClassEnumType.GetSymbol(ClassEnumType.EnumNomeParametro.PoissonRatio));
            if (T == null)
            {
                v = 0;
            }
            else
            {
                measure = CercaNodo(T.ParentNode, "Measure");
                if (measure == null)
                {
                    v = 0;
                }
                else
                {
                    v = Ottility.ToDouble(measure.InnerText);
                }
            }

            //Vs ---------------------------------------------
            T = CercaValore(Strato, ClassEnumType.GetSymbol(ClassEnumType.EnumNomeParametro.VelocitaOndeTaglio));
            if (T == null)
            {
                Vs = 0;
            }
            else
            {
                measure = CercaNodo(T.ParentNode, "Measure");
                if (measure == null)
                {
                    Vs = 0;
                }
                else
                {
                    Vs = Ottility.ToDouble(measure.InnerText);
                }
            }
            return true;
        }

        /// <summary>
        /// Pre-order recursive search by element name that returns the first match in document
        /// order, or null. An exception anywhere in the walk also yields null.
        /// </summary>
        private XmlNode CercaNodo(XmlNode nodo, string Nome)
        {
            try
            {
                if (nodo.Name == Nome)
                {
                    return nodo;
                }
                if (!nodo.HasChildNodes) return null;
                for (int i = 0; i < nodo.ChildNodes.Count; i++)
                {
                    XmlNode T = CercaNodo(nodo.ChildNodes[i], Nome);
                    if (T != null) return T;
                }

            }
            catch
            {
                return null;
            }
            return null;
        }

        /// <summary>
        /// Same walk as CercaNodo but compares InnerText. For an element, InnerText concatenates
        /// all descendant text, so an ancestor whose only text is the symbol matches before its
        /// children do.
        /// </summary>
        private XmlNode CercaValore(XmlNode nodo, string Valore)
        {
            try
            {
                if (nodo.InnerText == Valore)
                {
                    return nodo;
                }
                if (!nodo.HasChildNodes) return null;
                for (int i = 0; i < nodo.ChildNodes.Count; i++)
                {
                    XmlNode T = CercaValore(nodo.ChildNodes[i], Valore);
                    if (T != null) return T;
                }

            }
            catch
            {
                return null;
            }
            return null;
        }

        /// <summary>
        /// Appends to root without removing existing children, so a second call on the same node
        /// duplicates the layout. Returns false when root is null or has no OwnerDocument, which is
        /// the case for an XmlDocument passed directly; otherwise it returns true.
        /// </summary>
        public bool ScriviXML(XmlNode root)
        {
            if (root == null)
            {
                return false;
            }
            bool OK = true;

            XmlDocument d = root.OwnerDocument;
            if (d == null)
            {
                return false;
            }

            // Name and Description stay empty; only Thickness carries data.
            root.AppendChild(d.CreateNode(XmlNodeType.Element, "Name", ""));
            root.AppendChild(d.CreateNode(XmlNodeType.Element, "Description", ""));
            root.AppendChild(d.CreateNode(XmlNodeType.Element, "Thickness", ""));
            // root.LastChild is the element just appended, so each InnerText assignment must
            // follow its AppendChild. double.ToString formats with the current culture.
            root.LastChild.InnerText = H.ToString();

            root.AppendChild(d.CreateNode(XmlNodeType.Element, "Parameters", ""));

            //Rho

            XmlNode newParamRho = root.LastChild.AppendChild(d.CreateNode(XmlNodeType.Element, "Parameter", ""));

            // Each Parameter hangs under the Parameters element (root.LastChild) and receives
            // Name, Unit, Symbol and Measures/Measure. The reader locates it by the Symbol text,
            // not by Name.
            newParamRho.AppendChild(d.CreateNode(XmlNodeType.Element, "Name", ""));
            newParamRho.LastChild.InnerText = ClassEnumType.EnumNomeParametro.PesoVolumeNaturale.ToString();

            newParamRho.AppendChild(d.CreateNode(XmlNodeType.Element, "Unit", ""));
            newParamRho.LastChild.InnerText = ClassEnumType.GetUnitMeasure(ClassEnumType.EnumNomeParametro.PesoVolumeNaturale);

            newParamRho.AppendChild(d.CreateNode(XmlNodeType.Element, "Symbol", ""));
            newParamRho.LastChild.InnerText = ClassEnumType.GetSymbol(ClassEnumType.EnumNomeParametro.PesoVolumeNaturale);

            newParamRho.AppendChild(d.CreateNode(XmlNodeType.Element, "Measures", ""));
            newParamRho.LastChild.AppendChild(d.CreateNode(XmlNodeType.Element, "Measure", ""));

            // Multiplying by 9.81 undoes the division in LeggiStratoDaXML.
            newParamRho.LastChild.LastChild.InnerText = (Rho * 9.81).ToString();

            //Poisson

            XmlNode newParamPoisson = root.LastChild.AppendChild(d.CreateNode(XmlNodeType.Element, "Parameter", ""));

            newParamPoisson.AppendChild(d.CreateNode(XmlNodeType.Element, "Name", ""));
            newParamPoisson.LastChild.InnerText = ClassEnumType.EnumNomeParametro.PoissonRatio.ToString();

            newParamPoisson.AppendChild(d.CreateNode(XmlNodeType.Element, "Unit", ""));
            newParamPoisson.LastChild.InnerText = ClassEnumType.GetUnitMeasure(ClassEnumType.EnumNomeParametro.PoissonRatio);

            newParamPoisson.AppendChild(d.CreateNode(XmlNodeType.Element, "Symbol", ""));
            newParamPoisson.LastChild.InnerText = ClassEnumType.GetSymbol(ClassEnumType.EnumNomeParametro.PoissonRatio);

            newParamPoisson.AppendChild(d.CreateNode(XmlNodeType.Element, "Measures", ""));
            newParamPoisson.LastChild.AppendChild(d.CreateNode(XmlNodeType.Element, "Measure", ""));

            newParamPoisson.LastChild.LastChild.InnerText = v.ToString();

            //Velocità Onde di taglio (Vs)

            XmlNode newParamVs = root.LastChild.AppendChild(d.CreateNode(XmlNodeType.Element, "Parameter", ""));

            newParamVs.AppendChild(d.CreateNode(XmlNodeType.Element, "Name", ""));
            newParamVs.LastChild.InnerText = ClassEnumType.EnumNomeParametro.VelocitaOndeTaglio.ToString();

            newParamVs.AppendChild(d.CreateNode(XmlNodeType.Element, "Unit", ""));
            newParamVs.LastChild.InnerText = ClassEnumType.GetUnitMeasure(ClassEnumType.EnumNomeParametro.VelocitaOndeTaglio);

            newParamVs.AppendChild(d.CreateNode(XmlNodeType.Element, "Symbol", ""));
            newParamVs.LastChild.InnerText = ClassEnumType.GetSymbol(ClassEnumType.EnumNomeParametro.VelocitaOndeTaglio);

            newParamVs.AppendChild(d.CreateNode(XmlNodeType.Element, "Measures", ""));
            newParamVs.LastChild.AppendChild(d.CreateNode(XmlNodeType.Element, "Measure", ""));

            newParamVs.LastChild.LastChild.InnerText = Vs.ToString();

            return OK;
        }
    }
}
