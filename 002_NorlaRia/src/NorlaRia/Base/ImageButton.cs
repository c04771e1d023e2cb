/*
 * Implements a label that works as an image button, showing one composite picture normally and
 * another while the mouse is over it. Setting BackImage1 or ForeImage1 rebuilds the normal picture
 * by copying the back image and drawing the fore image at its top-left, then shows it at once. The
 * hover picture is rebuilt the same way from BackImage2 and ForeImage2 but is shown only on
 * MouseEnter. When HasHorizontalLines is on, each time a picture is shown, black lines are drawn
 * across its top and at y equal to the button height.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace NorlaRia.Base
{
    public class ImageButton : Label, ISupportInitialize
    {
        private IContainer components;

        public ImageButton()
            : base()
        {
            this.InitializeComponent();
            this.MouseEnter += new EventHandler(ImageButton_MouseEnter);
            this.MouseLeave += new EventHandler(ImageButton_MouseLeave);
            this.BackgroundImageLayout = ImageLayout.None;
        }
        private void Draw1()
        {
            // lock(this) keeps a rebuild and a redraw from interleaving on the same picture.
            lock (this)
            {
                if (image1 != null && hasHorizontalLines)
                {
                    Pen pen = new Pen(Color.Black, 1);
                    using (Graphics gr = Graphics.FromImage(image1))
                    {
                        gr.DrawLine(pen, 0, 0, this.Width, 0);
                        gr.DrawLine(pen, 0, this.Height, this.Width, this.Height);
                    }
                }
                this.BackgroundImage = image1;
            }
        }
        private void Draw2()
        {
            lock (this)
            {
                if (image2 != null && hasHorizontalLines)
                {
                    Pen pen = new Pen(Color.Black, 1);
                    using (Graphics gr = Graphics.FromImage(image2))
                    {
                        gr.DrawLine(pen, 0, 0, this.Width, 0);
                        gr.DrawLine(pen, 0, this.Height, this.Width, this.Height);
                    }
                }
                this.BackgroundImage = image2;
            }
        }
        private void CreateImage1()
        {
            lock (this)
            {
                // With no back image, the fore image itself becomes the normal picture, the same
                // instance rather than a copy.
                if (backImage1 == null)
                {
                    image1 = foreImage1;
                    this.Draw1();
                    return;
                }
                // Copying the back image means drawing the fore image never changes the caller's
                // back image, which BaseForm shares across its buttons.
                image1 = new Bitmap(backImage1);
                if (foreImage1 != null)
                {
                    using (Graphics gr = Graphics.FromImage(image1))
                    {
                        gr.DrawImage(foreImage1, 0, 0);
                    }
                }
                this.Draw1();
            }
        }

        /// <summary>
        /// Unlike CreateImage1, this does not display the result; the hover picture appears only
        /// when Draw2 runs on MouseEnter.
        /// </summary>
        private void CreateImage2()
        {
            lock (this)
            {
                if (backImage2 == null)
                {
                    image2 = foreImage2;
                    return;
                }
                image2 = new Bitmap(backImage2);
                if (foreImage2 != null)
                {
                    using (Graphics gr = Graphics.FromImage(image2))
                    {
                        gr.DrawImage(foreImage2, 0, 0);
                    }
                }
            }
        }

        private void ImageButton_MouseLeave(object sender, EventArgs e)
        {
            this.Draw1();
        }

        private void ImageButton_MouseEnter(object sender, EventArgs e)
        {
            this.Draw2();
        }

        private bool hasVerticalLines = false;

        public bool HasVerticalLines
        {
            get { return hasVerticalLines; }
            set { hasVerticalLines = value; }
        }

        private bool hasHorizontalLines = false;

        /// <summary>
        /// Read only when a picture is drawn, so it must be set before the images are assigned for
        /// the first picture to get its lines.
        /// </summary>
        public bool HasHorizontalLines
        {
            get { return hasHorizontalLines; }
            set { hasHorizontalLines = value; }
        }

        /// <summary>
        /// Pictures that are actually shown: image1 normally and image2 on hover, rebuilt by the
        /// image setters.
        /// </summary>
        Image image1;
        Image image2;
        Image backImage1;
        public Image BackImage1
        {
            get { return backImage1; }
            set { backImage1 = value; CreateImage1(); }
        }
        Image backImage2;
        public Image BackImage2
        {
            get { return backImage2; }
            set { backImage2 = value; CreateImage2(); }
        }
        Image foreImage1;
        public Image ForeImage1
        {
            get { return foreImage1; }
            set { foreImage1 = value; CreateImage1(); }
        }
        Image foreImage2;
        public Image ForeImage2
        {
            get { return foreImage2; }
            set { foreImage2 = value; CreateImage2(); }
        }


        #region ISupportInitialize Members

        /// <summary>
        /// Does nothing, so the designer's BeginInit and EndInit calls through ISupportInitialize
        /// succeed; the property setters still rebuild pictures at once.
        /// </summary>
        public void BeginInit()
        {

        }

        public void EndInit()
        {

        }

        #endregion

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
        }
    }
}
