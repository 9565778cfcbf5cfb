using System.Drawing;
using System.Globalization;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Dormeto.WebBrowser;
using Easy_HVSR;
using Xunit;

namespace EasyHVSR.Tests
{
    public class SiteMapTests
    {
        private static T Campo<T>(FMain f, string nome)
        {
            return (T)typeof(FMain).GetField(nome, BindingFlags.Instance | BindingFlags.NonPublic | BindingFlags.Public).GetValue(f);
        }

        [Fact]
        public void MapClickGivesTheCoordinatesOfThePointAndFillsTheSiteFields()
        {
            Thread.CurrentThread.CurrentCulture = new CultureInfo("it-IT");
            using (FMain f = new FMain(new string[0]))
            {
                // A new project, as the program starts one.
                typeof(FMain).GetField("xp", BindingFlags.Instance | BindingFlags.NonPublic).SetValue(f, cProgetto.getNewIstance());
                GSControlWebBrowser wb = Campo<GSControlWebBrowser>(f, "WB");
                wb.Size = new Size(400, 300);
                // Coordinates as an Italian user types them: decimal comma or point.
                wb.Navigate("45,5", "9.2", true);
                Control mappa = wb.getWebBrowser();
                // 256 px east and 128 px north of the centre, at the map's zoom (15) in Web Mercator.
                MouseEventArgs click = new MouseEventArgs(MouseButtons.Left, 1, mappa.ClientSize.Width / 2 + 256, mappa.ClientSize.Height / 2 - 128, 0);
                typeof(Control).GetMethod("OnMouseClick", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(mappa, new object[] { click });

                Assert.Equal("45.503850", Campo<TextBox>(f, "inputTextBoxLatitudine").Text);
                Assert.Equal("9.210986", Campo<TextBox>(f, "inputTextBoxLongitudine").Text);
                cProgetto xp = Campo<cProgetto>(f, "xp");
                Assert.Equal("45.503850", xp.Latitudine);
                Assert.Equal("9.210986", xp.Longitudine);
                Assert.True(Campo<bool>(f, "Modifica"));
            }
        }
    }
}
