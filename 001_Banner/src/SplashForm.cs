/*
 * Shows a small progress window on its own thread while the calling thread keeps working. Start
 * launches Run, which shows the form and pumps its messages every 10 ms until Stop clears
 * m_running under m_sync; Run then stops the animation and closes the form, and Stop waits for
 * that by joining the thread. SetProgress and SetStatus store a value, then use Invoke to apply it
 * on the splash thread under the same lock. Closing is cancelled while m_running is true, so only
 * the close in Run succeeds.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Threading;
using System.Windows.Forms;

public sealed class SplashForm : BaseForm
{
    private System.ComponentModel.IContainer components;
    private Label m_statusLabel;
    private Label m_infoLabel;
    private ProgressBarControl m_progressBar;
    private Bitmap m_icon;
    private int m_progress;
    private volatile bool m_running;
    private Thread m_thread;
    private string m_status;
    private readonly object m_sync = new object();

    public SplashForm()
    {
        InitializeComponent();
        this.Text = string.Format("");
        m_statusLabel.Text = string.Format("" + AppInfo.Suffix + "");
        minimizeButton.Visible = false;
        closeButton.Visible = false;
        // Type.GetType returns null when no Mono runtime type exists, so the cross-thread check
        // stays on under other runtimes.
        Control.CheckForIllegalCrossThreadCalls = Type.GetType("Mono.Runtime") == null; // Mono's X11 queue is shared by all threads
        SetIcon(ImageLoader.LoadIcon(""));
        m_statusLabel.BackColor = AppInfo.AccentColor;
        m_infoLabel.BackColor = AppInfo.AccentColor;
        m_progressBar.BackColor = AppInfo.AccentColor;
    }

    protected override void Dispose(bool disposing)
    {
        if (disposing && components != null)
        {
            components.Dispose();
        }
        base.Dispose(disposing);
    }

    private void InitializeComponent()
    {
        m_statusLabel = new Label();
        m_infoLabel = new Label();
        m_progressBar = new ProgressBarControl();
        panel1.SuspendLayout();
        ((System.ComponentModel.ISupportInitialize)closeButton).BeginInit();
        ((System.ComponentModel.ISupportInitialize)minimizeButton).BeginInit();
        ((System.ComponentModel.ISupportInitialize)toTrayButton).BeginInit();
        ((System.ComponentModel.ISupportInitialize)helpButton).BeginInit();
        SuspendLayout();

        captionLabel.Size = new Size(640, 18);
        captionLabel.Text = "";
        captionLabel.Paint += new PaintEventHandler(TitleBar_Paint);

        panel1.Controls.Add(m_infoLabel);
        panel1.Controls.Add(m_statusLabel);
        panel1.Controls.Add(m_progressBar);
        panel1.Size = new Size(414, 91);
        panel1.Paint += new PaintEventHandler(ContentPanel_Paint);

        closeButton.Location = new Point(619, 0);
        minimizeButton.Location = new Point(601, 0);

        m_statusLabel.AutoEllipsis = true;
        m_statusLabel.Location = new Point(7, 61);
        m_statusLabel.Name = "";
        m_statusLabel.Size = new Size(284, 13);
        m_statusLabel.TabIndex = 11;
        m_statusLabel.Text = "";

        m_infoLabel.Location = new Point(307, 61);
        m_infoLabel.Name = "";
        m_infoLabel.Size = new Size(94, 13);
        m_infoLabel.TabIndex = 9;
        m_infoLabel.Text = "";
        m_infoLabel.TextAlign = ContentAlignment.TopRight;

        m_progressBar.BackgroundImageLayout = ImageLayout.Stretch;
        m_progressBar.Location = new Point(10, 28);
        m_progressBar.Name = "";
        m_progressBar.Size = new Size(391, 15);
        m_progressBar.TabIndex = 0;
        m_progressBar.SetValue(0);

        AutoScaleDimensions = new SizeF(6f, 13f);
        AutoScaleMode = AutoScaleMode.Font;
        this.BackgroundImageLayout = ImageLayout.Stretch;
        ClientSize = new Size(414, 91);
        Name = "";
        this.Text = "";
        this.FormClosing += new FormClosingEventHandler(SplashForm_FormClosing);

        panel1.ResumeLayout(false);
        ((System.ComponentModel.ISupportInitialize)closeButton).EndInit();
        ((System.ComponentModel.ISupportInitialize)minimizeButton).EndInit();
        ((System.ComponentModel.ISupportInitialize)toTrayButton).EndInit();
        ((System.ComponentModel.ISupportInitialize)helpButton).EndInit();
        ResumeLayout(false);
    }

    public void Start()
    {
        // Set before the thread starts so Run's first check sees true; Sleep(0) gives up the time
        // slice so the new thread can begin.
        m_running = true;
        m_thread = new Thread(new ThreadStart(Run));
        m_thread.Start();
        Thread.Sleep(0);
    }

    private void Run()
    {
        // The form's handle is created here, so this thread owns the window and must pump its
        // messages.
        lock (m_sync)
        {
            base.Show();
            m_progressBar.StartAnimation();
        }

        while (true)
        {
            lock (m_sync)
            {
                if (!m_running)
                {
                    m_progressBar.StopAnimation();
                    // m_running is already false, so SplashForm_FormClosing lets this close go
                    // through.
                    base.Close();
                    return;
                }
            }

            Thread.Sleep(10);
            // Calls passed in by Invoke from SetProgress and SetStatus run during this pump; until
            // then they block their callers.
            Application.DoEvents();
        }
    }

    public void Stop()
    {
        lock (m_sync)
        {
            m_running = false;
        }

        // Waits for Run to close the form; if Start was never called, only the caller's message
        // queue is pumped.
        if (m_thread != null) m_thread.Join();
        Application.DoEvents();
        Thread.Sleep(100);
        Application.DoEvents();
    }

    public void SetProgress(int value)
    {
        // The value is kept even without a handle but is only shown once a later call reaches
        // Invoke.
        m_progress = value;
        if (!IsHandleCreated)
        {
            return;
        }

        Invoke(new MethodInvoker(UpdateProgress));
    }

    public void SetStatus(string status)
    {
        m_status = status;
        if (!IsHandleCreated)
        {
            return;
        }

        Invoke(new MethodInvoker(UpdateStatus));
    }

    private void SplashForm_FormClosing(object sender, FormClosingEventArgs e)
    {
        lock (m_sync)
        {
            if (m_running)
            {
                // Any close request, whether from the user or the system, is refused until Stop
                // has cleared the flag.
                e.Cancel = true;
            }
        }
    }

    public void SetIcon(Icon icon)
    {
        if (icon == null)
        {
            m_icon = null;
            return;
        }

        // Picks the icon image closest to 24x24; if none is that size, the bitmap height differs
        // and it is redrawn, e.g. a 32-high bitmap is scaled down to 24x24 with bicubic filtering.
        Icon sized = new Icon(icon, 24, 24);
        m_icon = sized.ToBitmap();
        sized.Dispose();
        if (m_icon.Height != 24)
        {
            Bitmap scaled = new Bitmap(24, 24);
            Graphics graphics = Graphics.FromImage(scaled);
            graphics.SmoothingMode = SmoothingMode.AntiAlias;
            graphics.InterpolationMode = InterpolationMode.HighQualityBicubic;
            graphics.DrawImage(m_icon, 0, 0, 24, 24);
            graphics.Dispose();
            m_icon.Dispose();
            m_icon = scaled;
        }
    }

    private void TitleBar_Paint(object sender, PaintEventArgs e)
    {
        DrawIcon(e.Graphics, 0, 0);
    }

    private void ContentPanel_Paint(object sender, PaintEventArgs e)
    {
        DrawIcon(e.Graphics, -1, -1);
    }

    private void DrawIcon(Graphics graphics, int offsetX, int y)
    {
        if (m_icon == null)
        {
            return;
        }

        // Right-aligns the icon against the caption width: with the designer width of 640, x is
        // 616 in the title bar and 615, one pixel higher, in the content panel.
        graphics.DrawImage(m_icon, captionLabel.Width + offsetX - 24, y);
    }

    private void UpdateProgress()
    {
        lock (m_sync)
        {
            m_progressBar.SetValue(m_progress);
        }
    }

    private void UpdateStatus()
    {
        lock (m_sync)
        {
            m_statusLabel.Text = m_status;
        }
    }
}
