using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using iVesCmpgnMngr;
using iVesCnfg;
using Xunit;

namespace Backend.Tests
{
    public class CampaignTests
    {
        static CampaignEvent NewEvent(string campaign, string name)
        {
            return new CampaignEvent
            {
                CampaignName = campaign,
                EventName = name,
                EmailFile = "offer.htm",
                MailList = "list.raw",
                LaunchDate = "12/24/2026",
                LaunchTime = "10:00",
                Status = "new",
                mode = "0",
                MailServer = iVesSettings.getMailServer(1),
                SenderName = "News",
                Subject = "Offer",
                MailID = "Shop-12",
                ListSource = 1,
                Priority = 2,
                IsHTML = true,
                Attachlist = new[] { "/tmp/a.pdf", "/tmp/b.txt" },
                McWebHost = "http://mailcenter.example/"
            };
        }

        [Fact]
        public void TheEventStoreRoundTrips()
        {
            Home.LocalMailServer();
            string campaign = "Store" + Guid.NewGuid().ToString("N");
            Assert.Equal("ok", CampaignMethod.AddNewEvent(NewEvent(campaign, "First")));
            Assert.Equal("ok", CampaignMethod.AddNewEvent(NewEvent(campaign, "Second")));

            var read = new CampaignEvent(campaign, "First");
            Assert.Equal(campaign, read.CampaignName);
            Assert.Equal("news@example.com", read.MailServer.SendEmail);
            Assert.Equal(new[] { "/tmp/a.pdf", "/tmp/b.txt" }, read.Attachlist);
            Assert.True(read.IsHTML);
            Assert.Equal(2, read.Priority);

            Campaign listed = CampaignMethod.Campaigns().Single(c => c.CampaignName == campaign);
            Assert.Equal(new[] { "First", "Second" }, listed.Events.Select(e => e.EventName));
            Assert.Equal(1, listed.Events[0].MailServer.ID);
            Assert.Equal(new[] { "First", "Second" }, new Campaign(campaign).Events.Select(e => e.EventName));

            read.Status = "sent";
            Assert.Equal("ok", CampaignMethod.UpdateEvent(read));
            Assert.Equal("sent", new CampaignEvent(campaign, "First").Status);
            Assert.Equal("not found", CampaignMethod.UpdateEvent(NewEvent(campaign, "Missing")));

            CampaignMethod.RenameEvent(campaign, "Second", "Renamed");
            Assert.Equal("Renamed", new CampaignEvent(campaign, "Renamed").EventName);
            Assert.Null(new CampaignEvent(campaign, "Second").EventName);

            Assert.Equal("ok", CampaignMethod.DeleteEvent("First", campaign));
            Assert.Equal("not found", CampaignMethod.DeleteEvent("First", campaign));
            Assert.Equal(new[] { "Renamed" }, CampaignMethod.getCampaignEvents(campaign).Rows.Cast<DataRow>().Select(r => r[0]));
        }

        [Fact]
        public void AnEventNameMayNotBeAddedTwiceNorAFileRewrittenFromPartOfIt()
        {
            Home.LocalMailServer();
            string campaign = "Twice" + Guid.NewGuid().ToString("N");
            CampaignMethod.AddNewEvent(NewEvent(campaign, "Only"));
            Assert.ThrowsAny<Exception>(() => CampaignMethod.AddNewEvent(NewEvent(campaign, "Only")));
            Assert.Single(CampaignMethod.getCampaignEvents(campaign).Rows);

            CampaignEvent tilde = NewEvent(campaign, "Tilde");
            tilde.Subject = "Sale ~ today";
            CampaignMethod.AddNewEvent(tilde);
            string file = Path.Combine(Home.Personal, "CaldarelMailer", "Campaigns", campaign + ".mcc");
            string stored = File.ReadAllText(file);
            Assert.ThrowsAny<Exception>(() => CampaignMethod.AddNewEvent(NewEvent(campaign, "Third")));
            Assert.Equal(stored, File.ReadAllText(file));
        }

