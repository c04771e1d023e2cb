/*
 * A banner that moves an image across its width on a background thread. The first paint outside
 * design mode starts the thread. Every 10 ms the thread moves the position and marshals Refresh to
 * the UI thread. Painting draws the image centred on that position, a border, and a percentage
 * once a target is set. Dispose clears Run so the loop ends.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Threading;

public class ProgressBanner : UserControl
{
    protected override void Dispose(bool disposing)
    {
		this.Run = false;
		if (disposing)
		{
			if (this.components != null)
			{
				this.components.Dispose();
			}
		}
		base.Dispose(disposing);
    }

	private void InitializeComponent()
	{
		this.SuspendLayout();
		this.AutoScaleDimensions = new SizeF(6f, 13f);
		this.AutoScaleMode = AutoScaleMode.Font;
		this.BackgroundImageLayout = ImageLayout.Stretch;
		this.DoubleBuffered = true;
		this.Name = Module.Transform("", 4);
		this.Size = new Size(439, 19);
		this.ResumeLayout(false);
	}

	public ProgressBanner()
	{
		this.InitializeComponent();
		// A background thread cannot keep the process alive. It is started only once, from
		// OnPaint.
		this.RunThread = new Thread(new ThreadStart(this.RunOperation));
		this.RunThread.Priority = ThreadPriority.Highest;
		this.RunThread.IsBackground = true;
		this.ImageBackGround = NorlaRia.Base.Bitmaps.BitmapManager.GetImage(Module.Transform("", 8));
		this.ExpandWidth = this.ImageBackGround.Width;
	}

	protected override void OnPaint(PaintEventArgs e)
	{
		if (!this.Run && !this.DesignMode)
		{
			this.Run = true;
			this.RunThread.Start();
		}
		Graphics graphics = e.Graphics;
		base.OnPaint(e);
		Pen pen = new Pen(AppInfo.BorderColor);
		Brush brush = pen.Brush;
		int num = this.Width * this.current / this.Width;
		graphics.DrawImage(this.ImageBackGround, num - this.ExpandWidth / 2, 1);
		Pen pen2 = new Pen(AppInfo.BorderColor);
		Rectangle rect = new Rectangle(0, 0, this.Width - 1, this.Height - 1);
		graphics.DrawRectangle(pen2, rect);
		if (this.Targets > 0)
		{
			graphics.DrawString(this.Targets * 100 / this.Width + Module.Transform("", 10), this.Font, brush, (float)(this.Width / 2 - 10), 1f);
		}
	}

	private void RunOperation()
	{
		if (this.DesignMode)
		{
			return;
		}
		while (this.Run && !this.IsDisposed)
		{
			// With ResetForeground set, the position climbs one pixel per tick up to Targets.
			// Otherwise it bounces between 0 and Width by step, changing direction at each end.
			if (this.ResetForeground)
			{
				if (this.current < this.Targets)
				{
					this.current++;
				}
			}
			else
			{
				if (!this.state)
				{
					this.current -= this.step;
				}
				else
				{
					this.current += this.step;
				}
				if (this.current < this.Width)
				{
					if (this.current <= 0)
					{
						this.current = 0;
						this.state = true;
					}
				}
				else
				{
					this.current = this.Width;
					this.state = false;
				}
			}
			try
			{
				if (!this.IsDisposed && base.IsHandleCreated)
				{
					this.Invoke(new MethodInvoker(this.Refresh));
				}
			}
			catch
			{
				// If Invoke throws, for example because the handle was destroyed, the thread ends.
				return;
			}
			Thread.Sleep(10);
		}
	}

	public void SetProgress(int PercentValue)
	{
		// The percentage becomes pixels: with Width 439, 50 gives 219, and OnPaint then shows
		// 219*100/439 = 49 because of integer division.
		this.Targets = PercentValue * this.Width / 100;
	}

	private int step = 3;

	private int current = 0;

	private bool state = true;

	private Thread RunThread;

	private bool Run;

	private bool ResetForeground;

	private int Targets;

	private readonly Image ImageBackGround;

	private int ExpandWidth = 50;

	private IContainer components = null;
}
