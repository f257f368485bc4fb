/*
 * Holds the result of one license check for a component type: its status, the product license if
 * one was found, the nag and localhost flags, and the evaluation clock. EvaluationDaysElapsed
 * counts the days of evaluation and caches the count in evalDaysElapsed. It first looks for dates
 * that DTStorage keeps under the product GUIDs from the type's C1ProductInfoAttribute list. If
 * none is found, it uses a first-seen date kept in the current user's registry. ProviderInfo reads
 * EvaluationDaysLeft and GetStop to decide when to throw LicenseException, and it can preset
 * evalDaysElapsed and GetStop, which skips these lookups.
 */
using Microsoft.Win32;
using System;
using System.ComponentModel;

namespace C1.Util.Licensing
{
    /// <summary>
    /// Summary description for LicenseInfo.
    /// </summary>
    internal class LicenseInfo : License
    {
        /// <summary>
        /// EvaluationDaysLeft subtracts the elapsed count from this, so 12 elapsed days leave 18.
        /// </summary>
        internal const int EVAL_DURATION = 30; // days

        /// <summary>
        /// int.MaxValue means the count is not yet computed; any other value is returned as it is
        /// while GetStop is true or unset.
        /// </summary>
        internal int evalDaysElapsed = int.MaxValue;
        /// <summary>
        /// Has three states: -1 before any decision, 0 for false and 1 for true. GetStop reports
        /// true only for 1, but EvaluationDaysElapsed treats -1 like true, so the stored-date
        /// search runs on the first call.
        /// </summary>
        private int getStop = -1;

        private LicenseStatus licenseStatus;
        private ProductLicense license;
        private Type type;
        private bool shouldNag = false;
        private bool isLocalHost = false;

        internal bool GetStop { get => getStop > 0; set => getStop = value ? 1 : 0; }

        public override void Dispose()
        {
        }

        /// <summary>
        /// Null while no ProductLicense is attached, as with the Unlicensed result of the
        /// two-argument constructor.
        /// </summary>
        public override string LicenseKey => License?.Key;

        /// <summary>Construct the LicenseInfo object.</summary>
        internal LicenseInfo(Type type, LicenseStatus licenseStatus, ProductLicense license)
        {
            this.Type = type;
            this.LicenseStatus = licenseStatus;
            this.License = license;
        }

        /// <summary>Construct the LicenseInfo object.</summary>
        internal LicenseInfo(Type type, LicenseStatus licenseStatus) : this(type, licenseStatus, null)
        {
        }

        internal LicenseStatus LicenseStatus
        {
            get
            {
                return licenseStatus;
            }
            set
            {
                licenseStatus = value;
            }
        }

        internal ProductLicense License
        {
            get
            {
                return license;
            }
            set
            {
                license = value;
            }
        }

        internal Type Type
        {
            get
            {
                return type;
            }
            set
            {
                type = value;
            }
        }

