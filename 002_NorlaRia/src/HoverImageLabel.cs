/*
 * A label that swaps its background image as the mouse enters and leaves it. It keeps two images:
 * one built from the enter base and overlay, shown when the mouse leaves and right after either
 * enter image is set, and one built from the leave base and overlay, shown while the mouse is over
 * the label. Each setter stores its image and rebuilds the matching image. With
 * SetSuppressHover(true), black lines are drawn along the top and bottom of an image each time it
 * is applied. All image work runs under a lock on the control, and any exception is shown in a
 * message box.
 */
using System.ComponentModel;
using System;
using System.Drawing;
using System.Threading;
using System.Windows.Forms;

public class HoverImageLabel : Label, ISupportInitialize
{
	public HoverImageLabel()
	{
		this.InitializeComponent();

		// Entering shows MouseDownBitmap and leaving shows BackgroundBitmap, so the leave-built
		// image is the one seen during hover.
		this.MouseEnter += this.MouseEnterEvent;
		this.MouseLeave += this.MouseLeaveEvent;

        // None keeps images at their own size from the top-left corner, matching the overlay drawn
        // at 0,0 when the images are built.
        this.BackgroundImageLayout = ImageLayout.None;

	}

    private void ApplyBackGround()
    {
		try
		{
			Monitor.Enter(this);
			try
			{
				// The lines are drawn into the stored bitmap itself, so each later apply draws
				// them again onto the same image.
				if (this.BackgroundBitmap != null && this.AlternateUILookAndFeel)
				{
					Pen pen = new Pen(Color.Black, 1f);
					Graphics graphics = Graphics.FromImage(this.BackgroundBitmap);
					try
					{
						graphics.DrawLine(pen, 0, 0, this.Width, 0);
						graphics.DrawLine(pen, 0, this.Height, this.Width, this.Height);
					}
					finally
					{
						if (graphics != null)
						{
							graphics.Dispose();
						}
					}
				}
				base.BackgroundImage = this.BackgroundBitmap;
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		catch (Exception exception)
		{
			MessageBox.Show(exception.ToString(), Module.Transform("", 13), MessageBoxButtons.OK, MessageBoxIcon.Hand);
		}

    }

    private void ApplyMouseDownBackGround()
    {
		try
		{
			Monitor.Enter(this);
			try
			{
				if (this.MouseDownBitmap != null && this.AlternateUILookAndFeel)
				{
					Pen pen = new Pen(Color.Black, 1f);
					Graphics graphics = Graphics.FromImage(this.MouseDownBitmap);
					try
					{
						graphics.DrawLine(pen, 0, 0, this.Width, 0);
						graphics.DrawLine(pen, 0, this.Height, this.Width, this.Height);
					}
					finally
					{
						if (graphics != null)
						{
							graphics.Dispose();
						}
					}
				}
				base.BackgroundImage = this.MouseDownBitmap;
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		catch (Exception exception)
		{
			MessageBox.Show(exception.ToString(), Module.Transform("", 4), MessageBoxButtons.OK, MessageBoxIcon.Hand);
		}
    }

    private void MergeHighlightIntoBackground()
    {
		try
		{
			Monitor.Enter(this);
			try
			{
				if (this.EnterBaseBitmap != null)
				{
					// Copying the base into a new Bitmap leaves the caller's image unchanged when
					// the overlay is drawn on it. With no base, the overlay is used as is; it may
					// be null, which clears the background.
					this.BackgroundBitmap = new Bitmap(this.EnterBaseBitmap);
					if (this.EnterOverlayBitmap != null)
					{
						Graphics graphics = Graphics.FromImage(this.BackgroundBitmap);
						try
						{
							graphics.DrawImage(this.EnterOverlayBitmap, 0, 0);
						}
						finally
						{
							if (graphics != null)
							{
								graphics.Dispose();
							}
						}
					}
				}
				else
				{
					this.BackgroundBitmap = this.EnterOverlayBitmap;
				}
				// This is called while the lock is held. Monitor is re-entrant, so the nested
				// Enter in ApplyBackGround does not block.
				this.ApplyBackGround();
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		catch (Exception exception)
		{
			MessageBox.Show(exception.ToString(), Module.Transform("", 10), MessageBoxButtons.OK, MessageBoxIcon.Hand);
		}
    }

    private void MergeHighlightOutOfBackground()
    {
		try
		{
			Monitor.Enter(this);
			try
			{
				if (this.LeaveBaseBitmap != null)
				{
					// Unlike the enter path, nothing is applied here, so the new image first shows
					// on the next mouse enter.
					this.MouseDownBitmap = new Bitmap(this.LeaveBaseBitmap);
					if (this.LeaveOverlayBitmap != null)
					{
						Graphics graphics = Graphics.FromImage(this.MouseDownBitmap);
						try
						{
							graphics.DrawImage(this.LeaveOverlayBitmap, 0, 0);
						}
						finally
						{
							if (graphics != null)
							{
								graphics.Dispose();
							}
						}
					}
				}
				else
				{
					this.MouseDownBitmap = this.LeaveOverlayBitmap;
				}
			}
			finally
			{
				Monitor.Exit(this);
			}
		}
		catch (Exception exception)
		{
			MessageBox.Show(exception.ToString(), Module.Transform("", 15), MessageBoxButtons.OK, MessageBoxIcon.Hand);
		}
    }

	private void MouseEnterEvent(object sender, EventArgs e)
	{
		this.ApplyMouseDownBackGround();
	}

	private void MouseLeaveEvent(object sender, EventArgs e)
	{
		this.ApplyBackGround();
	}

	public void BeginInit()
	{
	}

	public void EndInit()
	{
	}

	protected override void Dispose(bool disposing)
	{
		if (disposing)
		{
			if (this.components != null)
			{
				this.components.Dispose();
			}
		}
		base.Dispose(disposing);
	}

	public void SetAnimateEnabled(bool value)
	{
		this.AnimateEnabled = value;
	}

	public void SetSuppressHover(bool value)
	{
		this.AlternateUILookAndFeel = value;
	}

	public void SetEnterBase(Image value)
	{
		this.EnterBaseBitmap = value;
		this.MergeHighlightIntoBackground();
	}

	public void SetLeaveBase(Image value)
	{
		this.LeaveBaseBitmap = value;
		this.MergeHighlightOutOfBackground();
	}

	public void SetEnterOverlay(Image value)
	{
		this.EnterOverlayBitmap = value;
		this.MergeHighlightIntoBackground();
	}

	public void SetLeaveOverlay(Image value)
	{
		this.LeaveOverlayBitmap = value;
		this.MergeHighlightOutOfBackground();
	}

	private void InitializeComponent()
	{
		this.components = new Container();
	}

	private bool AnimateEnabled = false;

	/// <summary>
	/// When true, applying either image first draws black lines along its top and bottom edges.
	/// </summary>
	private bool AlternateUILookAndFeel = false;

	private Image BackgroundBitmap;

	private Image MouseDownBitmap;

	private Image EnterBaseBitmap;

	private Image LeaveBaseBitmap;

	private Image EnterOverlayBitmap;

	private Image LeaveOverlayBitmap;

	private IContainer components = null;
}
