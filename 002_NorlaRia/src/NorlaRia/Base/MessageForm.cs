using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Windows.Forms;

namespace NorlaRia.Base;

public class MessageForm : BorderlessForm
{
	private Label messageLabel;

	private LinkLabel okLink;

	private LinkLabel yesLink;

	private LinkLabel noLink;

	public LinkLabel actionLink;

	private LinkLabel reportLink;

	public static Form MainForm;

	private Exception exception;

	private IContainer components = null;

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
		int num = 17;
		okLink = new System.Windows.Forms.LinkLabel();
		messageLabel = new System.Windows.Forms.Label();
		yesLink = new System.Windows.Forms.LinkLabel();
		noLink = new System.Windows.Forms.LinkLabel();
		actionLink = new System.Windows.Forms.LinkLabel();
		reportLink = new System.Windows.Forms.LinkLabel();
		BodyPanel.SuspendLayout();
		((System.ComponentModel.ISupportInitialize)CloseButton).BeginInit();
		((System.ComponentModel.ISupportInitialize)MinimizeButton).BeginInit();
		((System.ComponentModel.ISupportInitialize)MaximizeButton).BeginInit();
		((System.ComponentModel.ISupportInitialize)OptionsButton).BeginInit();
		SuspendLayout();
		TitleLabel.Size = new System.Drawing.Size(691, 18);
		TitleLabel.Text = Module.Transform("⨪躆繇\u0007ᘲﻗ͒➆⚢醞誄兮\u0005頬쨠嚘☡飉㚅濶䡺됿씯畧々弫ᛞ㖫䑟됺湑⚗鉚⁝墩䨣쾾⥑㞙視ֽⴾ⸀㪼呮騀㱼窢\u2e6cẴ皦㶸竨嗹萼\u00adƕᗦそ߬㟵琭③⹾\u2bf2溶寬攩᧋䰼춅䎦㗸嶱\u07bb㼜耒砻\u19f9⃚゛虅", num);
		BodyPanel.Controls.Add(reportLink);
		BodyPanel.Controls.Add(actionLink);
		BodyPanel.Controls.Add(noLink);
		BodyPanel.Controls.Add(yesLink);
		BodyPanel.Controls.Add(messageLabel);
		BodyPanel.Controls.Add(okLink);
		BodyPanel.Size = new System.Drawing.Size(518, 81);
		okLink.AutoSize = true;
		okLink.Location = new System.Drawing.Point(248, 53);
		okLink.Name = Module.Transform("㑃滟劶洨", num);
		okLink.Size = new System.Drawing.Size(22, 13);
		okLink.TabIndex = 0;
		okLink.TabStop = true;
		okLink.Text = Module.Transform("㝗", num);
		okLink.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(OkLink_LinkClicked);
		messageLabel.AutoEllipsis = true;
		messageLabel.Location = new System.Drawing.Point(11, 20);
		messageLabel.Name = Module.Transform("㑰汐劺", num);
		messageLabel.Size = new System.Drawing.Size(494, 33);
		messageLabel.TabIndex = 1;
		messageLabel.Text = Module.Transform("㑱滿", num);
		messageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
		yesLink.AutoSize = true;
		yesLink.Location = new System.Drawing.Point(217, 53);
		yesLink.Name = Module.Transform("㑀氚兼欢匹", num);
		yesLink.Size = new System.Drawing.Size(25, 13);
		yesLink.TabIndex = 3;
		yesLink.TabStop = true;
		yesLink.Text = Module.Transform("㗝", num);
		yesLink.Visible = false;
		yesLink.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(YesLink_LinkClicked);
		noLink.AutoSize = true;
		noLink.Location = new System.Drawing.Point(276, 53);
		noLink.Name = Module.Transform("䑃氞冻挞", num);
		noLink.Size = new System.Drawing.Size(21, 13);
		noLink.TabIndex = 4;
		noLink.TabStop = true;
		noLink.Text = Module.Transform("㝗", num);
		noLink.Visible = false;
		noLink.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(NoLink_LinkClicked);
		actionLink.AutoSize = true;
		actionLink.Location = new System.Drawing.Point(450, 53);
		actionLink.Name = Module.Transform("㑃沍冘挸呼", num);
		actionLink.Size = new System.Drawing.Size(30, 13);
		actionLink.TabIndex = 5;
		actionLink.TabStop = true;
		actionLink.Text = Module.Transform("㝗", num);
		actionLink.Visible = false;
		reportLink.AutoSize = true;
		reportLink.Location = new System.Drawing.Point(444, 53);
		reportLink.Name = Module.Transform("䑃烔漌洄", num);
		reportLink.Size = new System.Drawing.Size(62, 13);
		reportLink.TabIndex = 6;
		reportLink.TabStop = true;
		reportLink.Text = Module.Transform("劍怍勔漀Ӻ䕡൰ᑡま㕍\u2db8쵸塊堬Ꙩ䱫쎅눈㞸㽛᝽༁ᗆ\u008fᵪ劵即曚쎣㇀问怸퀋餀", num);
		reportLink.Visible = false;
		reportLink.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(ReportLink_LinkClicked);
		AcceptButton = okLink;
		AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
		AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
		CancelButton = noLink;
		SetClientSize(new System.Drawing.Size(518, 81));
		Name = Module.Transform("㑸氺氧洷冒漱帲凱巴匰", num);
		ShowIcon = false;
		ShowInTaskbar = false;
		Text = Module.Transform("劍怍勔漀", num);
		base.Shown += new System.EventHandler(MessageForm_Shown);
		base.TextChanged += new System.EventHandler(MessageForm_TextChanged);
		BodyPanel.ResumeLayout(false);
		BodyPanel.PerformLayout();
		((System.ComponentModel.ISupportInitialize)CloseButton).EndInit();
		((System.ComponentModel.ISupportInitialize)MinimizeButton).EndInit();
		((System.ComponentModel.ISupportInitialize)MaximizeButton).EndInit();
		((System.ComponentModel.ISupportInitialize)OptionsButton).EndInit();
		ResumeLayout(false);
	}

	private MessageForm()
	{
		InitializeComponent();
		BackColor = Color.FromArgb(AppInfo.FormBaseColor.R + 10, AppInfo.FormBaseColor.G + 10, AppInfo.FormBaseColor.B + 10);
		okLink.LinkColor = (noLink.LinkColor = (yesLink.LinkColor = (actionLink.LinkColor = (reportLink.LinkColor = AppInfo.LinkTextColor))));
		MinimizeButton.Visible = false;
		RightBorder.Visible = (LeftBorder.Visible = (BottomBorder.Visible = false));
	}

	private void OkLink_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
	{
		base.DialogResult = System.Windows.Forms.DialogResult.OK;
		Close();
	}

	public static void ShowMessage(string message, string title)
	{
		MessageForm form = new MessageForm();
		form.messageLabel.Text = message;
		form.Text = title;
		form.ShowDialog();
	}

	public static void ShowException(Exception ex)
	{
		MessageForm form = new MessageForm();
		form.messageLabel.Text = ex.Message;
		form.exception = ex;
		form.Text = Module.Transform("㑸氺氧洷冒漱欲勚伬屬刺", 1);
		form.reportLink.Visible = true;
		form.ShowDialog();
	}

	public static void LogException(Exception ex)
	{
		if (!(ex is System.Security.SecurityException))
		{
			WriteLog(ex.ToString());
		}
	}

	public static void WriteLog(string text)
	{
		lock (typeof(MessageForm))
		{
			if (!System.IO.Directory.Exists(AppInfo.LogFolderPath))
			{
				System.IO.Directory.CreateDirectory(AppInfo.LogFolderPath);
			}
			using (System.IO.StreamWriter streamWriter = new System.IO.StreamWriter(AppInfo.LogFilePath(), append: true))
			{
				streamWriter.WriteLine(DateTime.Now + Module.Transform("瑺鑑", 17) + text + Module.Transform("耚", 17));
			}
		}
	}

	public static void ShowError(string message)
	{
		MessageForm form = new MessageForm();
		form.messageLabel.Text = message;
		form.exception = new Exception(message);
		form.Text = Module.Transform("協怉勧儿冧伫勍嘎劳", 8);
		form.reportLink.Visible = true;
		WriteLog(message);
		form.ShowDialog();
	}

	public static void ShowSimpleMessage(string message)
	{
		ShowMessageOptionalTaskbar(message, showInTaskbar: false);
	}

	public static void ShowMessageOptionalTaskbar(string message, bool showInTaskbar)
	{
		MessageForm form = new MessageForm();
		form.messageLabel.Text = message;
		form.Text = Module.Transform("劍怍勔漀", 1);
		form.ShowInTaskbar = showInTaskbar;
		WriteLog(message);
		form.ShowDialog();
	}

	public static System.Windows.Forms.DialogResult ShowPrompt(string message, EventHandler action)
	{
		MessageForm form = new MessageForm();
		form.messageLabel.Text = message;
		form.Text = Module.Transform("協怉勧儬凍伺伽刲倬兤", 18);
		form.yesLink.Visible = true;
		form.noLink.Visible = true;
		form.okLink.Visible = false;
		if (action != null)
		{
			form.actionLink.Click += action;
			form.actionLink.Visible = true;
		}
		form.ShowDialog();
		return form.DialogResult;
	}

	public static System.Windows.Forms.DialogResult ShowYesNoPrompt(string message)
	{
		return ShowPrompt(message, null);
	}

	private void YesLink_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
	{
		base.DialogResult = System.Windows.Forms.DialogResult.Yes;
		Close();
	}

	private void NoLink_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
	{
		base.DialogResult = System.Windows.Forms.DialogResult.No;
		Close();
	}

	private void MessageForm_TextChanged(object sender, EventArgs e)
	{
		new System.Windows.Forms.ToolTip().SetToolTip(messageLabel, messageLabel.Text);
	}

	private void MessageForm_Shown(object sender, EventArgs e)
	{
		Activate();
	}

	private void ReportLink_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
	{
		Close();
		try
		{
			Process.Start(string.Format(Module.Transform("伤匚勮向仮匚副刪呎刪厲", 13), AppInfo.ProductName, Module.Transform("倩匦勴", 13), AppInfo.MajorVersion, AppInfo.MinorVersion, Module.Transform("偲匩勧卞匞勯卋勭仳勪", 13), AppInfo.ContactAddress, Environment.OSVersion, exception));
		}
		catch (Exception ex)
		{
			ShowException(ex);
		}
	}
}
