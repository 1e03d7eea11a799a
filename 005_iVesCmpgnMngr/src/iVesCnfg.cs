/*
 * Stores the mailer's settings as '~'-separated text files in a folder under the user's
 * application-data folder. getMailServer picks an SMTP account out of MailServers.ini by its
 * number. getMailHost and UpdateMailHost read and overwrite the one record of MailHost.ini, so
 * what one writes the other reads back field for field. Every call goes to disk, and nothing is
 * cached.
 */
using System;
using System.IO;

namespace iVesCnfg
{
    /// <summary>
    /// One SMTP account, a line "ID~SMTP_Server~Port~LoginID~Password~SendEmail" of MailServers.ini.
    /// </summary>
    public class mcAccount
    {
        /// <summary>
        /// Matched against the first field as text, so a line starting "02~" is not account 2,
        /// because 2.ToString() is "2".
        /// </summary>
        public int ID;
        public string SMTP_Server = "";
        public int Port = 25;
        public string LoginID = "";
        public string Password = "";
        public string SendEmail = "";
    }

    public class mcFtpClient
    {
        /// <summary>
        /// Stays null when the stored FTP field is empty, and UpdateMailHost writes a null back as
        /// an empty field.
        /// </summary>
        public Uri FtpUri;
        public string UserName = "";
        public string Password = "";
    }

    /// <summary>
    /// The mail host, the line "WebSite~ImageUrl~FtpUri~UserName~Password" of MailHost.ini.
    /// </summary>
    public class mcMailHost
    {
        public string WebSite = "";
        public string ImageUrl = "";
        public mcFtpClient FtpClient = new mcFtpClient();
    }

    public class iVesSettings
    {
        /// <summary>
        /// The folder of TextField.ini.
        /// </summary>
        private static string SettingsFolder()
        {
            return Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) + "\\caldaRel\\caldaRelMailer";
        }

        private static string SettingsFile(string name)
        {
            return SettingsFolder() + "\\" + name;
        }

        /// <summary>
        /// The account whose ID is id, or null when MailServers.ini holds none.
        /// </summary>
        public static mcAccount getMailServer(int id)
        {
            string cnfgfile = SettingsFile("MailServers.ini");
            if (File.Exists(cnfgfile))
            {
                foreach (string myLine in File.ReadAllLines(cnfgfile))
                {
                    string[] myLn = myLine.Split('~');
                    // Lines with fewer than six fields are skipped, and fields past the sixth are
                    // ignored. The first matching line wins.
                    if (myLn.Length >= 6 && myLn[0] == id.ToString())
                    {
                        mcAccount acc = new mcAccount();
                        acc.ID = id;
                        acc.SMTP_Server = myLn[1];
                        // A non-numeric port throws a FormatException out of the call instead of
                        // returning null.
                        acc.Port = int.Parse(myLn[2]);
                        acc.LoginID = myLn[3];
                        acc.Password = myLn[4];
                        acc.SendEmail = myLn[5];
                        return acc;
                    }
                }
            }
            return null;
        }

        public static mcMailHost getMailHost()
        {
            mcMailHost host = new mcMailHost();
            string cnfgfile = SettingsFile("MailHost.ini");
            if (File.Exists(cnfgfile))
            {
                // The whole file is trimmed, so the newline that UpdateMailHost appends does not
                // end up in the password field.
                string[] myLn = File.ReadAllText(cnfgfile).Trim().Split('~');
                if (myLn.Length >= 5)
                {
                    host.WebSite = myLn[0];
                    host.ImageUrl = myLn[1];
                    // An empty field leaves FtpUri null, and a malformed one makes the Uri
                    // constructor throw.
                    if (myLn[2] != "")
                    {
                        host.FtpClient.FtpUri = new Uri(myLn[2]);
                    }
                    host.FtpClient.UserName = myLn[3];
                    host.FtpClient.Password = myLn[4];
                }
            }
            return host;
        }

        public static void UpdateMailHost(mcMailHost host)
        {
            string cnfgfile = SettingsFile("MailHost.ini");
            Directory.CreateDirectory(SettingsFolder());
            mcFtpClient ftp = host.FtpClient;
            // A null FtpUri is stored as an empty field, which getMailHost turns back into null.
            string uri = ftp.FtpUri == null ? "" : ftp.FtpUri.AbsoluteUri;
            File.WriteAllText(cnfgfile, host.WebSite + "~" + host.ImageUrl + "~" + uri + "~" + ftp.UserName + "~" + ftp.Password + Environment.NewLine);
        }
    }
}
