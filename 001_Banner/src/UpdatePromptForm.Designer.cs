partial class UpdatePromptForm
{
    private System.ComponentModel.IContainer components = null;
    private System.Windows.Forms.Button m_okButton;
    private System.Windows.Forms.Button m_cancelButton;
    private System.Windows.Forms.Label m_backgroundLabel;
    private System.Windows.Forms.LinkLabel m_proceedLink;
    private System.Windows.Forms.Label m_messageLabel;
    private System.Windows.Forms.PictureBox m_iconPictureBox;
    private System.Windows.Forms.CheckBox m_dontShowThisAgainCheckBox;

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
        System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(UpdatePromptForm));
        this.m_okButton = new System.Windows.Forms.Button();
        this.m_cancelButton = new System.Windows.Forms.Button();
        this.m_backgroundLabel = new System.Windows.Forms.Label();
        this.m_proceedLink = new System.Windows.Forms.LinkLabel();
        this.m_messageLabel = new System.Windows.Forms.Label();
        this.m_iconPictureBox = new System.Windows.Forms.PictureBox();
        this.m_dontShowThisAgainCheckBox = new System.Windows.Forms.CheckBox();
        ((System.ComponentModel.ISupportInitialize)(this.m_iconPictureBox)).BeginInit();
        this.SuspendLayout();
        // 
        // m_okButton
        // 
        this.m_okButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
        this.m_okButton.DialogResult = System.Windows.Forms.DialogResult.OK;
        this.m_okButton.Location = new System.Drawing.Point(461, 85);
        this.m_okButton.Name = "";
        this.m_okButton.Size = new System.Drawing.Size(120, 25);
        this.m_okButton.TabIndex = 1;
        this.m_okButton.Text = "";
        this.m_okButton.UseVisualStyleBackColor = true;
        this.m_okButton.Click += new System.EventHandler(this.m_okButton_Click);
        // 
        // m_cancelButton
        // 
        this.m_cancelButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right;
        this.m_cancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel;
        this.m_cancelButton.Location = new System.Drawing.Point(320, 85);
        this.m_cancelButton.Name = "";
        this.m_cancelButton.Size = new System.Drawing.Size(120, 25);
        this.m_cancelButton.TabIndex = 0;
        this.m_cancelButton.Text = "";
        this.m_cancelButton.UseVisualStyleBackColor = true;
        this.m_cancelButton.Click += new System.EventHandler(this.m_cancelButton_Click);
        // 
        // m_backgroundLabel
        // 
        this.m_backgroundLabel.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
        this.m_backgroundLabel.BackColor = System.Drawing.Color.White;
        this.m_backgroundLabel.Location = new System.Drawing.Point(-16, -9);
        this.m_backgroundLabel.Name = "";
        this.m_backgroundLabel.Size = new System.Drawing.Size(646, 78);
        this.m_backgroundLabel.TabIndex = 2;
        // 
        // m_proceedLink
        // 
        this.m_proceedLink.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
        this.m_proceedLink.AutoSize = true;
        this.m_proceedLink.BackColor = System.Drawing.Color.White;
        this.m_proceedLink.Location = new System.Drawing.Point(54, 48);
        this.m_proceedLink.Name = "";
        this.m_proceedLink.Size = new System.Drawing.Size(176, 13);
        this.m_proceedLink.TabIndex = 3;
        this.m_proceedLink.TabStop = true;
        this.m_proceedLink.Text = "";
        this.m_proceedLink.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.m_proceedLink_LinkClicked);
        // 
        // m_messageLabel
        // 
        this.m_messageLabel.BackColor = System.Drawing.Color.White;
        this.m_messageLabel.Location = new System.Drawing.Point(54, 9);
        this.m_messageLabel.Name = "";
        this.m_messageLabel.Size = new System.Drawing.Size(527, 39);
        this.m_messageLabel.TabIndex = 4;
        this.m_messageLabel.Text = "";
        // 
        // m_iconPictureBox
        // 
        this.m_iconPictureBox.BackColor = System.Drawing.Color.White;
        this.m_iconPictureBox.Image = (System.Drawing.Image)(resources.GetObject(""));
        this.m_iconPictureBox.Location = new System.Drawing.Point(12, 12);
        this.m_iconPictureBox.Name = "";
        this.m_iconPictureBox.Size = new System.Drawing.Size(36, 36);
        this.m_iconPictureBox.TabIndex = 5;
        this.m_iconPictureBox.TabStop = false;
        // 
        // m_dontShowThisAgainCheckBox
        // 
        this.m_dontShowThisAgainCheckBox.AutoSize = true;
        this.m_dontShowThisAgainCheckBox.Checked = true;
        this.m_dontShowThisAgainCheckBox.CheckState = System.Windows.Forms.CheckState.Checked;
        this.m_dontShowThisAgainCheckBox.Location = new System.Drawing.Point(12, 90);
        this.m_dontShowThisAgainCheckBox.Name = "";
        this.m_dontShowThisAgainCheckBox.Size = new System.Drawing.Size(259, 17);
        this.m_dontShowThisAgainCheckBox.TabIndex = 6;
        this.m_dontShowThisAgainCheckBox.Text = "";
        this.m_dontShowThisAgainCheckBox.UseVisualStyleBackColor = true;
        // 
        // UpdatePromptForm
        // 
        this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
        this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
        this.ClientSize = new System.Drawing.Size(593, 122);
        this.Controls.Add(this.m_dontShowThisAgainCheckBox);
        this.Controls.Add(this.m_iconPictureBox);
        this.Controls.Add(this.m_messageLabel);
        this.Controls.Add(this.m_proceedLink);
        this.Controls.Add(this.m_backgroundLabel);
        this.Controls.Add(this.m_cancelButton);
        this.Controls.Add(this.m_okButton);
        this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
        this.MaximizeBox = false;
        this.MinimizeBox = false;
        this.Name = "";
        this.ShowIcon = false;
        this.ShowInTaskbar = false;
        this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
        this.Text = "";
        ((System.ComponentModel.ISupportInitialize)(this.m_iconPictureBox)).EndInit();
        this.ResumeLayout(false);
        this.PerformLayout();
    }
}
