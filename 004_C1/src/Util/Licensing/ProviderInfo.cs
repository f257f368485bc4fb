using System;
using System.IO;
using System.Reflection;
using System.Reflection.Emit;
using System.ComponentModel;
using Microsoft.Win32;

namespace C1.Util.Licensing
{
    /// <summary>
    /// Implements the C1 provider to validate the presence of a valid license for C1 components.
    /// </summary>
    internal class ProviderInfo : LicenseProvider
    {
        private class PersistentNagFlag
        {
            private const string regNagKey = "Software\\VelteNor\\UsageData";
            private bool cachedNagFlag;
            private bool cachedNagFlagIsSet;
            private string regNagValueName;
            private string regNagValue;
            private string nagFieldToStore;

            internal PersistentNagFlag(Type type, string unique = null)
            {
                regNagValueName = HashString(String.Format("nag_{0}", type.AssemblyQualifiedName) + (unique != null ? unique : "")).ToString();
                regNagValue = HashString(DateTime.Today.ToBinary().ToString()).ToString();
                nagFieldToStore = this.regNagValueName + this.regNagValue;
            }

            // only the hash of the day, not the day itself, is saved in the registry
            internal bool AlreadyNaggedToday()
            {
                bool nagged = false;

                try
                {
                    cachedNagFlag = nagged = !String.IsNullOrEmpty(String.IsInterned(nagFieldToStore));
                    if (!nagged)
                    {
                        using (RegistryKey rkApp = Registry.CurrentUser.OpenSubKey(ProviderInfo.PersistentNagFlag.regNagKey, false))
                        {
                            if (rkApp != null)
                            {
                                string existingValue = rkApp.GetValue(this.regNagValueName) as string;
                                cachedNagFlagIsSet = nagged = existingValue == regNagValue;
                            }
                        }
                    }
                }
                catch
                {
                }

                return nagged;
            }

            internal void SetNagFlag()
            {
                if (!cachedNagFlag)
                {
                    // intern a nag field and look for it elsewhere in the same app
                    // this allows for the app domain creations and repeated binding creations that occur in the .Net framework
                    String.Intern(nagFieldToStore);

                    if (!cachedNagFlagIsSet)
                    {
                        try
                        {
                            using (RegistryKey rkApp = Registry.CurrentUser.CreateSubKey(ProviderInfo.PersistentNagFlag.regNagKey))
                            {
                                if (rkApp.GetValue(this.regNagValueName) as string != regNagValue)
                                {
                                    rkApp.SetValue(this.regNagValueName, regNagValue);
                                }
                                cachedNagFlagIsSet = true;
                            }
                        }
                        catch
                        {
                        }
                    }
                }
            }
        }

        private static bool insideVS = false;
        private static bool outsideDomain = false;

        /// <summary>Returns the license information for the type specified.</summary>
        public override License GetLicense(LicenseContext context, Type type, object instance, bool allowExceptions)
        {
            return Validate(type, instance);
        }

        /// <summary>Validates the license for a given type and instance, specifying whether or not to nag the user.</summary>
        internal static LicenseInfo Validate(Type type, object instance)
        {
            return Validate(type, instance, true);
        }

        /// <summary>Validates the license for a given type and instance, specifying whether or not to nag the user.</summary>
        internal static LicenseInfo Validate(Type type, object instance, bool showNagDialog)
        {
            return Validate(type, instance, showNagDialog, true);
        }

