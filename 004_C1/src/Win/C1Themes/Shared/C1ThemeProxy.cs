/*
 * Wraps a theme object whose type is known only at run time and reads typed values from it by item
 * path. The constructor looks up each theme method once by name and exact parameter list and
 * caches the MethodInfo, so each later getter is one reflective Invoke on the stored theme object.
 * Getters that take a default ask HasValue for the path first and read the value only if it is
 * present, so a missing item yields the caller's default. The brush and apply-theme calls check
 * whether their method was found and fall back quietly when it was not. The format version is read
 * once at construction.
 */
using System;
using System.Drawing;
using System.Drawing.Drawing2D;
using System.Reflection;
using System.Windows.Forms;
using System.Drawing.Imaging;
using C1.Win.C1Themes.Shared.Utils;

namespace C1.Win.C1Themes.Shared
{
    /// <summary>
    /// Provides read access to a theme item tree through reflection,
    /// so the proxy doesn't need a reference to the theme assembly.
    /// </summary>
    internal class C1ThemeProxy
    {
        /// <summary>
        /// Shared parameter-type array for the many lookups whose theme method takes a single
        /// string path.
        /// </summary>
        private static Type[] oneStringParam = new Type[] { typeof(string) };
        /// <summary>
        /// The wrapped theme instance; every cached MethodInfo below is invoked against it, so it
        /// must be of the type the methods were looked up on.
        /// </summary>
        private object theme;
        /// <summary>
        /// Format version captured in the constructor and exposed unchanged through FormatVersion.
        /// </summary>
        private Version version;

        /// <summary>
        /// Each of these fields caches one theme method; GetMethod leaves it null when the theme
        /// type has no member with that name and exact parameter list.
        /// </summary>
        private MethodInfo miHasValue;
        private MethodInfo miGetBool;
        private MethodInfo miGetInt;
        private MethodInfo miGetDouble;
        private MethodInfo miGetColor;
        private MethodInfo miGetFont;
        private MethodInfo miGetMergedFont;
        private MethodInfo miGetFontStrict;
        private MethodInfo miGetImage;
        private MethodInfo miGetEnum;
        private MethodInfo miGetBlend;
        private MethodInfo miGetString;
        private MethodInfo miGetPoint;
        private MethodInfo miGetColorBlend;
        private MethodInfo miGetBrush;
        private MethodInfo miApplyThemeToObject;
        private MethodInfo miApplyThemeToControlTree;
        private MethodInfo miIsPathEmpty;
        private MethodInfo miIsPathTreeEmpty;
        private MethodInfo miGetThickness;
        private MethodInfo miIsPathItemHidden;

        /// <summary>
        /// Initializes a new instance of <see cref="C1ThemeProxy"/> over the given theme object.
        /// </summary>
        /// <param name="theme">A theme object.</param>
        public C1ThemeProxy(object theme)
        {
            this.theme = theme;

            // Lookups use the runtime type of the object passed in and include NonPublic, so
            // internal members of the theme type are found too.
            Type themeType = this.theme.GetType();

            miHasValue = themeType.GetMethod("HasValue", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, null, oneStringParam, null);
            miGetBool = themeType.GetMethod("GetBool", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, null, oneStringParam, null);
            miGetInt = themeType.GetMethod("GetInt", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, null, oneStringParam, null);
            miGetDouble = themeType.GetMethod("GetDouble", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, null, oneStringParam, null);
            miGetColor = themeType.GetMethod("GetColor", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, null, oneStringParam, null);
            miGetFont = themeType.GetMethod("GetFont", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, null, oneStringParam, null);
            miGetMergedFont = themeType.GetMethod("GetMergedFont", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, null, new Type[] { typeof(string), typeof(Font) }, null);
            // GetFont is looked up twice, once with the one-string signature and once with a
            // (string, Font) signature; GetMethod picks the overload by the exact parameter types
            // given. GetMergedFont above uses the same two-argument shape.
            miGetFontStrict = themeType.GetMethod("GetFont", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, null, new Type[] { typeof(string), typeof(Font) }, null);
            miGetImage = themeType.GetMethod("GetImage", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, null, oneStringParam, null);
            // The theme's enum getter returns the value's name as a string; GetEnum<T> parses that
            // name into the caller's enum type.
            miGetEnum = themeType.GetMethod("GetEnumStr", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, null, oneStringParam, null);
            miGetBlend = themeType.GetMethod("GetBlend", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, null, oneStringParam, null);
            miGetString = themeType.GetMethod("GetString", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, null, oneStringParam, null);
            miGetPoint = themeType.GetMethod("GetPoint", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, null, oneStringParam, null);
            miGetColorBlend = themeType.GetMethod("GetColorBlend", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, null, oneStringParam, null);
            // The brush comes back as an encoded string, which GetBrush decodes with
            // ThemeBrushBase.TryDecodeFromString.
            miGetBrush = themeType.GetMethod("GetBackgroundBrushStr", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, null, oneStringParam, null);
            miApplyThemeToObject = themeType.GetMethod("ApplyThemeToObject", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, null, new Type[] { typeof(object) }, null);
            miApplyThemeToControlTree = themeType.GetMethod("ApplyThemeToControlTree", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, null, new Type[] { typeof(Control), typeof(Predicate<Control>) }, null);
            miIsPathEmpty = themeType.GetMethod("IsEmpty", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, null, oneStringParam, null);
            miIsPathTreeEmpty = themeType.GetMethod("IsTreeEmpty", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, null, oneStringParam, null);
            miGetThickness = themeType.GetMethod("GetThickness", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, null, oneStringParam, null);
            miIsPathItemHidden = themeType.GetMethod("IsHidden", BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance, null, oneStringParam, null);

            // it's OK if the theme type has no FormatVersion property
            PropertyInfo pi = themeType.GetProperty("FormatVersion", BindingFlags.Static | BindingFlags.Public);
            // FormatVersion is looked up as a public static property, so GetValue gets a null
            // target; when the theme type lacks it, the initial format version is assumed.
            if (pi != null)
                version = (Version)pi.GetValue(null, null);
            else
                version = ThemeVersions.InitialFormatVersion;
        }

