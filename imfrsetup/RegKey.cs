/*
 * Wraps registry access so that callers never see an exception: WriteRegistry opens or creates a
 * subkey and sets a value, ReadRegistry fetches one, and both report failures as strings starting
 * with "error:".
 */
using System;
using Microsoft.Win32;

namespace imfrsetup
{
    public class RegKey
    {
        /// <summary>
        /// Returns "ok" on success; a missing subkey is created first, so callers need not build
        /// the path beforehand.
        /// </summary>
        public static string WriteRegistry(RegistryKey parentKey, string subKey, string valueName, object value)
        {
            try
            {
                RegistryKey tempKey = parentKey.OpenSubKey(subKey, true);
                if (tempKey == null)
                    tempKey = parentKey.CreateSubKey(subKey);
                tempKey.SetValue(valueName, value);
            }
            catch (Exception e)
            {
                return "error:" + e.Message;
            }
            return "ok";
        }

        /// <summary>
        /// Yields the stored value, null when the key exists without that value, or an "error:"
        /// string when the key is absent or access fails; callers tell a missing key apart by
        /// looking for "not exist".
        /// </summary>
        public static object ReadRegistry(RegistryKey parentKey, string subKey, string valueName)
        {
            try
            {
                RegistryKey tempKey = parentKey.OpenSubKey(subKey, true);
                if (tempKey == null)
                {
                    return "error:not exist" + valueName;
                }
                return tempKey.GetValue(valueName);
            }
            catch (Exception e)
            { 
                return "error:" + e.Message; 
            }
        }
    }
}
