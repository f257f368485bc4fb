/*
 * Looks up localized strings and localizes Windows Forms controls from several resource sources,
 * searched in priority order. The static constructor finds a class named Strings in the executing
 * assembly and records its ResourceManager and UICulture properties as fallbacks. It also gets
 * reflection handles to internal runtime methods for loading satellite assemblies. GetCustomString
 * and LocalizeControl walk the culture chain from specific to parent. They try the strings type's
 * ResourceManager first, then resources in the entry assembly, then the component's own satellite
 * and built-in resources. Resource sets found per type and culture, including misses, are cached
 * in three locked static dictionaries.
 */
using System;
using System.Reflection;
using System.Reflection.Emit;
using System.Resources;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Globalization;
using System.Windows.Forms;
using System.Text;

using SmartAssembly.Attributes;

namespace C1.Win.Localization
{
    [SmartAssembly.Attributes.DoNotObfuscateType]
    [System.Reflection.Obfuscation(Exclude = true, ApplyToMembers = true)]
    internal static class StringsManager
    {
        // Names of Strings class properties
        internal const string c_ResourceManagerPropertyName = "ResourceManager";
        internal const string c_UICulturePropertyName = "UICulture";

        // Folder name for custom localized resources.
        public const string c_LocalizeFolderName = "C1LocalizedResources";

        /// <summary>
        /// The static constructor searches for this type name. Only the simple name is compared, so
        /// a Strings class in any namespace of the executing assembly can match.
        /// </summary>
        internal const string c_StringsClassName = "Strings";

        /// <summary>
        /// Chooses the three-argument form of the internal satellite call in GetSatelliteAssembly
        /// instead of the five-argument form.
        /// </summary>
        private static bool s_UseOldInternalGetSatelliteAssembly;
        /// <summary>
        /// Handle to the runtime's non-public InternalGetSatelliteAssembly method. When it is null,
        /// GetSatelliteAssembly uses the public Assembly.GetSatelliteAssembly instead.
        /// </summary>
        private static MethodInfo s_InternalGetSatelliteAssemblyMI;
        /// <summary>
        /// Internal StackCrawlMark enum type; it and its by-ref form below are needed to match and
        /// call the five-parameter internal overload.
        /// </summary>
        private static Type s_StackCrawlMarkType;
        private static Type s_StackCrawlMarkTypeRef;
        /// <summary>
        /// Non-public method that returns an assembly's simple name, used to build the satellite
        /// assembly name.
        /// </summary>
        private static MethodInfo s_GetSimpleNameMI;

        /// <summary>
        /// Cache of entry-assembly resource sets, keyed by strings type and then culture name. A
        /// null value records that nothing was found, so the search is not repeated.
        /// </summary>
        private static Dictionary<Type, Dictionary<string, ResourceSet>> s_ResourceSets;
        /// <summary>
        /// Same shape as s_ResourceSets, holding resources found only in the satellite assemblies
        /// of the strings type's own assembly.
        /// </summary>
        private static Dictionary<Type, Dictionary<string, ResourceSet>> s_C1LocalizableResourceSets;
        /// <summary>
        /// Same shape again, holding resources embedded directly in the strings type's own assembly
        /// under a culture-prefixed name.
        /// </summary>
        private static Dictionary<Type, Dictionary<string, ResourceSet>> s_C1BuiltinResourceSets;
        private static bool s_SkipUserResources;

        // cached Strings type
        private static Type s_StringsType;

        // cached PropertyInfo's
        private static PropertyInfo s_CultureInfoPI;
        /// <summary>
        /// GetInfo reads this fallback when a strings type has no usable ResourceManager property
        /// of its own. It is null if no Strings class was examined at startup.
        /// </summary>
        private static PropertyInfo s_ResourceManagerPI;

