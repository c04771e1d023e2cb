/*
 * Finds registry entries it judges broken and passes each to ReportItem with a category, key path,
 * value name, data and reason string. StartScan runs ScanAllRoots, which checks top-level
 * ClassesRoot keys except eight excluded names and then the subkeys of the CurrentUser key named
 * by SoftwareKey, then ScanCurrentUser, which checks two sub-lists under each of those subkeys.
 * Extension and class keys are walked depth-first by recursive pairs that share currentKey and
 * currentValue and set extensionHasValues or classHasValues, which the caller resets before and
 * reads after. StopScanException is rethrown; other exceptions are logged and the scan moves on.
 */
using System;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Microsoft.Win32;

namespace RegistryCleaner
{
    internal partial class RegistryScanner : ScanBase
    {
        /// <summary>
        /// Looks the id up as the ClassesRoot key made of ClsidPrefix followed by the id exactly as
        /// given. A lookup that throws anything but StopScanException is logged and counts as
        /// missing, so ScanClassKey reports the entry in that case too.
        /// </summary>
        private bool ClassIdExists(string classId)
        {
            bool flag;
            try
            {
                if (Registry.ClassesRoot.OpenSubKey(ResourceStrings.ClsidPrefix() + classId) == null)
                {
                    return false;
                }
                flag = true;
            }
            catch (StopScanException)
            {
                throw;
            }
            catch (Exception ex)
            {
                ErrorLogger.Log(ex);
                flag = false;
            }
            return flag;
        }

        /// <summary>
        /// Checks the values of one key under an extension. Each string value whose data differs
        /// from EmptyString sets extensionHasValues and is reported with InvalidExtensionPathReason
        /// when PathValidator.fd returns true for it. If the key is missing, OpenSubKey returns
        /// null, the next call throws, and the outer catch logs it and skips the key.
        /// </summary>
        private void ScanExtensionValues(string keyPath)
        {
            this.StatusLabel().Text = ResourceStrings.ScanningKeyStatus() + keyPath;
            this.StatusLabel().Refresh();
            this.CheckForStop();
            try
            {
                // Shared field that ScanClassKey, ScanAllRoots and ScanCurrentUser also overwrite;
                // this method reads it only inside its own loop.
                this.currentKey = Registry.ClassesRoot.OpenSubKey(keyPath);
                string[] arrSubKeyValueNames = this.currentKey.GetValueNames();
                foreach (string valueName in arrSubKeyValueNames)
                {
                    try
                    {
                        // Reset before each read so that if GetValueKind or GetValue throws, the
                        // check below sees EmptyString rather than the previous value's data.
                        this.currentValue = ResourceStrings.EmptyString();
                        if (this.currentKey.GetValueKind(valueName) == RegistryValueKind.String)
                        {
                            // A value that is not a string leaves currentValue empty, so the
                            // check below skips it.
                            this.currentValue = Conversions.ToString(this.currentKey.GetValue(valueName, ResourceStrings.EmptyString()));
                        }
                    }
                    catch (StopScanException)
                    {
                        throw;
                    }
                    catch (Exception ex)
                    {
                        ErrorLogger.Log(ex);
                    }
                    // Any value whose data differs from EmptyString counts toward
                    // extensionHasValues, even when PathValidator.fd returns false for it.
                    if (Operators.CompareString(this.currentValue, ResourceStrings.EmptyString(), false) != 0)
                    {
                        this.extensionHasValues = true;
                        if (PathValidator.fd(this.currentValue))
                        {
                            this.ReportItem(ResourceStrings.ClassesRootCategory(), keyPath, valueName, this.currentValue, ResourceStrings.InvalidExtensionPathReason());
                        }
                    }
                }
            }
            catch (StopScanException)
            {
                throw;
            }
            catch (Exception ex)
            {
                ErrorLogger.Log(ex);
            }
        }