        public bool IsEmpty(string path)
        {
            // The result is unboxed with an exact cast, so the theme method must return bool. As
            // with every Invoke here, an exception thrown inside the theme method reaches the
            // caller wrapped in a TargetInvocationException.
            return (bool)miIsPathEmpty.Invoke(theme, new object[] { (string)path });
        }

        public bool IsTreeEmpty(string path)
        {
            return (bool)miIsPathTreeEmpty.Invoke(theme, new object[] { (string)path });
        }

        public bool HasValue(string path)
        {
            return (bool)miHasValue.Invoke(theme, new object[] { (string)path });
        }

        public Padding GetThickness(string path)
        {
            return (Padding)miGetThickness.Invoke(theme, new object[] { (string)path });
        }

        public Padding GetThickness(string path, Padding defaultValue)
        {
            // Checks HasValue first so an absent thickness yields defaultValue rather than
            // whatever the theme returns for a missing item.
            if (HasValue(path))
                return (Padding)miGetThickness.Invoke(theme, new object[] { (string)path });
            return defaultValue;
        }

        public bool GetBool(string path)
        {
            return (bool)miGetBool.Invoke(theme, new object[] { (string)path });
        }

        public bool GetBool(string path, bool defaultValue)
        {
            // Like every defaulted getter here, this costs two reflective calls, one for HasValue
            // and one for the value.
            if (HasValue(path))
                return GetBool(path);
            return defaultValue;
        }

        public int GetInt(string path)
        {
            return (int)miGetInt.Invoke(theme, new object[] { (string)path });
        }

        public int GetInt(string path, int defaultValue)
        {
            if (HasValue(path))
                return GetInt(path);
            return defaultValue;
        }

        public double GetDouble(string path)
        {
            return (double)miGetDouble.Invoke(theme, new object[] { (string)path });
        }

        public double GetDouble(string path, double defaultValue)
        {
            if (HasValue(path))
                return GetDouble(path);
            return defaultValue;
        }

        public Color GetColor(string path)
        {
            return (Color)miGetColor.Invoke(theme, new object[] { (string)path });
        }

        public Color GetColor(string path, Color defaultValue)
        {
            if (HasValue(path))
                return GetColor(path);
            return defaultValue;
        }

        /// <summary>
        /// Treats a stored Transparent or Empty color like a missing one. For example, with default
        /// Color.White, an item holding Color.Transparent yields White, while an item holding
        /// Color.Red yields Red.
        /// </summary>
        public Color GetColorNoTransparentOrEmpty(string path, Color defaultValue)
        {
            if (!HasValue(path))
                return defaultValue;
            Color value = GetColor(path);
            // Color equality also compares name and known-color state, not just ARGB, so a color
            // built with FromArgb(0, 255, 255, 255) doesn't match Color.Transparent here and is
            // returned as is.
            if (value == Color.Transparent || value == Color.Empty)
                return defaultValue;
            return value;
        }

        public string GetEnum(string path)
        {
            return (string)miGetEnum.Invoke(theme, new object[] { (string)path });
        }

        public string GetEnum(string path, string defaultValue)
        {
            if (HasValue(path))
                return GetEnum(path);
            return defaultValue;
        }

        /// <summary>
        /// Reads the enum item's name and parses it into T with Enum.Parse, which matches names
        /// case-sensitively and also accepts numeric strings.
        /// </summary>
        public T GetEnum<T>(string path, T defaultValue)
        {
            if (!HasValue(path))
                return defaultValue;
            try
            {
                string name = (string)miGetEnum.Invoke(theme, new object[] { (string)path });
                return (T)Enum.Parse(typeof(T), name);
            }
            catch {}
            return defaultValue;
        }