        #region Constructor
        /// <summary>
        /// The satellite-method lookup runs first and does not depend on the caches. The type scan
        /// accepts the first class named Strings whose public static ResourceManager and UICulture
        /// properties are readable and of the expected types. If none qualifies, s_StringsType
        /// stays null.
        /// </summary>
        static StringsManager()
        {
            BuildInternalSatelliteAssemblyMethodInfoExt();

            s_UseOldInternalGetSatelliteAssembly = false;
            s_ResourceSets = new Dictionary<Type, Dictionary<string, ResourceSet>>();
            s_C1LocalizableResourceSets = new Dictionary<Type, Dictionary<string, ResourceSet>>();
            s_C1BuiltinResourceSets = new Dictionary<Type, Dictionary<string, ResourceSet>>();

            Assembly thisAssembly = Assembly.GetExecutingAssembly();
            s_StringsType = null;
            Type[] types;
            try
            {
                types = thisAssembly.GetTypes();
            }
            catch (ReflectionTypeLoadException e)
            {
                // A partial load leaves null entries in e.Types for types that failed to load; the
                // loop below skips them.
                types = e.Types;
            }
            catch (Exception)
            {
                throw;
            }

            foreach (Type classType in types)
            {
                if (classType != null && classType.IsClass && classType.Name == c_StringsClassName)
                {
                    // This is assigned before the UICulture check, so a candidate rejected there
                    // still leaves this field set to its ResourceManager property.
                    s_ResourceManagerPI = classType.GetProperty(c_ResourceManagerPropertyName,
                        BindingFlags.Static | BindingFlags.Public);
                    if (s_ResourceManagerPI == null || s_ResourceManagerPI.PropertyType != typeof(ResourceManager)
                        || !s_ResourceManagerPI.CanRead)
                        continue;

                    s_CultureInfoPI = classType.GetProperty(c_UICulturePropertyName,
                            BindingFlags.Static | BindingFlags.Public);
                    if (s_CultureInfoPI == null || s_CultureInfoPI.PropertyType != typeof(CultureInfo)
                        || !s_CultureInfoPI.CanRead)
                        continue;

                    s_StringsType = classType;
                    break;
                }
            }
        }
        #endregion

        #region Init Utility Methods
        /// <summary>
        /// Finds the non-public runtime members needed to load a satellite assembly directly.
        /// StackCrawlMark (looked up case-insensitively) and RuntimeAssembly must both resolve
        /// before either method is fetched. Otherwise the satellite handle is null and the public
        /// API is used.
        /// </summary>
        private static void BuildInternalSatelliteAssemblyMethodInfoExt()
        {
            s_StackCrawlMarkType = typeof(Assembly).Assembly.GetType("System.Threading.StackCrawlMark", false, true);
            if (s_StackCrawlMarkType != null)
                s_StackCrawlMarkTypeRef = s_StackCrawlMarkType.MakeByRefType();
            else
                s_StackCrawlMarkTypeRef = null;

            Type runtimeAssemblyType = typeof(Assembly).Assembly.GetType("System.Reflection.RuntimeAssembly", false);
            if (runtimeAssemblyType != null && s_StackCrawlMarkType != null && s_StackCrawlMarkTypeRef != null)
            {
                s_GetSimpleNameMI = runtimeAssemblyType.GetMethod("GetSimpleName", BindingFlags.NonPublic |
                    BindingFlags.Instance, null, new Type[0], null);

                // Marks the fifth parameter (index 4) as by-ref, so GetMethod matches the overload
                // whose last argument is a ref StackCrawlMark.
                ParameterModifier paramMods = new ParameterModifier(5);
                paramMods[4] = true;
                s_InternalGetSatelliteAssemblyMI = runtimeAssemblyType.GetMethod("InternalGetSatelliteAssembly",
                    BindingFlags.NonPublic | BindingFlags.Instance, null, new Type[] { typeof(string),
                        typeof(CultureInfo), typeof(Version), typeof(bool), s_StackCrawlMarkTypeRef },
                        new ParameterModifier[] { paramMods });
            }
            else
                s_InternalGetSatelliteAssemblyMI = null;
        }

        /// <summary>
        /// Turns an unknown, malformed or null culture name into null instead of an exception, so
        /// callers need only a null check.
        /// </summary>
        private static CultureInfo GetCulture(string cultureName)
        {
            try
            {
                return new CultureInfo(cultureName);
            }
            catch
            {
                return null;
            }
        }

