/*
 * Shows a message with a "don't show again" checkbox whose state is loaded from SettingsStore,
 * defaulting to checked, and saved on every change. OK closes with an OK result; the cancel button
 * and the link both try to start an external process and then close with Cancel.
 */
using System;
using System.Windows.Forms;
using System.Diagnostics;

public partial class UpdatePromptForm : Form
{
    public UpdatePromptForm(string message)
    {
        this.InitializeComponent();
        m_messageLabel.Text = message;

        m_dontShowThisAgainCheckBox.Checked = SettingsStore.GetSetting<bool>("DontShowThisAgain", true);
        // Attached after the initial value is set, so loading the setting does not write it
        // straight back.
        m_dontShowThisAgainCheckBox.CheckedChanged += new EventHandler(m_dontShowThisAgainCheckBox_CheckedChanged);
    }

    void m_dontShowThisAgainCheckBox_CheckedChanged(object sender, EventArgs e)
    {
        SettingsStore.SetSetting<bool>("DontShowThisAgain", m_dontShowThisAgainCheckBox.Checked);
    }

    private void m_cancelButton_Click(object sender, EventArgs e)
    {
        this.ShowWebPage();
    }

    private void m_proceedLink_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
    {
        this.ShowWebPage();
    }

    private void m_okButton_Click(object sender, EventArgs e)
    {
        this.DialogResult = DialogResult.OK;
        this.Close();
    }

    private void ShowWebPage()
    {
        try
        {
            Process.Start("DTTraceAndUpdateWebPage");
        }
        catch
        {
            Bootstrapper.ShowError("DTTraceAndUpdateWebPage");
        }

        this.DialogResult = DialogResult.Cancel;
        this.Close();
    }
}