        /// <summary>
        /// Pre-order, depth-first walk: with subkeys B and C under the given key, B's values are
        /// scanned, then everything below B, then C's values and everything below C. The given
        /// key's own values are not scanned here; ScanAllRoots calls ScanExtensionValues on it
        /// first.
        /// </summary>
        private void ScanExtensionSubKeys(string keyPath)
        {
            try
            {
                // A missing key makes OpenSubKey return null and GetSubKeyNames throw; the catch
                // logs it and this branch of the walk ends.
                string[] arrSubKeyNames = Registry.ClassesRoot.OpenSubKey(keyPath).GetSubKeyNames();
                foreach (string subKeyName in arrSubKeyNames)
                {
                    this.ScanExtensionValues(keyPath + ResourceStrings.KeySeparator() + subKeyName);
                    this.ScanExtensionSubKeys(keyPath + ResourceStrings.KeySeparator() + subKeyName);
                    this.CheckForStop();
                }
            }
            catch (StopScanException)
            {
                throw;
            }
            catch (Exception ex)
            {
                ErrorLogger.Log(ex);
            }
        }

        /// <summary>
        /// Overwrites allSubKeysWithoutValues with the HasNoValues result for one CurrentUser key;
        /// ScanUserSubKeys stops walking once it becomes false.
        /// </summary>
        private void CheckUserKeyValues(string keyPath)
        {
            this.allSubKeysWithoutValues = this.HasNoValues(Registry.CurrentUser, keyPath);
        }

        /// <summary>
        /// Depth-first walk that stops at the first visited subkey for which HasNoValues is false:
        /// the flag is tested before each subkey, and once a nested call clears it the parent loop
        /// breaks on its next turn as well. The flag therefore ends false if any visited subkey
        /// failed, true if all passed. It must be true on entry or no subkey is checked;
        /// ScanAllRoots restores it to true after each use.
        /// </summary>
        private void ScanUserSubKeys(string keyPath)
        {
            try
            {
                string[] arrSubKeyNames = Registry.CurrentUser.OpenSubKey(keyPath).GetSubKeyNames();
                foreach (string subKeyName in arrSubKeyNames)
                {
                    if (!this.allSubKeysWithoutValues)
                    {
                        break;
                    }
                    this.CheckUserKeyValues(keyPath + ResourceStrings.KeySeparator() + subKeyName);
                    this.ScanUserSubKeys(keyPath + ResourceStrings.KeySeparator() + subKeyName);
                    this.CheckForStop();
                }
            }
            catch (StopScanException)
            {
                throw;
            }
            catch (Exception ex)
            {
                ErrorLogger.Log(ex);
            }
        }

