using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Net.Mail;
using System.Text;
using System.Windows.Forms;
using iVesCmpgnMngr;
using iVesCnfg;
using MailSender;
using Xunit;

namespace Backend.Tests
{
    public class MailSenderTests
    {
        static string Campaigns = Path.Combine(Home.Personal, "CaldarelMailer", "Campaigns");

        static string SetUpCampaign(string mode)
        {
            Home.WorkInOutputFolder();
            Home.LocalMailServer();
            iVes.CreateNewTextField();
            var fields = iVes.GetTextField();
            fields.Single(f => f.Code == "{Send_Name}").Text = "Ann Lee";
            iVes.UpdateTextField(fields);
            Home.Filter("blocked@example.com");
            Directory.CreateDirectory(Path.Combine(Campaigns, "MailList"));
            Directory.CreateDirectory(Path.Combine(Campaigns, "Emails"));
            File.WriteAllText(Path.Combine(Campaigns, "MailList", "list.raw"), "Cy Doe <cy@example.com>; .dot@example.com; bob@example.org; Bad <nope>; blocked@example.com\n");
            File.WriteAllText(Path.Combine(Campaigns, "Emails", "offer.htm"),
                "<html><body><p>Dear {Recvr_Name} at {Recvr_Email}, {Send_Name} writes: cs_email_subject (mc_ms_id)</p></body></html>", Encoding.Unicode);
            string attachment = Path.Combine(Campaigns, "price.txt");
            if (!File.Exists(attachment))
                File.WriteAllText(attachment, "price list");

            string campaign = "Shop" + Guid.NewGuid().ToString("N").Substring(0, 8);
            CampaignMethod.AddNewEvent(new CampaignEvent
            {
                CampaignName = campaign, EventName = "Launch", EmailFile = "offer.htm", MailList = "list.raw",
                LaunchDate = "12/24/2026", LaunchTime = "10:00", Status = "new", mode = mode,
                MailServer = iVesSettings.getMailServer(1), SenderName = "Shop News", Subject = "Winter offer",
                MailID = "Shop-12", ListSource = 1, Priority = 0, IsHTML = true,
                Attachlist = new[] { attachment }, McWebHost = ""
            });
            return campaign;
        }

        [Fact]
        public void AutomaticModeSendsTheEventToEachGoodAddressAndLogsIt()
        {
            string campaign = SetUpCampaign("1");
            CampaignMethod.DeleteEventLog();
            using (LocalServer smtp = LocalServer.Smtp())
            {
                Application.Run(new CseMailSender(campaign, "Launch"));
                string received = smtp.WaitFor("END MESSAGE", 2);

                Assert.Equal(2, LocalServer.Occurrences(received, "END MESSAGE"));
                Assert.Contains("To: cy@example.com", received);
                Assert.Contains("To: bob@example.org", received);
                Assert.DoesNotContain("blocked@example.com", received);
                Assert.Contains("Subject: Winter offer", received);
                Assert.Contains("Dear cy at cy@example.com, Ann Lee writes: Winter offer (Shop-12)", received);
                Assert.Contains("Dear bob at bob@example.org, Ann Lee writes: Winter offer (Shop-12)", received);
                Assert.Equal(2, LocalServer.Occurrences(received, Convert.ToBase64String(Encoding.ASCII.GetBytes("price list"))));
            }
            DataTable log = CampaignMethod.ReadEventLog();
            Assert.Equal(new[] { "Started", "completed" }, log.Rows.Cast<DataRow>().Select(r => r["Status"]));
            Assert.Equal("3 of 3", log.Rows[1]["Count"]);
            Assert.Equal("Automatic", log.Rows[0]["Mode"]);
            Assert.Contains("Shop~12~Winter offer~0~", File.ReadAllText(Path.Combine(Home.Personal, "CaldarelMailer", "Campaigns.ini")));
            Assert.Equal("sent", new CampaignEvent(campaign, "Launch").Status);
            Home.Filter("");
        }

        [Fact]
        public void AMissingListStopsTheSenderWithOneMessageAndAnErrorInTheRunIsShown()
        {
            string campaign = SetUpCampaign("1");
            var ev = new CampaignEvent(campaign, "Launch") { MailList = "missing.raw" };
            CampaignMethod.UpdateEvent(ev);
            var captions = new List<string>();
            using (var timer = new Timer { Interval = 200 })
            {
                timer.Tick += (s, e) => Application.OpenForms.Cast<Form>().ToList().ForEach(f => { captions.Add(f.Text); f.Close(); });
                timer.Start();
                Assert.True(new CseMailSender(campaign, "Launch").IsDisposed);
            }
            Assert.Equal(new[] { "caldaRel Mail Sender" }, captions);

            ev.MailList = "list.raw";
            ev.SenderName = "Shop \"News\"";
            CampaignMethod.UpdateEvent(ev);
            var form = new CseMailSender(campaign, "Launch");
            string shown = "";
            form.FormClosing += (s, e) => shown = string.Join("|", All(form).OfType<RichTextBox>().Select(r => r.Text));
            Application.Run(form);
            Assert.Contains("**An invalid character", shown);
            Assert.DoesNotContain("Completed List", shown);
            Home.Filter("");
        }

        static IEnumerable<Control> All(Control parent)
        {
            return parent.Controls.Cast<Control>().SelectMany(c => new[] { c }.Concat(All(c)));
        }

        [Fact]
        public void GetRawListDropsMalformedRepeatedAndFilteredEntries()
        {
            Home.WorkInOutputFolder();
            Home.Filter("Blocked@Example.com");
            string list = Path.Combine(Path.GetTempPath(), "raw.txt");
            File.WriteAllText(list, "Ann <ann@example.com>;bad@;blocked@example.com\nann@example.com; Ann Two <ann@example.com>; x <y>; bob@example.org\n");
            DataTable rows = new MailCenterList().GetRawList(list);
            Assert.Equal(new[] { "Ann |ann@example.com|---", "bob|bob@example.org|ok" },
                rows.Rows.Cast<DataRow>().Select(r => r[0] + "|" + r[1] + "|" + r[2]));
            Home.Filter("");
        }

        [Fact]
        public void SendEmailSendsThroughTheConfiguredAccount()
        {
            Home.LocalMailServer();
            using (LocalServer smtp = LocalServer.Smtp())
            using (var sender = new SendEmail(iVesSettings.getMailServer(1)))
            {
                Assert.Equal("ok. Sending emails", sender.SendMessage(new MailMessage("news@example.com", "ann@example.com", "Hello", "A short note")));
                string received = smtp.WaitFor("END MESSAGE", 1);
                Assert.Contains("To: ann@example.com", received);
                Assert.Contains("A short note", received);
            }
        }
    }
}
