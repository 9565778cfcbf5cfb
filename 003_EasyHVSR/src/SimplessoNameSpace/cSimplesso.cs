using System;
using Easy_HVSR;

namespace SimplessoNameSpace
{
    /// <summary>
    /// Simplesso
    /// </summary>
    class cSimplesso
    {
        private Funzione funk;    //Target function passed into init and called by amotsa
        private double ftol;
        public double yb;
        /// <summary>
        /// mpts is always ndim + 1 in the first two constructors; the third takes it from the
        /// number of rows passed in.
        /// </summary>
        private int ndim, mpts;       //Global variables communicate with amotsa.
        private double[] y;
        private double[][] p;
        public double[] pb;
        private double tt;
        private bool VelCrescenti;
        private int iInitVel;
        private int iFinalVel;
        private double[] ParUB;
        private double[] ParLB;
        /// <summary>
        /// The flag is static and so shared by every instance, so InterrompiCalcolo stops whichever
        /// search is running.
        /// </summary>
        private static bool Interrompi;

        /// <summary>
        /// Scambia due valori di tipo double
        /// </summary>
        /// <param name="a"></param>
        /// <param name="b"></param>
        private void SWAP(ref double a, ref double b)
        {
            double dum = a;
            a = b;
            b = dum;
        }

        /// <summary>
        /// Costruttore
        /// </summary>
        /// <param name="point">soluzione iniziale</param>
        /// <param name="del">incremento punti simplesso</param>
        /// <param name="funkk">funzione obbiettivo</param>
        /// <param name="ftoll">errore minino</param>
        public cSimplesso(double[] point, double del, Funzione funkk, double ftoll)
        {
            VelCrescenti = false;
            iInitVel = -1;
            iFinalVel = -1;
            ParUB = null;
            ParLB = null;
            funk = funkk;
            ftol = ftoll;
            yb = double.MaxValue;
            ndim = point.Length;
            pb = new double[ndim];
            mpts = ndim + 1;
            y = new double[mpts];
            p = new double[mpts][];
            for (int i = 0; i < mpts; i++)
            {
                p[i] = new double[ndim];
            }
            // Vertex 0 is the start point itself, and vertex i moves only coordinate i-1 by del.
            // For example, with point {1,2} and del 0.5 the vertices are {1,2}, {1.5,2}, {1,2.5}.
            for (int i = 0; i < mpts; i++) // Initializations.
            {
                for (int j = 0; j < ndim; j++)
                {
                    p[i][j] = point[j];
                }
                if (i != 0)
                {
                    p[i][i - 1] = p[i][i - 1] + del;
                }
            }
            inity();
        }

        /// <summary>
        /// costruttore
        /// </summary>
        /// <param name="point">soluzione iniziale</param>
        /// <param name="dels">array di incremeni per i punti della soluzione</param>
        /// <param name="funkk">funzione obbiettivo</param>
        /// <param name="ftoll">errore minimo</param>
        public cSimplesso(double[] point, double[] dels, Funzione funkk, double ftoll)
        {
            VelCrescenti = false;
            iInitVel = -1;
            iFinalVel = -1;
            ParUB = null;
            ParLB = null;
            funk = funkk;
            ftol = ftoll;
            yb = double.MaxValue;
            ndim = point.Length;
            pb = new double[ndim];
            mpts = ndim + 1;
            y = new double[mpts];
            p = new double[mpts][];
            for (int i = 0; i < mpts; i++)
            {
                p[i] = new double[ndim];
            }
            for (int i = 0; i < mpts; i++) // Initializations.
            {
                for (int j = 0; j < ndim; j++)
                {
                    p[i][j] = point[j];
                }
                if (i != 0)
                {
                    // Same layout as above, but each axis gets its own step; dels needs at least
                    // ndim entries.
                    p[i][i - 1] = p[i][i - 1] + dels[i - 1];
                }
            }
            inity();
        }

        /// <summary>
        /// Costruttore
        /// </summary>
        /// <param name="pp">punti soluzione</param>
        /// <param name="funkk">funzione obbiettivo</param>
        /// <param name="ftoll">errore minimo</param>
        public cSimplesso(double[][] pp, Funzione funkk, double ftoll)
        {
            VelCrescenti = false;
            iInitVel = -1;
            iFinalVel = -1;
            ParUB = null;
            ParLB = null;
            funk = funkk;
            ftol = ftoll;
            yb = double.MaxValue;
            ndim = pp[0].Length;
            pb = new double[ndim];
            // The caller provides the vertices, and every row must be ndim long; the array is used
            // directly, not copied, so the search changes the caller's rows.
            mpts = pp.Length;
            y = new double[mpts];
            p = pp;
            inity();
        }

