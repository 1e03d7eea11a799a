/*
 * Looks up a buy URL in the Windows registry under a key built from publisher, app name and
 * version, reading the value named after the version, machine-wide first and then per-user.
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
            string keyPath = "SOFTWARE\\Digital River\\SoftwarePassport\\" + publisher + "\\" + appName + "\\" + appVer;
            string buyUrl = (string)ReadRegistry(Registry.LocalMachine, keyPath, appVer);
            if (buyUrl == null)
            {
                // Reached when the machine-wide hive has no such key or value.
                buyUrl = (string)ReadRegistry(Registry.CurrentUser, keyPath, appVer);
            }
            return buyUrl;
        }

        public static object ReadRegistry(RegistryKey parentKey, string subKey, string valueName)
        {
            try
            {
                RegistryKey key = parentKey.OpenSubKey(subKey, false);
                if (key == null)
                {
                    // A missing key gives null, as a missing value does.
                    return null;
                }
                else
                {
                    return key.GetValue(valueName);
                }
            }
            catch (Exception)
            {
                // Any failure while reading also gives null, so callers cannot tell it apart from
                // absence.
                return null;
            }
        }
    }
}