        // eval (nag) only
        internal int EvaluationDaysElapsed
        {
            get
            {
                // A valid license has no clock: -1 elapsed makes EvaluationDaysLeft 31, and no
                // storage is read.
                if (this.LicenseStatus == LicenseStatus.Valid)
                {
                    return -1;
                }

                // check for 2008+ key
                bool foundDT = this.GetStop || this.getStop < 0;
                DateTime todayTicks = DateTime.Today;
                DateTime ticks = DateTime.MinValue;

                if (foundDT)
                {
                    // The cache is read only on this branch; once GetStop has become false, every
                    // call repeats the registry fallback below.
                    if (evalDaysElapsed != int.MaxValue)
                        return evalDaysElapsed;

                    // Cleared first so that it ends true only when a stored date or a 'today'
                    // entry is found.
                    this.GetStop = false;

                    ticks = DateTime.MinValue;
                    bool todayStored = false;

                    string storeCode = null;

                    C1ProductInfoAttribute[] aa = C1ProductInfoAttribute.GetProductInfoAttributes(this.Type);
                    if (aa != null && aa.Length > 0) // should never be null, but just in case...
                    {
                        DateTime evalSetting = DateTime.MinValue;
                        string evalGUID = null;
                        // Among the non-primary attributes the latest stored date wins: stored
                        // days 3 and 7 give 7, along with that attribute's GUID.
                        foreach (C1ProductInfoAttribute aaa in aa)
                        {
                            // if this was the defining assembly we already got the ticks and the guid
                            if (!aaa.Primary)
                            {
                                // we want the latest setting
                                string aaaGUID = aaa.ProductGUID.ToUpper();
                                if (DTStorage.GetUtcDateTime(aaaGUID, out DateTime aaaEval))
                                {
                                    if (aaaEval > evalSetting)
                                    {
                                        evalSetting = aaaEval;
                                        evalGUID = aaaGUID;
                                    }
                                }
                                else
                                { // no setting but might have a 'today' setting
                                    // Only whether a 'today' entry exists matters; its date is
                                    // discarded.
                                    if (!todayStored && DTStorage.GetUtcDateTime("today" + aaaGUID, out DateTime odaySetting))
                                        todayStored = true;
                                }
                            }
                        }
                        if (evalGUID != null)
                        {
                            storeCode = evalGUID;
                            ticks = evalSetting;
                            GetStop = true;
                        }
                        else
                        {
                            // no settings in the dependent assys, so look for one in the defining assy
                            C1ProductInfoAttribute defining = C1ProductInfoAttribute.GetPrimary(aa);
                            if (defining != null)
                            {
                                string aaaGUID = defining.ProductGUID.ToUpper();
                                this.GetStop = DTStorage.GetUtcDateTime(aaaGUID, out ticks);
                                if (this.GetStop)
                                    storeCode = aaaGUID;
                                if (!this.GetStop && !todayStored)
                                    todayStored = DTStorage.GetUtcDateTime("today" + aaaGUID, out DateTime odaySetting);
                            }
                        }
                        // A 'today' entry alone still sets GetStop, but storeCode stays null. The
                        // next step then sets todayTicks to DateTime.MaxValue while ticks is still
                        // DateTime.MinValue, which gives about 3.65 million elapsed days.
                        if (!this.GetStop & todayStored)
                            this.GetStop = true;
                    }
                    if (this.GetStop)
                        todayTicks = storeCode == null ? DateTime.MaxValue : DTStorage.GetCurrentUtcDateTime("today" + storeCode, DateTime.MaxValue);

                }

                // either no 2008 stuff, or the stuff is bad...
                if (!this.GetStop)
                {
                    // The first call for a type writes today's date under HKCU, and later calls
                    // read it back, so a type first seen 10 days ago yields 10. If an exception
                    // occurs, or the stored value is not a string, ticks stays today and the
                    // result is 0.
                    ticks = DateTime.Today;
                    try
                    {
                        RegistryKey rkApp = Registry.CurrentUser.CreateSubKey("Software\\VelteNor\\UsageData");

                        if (rkApp != null)
                        {
                            int hash = Type.ToString().GetHashCode();
                            string tRep = hash.ToString();
                            object value = rkApp.GetValue(tRep);
                            if (value == null)
                                rkApp.SetValue(tRep, DateTime.Today.ToBinary().ToString());
                            else if (value is string)
                                ticks = DateTime.FromBinary(Int64.Parse((string)value));
                        }
                    }
                    catch
                    {
                    }

                    todayTicks = DateTime.Today;
                }

                // TotalDays is truncated toward zero, so 9.9 days count as 9; a ticks value later
                // than today gives a negative count.
                this.evalDaysElapsed = (int)todayTicks.Subtract(ticks).TotalDays;

                return evalDaysElapsed;
            }
        }

        /// <summary>
        /// Save the licnese key in the binary context information.
        /// </summary>
        internal void SaveEvalRuntimeLicense(Type type)
        {
            // Once the days left are negative, the stamp is moved back EVAL_DURATION + 30 = 60
            // days.
            DateTime nowTicks = DateTime.UtcNow;

            // store time from inital eval in the file
            if (this.EvaluationDaysLeft < 0)
                nowTicks = nowTicks.AddDays(-1 * (LicenseInfo.EVAL_DURATION + 30));
            // The key is this object's ToString() text followed by the tick count.
            // ProviderInfo.ValidateRuntime recognises keys with that prefix and measures elapsed
            // days from the number after it.
            string re = this.ToString() + nowTicks.Ticks.ToString();

            // save license string
            LicenseManager.CurrentContext.SetSavedLicenseKey(type, re);
        }

        /// <summary>
        /// The number of evaluation days left.
        /// </summary>
        internal int EvaluationDaysLeft => LicenseInfo.EVAL_DURATION - EvaluationDaysElapsed;

        /// <summary>
        /// Gets/sets if the user needs to be nagged.
        /// </summary>
        internal bool ShouldNag { get => shouldNag; set => shouldNag = value; }

        /// <summary>
        /// Returns if this license is valid.
        /// </summary>
        internal bool IsValid => this.LicenseStatus == LicenseStatus.Valid;

        /// <summary>
        /// Returns if this license is expired.
        /// </summary>
        internal bool IsExpired => this.LicenseStatus == LicenseStatus.Expired;

        /// <summary>
        /// Is this license valid for localhost domains only
        /// </summary>
        internal bool IsLocalHost { get => isLocalHost; set => isLocalHost = value; }
    }
}
