using System;
using System.IO;

namespace iVesCnfg
{
    /// <summary>
    /// One SMTP account, a line "ID~SMTP_Server~Port~LoginID~Password~SendEmail" of MailServers.ini.
    /// </summary>
    public class mcAccount
    {
        public int ID;
        public string SMTP_Server = "";
        public int Port = 25;
        public string LoginID = "";
        public string Password = "";
        public string SendEmail = "";
    }

    public class mcFtpClient
    {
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
            string configFile = SettingsFile("MailServers.ini");
            if (File.Exists(configFile))
            {
                foreach (string line in File.ReadAllLines(configFile))
                {
                    string[] fields = line.Split('~');
                    if (fields.Length >= 6 && fields[0] == id.ToString())
                    {
                        mcAccount account = new mcAccount();
                        account.ID = id;
                        account.SMTP_Server = fields[1];
                        account.Port = int.Parse(fields[2]);
                        account.LoginID = fields[3];
                        account.Password = fields[4];
                        account.SendEmail = fields[5];
                        return account;
                    }
                }
            }
            return null;
        }

        public static mcMailHost getMailHost()
        {
            mcMailHost host = new mcMailHost();
            string configFile = SettingsFile("MailHost.ini");
            if (File.Exists(configFile))
            {
                string[] fields = File.ReadAllText(configFile).Trim().Split('~');
                if (fields.Length >= 5)
                {
                    host.WebSite = fields[0];
                    host.ImageUrl = fields[1];
                    if (fields[2] != "")
                    {
                        host.FtpClient.FtpUri = new Uri(fields[2]);
                    }
                    host.FtpClient.UserName = fields[3];
                    host.FtpClient.Password = fields[4];
                }
            }
            return host;
        }

        public static void UpdateMailHost(mcMailHost host)
        {
            string configFile = SettingsFile("MailHost.ini");
            Directory.CreateDirectory(SettingsFolder());
            mcFtpClient ftp = host.FtpClient;
            string uri = ftp.FtpUri == null ? "" : ftp.FtpUri.AbsoluteUri;
            File.WriteAllText(configFile, host.WebSite + "~" + host.ImageUrl + "~" + uri + "~" + ftp.UserName + "~" + ftp.Password + Environment.NewLine);
        }
    }
}
