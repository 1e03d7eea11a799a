/*
 * Links a key format, a base-4 code and the registry into a licence and trial check for a product.
 * A hex key is reduced to base-4 digits by LockNumber, base-4 groups convert to and from decimal
 * through TriToDecimal and cCynefen, and dates are stored in the same base-4 form. caldaRelULA
 * reads HKCU\Software\Company\Product, writing a default RegNumber when none exists. It treats the
 * product as activated when that number equals the code's decimal groups, and otherwise measures a
 * 30-day trial from the stored install date. RegKey reports failures as strings starting "error:"
 * instead of throwing.
 */
using System;
using Microsoft.Win32;
using System.IO;
using System.Text.RegularExpressions;
using System.Globalization;


namespace cynefen
{
    public class TriKey
    {
        /// <summary>
        /// Each hex digit keeps only its low two bits, so "1A2F" gives 1, 10&amp;3=2, 2,
        /// 15&amp;3=3, that is "1223". Groups stay hyphen-separated, and a key that fails
        /// isKeyFormat returns "".
        /// </summary>
        public static string LockNumber(string tkey)
        {
            string c = tkey;
            string[] t = c.Split(new Char[] { '-' });
            string nkey = "";

            if (isKeyFormat(tkey))
            {

                foreach (string a in t)
                {
                    string b = a;
                    for (int i = 0; i < b.Length; i++)
                    {
                        char ch = b[i];
                        byte bit = byte.Parse(ch.ToString(), NumberStyles.AllowHexSpecifier);
                        long lbit = bit & 3;
                        nkey += lbit;
                    }
                    nkey = nkey + "-";                    
                }

            }
            return nkey.Trim(new Char[] { '-' });
        }
        /// <summary>
        /// Reads the string as base 4, two bits per digit, and skips characters that are not
        /// digits: "1223" goes 1, 6, 26, 107. An empty string gives 0.
        /// </summary>
        public static int TriToDecimal(string num)
        {
            long result = 0;

            foreach (char c in num)
            {

                int val;
                if (Int32.TryParse(c.ToString(), out val))
                {
                    result = result << 2;
                    result |= (byte)val;
                }

            }

            return (int)result;


        }
        /// <summary>
        /// Builds the base-4 digits from the low end, so 107 gives "1223". Zero or a negative value
        /// gives "", which TriToDecimal turns back into 0.
        /// </summary>
        public static string cCynefen(int val)
        {
            string t = "";
            while (val > 0)
            {
                int n = val & 3;
                t = n + t;
                val = val >> 2;
            }
            return t;
        }
        /// <summary>
        /// The pattern is not anchored, so any string that contains four hyphenated groups of four
        /// uppercase hex digits matches.
        /// </summary>
        public static bool isKeyFormat(string tkey)
        {
           
            bool IsValid = Regex.IsMatch(tkey, "[0-9A-F][0-9A-F][0-9A-F][0-9A-F]-[0-9A-F][0-9A-F][0-9A-F][0-9A-F]-[0-9A-F][0-9A-F][0-9A-F][0-9A-F]-[0-9A-F][0-9A-F][0-9A-F][0-9A-F]");
            return IsValid;
        }
        /// <summary>
        /// Same unanchored four-by-four shape as isKeyFormat, with each digit limited to 0–3.
        /// </summary>
        public static bool isKeyCode(string keycode)
        {
            bool IsValid = Regex.IsMatch(keycode, "[0-3][0-3][0-3][0-3]-[0-3][0-3][0-3][0-3]-[0-3][0-3][0-3][0-3]-[0-3][0-3][0-3][0-3]");
            return IsValid;
        }

        /// <summary>
        /// Turns each base-4 group into decimal, joined by dots: "1223-0001-…" starts "107.1". A
        /// code that fails isKeyCode gives "".
        /// </summary>
        public static string LicenseMode(string pcode)