        // If StringsType contains static UICulture property we use it as CultureInfo used for localization
        // otherwise we return value of property UICulture in Strings class.
        private static CultureInfo GetCurrentCulture(Type stringsType)
        {
            // Reads the strings type's own public static UICulture when it is a readable
            // CultureInfo. Otherwise it reads the UICulture of the Strings class found at startup,
            // and returns null when neither exists.
            PropertyInfo uiCultureInfo = stringsType.GetProperty(StringsManager.c_UICulturePropertyName,
                BindingFlags.Static | BindingFlags.Public);
            if (uiCultureInfo != null && uiCultureInfo.PropertyType == typeof(CultureInfo) && uiCultureInfo.CanRead)
                return (CultureInfo)uiCultureInfo.GetValue(null, null);
            else
            {
                if (s_CultureInfoPI != null)
                    return (CultureInfo)s_CultureInfoPI.GetValue(null, null);
            }
            return null;
        }
        #endregion

        #region GetInfo for stringsType
        /// <summary>
        /// Matches by suffix and returns the first manifest name, in manifest order, that ends with
        /// resName plus ".resources", minus that 10-character suffix. Example: "MyLib.Strings"
        /// matches "App.MyLib.Strings.resources" and returns "App.MyLib.Strings". Returns null when
        /// nothing matches.
        /// </summary>
        private static string FindResourceName(Assembly assembly, string resName)
        {
            string[] resNames = assembly.GetManifestResourceNames();
            resName = resName + ".resources";
            foreach (string fullName in resNames)
            {
                if (fullName.EndsWith(resName))
                {
                    return fullName.Substring(0, fullName.Length - 10);
                }
            }
            return null;
        }

        private static void GetInfo(Type stringsType, out ResourceManager userResourceManager)
        {
            // try to find ResourceManager property, if it not found, try to use developer-provided
            // property. The advantage of this "two-step" - is that we could just copy/paste ResourceManager
            // property from the source Strings class and put it into satellite - and that's enough 
            // for its localization(even no need to recompile Strings.cs file).
            PropertyInfo resourceManagerInfo = stringsType.GetProperty(StringsManager.c_ResourceManagerPropertyName,
                BindingFlags.Static | BindingFlags.Public);
            // The output is the strings type's own ResourceManager, else the one from the Strings
            // class found at startup, else null.
            if (resourceManagerInfo != null && resourceManagerInfo.PropertyType == typeof(ResourceManager)
                && resourceManagerInfo.CanRead)
                userResourceManager = (ResourceManager)resourceManagerInfo.GetValue(null, null);
            else
            {
                if (s_ResourceManagerPI != null)
                    userResourceManager = (ResourceManager)s_ResourceManagerPI.GetValue(null, null);
                else
                    userResourceManager = null;
            }
        }
        #endregion

        #region GetSatteliltAssembly2
        /// <summary>
        /// Loads the satellite assembly of assembly for cultureName, returning null when the
        /// culture name is invalid or loading fails. It uses the public
        /// Assembly.GetSatelliteAssembly when the internal method was not found; otherwise it calls
        /// the internal method by reflection.
        /// </summary>
        private static Assembly GetSatelliteAssembly(Assembly assembly, string cultureName)
        {
            CultureInfo culture = GetCulture(cultureName);
            if (culture == null)
                return null;

            Assembly satelliteAssembly;
            if (s_InternalGetSatelliteAssemblyMI == null)
            {
                try
                {
                    satelliteAssembly = assembly.GetSatelliteAssembly(culture);
                }
                catch
                {
                    satelliteAssembly = null;
                }
            }
            else if (s_UseOldInternalGetSatelliteAssembly)
            {
                try
                {
                    satelliteAssembly = (Assembly)s_InternalGetSatelliteAssemblyMI.Invoke(assembly,
                        new object[] { culture, null, false });
                }
                catch
                {
                    satelliteAssembly = null;
                }
            }
            else
            {
                // The simple name comes from the runtime's non-public GetSimpleName, and an empty
                // or null result ends the lookup. This call sits outside the try block, so an
                // exception from it is not turned into null.
                string name = s_GetSimpleNameMI.Invoke(assembly, null) as string;
                if (string.IsNullOrEmpty(name))
                    return null;

                try
                {
                    // Passes the first value Enum.GetValues returns for StackCrawlMark as the
                    // stack mark argument.
                    object stackMark = Enum.GetValues(s_StackCrawlMarkType).GetValue(0);
                    object[] invokeArgs = new object[5];
                    // The satellite name is the simple name plus ".resources", so an assembly
                    // named MyLib looks for MyLib.resources.
                    invokeArgs[0] = name + ".resources";
                    invokeArgs[1] = culture;
                    invokeArgs[2] = null;
                    invokeArgs[3] = false;
                    invokeArgs[4] = stackMark;

                    satelliteAssembly = (Assembly)s_InternalGetSatelliteAssemblyMI.Invoke(assembly, invokeArgs);
                }
                catch
                {
                    satelliteAssembly = null;
                }
            }
            return satelliteAssembly;
        }
        #endregion

