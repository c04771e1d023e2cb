// The base and the missing designer halves of the RegistryCleaner dialogs (their captions are hidden, so blank),
// and the dialogs' hidden string table.
using System.ComponentModel;
using System.Windows.Forms;

namespace RegistryCleaner
{
    /// <summary>The dialogs' form: NorlaRia.Base's captioned form with the designer's component container.</summary>
    public class DialogBase : NorlaRia.Base.BaseForm
    {
        protected IContainer components;

        protected static LinkLabel AddLink(Form form, int top, LinkLabelLinkClickedEventHandler clicked)
        {
            var link = new LinkLabel { Top = top, Left = 12, AutoSize = true };
            link.LinkClicked += clicked;
            form.Controls.Add(link);
            return link;
        }
    }

    /// <summary>The hidden texts and links of the dialogs: String.Empty.</summary>
    internal static class ResourceStrings
    {
        public static string WebsiteUrl() { return string.Empty; }
    }

    public partial class AboutDialog
    {
        private readonly LinkLabel WebsiteLink, CloseLink;

        public AboutDialog()
        {
            WebsiteLink = AddLink(this, 40, WebsiteLink_LinkClicked);
            CloseLink = AddLink(this, 70, CloseLink_LinkClicked);
        }
    }

    public partial class ReportDialog
    {
    }

    public partial class ConfirmDialog
    {
    }

    public partial class HelpDialog
    {
        private readonly LinkLabel CloseLink;

        public HelpDialog()
        {
            CloseLink = AddLink(this, 40, CloseLink_LinkClicked);
        }
    }

    public partial class ExitDialog
    {
        private readonly LinkLabel ExitLink, CancelLink;

        public ExitDialog()
        {
            ExitLink = AddLink(this, 40, ExitLink_LinkClicked);
            CancelLink = AddLink(this, 70, CancelLink_LinkClicked);
            Load += ExitDialog_Load;
        }
    }
}
