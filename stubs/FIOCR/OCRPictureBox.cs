// Part of the stand-in for the OCR component FIOCR.FIOCR (see FIOCR.cs), which hands recognition to
// Debian's tesseract. This class drives the form's picture box: it shows the loaded image at its
// own size, scaled or zoomed, and lets the mouse select a rectangle of it. X, Y, Width, Height and
// Copy() are that selection in shown pixels.
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace FIOCR
{
    public class OCRPictureBox
    {
        const int SmallestWidth = 8;

        private readonly FIOCR owner;
        private readonly PictureBox box;
        private Bitmap original;
        private Bitmap shown;
        private Rectangle selection;
        private Point dragStart;
        private bool dragging;

        internal OCRPictureBox(FIOCR owner, PictureBox box)
        {
            this.owner = owner;
            this.box = box;
            box.MouseDown += Box_MouseDown;
            box.MouseMove += Box_MouseMove;
            box.MouseUp += Box_MouseUp;
            box.Paint += Box_Paint;
        }

        public int X { get { return selection.X; } }
        public int Y { get { return selection.Y; } }
        public int Width { get { return selection.Width; } }
        public int Height { get { return selection.Height; } }

        internal void Detach()
        {
            box.MouseDown -= Box_MouseDown;
            box.MouseMove -= Box_MouseMove;
            box.MouseUp -= Box_MouseUp;
            box.Paint -= Box_Paint;
        }

        internal static Bitmap LoadBitmap(string fileName)
        {
            using (Image image = Image.FromFile(fileName))
                return new Bitmap(image);
        }

        /// <summary>Shows the file at its own size; throws when it is not an image.</summary>
        public void LoadPictureBox(string fileName)
        {
            original = LoadBitmap(fileName);
            ScaleImageOriginalSize();
        }

        /// <summary>Shows the image as large as fits inside width x height, aspect ratio kept.</summary>
        public void ScaleImage(int width, int height)
        {
            if (original == null)
                return;
            // Of the two sizes that fill the width or the height, the larger that fits is taken,
            // so that the size shown now gives that same size again.
            Size byWidth = new Size(width, (int)Math.Round((double)original.Height * width / original.Width));
            Size byHeight = new Size((int)Math.Round((double)original.Width * height / original.Height), height);
            Size size = byWidth.Height <= height ? byWidth : byHeight;
            if (byHeight.Width <= width && byHeight.Width * byHeight.Height > size.Width * size.Height)
                size = byHeight;
            ShowScaled(size.Width);
        }

        public void ScaleImageOriginalSize()
        {
            if (original != null)
                Show(new Bitmap(original));
        }

        /// <summary>Makes the shown image n pixels wider (narrower for negative n).</summary>
        public void Zoom(int n)
        {
            if (shown != null)
                ShowScaled(Math.Max(SmallestWidth, shown.Width + n));
        }

        /// <summary>A new bitmap of the selected rectangle of the shown image.</summary>
        public Bitmap Copy()
        {
            Rectangle area = shown == null ? Rectangle.Empty : Rectangle.Intersect(selection, new Rectangle(Point.Empty, shown.Size));
            if (area.Width <= 0 || area.Height <= 0)
                throw new InvalidOperationException("Nothing is selected.");
            Bitmap copy = new Bitmap(area.Width, area.Height);
            using (Graphics g = Graphics.FromImage(copy))
                g.DrawImage(shown, new Rectangle(Point.Empty, area.Size), area, GraphicsUnit.Pixel);
            return copy;
        }

        internal void Select(Rectangle area)
        {
            selection = area;
            box.Invalidate();
        }

        private void ShowScaled(int width)
        {
            int height = Math.Max(1, (int)Math.Round((double)original.Height * width / original.Width));
            Bitmap scaled = new Bitmap(Math.Max(1, width), height);
            using (Graphics g = Graphics.FromImage(scaled))
            {
                g.InterpolationMode = InterpolationMode.HighQualityBicubic;
                g.DrawImage(original, new Rectangle(0, 0, scaled.Width, scaled.Height));
            }
            Show(scaled);
        }

        // Showing an image clears the selection and makes the whole shown image the BitmapImage.
        private void Show(Bitmap image)
        {
            shown = image;
            selection = Rectangle.Empty;
            box.Image = image;
            owner.BitmapImage = image;
        }

        private void Box_MouseDown(object sender, MouseEventArgs e)
        {
            if (e.Button != MouseButtons.Left || shown == null)
                return;
            dragging = true;
            dragStart = e.Location;
            Select(Rectangle.Empty);
        }

        // The form's own MouseUp handler runs before this class's, so the rectangle is made final
        // here, at each move.
        private void Box_MouseMove(object sender, MouseEventArgs e)
        {
            if (!dragging)
                return;
            Rectangle drawn = Rectangle.FromLTRB(Math.Min(dragStart.X, e.X), Math.Min(dragStart.Y, e.Y),
                Math.Max(dragStart.X, e.X), Math.Max(dragStart.Y, e.Y));
            Select(Rectangle.Intersect(drawn, new Rectangle(Point.Empty, shown.Size)));
        }

        private void Box_MouseUp(object sender, MouseEventArgs e)
        {
            dragging = false;
        }

        private void Box_Paint(object sender, PaintEventArgs e)
        {
            if (selection.Width <= 0 || selection.Height <= 0)
                return;
            using (Pen pen = new Pen(Color.Red) { DashStyle = DashStyle.Dash })
                e.Graphics.DrawRectangle(pen, selection.X, selection.Y, selection.Width - 1, selection.Height - 1);
        }
    }
}