        #region GetResourceStream
        /// <summary>
        /// Searches the given assembly itself, not a satellite, for a resource whose name starts
        /// with the culture. Example: "MyLib.Strings" with culture "de" looks for a name ending in
        /// "de.MyLib.Strings.resources". A null or empty culture looks for
        /// "MyLib.Strings.resources".
        /// </summary>
        private static Stream GetC1BuiltinResourceStream(string resourceName, Assembly assembly, string cultureName)
        {
            if (!string.IsNullOrEmpty(cultureName))
                resourceName = cultureName + "." + resourceName;
            string fullResourceName = FindResourceName(assembly, resourceName);

            if (fullResourceName == null)
                return null;
            return assembly.GetManifestResourceStream(fullResourceName + ".resources");
        }

        private static Stream GetResourceStream(string resourceName, Assembly assembly, string cultureName,
            bool searchInSatelliteOnly)
        {
            // Builds a suffix of the form .name.culture, so "MyLib.Strings" with "de" becomes
            // ".MyLib.Strings.de". The assembly itself is searched first unless
            // searchInSatelliteOnly is set, then its satellite for cultureName.
            resourceName = "." + resourceName;
            if (!string.IsNullOrEmpty(cultureName))
                resourceName = resourceName + "." + cultureName;

            Stream stream = null;
            if (!searchInSatelliteOnly)
            {
                string fullResourceName = FindResourceName(assembly, resourceName);
                if (fullResourceName != null)
                {
                    // Extracts the dot-separated segment just before the matched suffix. Example:
                    // "App.ja.MyLib.Strings.de" (length 23) with a suffix of length 17 gives start
                    // index 5. The scan stops at the dot at index 3, and Substring(4, 2) yields
                    // "ja", so that match is ignored. With no earlier dot, the segment runs from
                    // index 0.
                    int curIndex = fullResourceName.Length - resourceName.Length - 1;
                    for (; curIndex >= 0 && fullResourceName[curIndex] != '.'; curIndex--) ;
                    string curCulture = fullResourceName.Substring(curIndex + 1, fullResourceName.Length - resourceName.Length - 1 - curIndex);

                    // resources found in the assembly itself for chinese, korean and japanese
                    // are ignored
                    if ((string.Compare(curCulture, "zh", true) != 0)
                        && (string.Compare(curCulture, "ko", true) != 0)
                        && (string.Compare(curCulture, "ja", true) != 0))
                        stream = assembly.GetManifestResourceStream(fullResourceName + ".resources");
                }
            }

            // Falls back to the satellite assembly when the assembly itself had no usable match,
            // including a match skipped for zh, ko or ja. A null culture name yields no satellite,
            // so the result is null.
            if (stream == null)
            {
                Assembly satelliteAssembly = GetSatelliteAssembly(assembly, cultureName);
                if (satelliteAssembly != null)
                {
                    string fullResourceName = FindResourceName(satelliteAssembly, resourceName);
                    if (fullResourceName != null)
                        stream = satelliteAssembly.GetManifestResourceStream(fullResourceName + ".resources");
                }
            }
            return stream;
        }
        #endregion