        /// <summary>
        /// inizializzazione
        /// </summary>
        private void inity()
        {
            // The progress bar counts one step per vertex evaluated.
            cAvanzamento.ImpostaMassimo(mpts);
            cAvanzamento.ImpostaStep(1);
            cAvanzamento.ImpostaValore(0);
            cAvanzamento.ImpostaTesto(Dormeto.Translation.ClassTranslate.Translate().Lr(5330, "Inizializzazione"));
            Interrompi = false;
            double[] point = new double[ndim];

            for (int j = 0; j < mpts; j++)
            {
                // When stopped here, the remaining y entries stay 0, and anneal resets the flag
                // and returns false.
                if (Interrompi) return;
                for (int i = 0; i < ndim; i++)
                {
                    point[i] = p[j][i];
                }
                y[j] = funk.Invoke(point);
                // The best vertex evaluated so far is the result if the search stops here.
                if (y[j] <= yb)
                {
                    yb = y[j];
                    Array.Copy(point, pb, ndim);
                }
                cAvanzamento.EseguiStep();
            }
        }

        /// <summary>
        /// effettua la ricerca locale
        /// </summary>
        /// <param name="iter">numero di iterazioni</param>
        /// <param name="temperature">temperatura</param>
        /// <returns>true calcolo eseguito correttamente</returns>
        public bool anneal(int iter, double temperature)            //Anneal cSimplesso algorihtm.
        {
            double[] psum = new double[ndim];
            if (Interrompi)
            {
                Interrompi = false;
                return false;
            }
            // The temperature is stored negated. Log10 of Next(1234) is between 0 and about 3.09,
            // so tt*log adds a non-positive random offset to the vertex values in the ranking
            // below; Next can return 0, which gives -Infinity.
            tt = -temperature;

            // The fixed seed makes every run repeat the same fluctuation sequence, so the same
            // input gives the same result.
            System.Random randd = new System.Random(1234);
            this.get_psum(ref psum);
            int itermin = iter;

            cAvanzamento.ImpostaMassimo(iter);
            cAvanzamento.ImpostaStep(1);
            cAvanzamento.ImpostaValore(0);
            cAvanzamento.ImpostaTesto(Dormeto.Translation.ClassTranslate.Translate().Lr(5331, "Ricerca..."));
            while (true)
            {
                if (Interrompi)
                {
                    Interrompi = false;
                    return false;
                }
                //First we determine which cSimplesso point is the highest (worst),
                //next highest, and lowest (best), by looping over the points in the
                //cSimplesso.
                int ilo = 0;
                int ihi = 1;
                // The ranking uses perturbed values, so at high temperature a worse vertex can be
                // ranked best. The loop below starts at i=3 because indices 0 and 1 were already
                // handled.
                double yl = y[ilo] + tt * Math.Log10(randd.Next(1234));
                double ynhi = yl;
                double yhi = y[ihi] + tt * Math.Log10(randd.Next(1234));
                if (yl > yhi)                   //This block sets ilo,ihi correctly.
                {
                    ilo = 1;
                    ihi = 0;
                    ynhi = yhi;
                    yhi = yl;
                    yl = ynhi;
                }
                double ytt;
                for (int i = 3; i <= mpts; i++)
                {
                    ytt = y[i - 1] + tt * Math.Log10(randd.Next(1234));
                    if (ytt <= yl)
                    {
                        ilo = i - 1;
                        yl = ytt;
                    }
                    if (ytt > yhi)
                    {
                        ynhi = yhi;
                        ihi = i - 1;
                        yhi = ytt;
                    }
                    else if (ytt > ynhi)
                    {
                        ynhi = ytt;
                    }
                }
                //Compute the fractional range from highest
                //to lowest and return if satisfactory.
                double rtol = 2.0 * Math.Abs(yhi - yl) / (Math.Abs(yhi) + Math.Abs(yl));	//This criterion is somewhat arbitrary,
                // The search also stops when the evaluation budget is spent (iter below zero) or
                // when the best perturbed value drops under ftol.
                if (rtol < 1.0e-9 || iter < 0 || yl < ftol)
                {
                    SWAP(ref yb, ref y[ilo]);
                    for (int n = 0; n < ndim; n++)
                    {
                        SWAP(ref pb[n], ref p[ilo][n]);
                    }
                    if (rtol < ftol) return true;
                    return false;
                }
                // Each pass costs the reflection plus one more try; the branches below change the
                // count by evaluations made or not made.
                iter -= 2;

                //Begin new iteration. First extrapolate by a factor -1 through
                //the face of the cSimplesso across from the high point, i.e., reflect the
                //cSimplesso from the high point.
                double ytry = this.amotsa(psum, ihi, yhi, -1.0);
                if (ytry <= yl)							//Gives a result better than the best point.
                {
                    ytry = this.amotsa(psum, ihi, yhi, 2.0);
                }
                else if (ytry >= ynhi)	//The reflected point is worse than the second-highest, so look for an intermediate lower point,
                {					//i.e., do a one-dimensional contraction.
                    double ysave = yhi;
                    ytry = this.amotsa(psum, ihi, yhi, 0.5);
                    if (ytry >= ysave)				//Can't seem to get rid of the high point! Better
                    {								//to contract around the lowest (best) point.
                        for (int i = 0; i < mpts; i++)
                        {
                            if (i != ilo)
                            {
                                for (int j = 0; j < ndim; j++)
                                {
                                    psum[j] = 0.5 * (p[i][j] + p[ilo][j]);
                                    // Inside the monotonic range, each coordinate is raised to at
                                    // least the one before it, so values stay non-decreasing with
                                    // index.
                                    if (VelCrescenti && j > iInitVel && j <= iFinalVel)
                                    {
                                        if (psum[j] < psum[j - 1]) psum[j] = psum[j - 1];
                                    }
                                    // Bounds are applied after the monotonic step, so a clamp can
                                    // bring back a decrease.
                                    if (ParLB != null && psum[j] < ParLB[j])
                                    {
                                        psum[j] = ParLB[j];
                                    }
                                    else if (ParUB != null && psum[j] > ParUB[j])
                                    {
                                        psum[j] = ParUB[j];
                                    }

                                    p[i][j] = psum[j];
                                }
                                y[i] = funk.Invoke(psum);
                            }
                        }
                        iter -= ndim;				//Keep track of function evaluations.
                        this.get_psum(ref psum);			//Recompute psum.
                    }
                }
                else					//Correct the evaluation count.
                {
                    ++iter;
                }
                cAvanzamento.ImpostaValore(itermin - iter);
                cAvanzamento.ImpostaTesto(Dormeto.Translation.ClassTranslate.Translate().Lr(5332, "Ricerca") + " - " + Math.Round(((itermin - iter) / (double)(itermin) * 100.0),0) + "%");

            }									//Go back for the test of doneness and the next iteration.
        }

