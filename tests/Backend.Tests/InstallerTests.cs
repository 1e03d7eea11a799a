/*
 * Runs the setup's custom action and checks the registry values it leaves under the current user.
 * It checks that the licence class reads a fresh install as a running trial and an old install
 * date as expired. It also checks that TriKey's code helpers round-trip and reject malformed
 * input.
 */
using System;
using System.IO;
using cynefen;
using Microsoft.Win32;
using Xunit;

namespace Backend.Tests
{
    public class InstallerTests
    {
        const string Product = "Software\\caldaRel\\caldaRel Mailer";
        const string ProductCode = "0213-0231-3322-1230";

        [Fact]
        public void InstallWritesTheTrialThatCaldaRelULAReadsAsRunning()
        {
            // Passing false lets the delete pass when the key is absent, so the install starts
            // from nothing.
            Registry.CurrentUser.DeleteSubKeyTree(Product, false);
            Home.Install();

            RegistryKey installed = Registry.CurrentUser.OpenSubKey(Product + "\\Installed");
            Assert.Equal(DateTime.Today.ToShortDateString(), installed.GetValue("iDate"));
            Assert.Equal(TriKey.triDate(DateTime.Today.ToShortDateString()), installed.GetValue("settings"));
            Assert.Equal(1, TriKey.GetFirstRun("caldaRel", "caldaRel Mailer"));
            Assert.Equal("2221833179", Registry.CurrentUser.OpenSubKey(Product + "\\Registration").GetValue("RegNumber"));

            var ula = new caldaRelULA("caldaRel", "caldaRel Mailer", ProductCode);
            Assert.False(ula.isActivated);
            Assert.False(ula.Trial.Expired);
            // On the install day, the whole thirty-day trial remains.
            Assert.Equal(30.0, ula.Trial.TimeRemained);
        }

        [Fact]
        public void ReinstallKeepsTheStoredDateAndNumberSoAnOldTrialStaysExpired()
        {
            Home.Install();
            // Forty days back lies past the thirty-day trial.
            string old = DateTime.Today.AddDays(-40).ToShortDateString();
            TriKey.SetDate("caldaRel", "caldaRel Mailer", old);
            Registry.CurrentUser.CreateSubKey(Product + "\\Registration").SetValue("RegNumber", "1234");

            // A second install keeps the stored date and number instead of resetting them.
            Home.Install();

            Assert.Equal(old, Registry.CurrentUser.OpenSubKey(Product + "\\Installed").GetValue("iDate"));
            Assert.Equal("1234", Registry.CurrentUser.OpenSubKey(Product + "\\Registration").GetValue("RegNumber"));
            var ula = new caldaRelULA("caldaRel", "caldaRel Mailer", ProductCode);
            Assert.False(ula.isActivated);
            Assert.True(ula.Trial.Expired);
            // Removes the key and installs again, so later tests see a fresh trial.
            Registry.CurrentUser.DeleteSubKeyTree(Product, false);
            Home.Install();
        }

        [Fact]
        public void LicenceCodesRoundTripAndOnlyWellFormedKeysGiveANumber()
        {
            Assert.Equal("39.45.250.108", TriKey.LicenseMode(ProductCode));
            // fixDate undoes triDate.
            Assert.Equal("12/14/2026", TriKey.fixDate(TriKey.triDate("12/14/2026")));
            Assert.Equal("0123-3210-0000-3333", TriKey.LockNumber("4567-FEDC-0048-BF37"));
            // Input that is not a well-formed key gives an empty string, not an exception.
            Assert.Equal("", TriKey.LockNumber("not-a-key"));
            Assert.Equal("", TriKey.LicenseMode("0123-4567-0000-0000"));
        }
    }
}