        #region GetResourceSet
        private static ResourceSet GetC1BuiltinResourceSet(Type stringsType, string cultureName)
        {
            // Returns the cached set for this type and culture; otherwise it loads the set from
            // the type's own assembly and caches it. A miss is cached as null, so the manifest is
            // scanned once per pair. The lock covers lookup, load and insert, so concurrent
            // callers cannot add the same key twice. cultureName must not be null because it is a
            // dictionary key.
            lock (s_C1BuiltinResourceSets)
            {
                ResourceSet resourceSet;
                Dictionary<string, ResourceSet> resourceSets;
                if (s_C1BuiltinResourceSets.TryGetValue(stringsType, out resourceSets))
                {
                    if (resourceSets.TryGetValue(cultureName, out resourceSet))
                        return resourceSet;
                    // else search resources below
                }
                else
                {
                    resourceSets = new Dictionary<string, ResourceSet>();
                    s_C1BuiltinResourceSets.Add(stringsType, resourceSets);
                }
                
                // try to get resource stream embedded in the assembly of stringsType
                Stream resourceStream = GetC1BuiltinResourceStream(stringsType.FullName, stringsType.Assembly, cultureName);

                // resource not found, so cache this "negative" result(null) to avoid further search
                if (resourceStream == null)
                {
                    resourceSets.Add(cultureName, null);
                    return null;
                }

                resourceSet = new ResourceSet(resourceStream);
                resourceSets.Add(cultureName, resourceSet);
                return resourceSet;
            }
        }

        private static ResourceSet GetC1LocalizableResourceSet(Type stringsType, string cultureName)
        {
            // Same caching pattern as GetC1BuiltinResourceSet, but it searches only the satellite
            // assembly of the type's assembly, for a resource named after the type's full name.
            lock (s_C1LocalizableResourceSets)
            {
                ResourceSet resourceSet;
                Dictionary<string, ResourceSet> resourceSets;

                if (s_C1LocalizableResourceSets.TryGetValue(stringsType, out resourceSets))
                {
                    if (resourceSets.TryGetValue(cultureName, out resourceSet))
                        return resourceSet;
                    // else search resources below
                }
                else
                {
                    resourceSets = new Dictionary<string, ResourceSet>();
                    s_C1LocalizableResourceSets.Add(stringsType, resourceSets);
                }

                Stream resourceStream = GetResourceStream(stringsType.FullName, stringsType.Assembly,
                    cultureName, true);

                // resource not found, so cache this "negative" result(null) to avoid further search
                if (resourceStream == null)
                {
                    resourceSets.Add(cultureName, null);
                    return null;
                }
                resourceSet = new ResourceSet(resourceStream);
                resourceSets.Add(cultureName, resourceSet);
                return resourceSet;
            }
        }

        private static ResourceSet GetDefaultResourceSet(Type stringsType, string cultureName)
        {
            // Same caching pattern, searching the process entry assembly and then its satellite.
            // It first looks for a resource named after the strings type's assembly simple name,
            // then for one named after the type's full name.
            lock (s_ResourceSets)
            {
                ResourceSet resourceSet;
                Dictionary<string, ResourceSet> resourceSets;
                if (s_ResourceSets.TryGetValue(stringsType, out resourceSets))
                {
                    if (resourceSets.TryGetValue(cultureName, out resourceSet))
                        return resourceSet;
                    // else search resources below
                }
                else
                {
                    resourceSets = new Dictionary<string, ResourceSet>();
                    s_ResourceSets.Add(stringsType, resourceSets);
                }

                Assembly entryAssembly = Assembly.GetEntryAssembly();
                // Without an entry assembly nothing is cached, so this check repeats on every
                // call, and the per-type dictionary added above stays empty.
                if (entryAssembly == null)
                    return null;

                Stream resourceStream = GetResourceStream(stringsType.Assembly.GetName().Name, entryAssembly,
                    cultureName, false);
                if (resourceStream == null)
                {
                    resourceStream = GetResourceStream(stringsType.FullName, entryAssembly, cultureName, false);
                    if (resourceStream == null)
                    {
                        // resource not found, so cache this "negative" result(null) to avoid further search
                        resourceSets.Add(cultureName, null);
                        return null;
                    }
                }
                resourceSet = new ResourceSet(resourceStream);
                resourceSets.Add(cultureName, resourceSet);
                return resourceSet;
            }
        }
        #endregion