        /// <summary>Validates the license for a given type and instance, specifying whether or not to nag the user.</summary>
        internal static LicenseInfo Validate(Type type, object instance, bool showNagDialog, bool useAppDomainTest)
        {
            outsideDomain = !useAppDomainTest;
            LicenseContext context = LicenseManager.CurrentContext;

            // See if we're running in Design mode
            bool inDesigner = IsDesigntime(context);

            // Validate the license based on the design-time status
            LicenseInfo li = inDesigner ? ValidateDesigntime(type, context) : ValidateRuntime(type, context);
            // Check for eval validation if not validated already
            if (!li.IsValid)
            {
                // No/Exp. license on runtime from VS.designer
                if (inDesigner && context.UsageMode == LicenseUsageMode.Designtime)
                {
                    insideVS = true;
                }

                // No evaluation on a website that is running from localhost
                if (!inDesigner && IsLocalHost(instance))
                {
                    insideVS = true;
                    li.IsLocalHost = true;
                }

                // Evaluation on the runtime workstation
                if (!inDesigner && !insideVS)
                {
                    try
                    {
                        const string runtimeLicenseCheckRegKey = "Software\\VelteNor\\RuntimeLicenseCheck";
                        using (RegistryKey rkApp = Registry.LocalMachine.OpenSubKey(runtimeLicenseCheckRegKey, false))
                        {
                            if ((rkApp != null) && ValidateDesigntime(type, context).IsValid)
                            {
                                insideVS = true;
                            }
                        }
                    }
                    catch
                    {
                    }
                }
            }

            if (!li.IsValid)
            {
                if (!insideVS)
                {
                    if (showNagDialog && Environment.UserInteractive)
                    {
                        try
                        {
                            //try the nag dialog before the hard exception:
                            insideVS = true;
                            Nag(type, li, inDesigner);
                        }
                        catch
                        {
                            insideVS = false;
                        }
                    }

                    if (!insideVS)
                    {
                        //for web apps, an exception here crashes the page.  It would be better to leave this part alone,
                        //than to generate an exception in Nag
                        li.ShouldNag = true;
                        insideVS = true;

                        //this is handled just like Nag(), but without the message box (or the dll crashing if there isn't one
                        if (inDesigner)
                        {
                            if (li.EvaluationDaysLeft < 0 || li.GetStop)
                            {
                                // store time from inital eval in the file
                                if (li.GetStop) li.SaveEvalRuntimeLicense(type);
                            }
                        }

                        if (!inDesigner && li.EvaluationDaysLeft < 0 && li.GetStop)
                            throw new LicenseException(li.Type);
                    }
                }
                else if (li.EvaluationDaysLeft < 0 || li.GetStop)
                {
                    if (inDesigner && li.GetStop) li.SaveEvalRuntimeLicense(type);
                    if (li.EvaluationDaysLeft < 0 && li.GetStop)
                        throw new LicenseException(li.Type);
                }
            }

            return li;
        }

        internal static void _doBreak()
        {
            // set a breakpoint on this method to allow breawking into the wrapper assembly used
            // by SL fulltrust components.
        }

        /// <summary>The end-user side of the licensing framework.  Users are "nagged" when they lack a valid runtime license.</summary>
        internal static void Nag(Type type, LicenseInfo li, bool designTime)
        {
            int evalDaysLeft = li.EvaluationDaysLeft;

            // There are 5 trial days of grace if we've gotten the stop signal (35 total)
            int evalOffset = li.GetStop ? 5 : 0;

            // Check if the user has been nagged already today?
            PersistentNagFlag pnf = new PersistentNagFlag(type);
            if (evalDaysLeft > evalOffset)
            {
                if (pnf.AlreadyNaggedToday()) return;
            }

            // Show the about box alert to the user
            ShowAboutBox(type, li, designTime);

            // Throw a license exception once the evaluation has run out.
            if (li != null && !li.IsValid)
            {
                if (li.GetStop)
                {
                    if (designTime)
                    {
                        // store time from inital eval in the file
                        li.SaveEvalRuntimeLicense(type);
                        if (li.IsExpired || li.EvaluationDaysLeft <= 0)
                            throw new LicenseException(li.Type);
                    }
                    else if (li.EvaluationDaysLeft <= 0)
                    {
                        throw new LicenseException(li.Type);
                    }
                }
            }

            // Set the user flag to be nagged for the next day...only at design-time for VS apps.
            if (designTime)
            {
                pnf.SetNagFlag();
            }
        }

        /// <summary>Licensed assembly validation through the runtime key stored in the assembly.</summary>
        internal static LicenseInfo Validate(Type type, object instance, Assembly callingAsm, string runtimeKey)
        {
            // Make sure this assembly is a VelteNor product:
            if (IsC1Assembly(callingAsm))
            {
                try
                {
                    ProductLicense ppl = new ProductLicense();
                    ppl.RuntimeKey = runtimeKey;

                    // Check the key against the Distributed Assembly:
                    foreach (object attr in type.Assembly.GetCustomAttributes(typeof(C1ProductInfoAttribute), true))
                    {
                        C1ProductInfoAttribute pia = (C1ProductInfoAttribute)attr;
                        if (pia.ProductCode == ppl.ProductCode)
                            return new LicenseInfo(type, LicenseStatus.Valid, ppl);
                    }
                }
                catch
                {
                }
            }

            // If we're still here---the license is no good:
            return new LicenseInfo(type, LicenseStatus.Unlicensed);
        }