        {
            string mode = "";
            if (isKeyCode(pcode))
                foreach (string a in pcode.Split(new Char[] { '-' }))
                {
                    mode = mode + TriKey.TriToDecimal(a) + ".";
                }
            return mode.Trim(new Char[] { '.' });
        }
        /// <summary>
        /// Inverse of LicenseMode. Each dot-separated part must parse as an integer, because
        /// Int32.Parse throws on an empty or non-numeric part.
        /// </summary>
        public static string ProductCode(string lcmode)
        {
            string code = "";
            foreach (string a in lcmode.Split(new Char[] { '.' }))
            {
                code = code + TriKey.cCynefen(Int32.Parse(a)) + "-";
            }
            return code.Trim(new Char[] { '-' });
        }
        /// <summary>
        /// Stores the registrant name and number under the Registration subkey. Any status strings
        /// returned by RegKey are ignored.
        /// </summary>
        public static void UpdateIula(caldaRelULA iUla)
        {
            string RegPath = "Software\\" + iUla.Company + "\\" + iUla.Product;
            RegKey.WriteRegistry(Registry.CurrentUser, RegPath + "\\Registration", "Name", iUla.RegisterTo);
            RegKey.WriteRegistry(Registry.CurrentUser, RegPath + "\\Registration", "RegNumber", iUla.RegNumber);
        }

        public static string ReadDate(string company, string product)
        {

            string RegPath = "Software\\" + company + "\\" + product;
            // The cast passes through RegKey's "error:" strings and null for a missing value.
            // Callers must test for both.
            string name = (string)RegKey.ReadRegistry(Registry.CurrentUser, RegPath + "\\Installed", "settings");
            return name;
        }
        /// <summary>
        /// The plain date goes to iDate and its base-4 form goes to settings. Only the status of
        /// the second write is returned.
        /// </summary>
        public static string SetDate(string company, string product, string run)
        {

            string RegPath = "Software\\" + company + "\\" + product;
            RegKey.WriteRegistry(Registry.CurrentUser, RegPath + "\\Installed", "iDate", run);
            string name = RegKey.WriteRegistry(Registry.CurrentUser, RegPath + "\\Installed", "settings", triDate(run));

            return name;
        }
        public static string SetFirstRun(string company, string product, int run)
        {

            string RegPath = "Software\\" + company + "\\" + product;
            string name = RegKey.WriteRegistry(Registry.CurrentUser, RegPath + "\\Installed", "sfr", run);
            return name;
        }
        /// <summary>
        /// Any read failure, whether an error string or a missing value, makes the int cast throw,
        /// so 2 is returned instead.
        /// </summary>
        public static int GetFirstRun(string company, string product)
        {

            string RegPath = "Software\\" + company + "\\" + product;
            try
            {
                int name = (int)RegKey.ReadRegistry(Registry.CurrentUser, RegPath + "\\Installed", "sfr");
                return name;
            }
            catch (Exception)
            {
                return 2;
            }

        }
        /// <summary>
        /// Needs at least three '/'-separated numeric parts: "5/6/7" becomes "11.12.13". With fewer
        /// parts, the indexing throws.
        /// </summary>
        public static string triDate(string idate)
        {
            string[] val = idate.Split(new Char[] { '/' });
            string date = cCynefen(Int32.Parse(val[0]));
            date = date + '.' + cCynefen(Int32.Parse(val[1]));
            date = date + '.' + cCynefen(Int32.Parse(val[2]));
            return date;
        }
        /// <summary>
        /// Inverse of triDate: "11.12.13" becomes "5/6/7".
        /// </summary>
        public static string fixDate(string fdate)
        {
            string date = "";
            foreach (string a in fdate.Split(new Char[] { '.' }))
            {
                date = date + TriKey.TriToDecimal(a) + "/";
            }
            return date.Trim(new Char[] { '/' });
        }
        public static void updateimcfg(string keynum)
        {
            // Relies on the current culture's short date using '/' separators, which triDate
            // needs.
            string ck = TriKey.triDate(DateTime.Today.ToShortDateString());

            // Overwrites imcfg.dat in the current working directory with the encoded date, "~" and
            // the key number.
            StreamWriter cFile = File.CreateText("imcfg.dat");
            cFile.WriteLine(ck + "~" + keynum);
            cFile.Close();

        }

    }
    /// <summary>
    /// Holds one product's licence state. Only the three-argument constructor fills it from the
    /// registry.
    /// </summary>
    public class caldaRelULA
    {
        public string Company;
        public string Product;
        public bool isRegister;
        public string RegNumber;
        public string RegisterTo = "";
        public string Model;
        public string ProdCode = "";
        public bool isActivated;
        public TrialVersion Trial;