        #region MiscUtility methods
        private static string GetParentCulture(string cultureName)
        {
            // Returns the next culture name to try, or null to end a walk. Example: "de-DE" gives
            // "de", "de" gives "" (the invariant name), and "" gives null because the invariant
            // culture is its own parent. "zh" maps straight to the invariant name, and a "zh-"
            // culture whose parent is invariant goes through "zh" first. An invalid name gives
            // null.
            if (cultureName == "zh")
                return CultureInfo.InvariantCulture.Name;
            CultureInfo culture = GetCulture(cultureName);
            if (culture == null)
                return null;

            CultureInfo parentCulture = culture.Parent;
            if (culture.Equals(parentCulture))
                return null;
            if ((parentCulture == CultureInfo.InvariantCulture) && (culture.Name.StartsWith("zh-")))
                return "zh";
            return parentCulture.Name;
        }

        private static object GetNestedObject(object c, string memberName)
        {
            // Resolves one segment of a dotted resource key on an object. Instance fields are
            // checked before properties, and each name is compared with any leading "m_" removed,
            // so "okButton" matches a field named okButton or m_okButton. Returns the member's
            // value, or null when nothing matches.
            Type type = c.GetType();
            foreach (FieldInfo fi in type.GetFields(BindingFlags.Instance | BindingFlags.Public
                | BindingFlags.NonPublic))
            {
                string name = fi.Name;
                if (name.StartsWith("m_"))
                    name = name.Substring(2);
                if (name == memberName)
                    return fi.GetValue(c);
            }

            foreach (PropertyInfo pi in type.GetProperties(BindingFlags.Instance | BindingFlags.Public
                | BindingFlags.NonPublic))
            {
                string name = pi.Name;
                if (name.StartsWith("m_"))
                    name = name.Substring(2);
                if (name == memberName)
                    return pi.GetValue(c, null);
            }
            return null;
        }

        private static void SetPropertyValue(object c, string memberName, object value)
        {
            // Sets the first public writable instance property whose name is exactly memberName;
            // with no match, the object is left unchanged. The value is a string, so a property of
            // another type makes SetValue throw an ArgumentException.
            foreach (PropertyInfo pi in c.GetType().GetProperties(BindingFlags.Public | BindingFlags.Instance))
            {
                if (pi.CanWrite && pi.Name == memberName)
                {
                    pi.SetValue(c, value, null);
                    break;
                }
            }
        }
        #endregion

        /// <summary>
        /// When true, GetCustomString and LocalizeControl skip the strings type's ResourceManager
        /// and the entry-assembly resources. Only the component's own satellite and built-in
        /// resources are then used. The flag is static, so it applies to every caller.
        /// </summary>
        public static bool SkipUserResources
        {
            get { return s_SkipUserResources; }
            set { s_SkipUserResources = value; }
        }

        public static string GetCustomString(Type stringsType, string resourceName, string defaultValue)
        {
            // Uses the culture from GetCurrentCulture, which may be null.
            return GetCustomString(stringsType, resourceName, defaultValue, GetCurrentCulture(stringsType));
        }

