/*
 * Builds a borderless form that draws its own caption bar with close, minimize, tray and help
 * buttons and optional tiled border strips, as a base for other forms. InitializeComponent lays
 * the controls out at a fixed 518 by 205 size. The constructor then loads images from
 * BitmapManager and wires up the button clicks. Dragging the caption moves the window by passing
 * the mouse press to Windows as a title-bar press. Setting ClientSize through this class moves the
 * buttons and borders to fit the new size, and the caption text is kept equal to the form's Text.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using NorlaRia.Base.Bitmaps;

namespace NorlaRia.Base
{
	public class BaseForm : Form
    {
		/// <summary>
		/// Sending WM_NCLBUTTONDOWN with HT_CAPTION makes Windows act as if the title bar was
		/// pressed, which starts a native window drag; see captionLabel_MouseMove.
		/// </summary>
		public const int WM_NCLBUTTONDOWN = 161;
		public const int HT_CAPTION = 2;
        private IContainer components;
        protected Label captionLabel;
        protected Panel panel1;
		protected ImageButton closeButton;
		protected ImageButton minimizeButton;
		protected Label borderLabel;
		protected Label borderLabel1;
		protected Label borderLabel2;
		protected ImageButton toTrayButton;
		protected ImageButton helpButton;
        /// <summary>
        /// Backing delegate for HelpClicked, raised only from helpButton_Click.
        /// </summary>
        private EventHandler helpClicked;
        [DllImport("user32.dll", EntryPoint="SendMessage")]
        public static extern int SendMessage(IntPtr hWnd, int Msg, int wParam, int lParam);
		[DllImport("user32.dll", EntryPoint="ReleaseCapture")]
		public static extern bool ReleaseCapture();

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Controls are added with panel1 last, which puts it at the back of the z-order so the
        /// caption, buttons and border strips paint over the docked panel.
        /// </summary>
        private void InitializeComponent()
        {
			System.ComponentModel.ComponentResourceManager resources  = 
				new System.ComponentModel.ComponentResourceManager(typeof(BaseForm));
			this.captionLabel = new System.Windows.Forms.Label();
			this.closeButton = new ImageButton();
			this.panel1 = new System.Windows.Forms.Panel();
			this.minimizeButton = new ImageButton();
			this.borderLabel = new System.Windows.Forms.Label();
			this.borderLabel1 = new System.Windows.Forms.Label();
			this.borderLabel2 = new System.Windows.Forms.Label();
			this.toTrayButton = new ImageButton();
			this.helpButton = new ImageButton();
			((System.ComponentModel.ISupportInitialize)(this.closeButton)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.minimizeButton)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.toTrayButton)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.helpButton)).BeginInit();
			this.SuspendLayout();
            // 
            // captionLabel
            // 
            this.captionLabel.Anchor = ((System.Windows.Forms.AnchorStyles)(((AnchorStyles.Top 
				| AnchorStyles.Left) 
				| AnchorStyles.Right)));
			this.captionLabel.BackColor = System.Drawing.Color.Transparent;
			this.captionLabel.Cursor = System.Windows.Forms.Cursors.Arrow;
			this.captionLabel.Font = new Font("Microsoft Sans Serif", 8.25F, 
				((System.Drawing.FontStyle)(FontStyle.Bold)), GraphicsUnit.Point, ((byte)(204)));
			this.captionLabel.ForeColor = System.Drawing.Color.WhiteSmoke;
			this.captionLabel.Location = new System.Drawing.Point(0, 0);
			this.captionLabel.Name = "captionLabel";
			this.captionLabel.Size = new System.Drawing.Size(518, 18);
			this.captionLabel.TabIndex = 6;
			this.captionLabel.Text = "PanelCaption";
			this.captionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
			this.captionLabel.MouseMove += new System.Windows.Forms.MouseEventHandler(this.captionLabel_MouseMove);
			this.captionLabel.TextChanged += new System.EventHandler(this.captionLabel_TextChanged);
            // 
            // closeButton
            // 
            this.closeButton.Anchor = ((System.Windows.Forms.AnchorStyles)((AnchorStyles.Top | AnchorStyles.Right)));
			this.closeButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
			this.closeButton.BackImage1 = null;
			this.closeButton.BackImage2 = null;
			this.closeButton.ForeImage1 = null;
			this.closeButton.ForeImage2 = null;
			this.closeButton.HasHorizontalLines = false;
			this.closeButton.HasVerticalLines = false;
			this.closeButton.Location = new System.Drawing.Point(496, 0);
			this.closeButton.Name = "closeButton";
			this.closeButton.Size = new System.Drawing.Size(18, 18);
			this.closeButton.TabIndex = 0;
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.Color.Transparent;
			this.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.panel1.Dock = System.Windows.Forms.DockStyle.Fill;
			this.panel1.Location = new System.Drawing.Point(0, 0);
			this.panel1.Name = "panel1";
			this.panel1.Size = new System.Drawing.Size(518, 205);
			this.panel1.TabIndex = 7;
            // 
            // minimizeButton
            // 
            this.minimizeButton.Anchor = ((System.Windows.Forms.AnchorStyles)((AnchorStyles.Top | AnchorStyles.Right)));
			this.minimizeButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
			this.minimizeButton.BackImage1 = null;
			this.minimizeButton.BackImage2 = null;
			this.minimizeButton.ForeImage1 = null;
			this.minimizeButton.ForeImage2 = null;
			this.minimizeButton.HasHorizontalLines = false;
			this.minimizeButton.HasVerticalLines = false;
			this.minimizeButton.Location = new System.Drawing.Point(476, 0);
			this.minimizeButton.Name = "minimizeButton";
			this.minimizeButton.Size = new System.Drawing.Size(18, 18);
			this.minimizeButton.TabIndex = 8;
            // 
            // borderLabel
            // 
            this.borderLabel.Anchor = ((System.Windows.Forms.AnchorStyles)(((AnchorStyles.Bottom 
				| AnchorStyles.Left) 
				| AnchorStyles.Right)));
			this.borderLabel.Location = new System.Drawing.Point(0, 199);
			this.borderLabel.Name = "borderLabel";
			this.borderLabel.Size = new System.Drawing.Size(518, 5);
			this.borderLabel.TabIndex = 9;
            // 
            // borderLabel1
            // 
            this.borderLabel1.Anchor = ((System.Windows.Forms.AnchorStyles)(((AnchorStyles.Top 
				| AnchorStyles.Bottom) 
				| AnchorStyles.Left)));
			this.borderLabel1.Location = new System.Drawing.Point(0, 18);
			this.borderLabel1.Name = "borderLabel1";
			this.borderLabel1.Size = new System.Drawing.Size(5, 178);
			this.borderLabel1.TabIndex = 10;
            // 
            // borderLabel2
            // 
            this.borderLabel2.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Right;
			this.borderLabel2.Location = new System.Drawing.Point(512, 18);
			this.borderLabel2.Name = "borderLabel2";
			this.borderLabel2.Size = new System.Drawing.Size(3, 178);
			this.borderLabel2.TabIndex = 11;
            // 
            // toTrayButton
            // 
            this.toTrayButton.Anchor = ((System.Windows.Forms.AnchorStyles)((AnchorStyles.Top | AnchorStyles.Right)));
			this.toTrayButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
			this.toTrayButton.BackImage1 = null;
			this.toTrayButton.BackImage2 = null;
			this.toTrayButton.ForeImage1 = null;
			this.toTrayButton.ForeImage2 = null;
			this.toTrayButton.HasHorizontalLines = false;
			this.toTrayButton.HasVerticalLines = false;
			this.toTrayButton.Location = new System.Drawing.Point(456, 0);
			this.toTrayButton.Name = "toTrayButton";
			this.toTrayButton.Size = new System.Drawing.Size(18, 18);
			this.toTrayButton.TabIndex = 12;
			this.toTrayButton.Visible = false;
            // 
            // helpButton
            // 
            this.helpButton.Anchor = ((System.Windows.Forms.AnchorStyles)((AnchorStyles.Top | AnchorStyles.Right)));
			this.helpButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None;
			this.helpButton.BackImage1 = null;
			this.helpButton.BackImage2 = null;
			this.helpButton.ForeImage1 = null;
			this.helpButton.ForeImage2 = null;
			this.helpButton.HasHorizontalLines = false;
			this.helpButton.HasVerticalLines = false;
			this.helpButton.Location = new System.Drawing.Point(431, 0);
			this.helpButton.Name = "helpButton";
			this.helpButton.Size = new System.Drawing.Size(18, 18);
			this.helpButton.TabIndex = 13;
			this.helpButton.Visible = false;
            // 
            // BaseForm
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(518, 205);
			this.Controls.Add(this.toTrayButton);
			this.Controls.Add(this.borderLabel2);
			this.Controls.Add(this.borderLabel1);
			this.Controls.Add(this.borderLabel);
			this.Controls.Add(this.minimizeButton);
			this.Controls.Add(this.closeButton);
			this.Controls.Add(this.helpButton);
			this.Controls.Add(this.captionLabel);
			this.Controls.Add(this.panel1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.Name = "BaseForm";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "BaseForm";
			((System.ComponentModel.ISupportInitialize)(this.closeButton)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.minimizeButton)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.toTrayButton)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.helpButton)).EndInit();
			this.ResumeLayout(false);

        }


		public event EventHandler HelpClicked
		{
			// Synchronized accessors lock on the form instance while a handler is added or
			// removed.
			[MethodImpl(MethodImplOptions.Synchronized)]
			add
			{
				helpClicked += value;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			remove
			{
				helpClicked -= value;
			}
		}

		public BaseForm()
		{
			this.InitializeComponent();
			this.BackColor = CONSTS.MAIN_BACK_COLOR;
			this.ForeColor = CONSTS.MAIN_FORE_COLOR;
			this.captionLabel.BackgroundImage = NorlaRia.Base.Bitmaps.BitmapManager.FormCaptionImage;
			this.captionLabel.Text = this.Text;
			// Lines must be turned on before the images are set, because ImageButton only draws
			// them when it rebuilds or redraws a picture.
			toTrayButton.HasHorizontalLines = true;
			minimizeButton.HasHorizontalLines = true;
			closeButton.HasHorizontalLines = true;
			// Each caption button uses the caption image as both its normal and hover back image,
			// so only the fore icon changes on hover.
			this.closeButton.BackImage1 = this.closeButton.BackImage2 = this.captionLabel.BackgroundImage;
			this.closeButton.ForeImage1 = NorlaRia.Base.Bitmaps.BitmapManager.Close1;
			this.closeButton.ForeImage2 = NorlaRia.Base.Bitmaps.BitmapManager.Close2;
			this.closeButton.Click += new EventHandler(closeButton_Click);
			this.minimizeButton.BackImage1 = this.minimizeButton.BackImage2 = this.captionLabel.BackgroundImage;
			this.minimizeButton.ForeImage1 = BitmapManager.Minimize1;
			this.minimizeButton.ForeImage2 = BitmapManager.Minimize2;
			this.minimizeButton.Click += new EventHandler(minimizeButton_Click);
			this.toTrayButton.BackImage1 = this.toTrayButton.BackImage2 = this.captionLabel.BackgroundImage;
			this.toTrayButton.ForeImage1 = NorlaRia.Base.Bitmaps.BitmapManager.ToTray1;
			this.toTrayButton.ForeImage2 = NorlaRia.Base.Bitmaps.BitmapManager.ToTray2;
			this.helpButton.BackImage1 = this.helpButton.BackImage2 = this.captionLabel.BackgroundImage;
			this.helpButton.ForeImage1 = BitmapManager.Help1;
			this.helpButton.ForeImage2 = BitmapManager.Help2;
			this.helpButton.Click += new System.EventHandler(this.helpButton_Click);
			this.panel1.Paint += new System.Windows.Forms.PaintEventHandler(this.panel1_Paint);
			this.borderLabel2.BackgroundImageLayout = this.borderLabel1.BackgroundImageLayout = 
				this.borderLabel.BackgroundImageLayout = ImageLayout.Tile;
			this.borderLabel.BackgroundImage = NorlaRia.Base.Bitmaps.BitmapManager.CaptionImage;
			this.borderLabel1.BackgroundImage = BitmapManager.BaraVertical1;
			this.borderLabel2.BackgroundImage = NorlaRia.Base.Bitmaps.BitmapManager.BaraVertical2;
			// The border strips get their tiles here but stay hidden until a derived form shows
			// them.
			this.borderLabel.Visible = this.borderLabel1.Visible = this.borderLabel2.Visible = false;
			System.Windows.Forms.ToolTip toolTip1 = new System.Windows.Forms.ToolTip();
			toolTip1.SetToolTip(this.minimizeButton, "Minimize");
			toolTip1.SetToolTip(this.closeButton, "Close");
			toolTip1.SetToolTip(this.toTrayButton, "Minimize to tray");
		}

        private void helpButton_Click(object sender, EventArgs e)
        {
            // Handlers receive the form as sender, not the button.
            if (this.helpClicked != null)
            {
                this.helpClicked(this, EventArgs.Empty);
            }
        }

		private void panel1_Paint(object sender, PaintEventArgs e)
		{
			// The 2-pixel pen is centred on the rectangle edge, so shrinking width and height by
			// the pen width keeps the right and bottom strokes inside the panel; a 518-wide panel
			// gets a 516-wide rectangle.
			int num = 2;
			Graphics graphics1 = e.Graphics;
			System.Drawing.Pen mae = new Pen(Color.Black, (float) num);
			graphics1.DrawRectangle(mae, 0, 0, this.panel1.Width - num, this.panel1.Height - num);
		}
        private void minimizeButton_Click(object sender, EventArgs e)
        {
            this.WindowState = FormWindowState.Minimized;
        }

		/// <summary>
		/// Virtual so derived forms can replace what the close button does.
		/// </summary>
		protected virtual void closeButton_Click(object sender, EventArgs e)
		{
			this.Close();
		}

		/// <summary>
		/// Hides Form.ClientSize rather than overriding it, so RearangeControls runs only when the
		/// size is set through a BaseForm-typed reference or from inside this class, including
		/// InitializeComponent.
		/// </summary>
		public Size ClientSize
		{
			get { return base.ClientSize; }
			set { base.ClientSize = value; this.RearangeControls(); }
		}
		/// <summary>
		/// Buttons are laid out right to left from the close button, each one button-width left of
		/// the last; at width 518 the close, minimize, tray and help buttons land at X 497, 479,
		/// 461 and 443.
		/// </summary>
		private void RearangeControls()
		{
			int y = 0;
			this.captionLabel.Size = new Size(this.ClientSize.Width, this.captionLabel.Height);
			this.closeButton.Location = new Point(this.ClientSize.Width - this.closeButton.Width - 3, y);
			this.minimizeButton.Location = new Point(this.closeButton.Location.X - this.closeButton.Width, y);
			this.toTrayButton.Location = new Point(this.minimizeButton.Location.X - this.minimizeButton.Width, y);
			this.helpButton.Location = new Point(this.toTrayButton.Location.X - this.toTrayButton.Width, y);
			this.borderLabel.Size = new Size(this.ClientSize.Width, this.borderLabel.Height);
			this.borderLabel.Location = new Point(0, this.ClientSize.Height - this.borderLabel.Height);
			// Side strips run from under the caption down to the bottom strip plus one pixel; at
			// height 205 that is 205 - 18 - 5 + 1 = 183.
			this.borderLabel2.Size = this.borderLabel1.Size = new Size(this.borderLabel1.Width, this.ClientSize.Height - 
				this.captionLabel.Height - this.borderLabel.Height + 1);
			this.borderLabel1.Location = new Point(0, this.captionLabel.Height);
			this.borderLabel2.Location = new Point(this.ClientSize.Width - this.borderLabel2.Width, this.captionLabel.Height);
		}

		public override string Text
		{
			get	{ return base.Text;	}
			// captionLabel_TextChanged puts the form's Text back whenever the label is changed
			// elsewhere, so the caption always mirrors Text.
			set { base.Text = value;	captionLabel.Text = value; }
		}

		private void captionLabel_TextChanged(object sender, EventArgs e)
		{
			this.captionLabel.Text = this.Text;
		}

		private void captionLabel_MouseMove(object sender, MouseEventArgs e)
		{
			// Only a left-button drag moves the window; ReleaseCapture drops the label's mouse
			// capture so Windows can take over the press.
			if(e.Button == MouseButtons.Left)
			{
				ReleaseCapture();
				SendMessage(this.Handle, WM_NCLBUTTONDOWN, HT_CAPTION, 0);
			}
		}

    }
}
