/*
 * Builds a window without the system frame whose title bar, caption buttons and edge strips are
 * ordinary child controls. InitializeComponent creates them, then SetClientSize runs RefreshMySelf
 * to position them from the client size. The constructor applies AppInfo colours and BitmapManager
 * images and wires the handlers. A left-button drag on the title is handed to Windows through
 * user32 calls, and the options button raises actionRequested.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;
using System.Collections.Generic;
using Microsoft.Win32;
using System.Reflection;
using System.Resources;
/// <summary>
/// Borderless window with a custom title bar.
/// </summary>
public class BorderlessForm : Form
{
#region fields

    protected Label TitleLabel;
    protected Panel BodyPanel;
    protected HoverImageLabel CloseButton;
    protected HoverImageLabel MinimizeButton;
    protected Label BottomBorder;
    protected Label LeftBorder;
    protected Label RightBorder;
    protected HoverImageLabel MaximizeButton;
    protected HoverImageLabel OptionsButton;
    private IContainer components = null;

#endregion
#region dllImports

    [DllImport("user32.dll")]
    public static extern int SendMessage(IntPtr hWnd, int uMsg, int wParam, int lParam);

    [DllImport("user32.dll")]
    public static extern bool ReleaseCapture();

#endregion

    protected override void Dispose(bool disposing)
    {
        if (disposing && (components != null))       
            components.Dispose();

        base.Dispose(disposing);
    }

    /// <summary>
    /// The controls must exist before SetClientSize near the end, because RefreshMySelf then
    /// overrides designer locations, e.g. CloseButton moves from 665 to 670 at width 691.
    /// </summary>
    private void InitializeComponent()
    {
        ComponentResourceManager resources = new ComponentResourceManager(typeof(BorderlessForm));

        this.TitleLabel = new System.Windows.Forms.Label();
        this.BodyPanel = new System.Windows.Forms.Panel();
        this.BottomBorder = new System.Windows.Forms.Label();
        this.LeftBorder = new System.Windows.Forms.Label();
        this.RightBorder = new System.Windows.Forms.Label();
        this.OptionsButton = new HoverImageLabel();
        this.MaximizeButton = new HoverImageLabel();
        this.CloseButton = new HoverImageLabel();
        this.MinimizeButton = new HoverImageLabel();
        ((System.ComponentModel.ISupportInitialize)(this.OptionsButton)).BeginInit();
        ((System.ComponentModel.ISupportInitialize)(this.MaximizeButton)).BeginInit();
        ((System.ComponentModel.ISupportInitialize)(this.CloseButton)).BeginInit();
        ((System.ComponentModel.ISupportInitialize)(this.MinimizeButton)).BeginInit();
        this.SuspendLayout();
        // 
        // TitleLabel
        // 
        this.TitleLabel.Anchor = ((AnchorStyles)(((AnchorStyles.Top | AnchorStyles.Left) 
            | AnchorStyles.Right)));
        this.TitleLabel.BackColor = System.Drawing.Color.Transparent;
        this.TitleLabel.Cursor = System.Windows.Forms.Cursors.Arrow;
        this.TitleLabel.Font = new System.Drawing.Font(Module.Transform("|l???ªg?ª", 3), 8.25F, 
            System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(204)));
        this.TitleLabel.ForeColor = System.Drawing.Color.WhiteSmoke;
        this.TitleLabel.Location = new System.Drawing.Point(0, 0);
        this.TitleLabel.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.TitleLabel.Name = Module.Transform("ŗşňóirě??b?f??%ƓƏƎƟ", 3);
        this.TitleLabel.Size = new System.Drawing.Size(691, 22);
        this.TitleLabel.TabIndex = 6;
        this.TitleLabel.Text = Module.Transform("", 3);
        this.TitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
        this.TitleLabel.MouseMove += new MouseEventHandler(this.onMouseMove);
        this.TitleLabel.TextChanged += new System.EventHandler(this.onTextChanged);
        // 
        // BodyPanel
        // 
        this.BodyPanel.BackColor = System.Drawing.Color.Transparent;
        this.BodyPanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
        this.BodyPanel.Dock = DockStyle.Fill;
        this.BodyPanel.Location = new System.Drawing.Point(0, 0);
        this.BodyPanel.Margin = new System.Windows.Forms.Padding(4);
        this.BodyPanel.Name = Module.Transform("??ʄy???t??t??v??z", 3);
        this.BodyPanel.Size = new System.Drawing.Size(691, 252);
        this.BodyPanel.TabIndex = 7;
        // 
        // BottomBorder
        // 
        this.BottomBorder.Anchor = ((AnchorStyles)(((AnchorStyles.Bottom | AnchorStyles.Left) 
            | AnchorStyles.Right)));
        this.BottomBorder.Location = new System.Drawing.Point(0, 245);
        this.BottomBorder.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.BottomBorder.Name = Module.Transform("`ugܔyl??xo????{?", 3);
        this.BottomBorder.Size = new System.Drawing.Size(691, 6);
        this.BottomBorder.TabIndex = 9;
        // 
        // LeftBorder
        // 
        this.LeftBorder.Anchor = ((AnchorStyles)(((AnchorStyles.Top | AnchorStyles.Bottom) 
            | AnchorStyles.Left)));
        this.LeftBorder.Location = new System.Drawing.Point(0, 22);
        this.LeftBorder.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.LeftBorder.Name = Module.Transform("ֱր??{??m|????Ƣ", 3);
        this.LeftBorder.Size = new System.Drawing.Size(7, 219);
        this.LeftBorder.TabIndex = 10;
        // 
        // RightBorder
        // 
        this.RightBorder.Anchor = ((AnchorStyles)(((AnchorStyles.Top | AnchorStyles.Bottom) 
            | AnchorStyles.Right)));
        this.RightBorder.Location = new System.Drawing.Point(683, 22);
        this.RightBorder.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.RightBorder.Name = Module.Transform("zE????x????ڍؑ?", 3);
        this.RightBorder.Size = new System.Drawing.Size(4, 219);
        this.RightBorder.TabIndex = 11;
        // 
        // OptionsButton
        // 
        this.OptionsButton.Anchor = ((AnchorStyles)((AnchorStyles.Top | AnchorStyles.Right)));
        this.OptionsButton.BackgroundImageLayout = ImageLayout.None;
        this.OptionsButton.SetEnterBase(((System.Drawing.Image)(null)));
        this.OptionsButton.SetLeaveBase(((System.Drawing.Image)(null)));
        this.OptionsButton.SetEnterOverlay(((System.Drawing.Image)(null)));
        this.OptionsButton.SetLeaveOverlay(((System.Drawing.Image)(null)));
        this.OptionsButton.SetSuppressHover(false);
        this.OptionsButton.SetAnimateEnabled(false);
        this.OptionsButton.Location = new System.Drawing.Point(575, 0);
        this.OptionsButton.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.OptionsButton.Name = Module.Transform("uqt?lEᑗݒې=ۑ??", 3);
        this.OptionsButton.Size = new System.Drawing.Size(24, 18);
        this.OptionsButton.TabIndex = 13;
        this.OptionsButton.Visible = false;
        // 
        // MaximizeButton
        // 
        this.MaximizeButton.Anchor = ((AnchorStyles)((AnchorStyles.Top | AnchorStyles.Right)));
        this.MaximizeButton.BackgroundImageLayout = ImageLayout.None;
        this.MaximizeButton.SetEnterBase(((System.Drawing.Image)(null)));
        this.MaximizeButton.SetLeaveBase(((System.Drawing.Image)(null)));
        this.MaximizeButton.SetEnterOverlay(((System.Drawing.Image)(null)));
        this.MaximizeButton.SetLeaveOverlay(((System.Drawing.Image)(null)));
        this.MaximizeButton.SetSuppressHover(false);
        this.MaximizeButton.SetAnimateEnabled(false);
        this.MaximizeButton.Location = new System.Drawing.Point(612, 0);
        this.MaximizeButton.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.MaximizeButton.Name = Module.Transform("亲Ơ?", 3);
        this.MaximizeButton.Size = new System.Drawing.Size(18, 18);
        this.MaximizeButton.TabIndex = 12;
        this.MaximizeButton.Visible = false;
        // 
        // CloseButton
        // 
        this.CloseButton.Anchor = ((AnchorStyles)((AnchorStyles.Top | AnchorStyles.Right)));
        this.CloseButton.BackgroundImageLayout = ImageLayout.None;
        this.CloseButton.SetEnterBase(((System.Drawing.Image)(null)));
        this.CloseButton.SetLeaveBase(((System.Drawing.Image)(null)));
        this.CloseButton.SetEnterOverlay(((System.Drawing.Image)(null)));
        this.CloseButton.SetLeaveOverlay(((System.Drawing.Image)(null)));
        this.CloseButton.SetSuppressHover(false);
        this.CloseButton.SetAnimateEnabled(false);
        this.CloseButton.Location = new System.Drawing.Point(665, 0);
        this.CloseButton.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.CloseButton.Name = Module.Transform("?W??hB??5??", 3);
        this.CloseButton.Size = new System.Drawing.Size(18, 18);
        this.CloseButton.TabIndex = 0;
        // 
        // MinimizeButton
        // 
        this.MinimizeButton.Anchor = ((AnchorStyles)((AnchorStyles.Top | AnchorStyles.Right)));
        this.MinimizeButton.BackgroundImageLayout = ImageLayout.None;
        this.MinimizeButton.SetEnterBase(((System.Drawing.Image)(null)));
        this.MinimizeButton.SetLeaveBase(((System.Drawing.Image)(null)));
        this.MinimizeButton.SetEnterOverlay(((System.Drawing.Image)(null)));
        this.MinimizeButton.SetLeaveOverlay(((System.Drawing.Image)(null)));
        this.MinimizeButton.SetSuppressHover(false);
        this.MinimizeButton.SetAnimateEnabled(false);
        this.MinimizeButton.Location = new System.Drawing.Point(639, 0);
        this.MinimizeButton.Margin = new System.Windows.Forms.Padding(4, 0, 4, 0);
        this.MinimizeButton.Name = Module.Transform("el]?l?ۈ0׊?ڑ??", 3);
        this.MinimizeButton.Size = new System.Drawing.Size(18, 18);
        this.MinimizeButton.TabIndex = 8;
        // 
        // BorderlessForm
        // 
        this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
        this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
        this.SetClientSize(new System.Drawing.Size(691, 252));
        this.Controls.Add(this.MaximizeButton);
        this.Controls.Add(this.RightBorder);
        this.Controls.Add(this.LeftBorder);
        this.Controls.Add(this.BottomBorder);
        this.Controls.Add(this.MinimizeButton);
        this.Controls.Add(this.CloseButton);
        this.Controls.Add(this.OptionsButton);
        this.Controls.Add(this.TitleLabel);
        this.Controls.Add(this.BodyPanel);
        this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None;
        this.Icon = ((System.Drawing.Icon)(resources.GetObject(Module.Transform("Ǚ??[?͘?U?͚͜\\ˬΔ???q?dǙׅ׀$?u??p?g", 3))));
        this.Margin = new System.Windows.Forms.Padding(4);
        this.Name = Module.Transform("Ǚə??L?ˑ̘ב͚U?ˑҍЛΙv?=", 3);
        this.StartPosition = FormStartPosition.CenterScreen;
        this.Text = Module.Transform("̺Ϳ׾kψ? ?Ɗ??$|#'???昉侤䞯cܯ碻d|秮?", 3);
        ((System.ComponentModel.ISupportInitialize)(this.OptionsButton)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.MaximizeButton)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.CloseButton)).EndInit();
        ((System.ComponentModel.ISupportInitialize)(this.MinimizeButton)).EndInit();
        this.ResumeLayout(false);

    }

    public BorderlessForm()
    {
        // Everything below uses controls created here, so this call must come first.
        InitializeComponent();

        // gestion des couleurs
        this.BackColor = AppInfo.FormBaseColor;
        this.ForeColor = AppInfo.BorderColor;
        // gestion des images
        TitleLabel.BackgroundImage = NorlaRia.Base.Bitmaps.BitmapManager.FormCaptionImage;

        TitleLabel.Text = this.Text;

        CloseButton.SetEnterOverlay(NorlaRia.Base.Bitmaps.BitmapManager.Close2);
        CloseButton.SetLeaveOverlay(NorlaRia.Base.Bitmaps.BitmapManager.Close1);
        CloseButton.Click += new System.EventHandler(this.CloseWindow);

        MinimizeButton.SetEnterOverlay(NorlaRia.Base.Bitmaps.BitmapManager.Minimize2);
        MinimizeButton.SetLeaveOverlay(NorlaRia.Base.Bitmaps.BitmapManager.Minimize1);
        MinimizeButton.Click += new System.EventHandler(this.minimizeButton_Click);

        // MaximizeButton gets images but no Click handler here, and stays hidden as the designer
        // set it.
        MaximizeButton.SetEnterOverlay(NorlaRia.Base.Bitmaps.BitmapManager.ToTray2);
        MaximizeButton.SetLeaveOverlay(NorlaRia.Base.Bitmaps.BitmapManager.ToTray1);

        OptionsButton.SetEnterOverlay(NorlaRia.Base.Bitmaps.BitmapManager.Help2);
        OptionsButton.SetLeaveOverlay(NorlaRia.Base.Bitmaps.BitmapManager.Help1);
        OptionsButton.Click += new System.EventHandler(this.optionsButton_Click);

        // Copies the bottom-right 18x18 pixels of the caption image into one bitmap shared by all
        // four buttons as both bases; a 200x22 image gives source (182, 4, 18, 18).
        Bitmap titleShadow = new Bitmap(18, 18);
        Graphics shadowGraphic = Graphics.FromImage(titleShadow);

        Rectangle source = new Rectangle(
            TitleLabel.BackgroundImage.Width - 18,
            TitleLabel.BackgroundImage.Height - 18,
            18,
            18);
        Rectangle destination = new Rectangle(0, 0, 18, 18);
        shadowGraphic.DrawImage(TitleLabel.BackgroundImage, destination, source, GraphicsUnit.Pixel);
        shadowGraphic.Dispose();

        CloseButton.SetLeaveBase(titleShadow);
        CloseButton.SetEnterBase(titleShadow);

        MinimizeButton.SetLeaveBase(titleShadow);
        MinimizeButton.SetEnterBase(titleShadow);

        MaximizeButton.SetLeaveBase(titleShadow);
        MaximizeButton.SetEnterBase(titleShadow);

        OptionsButton.SetLeaveBase(titleShadow);
        OptionsButton.SetEnterBase(titleShadow);

        BodyPanel.Paint += new PaintEventHandler(this.onPanelPaint);

        // gestion de l'affichage
        RightBorder.BackgroundImageLayout =
            LeftBorder.BackgroundImageLayout =
            BottomBorder.BackgroundImageLayout = ImageLayout.Stretch;

        // The strips get stretched images but are hidden next; a derived form must set Visible to
        // show them.
        BottomBorder.BackgroundImage = NorlaRia.Base.Bitmaps.BitmapManager.CaptionImage;
        LeftBorder.BackgroundImage = NorlaRia.Base.Bitmaps.BitmapManager.BaraVertical1;
        RightBorder.BackgroundImage = NorlaRia.Base.Bitmaps.BitmapManager.BaraVertical2;
        RightBorder.Visible = LeftBorder.Visible = BottomBorder.Visible = false;

        // Tooltip strings use seed 11, so their key sequence starts 8 values after the seed-3
        // strings.
        ToolTip toolTip1 = new ToolTip();
        toolTip1.SetToolTip(this.MinimizeButton, Module.Transform("R?|?s?s?u?u?u?~product?r?d?e??`?j?l?m?j.??@", 11));
        toolTip1.SetToolTip(this.CloseButton, Module.Transform("?_?u?n?????", 11));
        toolTip1.SetToolTip(this.MaximizeButton, Module.Transform("R?|?s?s?u?u?u?~product?}?x?v?????`?j?l?m?j.??@", 11));
    }

#region évènements
    /// <summary>
    /// Synchronized locks on this instance so concurrent add and remove calls don't lose a handler;
    /// Combine returns a new delegate.
    /// </summary>
    [MethodImpl(MethodImplOptions.Synchronized)]
    public void AddActionRequested(EventHandler value)
    {
        this.actionRequested = (EventHandler)Delegate.Combine(this.actionRequested, value);
    }

    [MethodImpl(MethodImplOptions.Synchronized)]
    public void RemoveActionRequested(EventHandler value)
    {
        // Removing the last handler sets the field to null.
        this.actionRequested = (EventHandler)Delegate.Remove(this.actionRequested, value);
    }

    private void optionsButton_Click(Object obj, EventArgs e)
    {
        // With no subscribers the field is null and the click does nothing.
        if (this.actionRequested != null)
        {
            this.actionRequested(this, EventArgs.Empty);
        }
    }

    /// <summary>
    /// Draws the client panel's borders.
    /// </summary>
    private void onPanelPaint(Object obj, PaintEventArgs e)
    {
        // The pen is centred on the outline, so shrinking by k keeps the right and bottom edges
        // inside: a 691x252 panel gets 689x250.
        int k = 2;
        Graphics g = e.Graphics;
        Pen pen = new Pen(Color.Black, k);
        g.DrawRectangle(pen, 0, 0,
            (BodyPanel.Width - k),
            (BodyPanel.Height - k)
        );
    }

    private EventHandler actionRequested;

    private void minimizeButton_Click(object sender, EventArgs e)
    {
        WindowState = FormWindowState.Minimized;
    }

    protected virtual void CloseWindow(Object obj, EventArgs e)
    {
        Close();
    }

#endregion

    public System.Drawing.Size GetClientSize()
    {
        return ClientSize;
    }

    /// <summary>
    /// Only this setter re-lays out the chrome; assigning ClientSize directly leaves it to anchors.
    /// </summary>
    public void SetClientSize(System.Drawing.Size value)
    {
        ClientSize = value;
        RefreshMySelf();
    }

    /// <summary>
    /// Redimmensionne les contrôles.
    /// </summary>
    private void RefreshMySelf()
    {
        const int T = 0;

        TitleLabel.Size = new System.Drawing.Size(this.ClientSize.Width, TitleLabel.Height);
        CloseButton.Location = new System.Drawing.Point(
            this.ClientSize.Width - CloseButton.Width - 3, T);
        // Each button is offset by the width of the one to its right: at width 691, Close 670,
        // Minimize 652, Maximize 634, and Options 616 because its offset uses Maximize's width.
        MinimizeButton.Location = new System.Drawing.Point(
            CloseButton.Location.X - CloseButton.Width, T);
        MaximizeButton.Location = new System.Drawing.Point(
            MinimizeButton.Location.X - MinimizeButton.Width, T);
        OptionsButton.Location = new System.Drawing.Point(
            MaximizeButton.Location.X - MaximizeButton.Width, T);

        BottomBorder.Size = new System.Drawing.Size(this.ClientSize.Width, BottomBorder.Height);
        // A 252-high client with a 6-pixel strip puts the bottom strip at y 246.
        BottomBorder.Location = new System.Drawing.Point(
            0, this.ClientSize.Height - BottomBorder.Height);
        // Side strips span title to bottom strip plus one pixel: 252 - 22 - 6 + 1 = 225; both take
        // LeftBorder's width, so RightBorder becomes 7 wide at x 684.
        LeftBorder.Size = RightBorder.Size = new System.Drawing.Size(
            LeftBorder.Width, this.ClientSize.Height - TitleLabel.Height - BottomBorder.Height + 1);
        LeftBorder.Location = new System.Drawing.Point(0, TitleLabel.Height);
        RightBorder.Location = new System.Drawing.Point(
            this.ClientSize.Width - RightBorder.Width, TitleLabel.Height);
    }

    public override string Text
    {
        get
        {
            return base.Text;
        }
        set
        {
            base.Text = value;
            TitleLabel.Text = value;
        }
    }

    /// <summary>
    /// Met à jour le titre.
    /// </summary>
    private void onTextChanged(Object obj, EventArgs e)
    {
        // Copies the form's text back whenever the label changes; TextChanged fires only on a
        // differing value, so this settles after one reassignment.
        TitleLabel.Text = Text;
    }

#region moveForm
    /// <summary>
    /// Déplace la fenêtre.
    /// </summary>
    private void onMouseMove(object sender, MouseEventArgs e)
    {
        if (e.Button != MouseButtons.Left)
            return;

        // Releases the label's mouse capture, then sends a caption left-button-down so Windows
        // runs its own move loop.
        ReleaseCapture();
        SendMessage(Handle, NorlaRia.Base.BaseForm.WM_NCLBUTTONDOWN, NorlaRia.Base.BaseForm.HT_CAPTION, 0);
    }
#endregion
}
