/*
 * Builds the main window and checks private fields through reflection. The first test covers where
 * the chart containers and the browser sit in the main table, and that no ribbon text still starts
 * with a numeric id. The second test checks that ConfigurazioneTracce shares the table height
 * among the three trace charts.
 */
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using Easy_HVSR;
using Xunit;
using static EasyHVSR.Tests.Strumenti;

namespace EasyHVSR.Tests
{
    [Collection("FMain")]
    public class MainWindowTests
    {
        [Fact]
        public void MainWindowHoldsTheChartAreaAndNoDesignerIds()
        {
            using (FMain f = new FMain(new string[0]))
            {
                // Campo reads a private field by name through reflection.
                TableLayoutPanel t = Campo<TableLayoutPanel>(f, "tableLayoutPanel1");
                Assert.Equal(8, t.RowCount);
                Assert.Equal(2, t.ColumnCount);
                // Each chart is compared through its Parent, the container that occupies the cell.
                // The browser WB at row 7 sits in its cell directly.
                Assert.Same(Campo<Control>(f, "ChartNS").Parent, t.GetControlFromPosition(0, 0));
                Assert.Same(Campo<Control>(f, "ChartEO").Parent, t.GetControlFromPosition(0, 1));
                Assert.Same(Campo<Control>(f, "ChartUD").Parent, t.GetControlFromPosition(0, 2));
                Assert.Same(Campo<Control>(f, "ChartHV").Parent, t.GetControlFromPosition(0, 4));
                Assert.Same(Campo<Control>(f, "ChartMappaDirezione").Parent, t.GetControlFromPosition(1, 5));
                Assert.Same(Campo<Control>(f, "WB"), t.GetControlFromPosition(0, 7));
                Assert.True(Campo<Control>(f, "PannelloGrafici").Contains(t));

                // Matches a text that starts with three to five digits followed by a non-digit,
                // such as "1234 Apri". A text made only of digits does not match.
                Regex id = new Regex(@"^\d{3,5}\D");
                var testi = typeof(FMain).GetFields(Tutti)
                    .Where(c => typeof(C1.Win.Ribbon.RibbonItem).IsAssignableFrom(c.FieldType))
                    .Select(c => (C1.Win.Ribbon.RibbonItem)c.GetValue(f))
                    .Where(i => i != null && i.Text != null)
                    .Select(i => i.Text).ToList();
                // Guards against an empty list, which would let the DoesNotContain check pass with
                // nothing checked.
                Assert.NotEmpty(testi);
                Assert.DoesNotContain(testi, s => id.IsMatch(s));
            }
        }

        [Fact]
        public void TracesLayoutGivesTheThreeTraceChartsTheChartArea()
        {
            using (FMain f = new FMain(new string[0]))
            {
                TableLayoutPanel t = Campo<TableLayoutPanel>(f, "tableLayoutPanel1");
                // Undocked and given a fixed size so the layout no longer depends on the form's
                // size. With 600 px for three charts, each should come out near 200 px, hence the
                // 190 to 210 range.
                t.Dock = DockStyle.None;
                t.Size = new System.Drawing.Size(700, 600);
                f.ConfigurazioneTracce();
                t.PerformLayout();
                foreach (string nome in new[] { "ChartNS", "ChartEO", "ChartUD" })
                    Assert.InRange(Campo<Control>(f, nome).Parent.Height, 190, 210);
            }
        }
    }
}