        public caldaRelULA()
        {
            Trial = new TrialVersion();
        }
        public caldaRelULA(string company, string product, string pcode)
        {
            Trial = new TrialVersion();
            // Removing the dots joins the decimal groups into one digit string, which is compared
            // with RegNumber below.
            Model = TriKey.LicenseMode(pcode).Replace(".", "");
            Product = product;
            Company = company;
            ProdCode = pcode;
            string RegPath = "Software\\" + company + "\\" + Product;
            RegNumber = (string)RegKey.ReadRegistry(Registry.CurrentUser, RegPath + "\\Registration", "RegNumber");

            // ReadRegistry gives null for a missing value and "error:not exist …" for a missing
            // key, where the phrase sits at index 6. Other error strings are kept as RegNumber.
            if (RegNumber == null || (RegNumber.Contains("error") && RegNumber.IndexOf("not exist") > 0))
            {
                RegNumber = "2221833179";
                RegKey.WriteRegistry(Registry.CurrentUser, RegPath + "\\Registration", "RegNumber", RegNumber);

            }
            // Activation is an exact string match between the stored number and the digits derived
            // from pcode.
            if (RegNumber == Model)
            {
                isActivated = true;
                RegisterTo = (string)RegKey.ReadRegistry(Registry.CurrentUser, RegPath + "\\Registration", "Name");
                
            }
            else
            {
                isActivated = false;
                string iDate = (string)RegKey.ReadRegistry(Registry.CurrentUser, RegPath + "\\Installed", "settings");
                iDate.Contains("error");
                // The settings value holds the base-4 date written by SetDate, and fixDate
                // restores its '/' form for DateTime.Parse.
                Trial.StartDate = TriKey.fixDate(iDate);

                Trial.Duration = DateTime.Today.Subtract(DateTime.Parse(Trial.StartDate)).Days; ;
                if (Trial.Duration > 30)
                {
                    Trial.Expired = true;
                }
                // The result goes negative once the trial passes 30 days. Expired becomes true
                // only when more than 30 days have passed.
                Trial.TimeRemained = 30.0 - Trial.Duration;
            }
        }
    }
    /// <summary>
    /// Trial figures filled only when caldaRelULA finds the product not activated.
    /// </summary>
    public class TrialVersion
    {
        public bool Expired;
        public string StartDate;
        public double Duration;
        public double TimeRemained;
    }

    public class RegKey
    {
        /// <summary>
        /// Opens the subkey for writing, or creates it when it is absent. It returns "ok", or
        /// "error:" plus the exception message, and never throws.
        /// </summary>
        public static string WriteRegistry(RegistryKey parentKey, string subKey, string valueName, object value)
        {
            try
            {
                RegistryKey aKey = parentKey.OpenSubKey(subKey, true);
                if (aKey == null)
                {
                    //Key doesn't exist; create it.
                    aKey = parentKey.CreateSubKey(subKey);
                }

                aKey.SetValue(valueName, value);

            }
            catch (Exception e)
            {
                return "error:" + e.Message;
            }
            return "ok";
        }
        /// <summary>
        /// Returns the stored object, or null when the value name is absent. A missing subkey or an
        /// exception becomes an "error:" string.
        /// </summary>
        public static object ReadRegistry(RegistryKey parentKey, string subKey, string valueName)
        {
            try
            {
                RegistryKey aKey = parentKey.OpenSubKey(subKey, true);
                if (aKey == null)
                {
                    return "error:not exist " + valueName;
                }

                return aKey.GetValue(valueName);

            }
            catch (Exception e)
            {
                return "error:" + e.Message;
            }
        }

    }
}
