using System;
using System.Windows.Forms;

namespace MailSender
{
    static class Program
    {
        /// <summary>
        /// MailSender.exe CAMPAIGN EVENT sends that event of the campaign.
        /// </summary>
        [STAThread]
        static void Main(string[] args)
        {
            Application.EnableVisualStyles();
            CseMailSender form = new CseMailSender(args[0], args[1]);
            if (!form.IsDisposed)
                Application.Run(form);
        }
    }
}
