// Stand-in for the ComponentOne framework icons (C1.Framework), written from the program's calls:
// an icon carries the image it is given; an icon set is a list of icons of several sizes.
using System;
using System.Collections.ObjectModel;
using System.Drawing;

namespace C1.Framework
{
    /// <summary>An icon of a given size, drawn in a given colour.</summary>
    public abstract class C1Icon
    {
        protected C1Icon(string key, Size size, Color color)
        {
            Key = key;
            Size = size;
            Color = color;
        }

        public string Key { get; set; }
        public Size Size { get; set; }
        public Color Color { get; set; }

        /// <summary>The icon as an image of its size (null when it has none).</summary>
        public abstract Image ToImage();
    }

    /// <summary>An icon made from a bitmap.</summary>
    public class C1BitmapIcon : C1Icon
    {
        public C1BitmapIcon(string key, Size size, Color color, Image source)
            : base(key, size, color)
        {
            Source = source;
        }

        public Image Source { get; set; }

        public override Image ToImage()
        {
            return Source;
        }
    }

    /// <summary>The icons of an item, in several sizes; tells its owner when it changes.</summary>
    public class C1IconCollection : Collection<C1Icon>
    {
        public event EventHandler Changed;

        /// <summary>The icon whose size is nearest to <paramref name="size"/>, as an image.</summary>
        public Image GetImage(Size size)
        {
            C1Icon best = null;
            foreach (C1Icon icon in this)
            {
                if (icon == null || icon.ToImage() == null) continue;
                if (best == null || Math.Abs(icon.Size.Width - size.Width) < Math.Abs(best.Size.Width - size.Width))
                    best = icon;
            }
            return best?.ToImage();
        }

        protected override void InsertItem(int index, C1Icon item) { base.InsertItem(index, item); OnChanged(); }
        protected override void SetItem(int index, C1Icon item) { base.SetItem(index, item); OnChanged(); }
        protected override void RemoveItem(int index) { base.RemoveItem(index); OnChanged(); }
        protected override void ClearItems() { base.ClearItems(); OnChanged(); }

        private void OnChanged() { Changed?.Invoke(this, EventArgs.Empty); }
    }

    /// <summary>Which dimensions of a control follow its content.</summary>
    [Flags]
    public enum AutoSizeElement
    {
        None = 0,
        Width = 1,
        Height = 2,
        Both = Width | Height
    }
}