        /// <summary>
        /// get summa simplesso
        /// </summary>
        /// <param name="psum">array coordinate simplesso</param>
        private void get_psum(ref double[] psum)//Function to compute sum of p's over points. (Notice that psum is input and returns a new
        {									//value.)
            for (int j = 0; j < ndim; j++)
            {
                double sum = 0.0;
                for (int i = 0; i < mpts; i++)
                {
                    sum = sum + p[i][j];
                }
                psum[j] = sum;
            }
        }
        /// <summary>
        /// Integrazione di tipo annealing Simulato
        /// </summary>
        /// <param name="psum">array somma globale</param>
        /// <param name="ihi">indice punto maggiore</param>
        /// <param name="yhi">funzione obbiettivo alto</param>
        /// <param name="fac">fattore di propagazione</param>
        /// <returns>funzione obbettivo</returns>
        private double amotsa(double[] psum, int ihi, double yhi, double fac)//Extrapolates by a factor fac through the face of the cSimplesso across from the 
        {												  //high point, tries it, and replaces the high point if the new point is better
            double[] ptry = new double[ndim];			  //or if the annealing function is satisfied.
            // This is the standard simplex extrapolation: ptry = centroid*(1-fac) + p_hi*fac,
            // written with psum. For example, with ndim 2 and fac -1, fac1 is 1 and fac2 is 2, so
            // ptry = psum - 2*p_hi.
            double fac1 = (1.0 - fac) / ndim;
            double fac2 = fac1 - fac;

            bool llimit = false;
            double fac_temp = fac;
            int j = 0;

            System.Random RandomNumber = new System.Random(1234);


            do
            {
                llimit = false;
                for (int i = 0; i < ndim; i++)
                {
                    ptry[i] = psum[i] * fac1 - p[ihi][i] * fac2;
                    if (VelCrescenti && i > iInitVel && i <= iFinalVel)
                    {
                        if (ptry[i] < ptry[i - 1]) ptry[i] = ptry[i - 1];
                    }
                    if (ParLB != null)
                        if (ptry[i] <= ParLB[i])
                        {
                            llimit = true;
                            // On hitting the lower bound the factor grows by 10% and the try is
                            // recomputed, up to 10 times; on failure the high value is returned
                            // unchanged and nothing is evaluated.
                            fac_temp *= 1.1;
                            if (Math.Abs(fac_temp) - 1 < 1E-12) return yhi;
                            fac1 = (1.0 - fac_temp) / ndim;
                            fac2 = fac1 - fac_temp;
                            j++;
                            break;
                        }
                    if (ParUB != null)
                        if (ptry[i] > ParUB[i])
                        {
                            llimit = true;
                            // On hitting the upper bound the factor shrinks toward 0, pulling the
                            // try back toward the high point.
                            fac_temp *= 0.9;
                            if (Math.Abs(fac_temp) < 1E-12) return yhi;
                            fac1 = (1.0 - fac_temp) / ndim;
                            fac2 = fac1 - fac_temp;
                            j++;
                            break;
                        }
                }
            } while ((llimit) && (j < 10 && !Interrompi));

            if (llimit) return yhi;

            double ytry = funk.Invoke(ptry);				  //Evaluate the function at the trial point.

            // pb and yb keep the best unperturbed value ever evaluated, even if the annealing step
            // below does not accept that point.
            if (ytry <= yb)								  //If it's better than any previous point, save it.
            {
                for (int i = 0; i < ndim; i++)
                {
                    pb[i] = ptry[i];
                }
                yb = ytry;
            }
            // The offset here is the opposite sign of the ranking offset, so a try is accepted
            // only if it beats the high point by enough to cover the noise.
            double yflu = ytry - tt * Math.Log10(RandomNumber.Next(1234));	//We check if the annealing function is satisfied.
            if (yflu < yhi)						//Higher point is to be replaced.
            {
                y[ihi] = ytry;
                yhi = yflu;
                for (int j1 = 0; j1 < ndim; j1++)
                {
                    // psum is updated in place so it stays the sum of all vertices without
                    // recomputing it.
                    psum[j1] += ptry[j1] - p[ihi][j1];	//Update psum.
                    p[ihi][j1] = ptry[j1];
                }
            }
            return yflu;				//Return annealed value for testing.
        }

