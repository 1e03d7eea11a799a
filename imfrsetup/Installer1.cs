using System;
using System.Collections;
using System.ComponentModel;
using System.Configuration.Install;
using System.Security.Permissions;
using Microsoft.Win32;

namespace imfrsetup
{
    /// <summary>
    /// RunInstaller(true) lets installer tooling discover this class and call its Install, Commit,
    /// Rollback and Uninstall overrides.
    /// </summary>
    [RunInstaller(true)]
    public class Installer1 : Installer
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
        }

        public Installer1()
        {
            InitializeComponent();
        }

        // Установка -------------------------
        [SecurityPermission(SecurityAction.Demand)]
        public override void Install(System.Collections.IDictionary stateSaver)
        {
            // Base installation runs first, so the registry writes below happen only if it does
            // not throw.
            base.Install(stateSaver);

            string _company = "caldaRel";
            string _product = "caldaRel Mailer";
            string config = "2221833179";

            // date read/write test
            string jtracks = ReadDate(_company, _product);
            // A missing key yields a string containing "not exist" and a missing value yields "",
            // so the date is recorded only in those cases and an existing date survives a
            // reinstall.
            if ((jtracks.Contains("not exist")) || (jtracks == ""))
            {
                SetDate(_company, _product, DateTime.Today.ToShortDateString());
            }

            // register the first run setting
            SetFirstRun(_company, _product, 1);

            // registration
            string reg;
            reg = (string)RegKey.ReadRegistry(Microsoft.Win32.Registry.CurrentUser, "Software\\" + _company + "\\" + _product + @"\Registration", "RegNumber");
            // RegNumber is seeded with config only when the value (null) or its key ("not exist")
            // is absent; an existing number, or a read that failed for another reason, leaves it
            // untouched.
            if (reg == null)
            {
                RegKey.WriteRegistry(Microsoft.Win32.Registry.CurrentUser, "Software\\" + _company + "\\" + _product + @"\Registration", "RegNumber", config);
            }
            else if (reg.Contains("not exist"))
            {
                RegKey.WriteRegistry(Microsoft.Win32.Registry.CurrentUser, "Software\\" + _company + "\\" + _product + @"\Registration", "RegNumber", config);
            }

        }

        // Фиксация (подтверждение) установки
        [SecurityPermission(SecurityAction.Demand)]
        public override void Commit(IDictionary savedState)
        {
            base.Commit(savedState);
        }

        // Откат (отмена) установки
        [SecurityPermission(SecurityAction.Demand)]
        public override void Rollback(IDictionary savedState)
        {
            base.Rollback(savedState);
        }

        // Удаление
        [SecurityPermission(SecurityAction.Demand)]
        public override void Uninstall(IDictionary savedState)
        {
            // Nothing here deletes the values that Install wrote under HKCU.
            base.Uninstall(savedState);
        }

        /// <summary>
        /// Returns the encoded settings value, "" when that value is absent, or ReadRegistry's
        /// error string when the key is missing.
        /// </summary>
        private string ReadDate(string company, string product)
        {
            string jroot = "Software\\" + company + "\\" + product;
            string jdate = (string)RegKey.ReadRegistry(Microsoft.Win32.Registry.CurrentUser, jroot + "\\Installed", "settings");
            if (jdate == null)
            {
                jdate = "";
            }
            return jdate;
        }
        
        /// <summary>
        /// Stores the short date as given in iDate and its per-part base-4 form in settings; only
        /// the second write's status is returned.
        /// </summary>
        private string SetDate(string company, string product, string run)
        {
            string jroot = "Software\\" + company + "\\" + product;
            RegKey.WriteRegistry(Microsoft.Win32.Registry.CurrentUser, jroot + "\\Installed", "iDate", run);
            return RegKey.WriteRegistry(Microsoft.Win32.Registry.CurrentUser, jroot + "\\Installed", "settings", triDate(run));
        }

        private string SetFirstRun(string company, string product, int run)
        {
            string regnfr = "Software\\" + company + "\\" + product;
            return RegKey.WriteRegistry(Microsoft.Win32.Registry.CurrentUser, regnfr + "\\Installed", "sfr", run);
        }

        private int GetFirstRun(string company, string product)
        {
            string regnfr = "Software\\" + company + "\\" + product;
            int isfr = (int)RegKey.ReadRegistry(Microsoft.Win32.Registry.CurrentUser, regnfr + "\\Installed", "sfr");
            return isfr;
        }

        /// <summary>
        /// Requires three numeric parts separated by '/', '.' or '-', in the current culture's
        /// short-date order, and re-emits each in base 4 joined by '.', so a part of 6 becomes
        /// "12".
        /// </summary>
        private string triDate(string idate)
        {
            string[] sdate = idate.Split('/', '.', '-');
            string trdate;
            trdate = cCynefen(int.Parse(sdate[0]));
            trdate = trdate + "." + cCynefen(int.Parse(sdate[1]));
            trdate = trdate + "." + cCynefen(int.Parse(sdate[2]));
            return trdate;
        }

        /// <summary>
        /// Reverses triDate: decodes each '.'-separated base-4 part and rejoins them with '/',
        /// trimming the trailing separator.
        /// </summary>
        private string fixDate(string fdate)
        {
            string dfdate = "";
            foreach (string tdate in fdate.Split('.'))
            {
                dfdate = dfdate + TriToDecimal(tdate) + "/";
            }
            return dfdate.Trim('/');
        }

        /// <summary>
        /// Each digit shifts the total two bits left and ORs itself in, so "12" gives 1 and then
        /// (1&lt;&lt;2)|2 = 6; it assumes digits 0 to 3, and an empty string gives 0.
        /// </summary>
        private int TriToDecimal(string num)
        {
            long dnum = 0;
            foreach (char c in num)
            {
                int h = int.Parse(c.ToString());
                dnum <<= 2;
                dnum |= (byte)h;
            }
            return (int)dnum;
        }

        /// <summary>
        /// Takes the low two bits of val as a digit and prepends it until nothing remains, so 6
        /// gives "2" and then "12"; zero or a negative value yields an empty string.
        /// </summary>
        private string cCynefen(int val)
        {
            string r = "";
            while (val > 0)
            {
                int n = val & 0x3;
                r = n + r;
                val = val >> 2;
            }
            return r;
        }
    }
}
