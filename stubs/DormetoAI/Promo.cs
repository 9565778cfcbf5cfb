// Stand-in for the maker's DormeTo.AI promotion (an advertisement). The bar shows while the
// product's flag is unset; closing the bar sets the flag (a file in the user's application data)
// and ResetFlag clears it, so the bar shows again.
using System;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Windows.Forms;

namespace DormetoAI
{
    public static class Promo
    {
        private const string Site = "http://www.vendorinfo.example/ai/";

        private static string FlagFile(string product)
        {
            return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "DormetoAI", product + ".closed");
        }

        public static bool ShouldShow(string product)
        {
            return !File.Exists(FlagFile(product));
        }

        public static void ResetFlag(string product)
        {
            if (File.Exists(FlagFile(product))) File.Delete(FlagFile(product));
        }

        internal static void SetFlag(string product)
        {
            Directory.CreateDirectory(Path.GetDirectoryName(FlagFile(product)));
            File.WriteAllText(FlagFile(product), DateTime.Now.ToString("o"));
        }

        public static Control CreateInfoBar(string product)
        {
            return new AIPromoInfoBar(product);
        }

        /// <summary>A 32 px icon drawn for the ribbon button.</summary>
        public static Image Icon()
        {
            Bitmap bmp = new Bitmap(32, 32);
            using (Graphics g = Graphics.FromImage(bmp))
            using (Font font = new Font(FontFamily.GenericSansSerif, 11f, FontStyle.Bold))
            {
                g.Clear(Color.Transparent);
                g.FillEllipse(new SolidBrush(Color.FromArgb(40, 90, 200)), 1, 1, 30, 30);
                StringFormat centre = new StringFormat { Alignment = StringAlignment.Center, LineAlignment = StringAlignment.Center };
                g.DrawString("AI", font, Brushes.White, new RectangleF(0, 0, 32, 32), centre);
            }
            return bmp;
        }

        public static void OpenSite()
        {
            try
            {
                Process.Start(Site);
            }
            catch (Exception)
            {
            }
        }
    }

    public class AIPromoInfoBar : Panel
    {
        public AIPromoInfoBar(string product)
        {
            Height = 30;
            BackColor = Color.FromArgb(221, 235, 255);
            Label text = new Label { Dock = DockStyle.Fill, TextAlign = ContentAlignment.MiddleLeft, Padding = new Padding(8, 0, 0, 0), Text = "DormeTo.AI: l'assistente per le indagini geofisiche." };
            Button link = new Button { Dock = DockStyle.Right, Width = 120, FlatStyle = FlatStyle.Flat, Text = "Scopri di più" };
            link.Click += (s, e) => Promo.OpenSite();
            Button close = new Button { Dock = DockStyle.Right, Width = 30, FlatStyle = FlatStyle.Flat, Text = "×" };
            close.Click += (s, e) =>
            {
                Promo.SetFlag(product);
                Hide();
            };
            Controls.Add(text);
            Controls.Add(link);
            Controls.Add(close);
        }
    }
}
