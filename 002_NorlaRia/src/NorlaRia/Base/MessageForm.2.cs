/*
 * Shows modal message, error, warning and yes/no dialogs through static helpers, each of which
 * builds a fresh form, fills the label and title, sets which links are visible and blocks in
 * ShowDialog. The same class appends log entries to the per-user debug file, and a lock on the
 * type serializes writers within the process. The error helpers keep an exception on the instance
 * so the report link can put it in a mail message.
 */
using System.Windows.Forms;
using System.IO;
using System.Diagnostics;
using System;
using System.Drawing;
using System.Security;
namespace NorlaRia.Base
{
    public class MessageForm : BaseForm
    {
        private System.ComponentModel.IContainer components;
        private Label messageLabel;
        private System.Windows.Forms.LinkLabel okLink;
        private LinkLabel yesLink;
        private LinkLabel noLink;
        public LinkLabel moreLink;

        private LinkLabel reportLink;

        public static Form Parrent = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (this.components != null))
            {
                this.components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// The links share the row at y=53, with Yes at x=217, OK at 248 and No at 276. More
        /// (480-30 = 450) and Send report (444) share the right end, and no helper here shows both.
        /// </summary>
        private void InitializeComponent()
        {
            this.okLink = new System.Windows.Forms.LinkLabel();
            this.messageLabel = new System.Windows.Forms.Label();
            this.yesLink = new System.Windows.Forms.LinkLabel();
            this.noLink = new System.Windows.Forms.LinkLabel();
            this.moreLink = new System.Windows.Forms.LinkLabel();
            this.reportLink = new System.Windows.Forms.LinkLabel();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.closeButton)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.minimizeButton)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.toTrayButton)).BeginInit();
            this.SuspendLayout();
            // 
            // captionLabel
            // 
            this.captionLabel.Text = "MessageForm";
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.reportLink);
            this.panel1.Controls.Add(this.moreLink);
            this.panel1.Controls.Add(this.noLink);
            this.panel1.Controls.Add(this.yesLink);
            this.panel1.Controls.Add(this.messageLabel);
            this.panel1.Controls.Add(this.okLink);
            this.panel1.Size = new System.Drawing.Size(518, 81);
            // 
            // okLink
            // 
            this.okLink.AutoSize = true;
            this.okLink.Location = new System.Drawing.Point(248, 53);
            this.okLink.Name = "okLink";
            this.okLink.Size = new System.Drawing.Size(22, 13);
            this.okLink.TabIndex = 0;
            this.okLink.TabStop = true;
            this.okLink.Text = "OK";
            this.okLink.LinkClicked += new LinkLabelLinkClickedEventHandler(okLabel_LinkClicked);
            // 
            // messageLabel
            // 
            this.messageLabel.AutoEllipsis = true;
            this.messageLabel.Location = new System.Drawing.Point(11, 20);
            this.messageLabel.Name = "messageLabel";
            this.messageLabel.Size = new System.Drawing.Size(494, 33);
            this.messageLabel.TabIndex = 1;
            this.messageLabel.Text = "label1";
            this.messageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // yesLink
            // 
            this.yesLink.AutoSize = true;
            this.yesLink.Location = new System.Drawing.Point(217, 53);
            this.yesLink.Name = "yesLink";
            this.yesLink.Size = new System.Drawing.Size(25, 13);
            this.yesLink.TabIndex = 3;
            this.yesLink.TabStop = true;
            this.yesLink.Text = "Yes";
            this.yesLink.Visible = false;
            this.yesLink.LinkClicked += new LinkLabelLinkClickedEventHandler(yesLink_LinkClicked);
            // 
            // noLink
            // 
            this.noLink.AutoSize = true;
            this.noLink.Location = new System.Drawing.Point(276, 53);
            this.noLink.Name = "noLink";
            this.noLink.Size = new System.Drawing.Size(21, 13);
            this.noLink.TabIndex = 4;
            this.noLink.TabStop = true;
            this.noLink.Text = "No";
            this.noLink.Visible = false;
            this.noLink.LinkClicked += new LinkLabelLinkClickedEventHandler(noLink_LinkClicked);
            // 
            // moreLink
            // 
            this.moreLink.AutoSize = true;

            this.moreLink.Location = new System.Drawing.Point(480 - 30, 53);
            this.moreLink.Name = "moreLink";
            this.moreLink.Size = new System.Drawing.Size(30, 13);
            this.moreLink.TabIndex = 5;
            this.moreLink.TabStop = true;
            this.moreLink.Text = "more";
            this.moreLink.Visible = false;
            // 
            // reportLink
            // 

            this.reportLink.AutoSize = true;
            this.reportLink.Location = new System.Drawing.Point(444, 53);
            this.reportLink.Name = "reportLink";
            this.reportLink.Size = new System.Drawing.Size(62, 13);
            this.reportLink.TabIndex = 6;
            this.reportLink.TabStop = true;
            this.reportLink.Text = "Send report";
            this.reportLink.Visible = false;
            this.reportLink.LinkClicked += new LinkLabelLinkClickedEventHandler(reportLink_LinkClicked);

            // 
            // MessageForm
            // 
            this.AcceptButton = this.okLink;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.noLink;
            this.ClientSize = new System.Drawing.Size(518, 81);
            this.Name = "MessageForm";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.Text = "MessageForm";
            this.Shown += new System.EventHandler(this.MessageForm_Shown);
            this.TextChanged += new System.EventHandler(this.MessageForm_TextChanged);
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.closeButton)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.minimizeButton)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.toTrayButton)).EndInit();
            this.ResumeLayout(false);

        }

        private MessageForm()
        {
            InitializeComponent();

            BackColor = CONSTS.MESSAGE_FORM_BACK_COLOR;
            reportLink.LinkColor = moreLink.LinkColor = yesLink.LinkColor = noLink.LinkColor = okLink.LinkColor = CONSTS.MENU_LINK_COLOR;

            this.minimizeButton.Visible = false;
            this.borderLabel.Visible = borderLabel1.Visible = this.borderLabel2.Visible = false;
        }

        private void okLabel_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        /// <summary>
        /// The message must be set before the title, because changing Text fires
        /// MessageForm_TextChanged, which copies the label text into a tooltip.
        /// </summary>
        public static void ShowMessage(string text, string title)
        {
            MessageForm mes = new MessageForm();
            mes.messageLabel.Text = text;
            mes.Text = title;
            mes.ShowDialog();
        }

        private Exception exception = null;
        /// <summary>
        /// Unlike ShowError, this does not log; the stored exception becomes the body of the report
        /// mail.
        /// </summary>
        public static void ShowException(Exception ex)
        {
            MessageForm mes = new MessageForm();
            mes.messageLabel.Text = ex.Message;
            mes.exception = ex;
            mes.Text = "Error";
            mes.reportLink.Visible = true;
            mes.ShowDialog();           
        }

        public static void LogException(Exception ex)
        {
            // SecurityException instances get no log entry; others are written with ToString,
            // which includes the stack trace and inner exceptions.
            if (ex is SecurityException)
                return;

            LogMessage(ex.ToString());
        }

        public static void LogMessage(string message)
        {
            lock (typeof(MessageForm))
            {
                // Opens in append mode, in the log's folder, made here on the first entry.
                if (!Directory.Exists(CONSTS.APP_DATA_DIR))
                    Directory.CreateDirectory(CONSTS.APP_DATA_DIR);
                // Append mode creates the file if it is missing. Each entry is the timestamp, a
                // line break, and then the message wrapped between runs of dashes.
                using (StreamWriter sw = new StreamWriter(CONSTS.DEBUG_FILE, true))
                    sw.WriteLine(DateTime.Now + "\r\n--------------" + message + "------------------\r\n");
            }
        }

        public static void ShowError(string text)
        {
            MessageForm mes = new MessageForm();
            mes.messageLabel.Text = text;
            // Wraps the text in an Exception so the report link has something to mail; the text is
            // logged before the dialog blocks.
            mes.exception = new Exception(text);
            mes.Text = "Error";
            mes.reportLink.Visible = true;
            LogMessage(text);
            mes.ShowDialog();        
        }

        public static void ShowWarning(string text)
        {
            MessageForm mes = new MessageForm();
            mes.messageLabel.Text = text;
            mes.Text = "Warning";
            LogMessage(text);
            mes.ShowDialog();         
        }

        /// <summary>
        /// The Yes and No handlers set DialogResult before Close, and that value is what this
        /// method returns. The optional handler goes on the more link's Click event and does not
        /// close the dialog.
        /// </summary>
        public static DialogResult Question(string question, EventHandler moreClicked)
        {
            MessageForm mes = new MessageForm();
            mes.messageLabel.Text = question;
            mes.Text = "Question";
            mes.yesLink.Visible = true;
            mes.noLink.Visible = true;
            mes.okLink.Visible = false;

            if (moreClicked != null)
            {
                mes.moreLink.Click += moreClicked;
                mes.moreLink.Visible = true;
            }

            mes.ShowDialog();
            return mes.DialogResult;            
        }

        public static DialogResult Question(string question)
        {
            return Question(question, null);
        }

        private void yesLink_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            this.DialogResult = DialogResult.Yes;
            this.Close();
        }

        private void noLink_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            this.DialogResult = DialogResult.No;
            this.Close();
        }

        /// <summary>
        /// The new ToolTip shows the full message on hover because the label ellipsizes long text.
        /// A title equal to the current Text raises no event, so in that case no tooltip is made.
        /// </summary>
        private void MessageForm_TextChanged(object sender, EventArgs e)
        {
            ToolTip tt = new ToolTip();
            tt.SetToolTip(messageLabel, messageLabel.Text);
        }

        private void MessageForm_Shown(object sender, EventArgs e)
        {
            Activate();
        }

        private void reportLink_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
        {
            // Closes the dialog before launching the mail client. If nothing can handle the mailto
            // URI, the failure is shown in a fresh error dialog.
            this.Close();
            try
            {
                Process.Start(String.Format("mailto:{0}?subject=I am using {1} {2}.{3}.{4} {5} on {6}&body={7}",
                    CONSTS.BUG_EMAIL, CONSTS.PROGRAM_NAME, CONSTS.PROGRAM_VERSION_MAJOR, CONSTS.PROGRAM_VERSION_MINOR, "1",
                    CONSTS.PROGRAM_TYPE, Environment.OSVersion, exception));
            }
            catch (Exception ex)
            {
                ShowException(ex);
            }
        }

    }
}
