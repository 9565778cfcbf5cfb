using System;
using System.Collections;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;
using MapHost;

namespace Dormeto.WebBrowser
{
    /// <summary>
    /// Site map of the general data tab. It opens the online map in its browser for a place or for
    /// coordinates (Navigate), reports the coordinates of a click on the map (InfoCoordinate) and
    /// gives the picture of the map (Draw) that the project keeps and the report prints. A picture
    /// set with setImage is shown in place of the map until the map is opened again.
    /// </summary>
    public class GSControlWebBrowser : UserControl
    {
        public class EventCoord : EventArgs
        {
            public string latitudine;
            public string longitudine;
        }

        public delegate void InfoCoordinateEventHandler(object sender, EventCoord coord);

        public event InfoCoordinateEventHandler InfoCoordinate;

        private const string IndirizzoMappa = "https://www.openstreetmap.org/";
        private const int ZoomSito = 15;

        private readonly MapBrowser browser;
        private readonly PictureBox pbImmagine;
        private double? centroLat;
        private double? centroLon;

        public GSControlWebBrowser()
        {
            browser = new MapBrowser();
            browser.Dock = DockStyle.Fill;
            browser.MapClick += browser_MapClick;
            pbImmagine = new PictureBox();
            pbImmagine.Dock = DockStyle.Fill;
            pbImmagine.SizeMode = PictureBoxSizeMode.Zoom;
            pbImmagine.BackColor = Color.White;
            pbImmagine.Visible = false;
            Controls.Add(pbImmagine);
            Controls.Add(browser);
        }

        public string SelectedLanguage
        {
            get { return browser.Language; }
            set { browser.Language = value; }
        }

        /// <summary>State of the map (address, centre), kept by the project and given back to show the same map.</summary>
        public new ArrayList Container
        {
            get
            {
                if (browser.Url == null)
                {
                    return null;
                }
                return new ArrayList { browser.Url, centroLat, centroLon, browser.MarkerLabel };
            }
            set
            {
                if (value == null || value.Count < 4 || !(value[0] is string))
                {
                    return;
                }
                centroLat = (double?)value[1];
                centroLon = (double?)value[2];
                browser.MarkerLabel = (string)value[3];
                browser.Navigate((string)value[0]);
            }
        }

        public void Navigate(string luogo)
        {
            Navigate(luogo, false, null, false);
        }

        public void Navigate(string luogo, bool segnaposto)
        {
            Navigate(luogo, segnaposto, null, false);
        }

        /// <summary>Opens the map searching for the place; the marker, with its label, goes on the place found.</summary>
        public void Navigate(string luogo, bool segnaposto, string etichetta, bool notifica)
        {
            if (string.IsNullOrWhiteSpace(luogo))
            {
                return;
            }
            centroLat = null;
            centroLon = null;
            Apri(IndirizzoMappa + "search?query=" + Uri.EscapeDataString(luogo.Trim()), segnaposto ? (etichetta ?? luogo.Trim()) : null);
        }

        public void Navigate(string latitudine, string longitudine)
        {
            Navigate(latitudine, longitudine, false, null, false);
        }

        public void Navigate(string latitudine, string longitudine, bool segnaposto)
        {
            Navigate(latitudine, longitudine, segnaposto, null, false);
        }

        /// <summary>
        /// Opens the map centred on the coordinates (decimal degrees, point or comma), with a
        /// marker if asked; notifica raises InfoCoordinate with them. Coordinates that cannot be
        /// read leave the map as it is.
        /// </summary>
        public void Navigate(string latitudine, string longitudine, bool segnaposto, string etichetta, bool notifica)
        {
            double lat, lon;
            if (!LeggiCoordinata(latitudine, 90, out lat) || !LeggiCoordinata(longitudine, 180, out lon))
            {
                return;
            }
            centroLat = lat;
            centroLon = lon;
            Apri(Indirizzo(lat, lon, segnaposto ? lat : (double?)null, lon), segnaposto ? (etichetta ?? Formatta(lat) + ", " + Formatta(lon)) : null);
            if (notifica)
            {
                OnInfoCoordinate(lat, lon);
            }
        }

        /// <summary>Picture of what the control shows: the picture set, or the map; null with neither.</summary>
        public Image Draw()
        {
            if (pbImmagine.Image != null && Controls.GetChildIndex(pbImmagine) == 0)
            {
                return new Bitmap(pbImmagine.Image);
            }
            if (browser.Url == null)
            {
                return null;
            }
            Size dimensione = browser.ClientSize;
            if (dimensione.Width < 50 || dimensione.Height < 50)
            {
                dimensione = new Size(640, 480);
            }
            Bitmap bmp = new Bitmap(dimensione.Width, dimensione.Height);
            using (Graphics g = Graphics.FromImage(bmp))
            {
                browser.Render(g, dimensione);
            }
            return bmp;
        }

        /// <summary>Shows the picture in place of the map; null goes back to the map.</summary>
        public void setImage(Image immagine)
        {
            pbImmagine.Image = immagine;
            pbImmagine.Visible = immagine != null;
            if (immagine != null)
            {
                pbImmagine.BringToFront();
            }
            else
            {
                browser.BringToFront();
            }
        }

        public Control getWebBrowser()
        {
            return browser;
        }

        private void Apri(string indirizzo, string etichetta)
        {
            browser.MarkerLabel = etichetta;
            browser.Navigate(indirizzo);
            browser.BringToFront();
        }

        /// <summary>A click puts the marker on the point clicked, keeps the view and reports the point.</summary>
        private void browser_MapClick(object sender, MapClickEventArgs e)
        {
            double clat = centroLat ?? e.Latitude;
            double clon = centroLon ?? e.Longitude;
            Apri(Indirizzo(clat, clon, e.Latitude, e.Longitude), Formatta(e.Latitude) + ", " + Formatta(e.Longitude));
            OnInfoCoordinate(e.Latitude, e.Longitude);
        }

        private void OnInfoCoordinate(double lat, double lon)
        {
            if (InfoCoordinate != null)
            {
                InfoCoordinate(this, new EventCoord { latitudine = Formatta(lat), longitudine = Formatta(lon) });
            }
        }

        private string Indirizzo(double centroLatitudine, double centroLongitudine, double? markerLat, double markerLon)
        {
            string marker = markerLat == null ? "" : "?mlat=" + Formatta(markerLat.Value) + "&mlon=" + Formatta(markerLon);
            return IndirizzoMappa + marker + "#map=" + ZoomSito + "/" + Formatta(centroLatitudine) + "/" + Formatta(centroLongitudine);
        }

        private static string Formatta(double gradi)
        {
            return gradi.ToString("0.000000", CultureInfo.InvariantCulture);
        }

        private static bool LeggiCoordinata(string testo, double limite, out double gradi)
        {
            gradi = 0;
            return testo != null
                && double.TryParse(testo.Trim().Replace(',', '.'), NumberStyles.Float, CultureInfo.InvariantCulture, out gradi)
                && Math.Abs(gradi) <= limite;
        }
    }
}