        public static string GetCustomString(Type stringsType, string resourceName, string defaultValue, 
            CultureInfo culture)
        {
            // Tries the sources in priority order and returns the first hit, else defaultValue.
            // With culture "de-AT", the entry-assembly walk tries "de-AT", "de" and "". The
            // component walk tries only "de-AT" and "de" because it stops at the empty invariant
            // name. A null culture skips both walks, leaving only the ResourceManager lookup.
            string result = null;
            string cultureName;
            string resourceCultureName = culture == null ? null : culture.Name;

            // 1) Lookup the resource in user resources
            // try to find ResourceManager property, if it not found, try to use developer-provided
            // property. The advantage of this "two-step" - is that we could just copy/paste ResourceManager
            // property from the source Strings class and put it into satellite - and that's enough 
            // for its localization(even no need to recompile Strings.cs file).

            // userResourceManager is satellite assembly  resource manager
            ResourceManager userResourceManager;
            GetInfo(stringsType, out userResourceManager);

            // 1) Lookup the resource in related to given Strings.cs(aka stringsType) user 
            //      satellite assemblies(applied if SkipUserResources==false)

            if (!SkipUserResources)
            {
                if (userResourceManager != null)
                {
                    try
                    {
                        // With a null culture, ResourceManager uses the current UI culture. Any
                        // exception is treated as a miss.
                        result = userResourceManager.GetString(resourceName, culture);
                    }
                    catch { result = null; }
                    if (result != null)
                        return result;
                }
                cultureName = resourceCultureName;
                if (cultureName != null)
                {
                    while (cultureName != null)
                    {
                        // GetDefaultResourceSet caches per culture, so repeated lookups for the
                        // same culture cost only a dictionary hit.
                        ResourceSet resourceSet = GetDefaultResourceSet(stringsType, cultureName);
                        if (resourceSet != null)
                        {
                            result = resourceSet.GetString(resourceName);
                            if (result != null)
                                return result;
                        }

                        cultureName = GetParentCulture(cultureName);
                    }
                }
            }

            // 2) Lookup the resource in all available localizable satellite assemblies.

            cultureName = resourceCultureName;
            while (result == null && cultureName != null && cultureName != string.Empty)
            {
                // For each culture, the satellite set is preferred, and the built-in set is read
                // only when no satellite set exists. A set that lacks the key moves the walk on to
                // the parent culture.
                ResourceSet resourceSet = GetC1LocalizableResourceSet(stringsType, cultureName);
                if (resourceSet == null)
                    resourceSet = GetC1BuiltinResourceSet(stringsType, cultureName);
                if (resourceSet != null)
                    result = resourceSet.GetString(resourceName);
                cultureName = GetParentCulture(cultureName);
            }

            if (result != null)
                return result;
            return defaultValue;
        }

        public static string GetString(Type type, string resourceName, string defaultValue, CultureInfo culture)
        {
            // A null culture falls back to the strings type's UICulture rather than being passed
            // through.
            if (culture == null)
                return GetCustomString(type, resourceName, defaultValue);
            else
                return GetCustomString(type, resourceName, defaultValue, culture);
        }

        // get string based on 'classType.methodName'
        public static string GetString(MethodBase mi, string defaultValue)
        {
            // Drops the first four characters of the method name, such as the get_ prefix of a
            // property getter, so a shorter name throws. Each enclosing type name is then
            // prepended, and the outermost type becomes the strings type. Example: get_Ok on
            // nested class Strings.Buttons gives key "Buttons.Ok", looked up against Strings.
            StringBuilder resourceNameBuilder = new StringBuilder(mi.Name.Substring(4));
            Type curType = mi.DeclaringType;

            while (curType.DeclaringType != null)
            {
                resourceNameBuilder.Insert(0, '.');
                resourceNameBuilder.Insert(0, curType.Name);
                curType = curType.DeclaringType;
            }
            return GetCustomString(curType, resourceNameBuilder.ToString(), defaultValue);
        }

        public static void LocalizeControl(Type stringsType, Control control, Type type, CultureInfo culture)
        {
            // Uses the prefix "Forms." plus the type's simple name, so a MyDialog type reads keys
            // under "Forms.MyDialog.".
            LocalizeControl(stringsType, control, "Forms." + type.Name, culture);
        }

        public static void LocalizeControl(Type stringsType, Control control, Type type)
        {
            LocalizeControl(stringsType, control, "Forms." + type.Name);
        }


