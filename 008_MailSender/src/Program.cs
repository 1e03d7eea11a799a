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
            Application.Run(new CseMailSender(args[0], args[1]));
        }
    }
}
