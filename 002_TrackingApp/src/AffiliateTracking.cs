/*
 * Reads a purchase URL from the Windows registry, checking the machine-wide hive first and the
 * current user's hive only when that yields nothing.
 */
using System;
using Microsoft.Win32;

namespace TrackingApp
{
    public class AffiliateTracking
    {
        /// <summary>
        /// Check for Buy URL in Registry
        /// </summary>
        public static string regGetBuyURL(string publisher, string appName, string appVer)
        {
            // The version string is both the last key segment and the name of the value read.
            string lregkey = "SOFTWARE\\Digital River\\SoftwarePassport\\" + publisher + "\\" + appName + "\\" + appVer;
            string lbuyurl = (string)ReadRegistry(Registry.LocalMachine, lregkey, appVer);
            // A null here means a missing key, a missing value or a swallowed exception, so any of
            // these falls through to HKCU.
            if (lbuyurl == null)
            {
                lbuyurl = (string)ReadRegistry(Registry.CurrentUser, lregkey, appVer);
            }
            return lbuyurl;
        }

        public static object ReadRegistry(RegistryKey parentKey, string subKey, string valueName)
        {
            try
            {
                // Opened read-only.
                RegistryKey key = parentKey.OpenSubKey(subKey, false);
                if (key == null)
                {
                    return null;
                }
                else
                {
                    return key.GetValue(valueName);
                }
            }
            catch (Exception)
            {
                // Any failure, such as denied access, looks the same as an absent key.
                return null;
            }
        }
    }
}
