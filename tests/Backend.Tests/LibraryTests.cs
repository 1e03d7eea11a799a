using System;
using System.Data;
using System.IO;
using System.Linq;
using ClientsList;
using HtmlTagSet;
using Microsoft.Win32;
using TrackingApp;
using Xunit;

namespace Backend.Tests
{
    public class ClientsListTests
    {
        [Fact]
        public void LoadMailistFromStringKeepsNamedAndBareAddresses()
        {
            var list = new MailSenderList().LoadMailistFromString("Ann Lee <ann@example.com>; bob@example.org; Bad <nope>; broken@; ");

            Assert.Equal(new[] { "Ann Lee ", "bob" }, list.Contacts.Select(c => c.Name));
            Assert.Equal(new[] { "ann@example.com", "bob@example.org" }, list.Contacts.Select(c => c.Email));
            Assert.Equal(2, list.mailStatus.Added);
            // Only the named entry that fails counts as invalid; the trailing ';' makes Total the entry count.
            Assert.Equal(1, list.mailStatus.Invalid);
            Assert.Equal(4, list.mailStatus.Total);
        }
    }

    public class EmailMethodTests
    {
        [Fact]
        public void GetMailListFileReadsRawAndBmcListsAndDropsFilteredAddresses()
        {
            Home.WorkInOutputFolder();
            string dir = Path.Combine(Path.GetTempPath(), "pritevex");
            Directory.CreateDirectory(dir);
            Home.Filter("blocked@example.com");
            try
            {
                string raw = Path.Combine(dir, "list.raw");
                File.WriteAllText(raw, "Ann <ann@example.com>; bob@example.org; blocked@example.com\nbob@example.org; bad@\n");
                DataTable rawList = new priteVex.EmailMethod().GetMailListFile(raw);
                Assert.Equal(new[] { "ann@example.com", "bob@example.org" }, rawList.Rows.Cast<DataRow>().Select(r => r[1]));
                Assert.Equal(new object[] { "Ann ", "---" }, new[] { rawList.Rows[0][0], rawList.Rows[0][2] });

                string bmc = Path.Combine(dir, "list.bmc");
                File.WriteAllText(bmc, "cy@example.com\nAnn~ann@example.com~ok~1/1/2026\nBlocked~blocked@example.com~ok~1/1/2026\nAnn again~ann@example.com~ok~1/1/2026\n");
                DataTable bmcList = new priteVex.EmailMethod().GetMailListFile(bmc);
                Assert.Single(bmcList.Rows);
                Assert.Equal(new object[] { "Ann", "ann@example.com", "ok", "1/1/2026" }, bmcList.Rows[0].ItemArray);
                File.Delete(bmc);

                Assert.Empty(new priteVex.EmailMethod().GetMailListFile(Path.Combine(dir, "list.csv")).Rows);
            }
            finally
            {
                Home.Filter("");
            }
        }
    }

    public class TagControlsTests
    {
        [Fact]
        public void ReadsATagAndBuildsItBack()
        {
            var tc = new TagControls();
            HTMLTag tag = tc.loadTagProperty("<a id=\"Hlink_1\" href=\"http://example.com/\" style=\"color: red; font-size: 9px\" onclick=\"go()\" bogus=\"x\">Visit us</a>");

            Assert.Equal("a", tag.TagName);
            Assert.Equal("Visit us", tag.InnerText);
            Assert.Equal(new[] { "id=Hlink_1", "href=http://example.com/", "style=color: red; font-size: 9px" }, tag.Property.Select(p => p.Name + "=" + p.Value));
            Assert.Equal("onclick", tag.EventsAtts.Single().Name);

            tc.SetTagProperty(tag.Property, "href", "http://example.org/");
            tc.SetTagProperty(tag.Property, "title", "");
            Assert.Equal("<a id=\"Hlink_1\" href=\"http://example.org/\" style=\"color: red; font-size: 9px\" onclick=\"go()\">Visit us</a>", tc.BuildHtmlTagString(tag));

            HTMLTag img = tc.loadTagProperty("<img src=\"a b.png\" alt=\"A picture\" />");
            Assert.True(img.SelfClose);
            Assert.Equal("<img src=\"a b.png\" alt=\"A picture\" />", tc.BuildHtmlTagString(img));
            Assert.Equal("br", tc.loadTagProperty("<br>").TagName);
            Assert.True(tc.loadTagProperty("<br/>").SelfClose);

            HTMLTag div = tc.loadTagProperty("<div class=\"box wide\" id=\"d1\"><a href=\"http://example.com/?a=1&b=2\">Go</a></div>");
            Assert.Equal(new[] { "class=box wide", "id=d1" }, div.Property.Select(p => p.Name + "=" + p.Value));
            Assert.Equal("http://example.com/?a=1&b=2", tc.loadTagProperty(div.InnerText).Property.Single().Value);

            HTMLTag read = tc.ReadTagPropertyString("<div id='d1' style='color: red'  hidden>");
            Assert.Equal("div", read.TagName);
            Assert.Equal(new[] { "id=d1", "style=color: red" }, read.Property.Select(p => p.Name + "=" + p.Value));
        }

        [Fact]
        public void ReadsAndBuildsStyleBlocks()
        {
            var tc = new TagControls();
            var blocks = tc.GetStyleTag("<head>\n<title>t</title>\n<style type=\"text/css\">\n.title { color: red; font-weight: bold; }\np { margin: 0 }\n</style>\n</head>");
            StyleBlock block = blocks.Single();
            Assert.Equal("text/css", block.type);
            Assert.Equal(new[] { ".title", "p" }, block.StyleNames.Select(s => s.Name));
            Assert.Equal(new[] { "color=red", "font-weight=bold" }, block.StyleNames[0].StyleProperty.Select(a => a.Name + "=" + a.Value));

            string built = tc.BuildStyleTag(block);
            Assert.Equal("    <style type=\"text/css\">\n        .title {\n            color: red;\n            font-weight: bold;\n        }\n        p {\n            margin: 0;\n        }\n    </style>", built);
            Assert.Equal(new[] { ".title", "p" }, tc.HtmlStyleTag(built.Trim()).StyleNames.Select(s => s.Name));

            Assert.Null(tc.GetStyleTag("<head><title>t</title></head>"));
            Assert.Empty(tc.GetStyleTag("<body></body>"));
            Assert.Equal(new[] { "color=blue", "margin=0" }, tc.getStyleAttribute(" color: blue; margin:0;").Select(a => a.Name + "=" + a.Value));
        }
    }

    public class AffiliateTrackingTests
    {
        [Fact]
        public void RegGetBuyURLReadsTheUsersValueWhenTheMachineHasNone()
        {
            string key = "SOFTWARE\\Digital River\\SoftwarePassport\\caldaRel\\caldaRel Mailer\\0";
            Registry.CurrentUser.CreateSubKey(key).SetValue("0", "http://shop.example/buy");
            try
            {
                Assert.Equal("http://shop.example/buy", AffiliateTracking.regGetBuyURL("caldaRel", "caldaRel Mailer", "0"));
                Assert.Null(AffiliateTracking.regGetBuyURL("caldaRel", "caldaRel Mailer", "9"));
            }
            finally
            {
                Registry.CurrentUser.DeleteSubKeyTree(key);
            }
        }
    }
}