        public static void LocalizeControl(Type stringsType, Control control, string resourceStringsPrefix, 
            CultureInfo culture)
        {
            // Collects every string resource whose key starts with the prefix plus a dot, then
            // applies each one to the control. Sources are read from highest to lowest priority
            // and from specific to parent culture. A key already collected is never replaced, so
            // the first source and the most specific culture win. A null culture leaves the
            // control untouched.
            if (culture == null)
            {
                return;
            }

            ResourceManager userResourceManager;
            GetInfo(stringsType, out userResourceManager);

            Dictionary<string, string> props = new Dictionary<string, string>();
            resourceStringsPrefix += ".";
            string cultureName;
            int index;

            if (!SkipUserResources)
            {
                ResourceManager resourceManager = userResourceManager;
                if (resourceManager != null)
                {
                    cultureName = culture.Name;
                    // Each step loads only that culture's set. The walk stops before the invariant
                    // culture, so the ResourceManager's neutral resources are read only when
                    // culture itself is invariant.
                    do
                    {
                        CultureInfo curCulture = GetCulture(cultureName);
                        if (curCulture != null)
                        {
                            // With tryParents false, this returns null when this exact culture has
                            // no set, and the step is skipped.
                            ResourceSet resSet = resourceManager.GetResourceSet(curCulture, true, false);
                            if (resSet != null)
                            {
                                foreach (DictionaryEntry de in resSet)
                                {
                                    string resKeyString;
                                    if ((resKeyString = de.Key as string) != null)
                                    {
                                        string resValueString;
                                        if ((resValueString = de.Value as string) != null)
                                        {
                                            if (resKeyString.StartsWith(resourceStringsPrefix))
                                            {
                                                // use only non-taken resources ( >= resources of user locale)
                                                if (!props.ContainsKey(resKeyString))
                                                    props.Add(resKeyString, resValueString);
                                            }
                                        }
                                    }
                                }
                            }
                        }
                        cultureName = GetParentCulture(cultureName);
                    } while (!string.IsNullOrEmpty(cultureName)); 
                }

                // Unlike the loop above, this walk includes the invariant name "", because it runs
                // until GetParentCulture returns null.
                cultureName = culture.Name;
                while (cultureName != null)
                {
                    ResourceSet resSet = GetDefaultResourceSet(stringsType, cultureName);
                    if (resSet != null)
                    {
                        foreach (DictionaryEntry de in resSet)
                        {
                            string resKeyString;
                            if ((resKeyString = de.Key as string) != null)
                            {
                                string resValueString;
                                if ((resValueString = de.Value as string) != null)
                                {
                                    if (resKeyString.StartsWith(resourceStringsPrefix))
                                    {
                                        // since resSet of user locale has bigger priority, 
                                        // so use only non-taken resources ( >= resources of user locale)                                                
                                        if (!props.ContainsKey(resKeyString))
                                            props.Add(resKeyString, resValueString);
                                    }
                                }
                            }
                        }
                    }
                    cultureName = GetParentCulture(cultureName);
                }
            }
            // The component walk stops at the empty invariant name, matching GetCustomString.
            cultureName = culture.Name;
            while (!string.IsNullOrEmpty(cultureName))
            {
                ResourceSet resSet = GetC1LocalizableResourceSet(stringsType, cultureName);
                if (resSet == null)
                    resSet = GetC1BuiltinResourceSet(stringsType, cultureName);
                if (resSet != null)
                {
                    foreach (DictionaryEntry de in resSet)
                    {
                        string resKeyString;
                        if ((resKeyString = de.Key as string) != null)
                        {
                            string resValueString;
                            if ((resValueString = de.Value as string) != null)
                            {
                                if (resKeyString.StartsWith(resourceStringsPrefix))
                                {
                                    if (!props.ContainsKey(resKeyString))
                                        props.Add(resKeyString, resValueString);
                                }
                            }
                        }
                    }
                }
                cultureName = GetParentCulture(cultureName);
            }

            // at this point we have set of properties(with localized values) related to the current culture.
            index = resourceStringsPrefix.Length;
            foreach (KeyValuePair<string, string> prop in props)
            {
                string[] splittedPropName = prop.Key.Substring(index).Split('.');
                string value = prop.Value;

                // list should contains at least owner name and property name ("control.Text"), so
                // splittedPropName should contains at least one element.
                if (splittedPropName.Length == 0)
                    continue;

                object c = control;

                int index2 = 0;
                // Walks every segment except the last; a null member at any step skips this key.
                while (index2 < splittedPropName.Length - 1 && c != null)
                {
                    c = GetNestedObject(c, splittedPropName[index2]);
                    index2++;
                }
                if (c != null)
                    SetPropertyValue(c, splittedPropName[splittedPropName.Length - 1], value);
            }
        } // LocalizeControl

        public static void LocalizeControl(Type stringsType, Control control, string resourceStringsPrefix)
        {
            // If GetCurrentCulture yields null, the overload above returns without changing the
            // control.
            LocalizeControl(stringsType, control, resourceStringsPrefix, GetCurrentCulture(stringsType));
        }
    } // class StringsManager
} // namespace C1.Win.Localization