        /// <summary>
        /// Forza le coordinate a essere crescenti
        /// </summary>
        /// <param name="IndiceIniziale">Indice iniziale array punti</param>
        /// <param name="IndiceFinale">Indice finale array punti</param>
        /// <returns>true parametri impostati correttamente</returns>
        public bool ImpostaVelocitaCrescenti(int IndiceIniziale, int IndiceFinale)
        {
            if (IndiceFinale < 0) return false;
            if (IndiceIniziale < 0) return false;
            if (IndiceFinale < IndiceIniziale) return false;
            // Index 0 may start the range; the comparisons use j-1, which stays inside the array
            // because index 0 itself is never adjusted.
            if (IndiceIniziale >= ndim || IndiceFinale >= ndim) return false;

            VelCrescenti = true;
            iFinalVel = IndiceFinale;
            iInitVel = IndiceIniziale;
            return true;
        }
        /// <summary>
        /// Rimuove il vincolo per le coordinate
        /// </summary>
        public void SvincolaVelocita()
        {
            VelCrescenti = false;
            iInitVel = -1;
            iFinalVel = -1;
        }
        /// <summary>
        /// Imposta i limiti di calcolo delle variabili
        /// </summary>
        /// <param name="UpperBound">Limite superiore</param>
        /// <param name="LowerBound">Limite inferiore</param>
        public void ImpostaLimitiParametri(double[] UpperBound = null, double[] LowerBound = null)
        {
            // A null array turns off that side's bounds; non-null arrays must have at least ndim
            // entries.
            ParLB = LowerBound;
            ParUB = UpperBound;


        }
        /// <summary>
        /// Ferma il calcolo per evitare stallo del sistema
        /// </summary>

        public static void InterrompiCalcolo()
        {
            Interrompi = true;
        }
    }
}
