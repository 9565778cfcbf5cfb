using System.Globalization;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Dormeto.WebBrowser;
using Easy_HVSR;
using Xunit;
using static EasyHVSR.Tests.Strumenti;

namespace EasyHVSR.Tests
{
    public class SiteMapTests
    {
        [Fact]
        public void MapClickGivesTheCoordinatesOfThePointAndFillsTheSiteFields()
        {
            Thread.CurrentThread.CurrentCulture = new CultureInfo("it-IT");
            using (FMain f = new FMain(new string[0]))
            {
                // A new project, as the program starts one.
                typeof(FMain).GetField("xp", BindingFlags.Instance | BindingFlags.NonPublic).SetValue(f, cProgetto.getNewIstance());
                GSControlWebBrowser wb = Campo<GSControlWebBrowser>(f, "WB");
                // Coordinates as an Italian user types them: decimal comma or point.
                wb.Navigate("45,5", "9.2", true);
                Control mappa = wb.getWebBrowser();
                // 256 px east and 128 px north of the centre, at the map's zoom (15) in Web Mercator.
                MouseEventArgs click = new MouseEventArgs(MouseButtons.Left, 1, mappa.ClientSize.Width / 2 + 256, mappa.ClientSize.Height / 2 - 128, 0);
                typeof(Control).GetMethod("OnMouseClick", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(mappa, new object[] { click });

                // Decimal degrees with a point and six decimals; half a pixel (an odd map size) is 2e-5 degrees.
                string lat = Campo<TextBox>(f, "inputTextBoxLatitudine").Text;
                string lon = Campo<TextBox>(f, "inputTextBoxLongitudine").Text;
                Assert.Matches(@"^\d+\.\d{6}$", lat);
                Assert.Matches(@"^\d+\.\d{6}$", lon);
                Assert.InRange(double.Parse(lat, CultureInfo.InvariantCulture), 45.503850 - 3e-5, 45.503850 + 3e-5);
                Assert.InRange(double.Parse(lon, CultureInfo.InvariantCulture), 9.210986 - 3e-5, 9.210986 + 3e-5);
                cProgetto xp = Campo<cProgetto>(f, "xp");
                Assert.Equal(lat, xp.Latitudine);
                Assert.Equal(lon, xp.Longitudine);
                Assert.True(Campo<bool>(f, "Modifica"));
            }
        }
    }
}