        [Fact]
        public void TheEventLogAppendsReadsAndDeletes()
        {
            Assert.Equal("ok", CampaignMethod.DeleteEventLog());
            Assert.Equal("nothing", CampaignMethod.EventsLog(""));
            Assert.Equal("ok", CampaignMethod.EventsLog("Shop~First~12/14/2026 10:00:00~Started~2~Manual~---"));
            Assert.Equal("ok", CampaignMethod.EventsLog("Shop~First~12/14/2026 10:01:00~completed~2 of 2~0~100%"));

            DataTable log = CampaignMethod.ReadEventLog();
            Assert.Equal(2, log.Rows.Count);
            Assert.Equal("Started", log.Rows[0]["Status"]);
            Assert.Equal("100%", log.Rows[1]["Send Ratio"]);

            Assert.Equal("ok", CampaignMethod.DeleteEventLog());
            Assert.Empty(CampaignMethod.ReadEventLog().Rows);
        }

        [Fact]
        public void CampaignUpdateAppendsTheSendHistory()
        {
            string ini = Path.Combine(Home.Personal, "CaldarelMailer", "Campaigns.ini");
            File.Delete(ini);
            CampaignMethod.CampaignUpdate("Shop", "12", "Offer", 3);
            Assert.StartsWith("Shop~12~Offer~3~", File.ReadAllText(ini));
        }
    }

    public class TextFieldTests
    {
        [Fact]
        public void TextFieldsAreCreatedUpdatedAndFilledWithTheFooter()
        {
            Home.WorkInOutputFolder();
            iVes.CreateNewTextField();
            List<MailTextField> fields = iVes.GetTextField();
            Assert.Equal(11, fields.Count);
            Assert.All(fields, f => Assert.Equal("", f.Text));

            fields.Single(f => f.Code == "{Send_Name}").Text = "Ann Lee";
            fields.Single(f => f.Code == "{Send_CompanyName}").Text = "Shop Ltd";
            fields.Single(f => f.Code == "{Unsubscribe}").Text = "<a href=\"http://shop.example/off\">unsubscribe</a>";
            fields.Single(f => f.Code == "{Send_Address}").Text = "1 Main St" + Environment.NewLine + "Springfield";
            Assert.Equal("ok", iVes.UpdateTextField(fields));
            Assert.Equal(fields.Select(f => f.Code + "=" + f.Text), iVes.GetTextField().Select(f => f.Code + "=" + f.Text));

            Assert.Equal("Hi {Recvr_Name}, from Ann Lee ", iVes.SetMailTextField("Hi {Recvr_Name}, from {Send_Name} {Send_Phone}"));

            string mail = iVes.BuildEmail("<html><body><p>{Send_Name}</p></body></html>");
            string footer = File.ReadAllText("data/footer.htm").Replace("{Send_CompanyName}", "Shop Ltd").Replace("{Unsubscribe}", "<a href=\"http://shop.example/off\">unsubscribe</a>");
            Assert.Equal("<html><body><p>Ann Lee</p>" + footer + "</body></html>", mail);
            Assert.EndsWith(footer, iVes.BuildEmail("no body tag"));
            iVes.CreateNewTextField();
        }
    }

    public class SettingsTests
    {
        [Fact]
        public void MailServersAndTheMailHostAreReadAndWritten()
        {
            Home.WriteSettings("MailServers.ini", "1~127.0.0.1~25~mailer~secret~news@example.com", "2~smtp.example.com~587~other~pw~info@example.com");
            mcAccount second = iVesSettings.getMailServer(2);
            Assert.Equal(new object[] { 2, "smtp.example.com", 587, "other", "pw", "info@example.com" },
                new object[] { second.ID, second.SMTP_Server, second.Port, second.LoginID, second.Password, second.SendEmail });
            Assert.Null(iVesSettings.getMailServer(3));

            File.Delete(Path.Combine(Home.Config, "MailHost.ini"));
            mcMailHost empty = iVesSettings.getMailHost();
            Assert.Equal("", empty.ImageUrl);
            Assert.Null(empty.FtpClient.FtpUri);

            var host = new mcMailHost { WebSite = "http://shop.example/", ImageUrl = "http://shop.example/img/" };
            host.FtpClient.FtpUri = new Uri("ftp://127.0.0.1:2121/img/");
            host.FtpClient.UserName = "mailer";
            host.FtpClient.Password = "secret";
            iVesSettings.UpdateMailHost(host);
            mcMailHost read = iVesSettings.getMailHost();
            Assert.Equal(new object[] { "http://shop.example/", "http://shop.example/img/", "ftp://127.0.0.1:2121/img/", "mailer", "secret" },
                new object[] { read.WebSite, read.ImageUrl, read.FtpClient.FtpUri.AbsoluteUri, read.FtpClient.UserName, read.FtpClient.Password });
            Home.LocalMailServer();
        }
    }
}
