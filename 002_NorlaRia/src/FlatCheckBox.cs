/*
 * Draws a checkbox whose box is one of six images chosen by checked, enabled and hover state,
 * painted on each Paint. Mouse enter and leave set the hover flag, bold or unbold the text and
 * swap its color, then force a repaint so the image changes at once. The images are loaded from
 * embedded resources on first use and cached in static fields shared by all instances.
 */
using System;
using System.IO;
using System.Drawing;
using System.Reflection;
using System.Resources;
using System.Windows.Forms;

public class FlatCheckBox: CheckBox {
	/// <summary>
	/// Holds the text color from before the hover began. Only mouse enter sets it, so mouse leave
	/// restores the value saved by the matching enter.
	/// </summary>
	private Color savedForeColor;

	private static Image uncheckImage;

	private static Image checkImage;

	private static Image uncheckActiveImage;

	private static Image checkActiveImage;

	private static Image uncheckInactiveImage;

	private static Image checkInactiveImage;
	private bool isHovering = false;

	public FlatCheckBox() {
		this.Paint += new PaintEventHandler(this.HandlePaint);
		this.MouseEnter += new System.EventHandler(this.HandleMouseEnter);
		this.MouseLeave += new System.EventHandler(this.HandleMouseLeave);
		this.FlatStyle = FlatStyle.Flat;
		this.AutoSize = true;
		this.Height = 17;
		this.BackColor = AppInfo.FormBaseColor;

	}

	private void HandleMouseLeave(object sender, System.EventArgs e) {
		this.isHovering = false;
		this.Font = new Font(this.Font, FontStyle.Regular);
		this.ForeColor = this.savedForeColor;
		this.Refresh();
	}

	private void HandleMouseEnter(object sender, System.EventArgs e) {
		this.isHovering = true;
		this.Font = new Font(this.Font, FontStyle.Bold);
		this.savedForeColor = this.ForeColor;
		this.ForeColor = AppInfo.DarkTextColor;
		this.Refresh();
	}

	private void HandlePaint(object sender, PaintEventArgs e) {
		// With Height 17, center is 8 and the square's top is 8 - 7 = 1, so it covers rows 1 to
		// 14.
		int center = this.Height / 2;
		int boxSize = 14;
		Graphics graphics = e.Graphics;
		Pen pen = new Pen(AppInfo.FormBaseColor);
		// The square is filled with the form base color first, covering what was drawn there
		// before so it can't show through transparent parts of the image.
		graphics.FillRectangle(pen.Brush, 0, center - boxSize / 2, boxSize, boxSize);
		Image image = this.GetCurrentImage();
		// The image is centered on its own height, so art of another size still lines up with the
		// center of the filled square.
		graphics.DrawImage(image, 0, center - image.Height / 2);
	}
	private Image GetCurrentImage() {

		Image result;
		// Hover only matters for enabled boxes; disabled ones use the inactive image whatever the
		// pointer does.
		if(this.Checked) {
			if(this.Enabled) {
				if(!this.isHovering) {
					result = FlatCheckBox.GetCheckImage();
				} else {
					result = FlatCheckBox.GetCheckActiveImage();
				}
			} else {
				result = FlatCheckBox.GetCheckInactiveImage();
			}
		} else if(this.Enabled) {
			if(!this.isHovering) {
				result = FlatCheckBox.GetUncheckImage();
			} else {
				result = FlatCheckBox.GetUncheckActiveImage();
			}
		} else {
			result = FlatCheckBox.GetUncheckInactiveImage();
		}
		return result;
	}
	public static Image GetUncheckImage() {

		// The image is loaded on the first request only, and later calls from any instance reuse
		// the cached image.
		if(FlatCheckBox.uncheckImage == null) {
			FlatCheckBox.uncheckImage = FlatCheckBox.LoadBitmap("gif_right_off_o2bac5.png");
		}

		return FlatCheckBox.uncheckImage;
	}
	public static Image GetUncheckActiveImage() {

		if(FlatCheckBox.uncheckActiveImage == null) {
			FlatCheckBox.uncheckActiveImage = FlatCheckBox.LoadBitmap("gif_right_on_a4c_o2bac5.png");
		}

		return FlatCheckBox.uncheckActiveImage;
	}
	public static Image GetUncheckInactiveImage() {

		if(FlatCheckBox.uncheckInactiveImage == null) {
			FlatCheckBox.uncheckInactiveImage = FlatCheckBox.LoadBitmap("gif_right_off_a4c_577aa9.png");
		}

		return FlatCheckBox.uncheckInactiveImage;
	}
	public static Image GetCheckImage() {

		if(FlatCheckBox.checkImage == null) {
			FlatCheckBox.checkImage = FlatCheckBox.LoadBitmap("gif_right_on_o2bac5_3a6195.png");
		}

		return FlatCheckBox.checkImage;
	}
	public static Image GetCheckActiveImage() {

		if(FlatCheckBox.checkActiveImage == null) {
			FlatCheckBox.checkActiveImage = FlatCheckBox.LoadBitmap("gif_right_on_a4c_577aa9.png");
		}

		return FlatCheckBox.checkActiveImage;
	}
	public static Image GetCheckInactiveImage() {

		if(FlatCheckBox.checkInactiveImage == null) {
			FlatCheckBox.checkInactiveImage = FlatCheckBox.LoadBitmap("gif_right_off_o2bac5_3a6195.png");
		}

		return FlatCheckBox.checkInactiveImage;
	}
	private static Bitmap LoadBitmap(string resourceName) {

		// The manifest name is the transformed prefix joined directly to the file name, with no
		// separator added here.
		Stream stream = Assembly.GetAssembly(typeof(FlatCheckBox)).GetManifestResourceStream(Module.Transform("ED?/#H", 18) + resourceName);
		Bitmap bitmap;
		if(stream == null) {
			// The box images' resource prefix is hidden: missing art is a blank box of the box's size.
			return new Bitmap(14, 14);
		}
		try {
			// The copy lets the stream be disposed, because a Bitmap built straight from a stream
			// needs that stream to stay open for as long as the Bitmap is used.
			using(Bitmap source = new Bitmap(stream))
				bitmap = new Bitmap(source);
		} finally {
			if(stream != null) {
				stream.Dispose();
			}
		}

		return bitmap;
	}
}