        /// <summary>
        /// Checks one key under a class: first rules picked by the end of the lower-cased key path,
        /// then every string value. The suffix tests are separate ifs, so a path matching several
        /// suffixes is checked, and possibly reported, once per matching rule. Only the path is
        /// lower-cased and EndsWith compares case-sensitively, so each suffix resource must itself
        /// be lower-case to match.
        /// </summary>
        private void ScanClassKey(string keyPath)
        {
            this.StatusLabel().Text = ResourceStrings.ScanningKeyStatus() + keyPath;
            this.StatusLabel().Refresh();
            this.CheckForStop();
            try
            {
                // Stays EmptyString if the key or its default value can't be read; the error is
                // logged and the rules below then treat the default as EmptyString.
                string defaultValue = ResourceStrings.EmptyString();
                try
                {
                    defaultValue = Conversions.ToString(Registry.ClassesRoot.OpenSubKey(keyPath).GetValue(ResourceStrings.EmptyString(), ResourceStrings.EmptyString()));
                }
                catch (Exception ex)
                {
                    ErrorLogger.Log(ex);
                }
                try
                {
                    // RequiredDefaultSuffix1 and RequiredDefaultSuffix2 differ only in reason: the
                    // key is reported when its default equals EmptyString.
                    if (keyPath.ToLower().EndsWith(ResourceStrings.RequiredDefaultSuffix1()))
                    {
                        if (Operators.CompareString(defaultValue, ResourceStrings.EmptyString(), false) == 0)
                        {
                            this.ReportItem(ResourceStrings.ClassesRootCategory(), keyPath, ResourceStrings.EmptyString(), ResourceStrings.EmptyString(), ResourceStrings.EmptyDefaultReason1());
                        }
                    }
                    if (keyPath.ToLower().EndsWith(ResourceStrings.RequiredDefaultSuffix2()))
                    {
                        if (Operators.CompareString(defaultValue, ResourceStrings.EmptyString(), false) == 0)
                        {
                            this.ReportItem(ResourceStrings.ClassesRootCategory(), keyPath, ResourceStrings.EmptyString(), ResourceStrings.EmptyString(), ResourceStrings.EmptyDefaultReason2());
                        }
                    }
                    // For ClsidValueSuffix, a default equal to EmptyString is reported; one
                    // wrapped in OpenBrace and CloseBrace is looked up through ClassIdExists; any
                    // other data passes unchecked.
                    if (keyPath.ToLower().EndsWith(ResourceStrings.ClsidValueSuffix()))
                    {
                        if (Operators.CompareString(defaultValue, ResourceStrings.EmptyString(), false) == 0)
                        {
                            this.ReportItem(ResourceStrings.ClassesRootCategory(), keyPath, ResourceStrings.EmptyString(), ResourceStrings.EmptyString(), ResourceStrings.EmptyClsidReason());
                        }
                        else if (defaultValue.StartsWith(ResourceStrings.OpenBrace()) && defaultValue.EndsWith(ResourceStrings.CloseBrace()))
                        {
                            if (!this.ClassIdExists(defaultValue))
                            {
                                this.ReportItem(ResourceStrings.ClassesRootCategory(), keyPath, ResourceStrings.EmptyString(), ResourceStrings.EmptyString(), ResourceStrings.MissingClsidReason());
                            }
                        }
                    }
                    // The default must name an existing ClassesRoot key; for example, a default of
                    // X with no ClassesRoot key X is reported with X as the data.
                    if (keyPath.ToLower().EndsWith(ResourceStrings.ClassReferenceSuffix()))
                    {
                        if (Operators.CompareString(defaultValue, ResourceStrings.EmptyString(), false) == 0)
                        {
                            this.ReportItem(ResourceStrings.ClassesRootCategory(), keyPath, ResourceStrings.EmptyString(), ResourceStrings.EmptyString(), ResourceStrings.EmptyClassReferenceReason());
                        }
                        else if (Registry.ClassesRoot.OpenSubKey(defaultValue) == null)
                        {
                            this.ReportItem(ResourceStrings.ClassesRootCategory(), keyPath, ResourceStrings.EmptyString(), defaultValue, ResourceStrings.MissingClassReason());
                        }
                    }
                    // The four EmptyKeySuffix rules differ only in reason text; each reports the
                    // key when IsKeyEmpty returns true for it.
                    if (keyPath.ToLower().EndsWith(ResourceStrings.EmptyKeySuffix1()))
                    {
                        if (this.IsKeyEmpty(Registry.ClassesRoot, keyPath))
                        {
                            this.ReportItem(ResourceStrings.ClassesRootCategory(), keyPath, ResourceStrings.EmptyString(), ResourceStrings.EmptyString(), ResourceStrings.EmptyKeyReason1());
                        }
                    }
                    if (keyPath.ToLower().EndsWith(ResourceStrings.EmptyKeySuffix2()))
                    {
                        if (this.IsKeyEmpty(Registry.ClassesRoot, keyPath))
                        {
                            this.ReportItem(ResourceStrings.ClassesRootCategory(), keyPath, ResourceStrings.EmptyString(), ResourceStrings.EmptyString(), ResourceStrings.EmptyKeyReason2());
                        }
                    }
                    if (keyPath.ToLower().EndsWith(ResourceStrings.EmptyKeySuffix3()))
                    {
                        if (this.IsKeyEmpty(Registry.ClassesRoot, keyPath))
                        {
                            this.ReportItem(ResourceStrings.ClassesRootCategory(), keyPath, ResourceStrings.EmptyString(), ResourceStrings.EmptyString(), ResourceStrings.EmptyKeyReason3());
                        }
                    }
                    if (keyPath.ToLower().EndsWith(ResourceStrings.EmptyKeySuffix4()))
                    {
                        if (this.IsKeyEmpty(Registry.ClassesRoot, keyPath))
                        {
                            this.ReportItem(ResourceStrings.ClassesRootCategory(), keyPath, ResourceStrings.EmptyString(), ResourceStrings.EmptyString(), ResourceStrings.EmptyKeyReason4());
                        }
                    }
                    // Each subkey here is a handler: a braced name is itself looked up after
                    // ClsidPrefix, while any other name needs a default that differs from
                    // EmptyString, and a braced default must also exist after ClsidPrefix.
                    // Handlers are reported at their own path, one level below keyPath.
                    if (keyPath.ToLower().EndsWith(ResourceStrings.HandlerListSuffix()))
                    {
                        string[] arrSubKeyNames = Registry.ClassesRoot.OpenSubKey(keyPath).GetSubKeyNames();
                        foreach (string handlerName in arrSubKeyNames)
                        {
                            if (handlerName.StartsWith(ResourceStrings.OpenBrace()) && handlerName.EndsWith(ResourceStrings.CloseBrace()))
                            {
                                if (Registry.ClassesRoot.OpenSubKey(ResourceStrings.ClsidPrefix() + handlerName) == null)
                                {
                                    this.ReportItem(ResourceStrings.ClassesRootCategory(), keyPath + ResourceStrings.KeySeparator() + handlerName, ResourceStrings.EmptyString(), ResourceStrings.EmptyString(), ResourceStrings.InvalidHandlerReason());
                                }
                            }
                            else
                            {
                                // Overwriting defaultValue is harmless because the key's own
                                // default is not read after the rules. An exception here ends the
                                // whole handler loop and is logged below; the value scan after it
                                // still runs.
                                defaultValue = Conversions.ToString(Registry.ClassesRoot.OpenSubKey(keyPath + ResourceStrings.KeySeparator() + handlerName).GetValue(ResourceStrings.EmptyString(), ResourceStrings.EmptyString()));
                                if (Operators.CompareString(defaultValue, ResourceStrings.EmptyString(), false) == 0)
                                {
                                    this.ReportItem(ResourceStrings.ClassesRootCategory(), keyPath + ResourceStrings.KeySeparator() + handlerName, ResourceStrings.EmptyString(), ResourceStrings.EmptyString(), ResourceStrings.InvalidHandlerReason());
                                }
                                else if (defaultValue.StartsWith(ResourceStrings.OpenBrace()) && defaultValue.EndsWith(ResourceStrings.CloseBrace()) && Registry.ClassesRoot.OpenSubKey(ResourceStrings.ClsidPrefix() + defaultValue) == null)
                                {
                                    this.ReportItem(ResourceStrings.ClassesRootCategory(), keyPath + ResourceStrings.KeySeparator() + handlerName, ResourceStrings.EmptyString(), defaultValue, ResourceStrings.MissingHandlerClassReason());
                                }
                            }
                        }
                    }
                }
                catch (StopScanException)
                {
                    throw;
                }
                catch (Exception ex)
                {
                    ErrorLogger.Log(ex);
                }
                // Runs even when a rule above threw, since that try has its own catch. If the key
                // is missing, the next call throws into the outer catch and no values are scanned.
                this.currentKey = Registry.ClassesRoot.OpenSubKey(keyPath);
                string[] arrSubKeyValueNames = this.currentKey.GetValueNames();
                foreach (string valueName in arrSubKeyValueNames)
                {
                    try
                    {
                        this.currentValue = ResourceStrings.EmptyString();
                        // Only RegistryValueKind.String counts; expandable strings and other kinds
                        // keep currentValue at EmptyString and are neither counted nor checked.
                        if (this.currentKey.GetValueKind(valueName) == RegistryValueKind.String)
                        {
                            this.currentValue = Conversions.ToString(this.currentKey.GetValue(valueName, ResourceStrings.EmptyString()));
                        }
                    }
                    catch (StopScanException)
                    {
                        throw;
                    }
                    catch (Exception ex)
                    {
                        ErrorLogger.Log(ex);
                    }
                    if (Operators.CompareString(this.currentValue, ResourceStrings.EmptyString(), false) != 0)
                    {
                        this.classHasValues = true;
                        // Reported under keyPath with the value name and its data as found.
                        if (PathValidator.fd(this.currentValue))
                        {
                            this.ReportItem(ResourceStrings.ClassesRootCategory(), keyPath, valueName, this.currentValue, ResourceStrings.InvalidClassPathReason());
                        }
                    }
                }
            }
            catch (StopScanException)
            {
                throw;
            }
            catch (Exception ex)
            {
                ErrorLogger.Log(ex);
            }
        }

