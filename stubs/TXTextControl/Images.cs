// Stand-in for TX Text Control (see TXTextControl.csproj): images placed in the text.
using System.Drawing;
using System.IO;

namespace TXTextControl
{
    /// <summary>An image for the text; the scaling is a percentage of its size in pixels.</summary>
    public class Image
    {
        internal readonly System.Drawing.Image Picture;

        /// <summary>Reads the file at once, so it can be deleted afterwards. The format is read from the file.</summary>
        public Image(string fileName, int filterIndex)
        {
            using (MemoryStream ms = new MemoryStream(File.ReadAllBytes(fileName)))
            using (System.Drawing.Image img = System.Drawing.Image.FromStream(ms))
            {
                Picture = new Bitmap(img);
            }
            HorizontalScaling = 100;
            VerticalScaling = 100;
        }

        public Image(System.Drawing.Image image)
        {
            Picture = new Bitmap(image);
            HorizontalScaling = 100;
            VerticalScaling = 100;
        }

        public int HorizontalScaling { get; set; }
        public int VerticalScaling { get; set; }
    }

    public class ImageCollection
    {
        private readonly TextControl tx;

        internal ImageCollection(TextControl tx)
        {
            this.tx = tx;
        }

        /// <summary>Inserts the image as a character at textPosition (-1: the input position, which moves after it).</summary>
        public bool Add(Image image, int textPosition)
        {
            tx.InsertImage(image, textPosition);
            return true;
        }

        public bool Add(Image image, HorizontalAlignment alignment, int textPosition, ImageInsertionMode insertionMode)
        {
            tx.InsertImage(image, textPosition);
            return true;
        }
    }
}
