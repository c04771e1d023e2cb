/*
 * Draws a checkbox whose box is covered by one of six images, chosen by checked state, enabled
 * state and whether the mouse is over it. The Paint handler fills the box area with the background
 * color and draws the chosen image there. Mouse enter and leave flip the hover flag, switch the
 * font between bold and regular, swap ForeColor and force a repaint. The images load on first use
 * from embedded PNG resources and are cached in static fields shared by every instance; static
 * setters can replace them.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.IO;
using System.Reflection;
using NorlaRia.Base;

namespace NorlaRia.UIComponents
{
    public class ImageCheckBox : CheckBox
    {
        /// <summary>
        /// GetBitmap appends the file name to this prefix to form the full manifest resource name.
        /// </summary>
        private const string IMAGES_PATH = "NorlaRia.Base.Bitmaps.CheckBoxImages.";
     
        public ImageCheckBox()
        {
            Paint += new PaintEventHandler(ImageCheckBox_Paint);
            MouseEnter += new EventHandler(ImageCheckBox_MouseEnter);
            MouseLeave += new EventHandler(ImageCheckBox_MouseLeave);
            FlatStyle = FlatStyle.Flat;
            AutoSize = true;
            Height = 17;
            this.BackColor = CONSTS.MAIN_BACK_COLOR;
        }

        private bool isMouseOver = false;
        private Color prevColor;
        private void ImageCheckBox_MouseLeave(object sender, EventArgs e)
        {
            isMouseOver = false;
            Font = new Font(Font, FontStyle.Regular);
            ForeColor = prevColor;
            Refresh();
        }

        private void ImageCheckBox_MouseEnter(object sender, EventArgs e)
        {
            isMouseOver = true;
            Font = new Font(Font, FontStyle.Bold);
            // The color is saved before it is replaced, so leaving can restore whatever the caller
            // had set.
            prevColor = ForeColor;
            ForeColor = CONSTS.CHECKBOX_HOT_COLOR;
            Refresh();
        }

        /// <summary>
        /// With a 17-pixel height, centerY is 8, so the 14-by-14 square filled at x 0 covers y 1 to
        /// 14. The image is centered on the same row.
        /// </summary>
        private void ImageCheckBox_Paint(object sender, PaintEventArgs e)
        {
            int centerY = Height / 2;

            int checkSize = 14;
            Graphics g = e.Graphics;

            Pen back = new Pen(CONSTS.MAIN_BACK_COLOR);
            g.FillRectangle(back.Brush, 0, centerY - checkSize/2, checkSize, checkSize);

            Image image = GetImage();
            g.DrawImage(image, 0, centerY - image.Height / 2);

        }

        /// <summary>
        /// Enabled is tested before hover, so a disabled box shows an inactive image even with the
        /// mouse over it; the checked state picks between the check and uncheck sets.
        /// </summary>
        private Image GetImage()
        {
            if(Checked)
            {
                if (!Enabled)
                    return CheckInactiveImage;

                if (isMouseOver)
                    return CheckActiveImage;

                return CheckImage;
            }
            if (!Enabled)
                return UncheckInactiveImage;

            if (isMouseOver)
                return UncheckActiveImage;
            return UncheckImage;
        }

        /// <summary>
        /// Each cache stays null until its property is first read.
        /// </summary>
        private static Image checkImage = null;
        private static Image uncheckImage = null;
        private static Image checkActiveImage = null;
        private static Image uncheckActiveImage = null;
        private static Image checkInactiveImage = null;
        private static Image uncheckInactiveImage = null;

        /// <summary>
        /// Assigning null through a setter makes the next read reload the embedded image.
        /// </summary>
        public static Image CheckImage
        {
            get
            {
                if (checkImage == null)
                    checkImage = GetBitmap("check.png");
                return checkImage;
            }
            set { checkImage = value; }
        }

        public static Image CheckActiveImage
        {
            get
            {
                if (checkActiveImage == null)
                    checkActiveImage = GetBitmap("check_active.png");
                return checkActiveImage;
            }
            set { checkActiveImage = value; }
        }

        public static Image CheckInactiveImage
        {
            get
            {
                if (checkInactiveImage == null)
                    checkInactiveImage = GetBitmap("check_inactive.png");
                return checkInactiveImage;
            }
            set { checkInactiveImage = value; }
        }

        public static Image UncheckImage
        {
            get
            {
                if (uncheckImage == null)
                    uncheckImage = GetBitmap("uncheck.png");
                return uncheckImage;
            }
            set { uncheckImage = value; }
        }

        public static Image UncheckActiveImage
        {
            get
            {
                if (uncheckActiveImage == null)
                    uncheckActiveImage = GetBitmap("uncheck_active.png");
                return uncheckActiveImage;
            }
            set { uncheckActiveImage = value; }
        }

        public static Image UncheckInactiveImage
        {
            get
            {
                if (uncheckInactiveImage == null)
                    uncheckInactiveImage = GetBitmap("uncheck_inactive.png");
                return uncheckInactiveImage;
            }
            set { uncheckInactiveImage = value; }
        }

        /// <summary>
        /// A Bitmap built from a stream needs that stream to stay open, so the copy lets both the
        /// stream and the source be disposed. A missing resource yields a null stream, and the
        /// Bitmap constructor then throws.
        /// </summary>
        private static Bitmap GetBitmap(string name)
        {
            using (Stream stream = Assembly.GetAssembly(typeof(ImageCheckBox)).GetManifestResourceStream(IMAGES_PATH + name))
            using (Bitmap source = new Bitmap(stream))
                return new Bitmap(source);
        }

    }
}