        /// <summary>Validates C1 licenses editor-time through the licenses.licx model.</summary>
        internal static LicenseInfo ValidateDesigntime(Type type, LicenseContext context)
        {
            ProductLicense ppl = ProductLicense.GetInstalledLicense(type);
            if (ppl == null)
            {
                return new LicenseInfo(type, LicenseStatus.Unlicensed);
            }

            if (ppl.IsExpired)
            {
                return new LicenseInfo(type, LicenseStatus.Expired, ppl);
            }

            if (context != null)
            {
                context.SetSavedLicenseKey(type, ppl.RuntimeKey);
            }

            return new LicenseInfo(type, LicenseStatus.Valid, ppl);
        }

        /// <summary>Validates C1 licenses runtime through the astoredLicense cache, or evals the product for 30 days.</summary>
        internal static LicenseInfo ValidateRuntime(Type type, LicenseContext context)
        {
            Assembly entryAssembly = Assembly.GetEntryAssembly();

            // Try the entry assembly first as it is the most common.
            var licenseKey = SafeLicenseContext.GetSavedLicenseKey(context, type, entryAssembly);

            // Assemblies in the AppDomain (reverse order since the app assemblies have a repeated higher probability)
            if (licenseKey == null)
            {
                var assemblies = AppDomain.CurrentDomain.GetAssemblies();
                Array.Reverse(assemblies);

                foreach (var assembly in assemblies)
                {
                    if (IsDynamicAssembly(assembly))
                        continue;

                    licenseKey = SafeLicenseContext.GetSavedLicenseKey(context, type, assembly);
                    if (licenseKey != null)
                        break;
                }
            }

            // Unlicensed from this point forward: (no licenses in embedded resources or outside embedded resources)
            if (licenseKey == null)
            {
                // Can not find the license or is not valid => evaluate the product
                var li = new LicenseInfo(type, LicenseStatus.Unlicensed);
                
                if (entryAssembly != null)
                {
                    try
                    {
                        var loc = entryAssembly.Location;
                        if (loc != null && File.Exists(loc))
                        {
                            var creationDate = File.GetLastWriteTimeUtc(loc);
                            var currentDate = DateTime.UtcNow;

                            TimeSpan ts = currentDate.Subtract(creationDate).Duration();
                            li.evalDaysElapsed = ts.Days;

                            if (li.EvaluationDaysLeft < 0)
                                li.GetStop = true;
                        }
                    }
                    catch { }

                }
                // Done:
                return li;
            }

            // Made it this far? Validate the runtime setting:
            try
            {
                ProductLicense ppl = new ProductLicense();
                ppl.RuntimeKey = licenseKey;
                return new LicenseInfo(type, LicenseStatus.Valid, ppl);
            }
            catch
            { }

            // Validate 2008 version trial settings
            LicenseInfo val2008Lic = new LicenseInfo(type, LicenseStatus.Unlicensed);
            // if this is one of our instances, resolve the ticks

            if (licenseKey.StartsWith(val2008Lic.ToString()))
            {
                val2008Lic.GetStop = true;
                val2008Lic.evalDaysElapsed = Int32.MaxValue;

                string kt = licenseKey.Substring(val2008Lic.ToString().Length);
                long kl = 0;
                if (Int64.TryParse(kt, out kl))
                {
                    DateTime nowTicks = DateTime.UtcNow;
                    TimeSpan ts = nowTicks.Subtract(DateTime.FromBinary(kl));
                    val2008Lic.evalDaysElapsed = ts.Duration().Days;
                }
            }
            return val2008Lic;
        }

        /// <summary>Shows the about box for the assembly of the instance provided.</summary>
        internal static void ShowAboutBox(object instance)
        {
            Type type = GetC1Type(instance);
            if (type != null)
            {
                ShowAboutBox(type, null);
            }
        }
        private static void ShowAboutBox(Type type, LicenseInfo licInfo)
        {
            using (var aboutForm = new AboutForm(type, licInfo))
            {
                aboutForm.ShowDialog();
            }
        }