        /// <summary>
        /// Same pre-order walk as ScanExtensionSubKeys, running ScanClassKey on each subkey so
        /// every key below the class gets the suffix rules and value scan; ScanAllRoots scans the
        /// class key itself before calling this.
        /// </summary>
        private void ScanClassSubKeys(string keyPath)
        {
            try
            {
                string[] arrSubKeyNames = Registry.ClassesRoot.OpenSubKey(keyPath).GetSubKeyNames();
                foreach (string subKeyName in arrSubKeyNames)
                {
                    this.ScanClassKey(keyPath + ResourceStrings.KeySeparator() + subKeyName);
                    this.ScanClassSubKeys(keyPath + ResourceStrings.KeySeparator() + subKeyName);
                    this.CheckForStop();
                }
            }
            catch (StopScanException)
            {
                throw;
            }
            catch (Exception ex)
            {
                ErrorLogger.Log(ex);
            }
        }

        /// <summary>
        /// Runs the two passes one after the other; both write the shared currentKey and
        /// currentKeyName fields.
        /// </summary>
        protected override void StartScan()
        {
            this.ScanAllRoots();
            this.ScanCurrentUser();
        }

        /// <summary>
        /// Two passes, each in its own try so a failure in the first still lets the second run:
        /// every top-level ClassesRoot key, then every subkey of CurrentUser's SoftwareKey. Inside
        /// each pass a failing key is logged and the loop goes on to the next one.
        /// </summary>
        public void ScanAllRoots()
        {
            this.StatusLabel().Text = ResourceStrings.ScanningClassesRootStatus();
            this.StatusLabel().Refresh();
            this.CheckForStop();
            try
            {
                string[] arrSubKeyNames = Registry.ClassesRoot.GetSubKeyNames();
                for (int i = 0; i < arrSubKeyNames.Length; i++)
                {
                    this.currentKeyName = arrSubKeyNames[i];
                    try
                    {
                        // currentKeyName is lower-cased but compared in binary mode, so an
                        // ExcludedKey resource only matches when it is written in lower case.
                        if (Operators.CompareString(this.currentKeyName.ToLower(), ResourceStrings.ExcludedKey1(), false) != 0 && Operators.CompareString(this.currentKeyName.ToLower(), ResourceStrings.ExcludedKey2(), false) != 0 && Operators.CompareString(this.currentKeyName.ToLower(), ResourceStrings.ExcludedKey3(), false) != 0 && Operators.CompareString(this.currentKeyName.ToLower(), ResourceStrings.ExcludedKey4(), false) != 0 && Operators.CompareString(this.currentKeyName.ToLower(), ResourceStrings.ExcludedKey5(), false) != 0 && Operators.CompareString(this.currentKeyName.ToLower(), ResourceStrings.ExcludedKey6(), false) != 0 && Operators.CompareString(this.currentKeyName.ToLower(), ResourceStrings.ExcludedKey7(), false) != 0 && Operators.CompareString(this.currentKeyName.ToLower(), ResourceStrings.ExcludedKey8(), false) != 0)
                        {
                            this.StatusLabel().Text = ResourceStrings.CheckingClassStatus() + this.currentKeyName;
                            this.StatusLabel().Refresh();
                            this.CheckForStop();
                            // Three exclusive cases: an empty key is reported outright, a name
                            // starting with ExtensionPrefix is treated as an extension, and
                            // anything else is walked as a class.
                            if (this.IsKeyEmpty(Registry.ClassesRoot, this.currentKeyName))
                            {
                                this.ReportItem(ResourceStrings.ClassesRootCategory(), this.currentKeyName, ResourceStrings.EmptyString(), ResourceStrings.EmptyString(), ResourceStrings.EmptyClassKeyReason());
                            }
                            else if (this.currentKeyName.StartsWith(ResourceStrings.ExtensionPrefix()))
                            {
                                this.currentKey = Registry.ClassesRoot.OpenSubKey(this.currentKeyName);
                                // An extension whose default differs from EmptyString must point
                                // to an existing ClassesRoot key; for example, a default of X with
                                // no key X reports the extension with X as its data. Only a
                                // default equal to EmptyString leads to the walk below.
                                if (Operators.ConditionalCompareObjectNotEqual(this.currentKey.GetValue(ResourceStrings.EmptyString(), ResourceStrings.EmptyString()), ResourceStrings.EmptyString(), false))
                                {
                                    if (Registry.ClassesRoot.OpenSubKey(Conversions.ToString(this.currentKey.GetValue(ResourceStrings.EmptyString(), ResourceStrings.EmptyString()))) == null)
                                    {
                                        this.ReportItem(ResourceStrings.ClassesRootCategory(), this.currentKeyName, ResourceStrings.EmptyString(), Conversions.ToString(this.currentKey.GetValue(ResourceStrings.EmptyString(), ResourceStrings.EmptyString())), ResourceStrings.InvalidEntryReason());
                                    }
                                }
                                else
                                {
                                    // Reset before the walk because ScanExtensionValues only ever
                                    // sets it; if it is still false afterwards, no key under the
                                    // extension held a counted value and the extension is
                                    // reported.
                                    this.extensionHasValues = false;
                                    this.ScanExtensionValues(this.currentKeyName);
                                    this.ScanExtensionSubKeys(this.currentKeyName);
                                    if (!this.extensionHasValues)
                                    {
                                        this.ReportItem(ResourceStrings.ClassesRootCategory(), this.currentKeyName, ResourceStrings.EmptyString(), ResourceStrings.EmptyString(), ResourceStrings.EmptyExtensionReason());
                                    }
                                }
                            }
                            else
                            {
                                // Same pattern for classes: ScanClassKey sets classHasValues, and
                                // a class whose whole subtree held no counted value is reported.
                                this.classHasValues = false;
                                this.ScanClassKey(this.currentKeyName);
                                this.ScanClassSubKeys(this.currentKeyName);
                                if (!this.classHasValues)
                                {
                                    this.ReportItem(ResourceStrings.ClassesRootCategory(), this.currentKeyName, ResourceStrings.EmptyString(), ResourceStrings.EmptyString(), ResourceStrings.EmptyClassReason());
                                }
                            }
                        }
                    }
                    catch (StopScanException)
                    {
                        throw;
                    }
                    catch (Exception ex)
                    {
                        ErrorLogger.Log(ex);
                    }
                }
            }
            catch (StopScanException)
            {
                throw;
            }
            catch (Exception ex)
            {
                ErrorLogger.Log(ex);
            }
            this.StatusLabel().Text = ResourceStrings.ScanningSoftwareStatus();
            this.StatusLabel().Refresh();
            this.CheckForStop();
            try
            {
                // OpenSubKey returns null if SoftwareKey is missing; GetSubKeyNames then throws
                // into the outer catch and this pass ends with nothing reported.
                string[] arrSubKeyNames = Registry.CurrentUser.OpenSubKey(ResourceStrings.SoftwareKey()).GetSubKeyNames();
                for (int j = 0; j < arrSubKeyNames.Length; j++)
                {
                    this.currentKeyName = arrSubKeyNames[j];
                    try
                    {
                        this.StatusLabel().Text = ResourceStrings.CheckingSoftwareStatus() + this.currentKeyName;
                        this.StatusLabel().Refresh();
                        this.CheckForStop();
                        // A subkey is reported when IsKeyEmpty is true, or when HasNoValues holds
                        // for it and for every key below it. For example, if the subkey has no
                        // values but one child has, the walk clears allSubKeysWithoutValues and
                        // nothing is reported.
                        if (this.IsKeyEmpty(Registry.CurrentUser, ResourceStrings.SoftwareKeyPrefix() + this.currentKeyName))
                        {
                            this.ReportItem(ResourceStrings.CurrentUserCategory(), ResourceStrings.SoftwareKeyPrefix() + this.currentKeyName, ResourceStrings.EmptyString(), ResourceStrings.EmptyString(), ResourceStrings.EmptySoftwareKeyReason());
                        }
                        else if (this.HasNoValues(Registry.CurrentUser, ResourceStrings.SoftwareKeyPrefix() + this.currentKeyName))
                        {
                            this.ScanUserSubKeys(ResourceStrings.SoftwareKeyPrefix() + this.currentKeyName);
                            if (this.allSubKeysWithoutValues)
                            {
                                this.ReportItem(ResourceStrings.CurrentUserCategory(), ResourceStrings.SoftwareKeyPrefix() + this.currentKeyName, ResourceStrings.EmptyString(), ResourceStrings.EmptyString(), ResourceStrings.EmptySoftwareKeyReason());
                            }
                            // Restored after each walk because ScanUserSubKeys tests the flag
                            // before each subkey and would stop at once for the next software key
                            // if it stayed false.
                            this.allSubKeysWithoutValues = true;
                        }
                    }
                    catch (StopScanException)
                    {
                        throw;
                    }
                    catch (Exception ex)
                    {
                        ErrorLogger.Log(ex);
                    }
                }
            }
            catch (StopScanException)
            {
                throw;
            }
            catch (Exception ex)
            {
                ErrorLogger.Log(ex);
            }
        }