        public Font GetFont(string path)
        {
            return (Font)miGetFont.Invoke(theme, new object[] { (string)path });
        }

        /// <summary>
        /// Unlike the other defaulted getters, this makes no HasValue check; defaultValue is passed
        /// into the theme's two-argument GetFont, which decides what to return.
        /// </summary>
        public Font GetFont(string path, Font defaultValue)
        {
            return (Font)miGetFontStrict.Invoke(theme, new object[] { (string)path, defaultValue });
        }

        /// <summary>
        /// defaultValue is handed to the theme's GetMergedFont as well, and the theme decides how
        /// it is combined with the stored font.
        /// </summary>
        public Font GetMergedFont(string path, Font defaultValue)
        {
            return (Font)miGetMergedFont.Invoke(theme, new object[] { (string)path, defaultValue });
        }

        public Image GetImage(string path)
        {
            return (Image)miGetImage.Invoke(theme, new object[] { (string)path });
        }

        public Image GetImage(string path, Image defaultValue)
        {
            if (HasValue(path))
                return GetImage(path);
            return defaultValue;
        }

        public Blend GetBlend(string path)
        {
            return (Blend)miGetBlend.Invoke(theme, new object[] { (string)path });
        }

        public Blend GetBlend(string path, Blend defaultValue)
        {
            if (HasValue(path))
                return (Blend)miGetBlend.Invoke(theme, new object[] { (string)path });
            return defaultValue;
        }

        public ColorBlend GetColorBlend(string path)
        {
            return (ColorBlend)miGetColorBlend.Invoke(theme, new object[] { (string)path });
        }

        public ColorBlend GetColorBlend(string path, ColorBlend defaultValue)
        {
            if (HasValue(path))
                return (ColorBlend)miGetColorBlend.Invoke(theme, new object[] { (string)path });
            return defaultValue;
        }

        public string GetString(string path)
        {
            return (string)miGetString.Invoke(theme, new object[] { (string)path });
        }

        public string GetString(string path, string defaultValue)
        {
            if (HasValue(path))
                return GetString(path);
            return defaultValue;
        }

        public Point GetPoint(string path)
        {
            return (Point)miGetPoint.Invoke(theme, new object[] { (string)path });
        }

        public Point GetPoint(string path, Point defaultValue)
        {
            if (HasValue(path))
                return GetPoint(path);
            return defaultValue;
        }

        /// <summary>
        /// Decodes a brush from the theme
        /// </summary>
        /// <param name="path"></param>
        /// <param name="defaultValue"></param>
        /// <returns></returns>
        public ThemeBrushBase GetBrush(string path, ThemeBrushBase defaultValue)
        {
            // A theme type without the brush getter simply yields defaultValue.
            if (miGetBrush == null)
                return defaultValue;
            string s = (string)miGetBrush.Invoke(theme, new object[] { (string)path });
            // A null or empty encoded string also yields defaultValue, as does a string that
            // TryDecodeFromString rejects for an unknown brush name or malformed values.
            if (String.IsNullOrEmpty(s))
                return defaultValue;
            ThemeBrushBase brush;
            if (!ThemeBrushBase.TryDecodeFromString(s, out brush))
                return defaultValue;
            return brush;
        }

        /// <summary>Checks whether a path is hidden.</summary>
        /// <param name="path">A path to item.</param>
        /// <returns>true if is hidden, otherwise false</returns>
        public bool IsHidden(string path)
        {
            return (bool)miIsPathItemHidden.Invoke(theme, new object[] { (string)path });
        }

        /// <summary>
        /// Applies theme over an object.
        /// </summary>
        /// <param name="obj">An object to apply the theme to.</param>
        public bool ApplyThemeToObject(object obj)
        {
            // Returns false when the theme type has no ApplyThemeToObject method; otherwise
            // returns the theme's own bool result.
            if (miApplyThemeToObject == null)
                return false;
            return (bool)miApplyThemeToObject.Invoke(theme, new object[] { (object)obj });
        }

        /// <summary>
        /// Applies theme to all controls in a subtree.
        /// </summary>
        /// <param name="root">A control you would like to apply the theme in a tree.</param>
        public void ApplyThemeToControlTree(Control root)
        {
            // A null predicate is passed through to the theme method unchanged.
            ApplyThemeToControlTree(root, null);
        }

        /// <summary>
        /// Applies theme to all controls in a subtree.
        /// </summary>
        /// <param name="root">A control you would like to apply the theme in a tree.</param>
        /// <param name="applyThemeToSubTree">A predicate used to test whether theme should be applied in a subtree</param>
        public void ApplyThemeToControlTree(Control root, Predicate<Control> applyThemeToSubTree)
        {
            // Does nothing if the theme type has no method with the (Control, Predicate<Control>)
            // signature.
            if (miApplyThemeToControlTree == null)
                return;
            miApplyThemeToControlTree.Invoke(theme, new object[] { root, applyThemeToSubTree });
        }

        public Version FormatVersion
        {
            get { return version; }
        }
    }
}