        /// <summary>Shows the about box for the assembly of the instance provided.</summary>
        internal static void ShowAboutBox(Type type, LicenseInfo licInfo, bool designTime)
        {
            using (AboutForm aboutForm = new AboutForm(type, licInfo, designTime))
            {
                aboutForm.ShowDialog();
            }
        }

        /// <summary>Obtains the type that is unique to the C1 assembly of the instance.</summary>
        internal static Type GetC1Type(object instance)
        {
            for (Type type = instance.GetType(); type != null && type != typeof(object); type = type.BaseType)
            {
                if (IsC1Assembly(type.Assembly))
                {
                    return type;
                }
            }

            return null;
        }

        /// <summary>Checks if the calling assembly is a C1 assembly.</summary>
        static bool IsC1Assembly(Assembly callingAsm)
        {
            object[] attribs = callingAsm.GetCustomAttributes(false);
            foreach (object attr in attribs)
            {
                if (attr.GetType().Name == "C1ProductInfoAttribute")
                {
                    return true;
                }
            }
            return false;
        }

        static bool IsLocalHost(object instance)
        {
            try
            {
                BindingFlags flags = BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance;
                string[] names = "Context.Request.Url".Split('.');
                for (int i = 0; i < names.Length; i++)
                {
                    if (instance == null)
                        break;

                    PropertyInfo pi = instance.GetType().GetProperty(names[i], flags);
                    if (pi != null)
                    {
                        instance = pi.GetValue(instance, null);
                    }
                }

                // now check to see if we've got something that looks like localhost in the url:
                if (instance != null)
                {
                    return instance.ToString().StartsWith("http://localhost", StringComparison.OrdinalIgnoreCase);
                }
            }
            catch { }

            return false;
        }

        static bool IsDesigntime(LicenseContext context)
        {
            // Standard (VS) designtime check.
            if (context.UsageMode == LicenseUsageMode.Designtime)
                return true;

            // Additional designtime checks (only once if we get an error)
            if (!outsideDomain)
            {
                try
                {
                    return IsBlendAppDomain();
                }
                catch
                {
                    outsideDomain = true;
                }
            }

            return false;
        }

        static bool IsBlendAppDomain()
        {
            // Detect Visual Studio / Blend designer AppDomains (.NET 2.0 and above)
            if (Environment.Version.Major >= 2)
            {
                AppDomainManager manager = AppDomain.CurrentDomain.DomainManager;
                if (manager != null)
                {
                    const string expressionAppDomainManagerName = "Microsoft.Expression.DesignHost.Isolation.Primitives.ProcessAppDomainManager";

                    var res = manager.ToString();
                    if (res.StartsWith("Microsoft.VisualStudio.") && res.EndsWith(".VsAppDomainManager")
                        || res == expressionAppDomainManagerName)
                        return true;
                }
            }

            return false;
        }

        internal static bool IsDynamicAssembly(Assembly asm)
        {
            if (asm is AssemblyBuilder)
            {
                return true;
            }

#pragma warning disable 618
            if (asm.GetType().FullName == "System.Reflection.Emit.InternalAssemblyBuilder")
            {
                return true;
            }
#pragma warning restore 618

            return false;
        }
        
        /// <summary>
        /// A string hashing that returns a 32 bit int.
        /// </summary>
        ///
        /// <remarks>
        /// Jenkins string hashing - more computationally expensive but also more robust against collisions.
        /// http://en.wikipedia.org/wiki/Jenkins_hash_function#one-at-a-time
        /// </remarks>
        private static int HashString(string s)
        {
            if (String.IsNullOrEmpty(s))
            {
                return 0;
            }
            return HashBytes(System.Text.Encoding.UTF8.GetBytes(s));
        }

        /// <summary>
        /// A byte array hash function that returns a 32 bit int.
        /// </summary>
        ///
        /// <remarks>
        /// Jenkins string hashing - more computationally expensive but also more robust against collisions.
        /// http://en.wikipedia.org/wiki/Jenkins_hash_function#one-at-a-time
        /// </remarks>
        private static int HashBytes(byte[] buffer)
        {
            uint hash = 0;
            foreach (byte currByte in buffer)
            {
                hash += currByte;
                hash += (hash << 10);
                hash ^= (hash >> 6);
            }
            hash += (hash << 3);
            hash ^= (hash << 11);
            hash += (hash << 15);
            return (int)hash;
        }
    }
}