        /// <summary>
        /// For each subkey of SoftwareKey it checks two sub-lists, the keys formed with
        /// UserSubKeySuffix1 and UserSubKeySuffix2, each in its own try. A list counts as valid
        /// when its key exists and HasNoValues is false for it; when neither is valid the whole
        /// subkey is reported.
        /// </summary>
        public void ScanCurrentUser()
        {
            this.StatusLabel().Text = ResourceStrings.ScanningCurrentUserStatus();
            this.StatusLabel().Refresh();
            this.CheckForStop();
            try
            {
                // A missing SoftwareKey makes the next call throw; the outer catch logs it and the
                // whole pass ends.
                this.currentKey = Registry.CurrentUser.OpenSubKey(ResourceStrings.SoftwareKey());
                string[] arrSubKeyNames = this.currentKey.GetSubKeyNames();
                for (int i = 0; i < arrSubKeyNames.Length; i++)
                {
                    RegistryKey userKey;
                    // Reset for each subkey; an exception before a flag is set leaves it false,
                    // while one thrown after it is set leaves it true.
                    bool firstListValid = false;
                    bool secondListValid = false;
                    this.currentKeyName = arrSubKeyNames[i];
                    this.StatusLabel().Text = ResourceStrings.CheckingUserKeyStatus() + this.currentKeyName;
                    this.StatusLabel().Refresh();
                    this.CheckForStop();
                    try
                    {
                        userKey = Registry.CurrentUser.OpenSubKey(ResourceStrings.SoftwareKeyPrefix() + this.currentKeyName + ResourceStrings.UserSubKeySuffix1());
                        if (userKey == null)
                        {
                            firstListValid = false;
                        }
                        else if (this.HasNoValues(Registry.CurrentUser, ResourceStrings.SoftwareKeyPrefix() + this.currentKeyName + ResourceStrings.UserSubKeySuffix1()))
                        {
                            firstListValid = false;
                        }
                        else
                        {
                            firstListValid = true;
                            string data;
                            string[] arrSubKeyValueNames = userKey.GetValueNames();
                            foreach (string valueName in arrSubKeyValueNames)
                            {
                                try
                                {
                                    // Every value except the one named SkippedValueName
                                    // (lower-cased, binary compare) needs data differing from
                                    // EmptyString, and ClassesRoot must hold the key made of
                                    // ApplicationKeyPrefix plus that data; for example, data Y
                                    // with no such key reports the value with Y as data.
                                    if (Operators.CompareString(valueName.ToLower(), ResourceStrings.SkippedValueName(), false) != 0)
                                    {
                                        data = Conversions.ToString(userKey.GetValue(valueName, ResourceStrings.EmptyString()));
                                        if (Operators.CompareString(data, ResourceStrings.EmptyString(), false) == 0)
                                        {
                                            this.ReportItem(ResourceStrings.CurrentUserCategory(), ResourceStrings.SoftwareKeyPrefix() + this.currentKeyName + ResourceStrings.UserSubKeySuffix1(), valueName, ResourceStrings.EmptyString(), ResourceStrings.InvalidEntryReason());
                                        }
                                        else if (Registry.ClassesRoot.OpenSubKey(ResourceStrings.ApplicationKeyPrefix() + data) == null)
                                        {
                                            this.ReportItem(ResourceStrings.CurrentUserCategory(), ResourceStrings.SoftwareKeyPrefix() + this.currentKeyName + ResourceStrings.UserSubKeySuffix1(), valueName, data, ResourceStrings.InvalidEntryReason());
                                        }
                                    }
                                }
                                catch (StopScanException)
                                {
                                    throw;
                                }
                                catch (Exception ex)
                                {
                                    ErrorLogger.Log(ex);
                                }
                            }
                        }
                    }
                    catch (StopScanException)
                    {
                        throw;
                    }
                    catch (Exception ex)
                    {
                        ErrorLogger.Log(ex);
                    }
                    try
                    {
                        userKey = Registry.CurrentUser.OpenSubKey(ResourceStrings.SoftwareKeyPrefix() + this.currentKeyName + ResourceStrings.UserSubKeySuffix2());
                        if (userKey == null)
                        {
                            secondListValid = false;
                        }
                        else if (this.HasNoValues(Registry.CurrentUser, ResourceStrings.SoftwareKeyPrefix() + this.currentKeyName + ResourceStrings.UserSubKeySuffix2()))
                        {
                            secondListValid = false;
                        }
                        else
                        {
                            secondListValid = true;
                            string[] arrSubKeyValueNames = userKey.GetValueNames();
                            foreach (string valueName in arrSubKeyValueNames)
                            {
                                try
                                {
                                    // Here the value names themselves, not their data, must each
                                    // name an existing ClassesRoot key.
                                    if (Registry.ClassesRoot.OpenSubKey(valueName) == null)
                                    {
                                        this.ReportItem(ResourceStrings.CurrentUserCategory(), ResourceStrings.SoftwareKeyPrefix() + this.currentKeyName + ResourceStrings.UserSubKeySuffix2(), valueName, ResourceStrings.EmptyString(), ResourceStrings.InvalidEntryReason());
                                    }
                                }
                                catch (StopScanException)
                                {
                                    throw;
                                }
                                catch (Exception ex)
                                {
                                    ErrorLogger.Log(ex);
                                }
                            }
                        }
                    }
                    catch (StopScanException)
                    {
                        throw;
                    }
                    catch (Exception ex)
                    {
                        ErrorLogger.Log(ex);
                    }
                    // Reached not only when both keys are missing but also when each exists and
                    // HasNoValues is true for it.
                    if (!firstListValid && !secondListValid)
                    {
                        this.ReportItem(ResourceStrings.CurrentUserCategory(), ResourceStrings.SoftwareKeyPrefix() + this.currentKeyName, ResourceStrings.EmptyString(), ResourceStrings.EmptyString(), ResourceStrings.InvalidEntryReason());
                    }
                }
            }
            catch (StopScanException)
            {
                throw;
            }
            catch (Exception ex)
            {
                ErrorLogger.Log(ex);
            }
        }
    }
}
