/*
 * Defines brush descriptions that can be turned into a text form and back, and into GDI+ brushes
 * for a given rectangle. ThemeBrushBase keeps a registry that maps each concrete brush type to a
 * name and each name to a factory. EncodeToString writes the name first and then the subclass
 * values. TryDecodeFromString reads the name, creates the brush through its factory and lets the
 * brush read its values in the same order. Subclasses call the base EncodeValues and DecodeValues
 * first, so the shared linear fields (gamma correction, angle) come before their own colors and
 * blends in the stored form.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Globalization;
using System.Drawing.Drawing2D;
using C1.Win.C1Themes.Shared.Utils;

namespace C1.Win.C1Themes.Shared
{
    /// <summary>
    /// Defines common methods to brush serialization
    /// </summary>
    internal abstract class ThemeBrushBase : ICloneable
    {
        /// <summary>
        /// Factory stored per brush name; TryDecodeFromString uses it to create an empty instance
        /// before decoding.
        /// </summary>
        private delegate ThemeBrushBase CreateBrushDelegate();

        private static Dictionary<Type, string> typeNames = new Dictionary<Type, string>();
        private static Dictionary<string, CreateBrushDelegate> creators = new Dictionary<string, CreateBrushDelegate>();

        /// <summary>
        /// Each concrete brush type must be registered here. EncodeToString looks the type up with
        /// the dictionary indexer, which throws KeyNotFoundException for an unregistered type, and
        /// decoding an unknown name returns false. Dictionary.Add throws on a repeated type or
        /// name, which would make the type initializer fail.
        /// </summary>
        static ThemeBrushBase()
        {
            Add(typeof(ThemeSolidBrush), "ThemeSolidBrush", delegate() { return new ThemeSolidBrush(); });
            Add(typeof(ThemeTwoColorLinearBrush), "ThemeTwoColorLinearBrush", delegate() { return new ThemeTwoColorLinearBrush(); });
            Add(typeof(ThemeMultiColorLinearBrush), "ThemeMultiColorLinearBrush", delegate() { return new ThemeMultiColorLinearBrush(); });
            Add(typeof(ThemeTwoColorRadialBrush), "ThemeTwoColorRadialBrush", delegate() { return new ThemeTwoColorRadialBrush(); });
            Add(typeof(ThemeMultiColorRadialBrush), "ThemeMultiColorRadialBrush", delegate() { return new ThemeMultiColorRadialBrush(); });
        }

        private static void Add(Type type, string name, CreateBrushDelegate creator)
        {
            typeNames.Add(type, name);
            creators.Add(name, creator);
        }

        public ThemeBrushBase Clone()
        {
            // Requires a public parameterless constructor on the runtime type. AssignFrom then
            // copies the fields, and Blend and ColorBlend objects are copied by reference, so the
            // clone shares them with the source.
            ThemeBrushBase value = (ThemeBrushBase)Activator.CreateInstance(GetType());
            value.AssignFrom(this);
            return value;
        }

        /// <summary>
        /// Returns a serialized presentation
        /// </summary>
        public string EncodeToString()
        {
            ValuesStore values = new ValuesStore();
            // The type name goes first so TryDecodeFromString can choose the factory before
            // reading any values.
            values.Add(typeNames[GetType()]);
            EncodeValues(values);
            return values.GetData();
        }

        /// <summary>
        /// Checks whether two brush definitions are equal.
        /// </summary>
        /// <param name="tb1"></param>
        /// <param name="tb2"></param>
        /// <returns></returns>
        public static bool IsBrushesEqual(ThemeBrushBase tb1, ThemeBrushBase tb2)
        {
            // Two nulls count as equal and a single null as unequal; otherwise the first brush's
            // own Equals decides.
            if (tb1 == null && tb2 == null) return true;
            if (tb1 == null && tb2 != null || tb1 != null && tb2 == null) return false;
            return tb1.Equals(tb2);
        }

        /// <summary>
        /// Returns a safe version of Parse()
        /// </summary>
        /// <param name="s"></param>
        /// <param name="value"></param>
        /// <returns></returns>
        public static bool TryDecodeFromString(string s, out ThemeBrushBase value)
        {
            // value stays null on every failure path: no first token, an unregistered name, or
            // values the brush rejects. A partly decoded brush is discarded.
            value = null;
            ValuesStore values = new ValuesStore(s);
            if (!values.Next()) return false;
            CreateBrushDelegate creator;
            if (!creators.TryGetValue(values.Value, out creator)) return false;
            ThemeBrushBase result = creator();
            if (!result.DecodeValues(values)) return false;
            value = result;
            return true;
        }

        #region Abstract API

        /// <summary>
        /// Encode and decode must handle the same fields in the same order, because the stored form
        /// is a plain sequence of tokens with no field names.
        /// </summary>
        protected abstract void EncodeValues(ValuesStore store);
        protected abstract bool DecodeValues(ValuesStore store);

        public abstract void AssignFrom(ThemeBrushBase source);
        public abstract Brush GetBrush(Rectangle brushRect);
        /// <summary>
        /// Tells callers whether GetBrush's result depends on the rectangle: false for solid
        /// brushes, true for every gradient.
        /// </summary>
        public abstract bool DependOnRect();

        #endregion

        #region Implementation of ICloneable

        object ICloneable.Clone()
        {
            return Clone();
        }

        #endregion
    }

    /// <summary>
    /// Used to expose a solid brush
    /// </summary>
    internal class ThemeSolidBrush : ThemeBrushBase
    {
        /// <summary>
        /// Transparent by default, so a new solid brush yields no GDI+ brush until a color is set.
        /// </summary>
        private static readonly Color defColor = Color.Transparent;

        private Color color = defColor;

        public ThemeSolidBrush()
        {
        }

        public ThemeSolidBrush(Color color)
        {
            this.color = color;
        }

        protected override void EncodeValues(ValuesStore store)
        {
            store.Add(Utils.Utils.ColorToString(color));
        }

        protected override bool DecodeValues(ValuesStore store)
        {
            // Fails when the token is missing or isn't a color the Utils parser accepts; color may
            // already be overwritten by then, but the brush is discarded on failure.
            if (!store.Next()
                || !Utils.Utils.TryColorFromString(store.Value, out color))
                return false;
            return true;
        }

        public override void AssignFrom(ThemeBrushBase source)
        {
            ThemeSolidBrush pb = source as ThemeSolidBrush;
            if (pb != null)
            {
                color = pb.color;
            }
        }

        public override Brush GetBrush(Rectangle brushRect)
        {
            // Returns null for an empty or transparent color, so callers must handle a null brush.
            // Any SolidBrush returned is new and is the caller's to dispose.
            if (color.IsEmpty || color == Color.Transparent)
                return null;
            return new SolidBrush(Color);
        }

        public override bool DependOnRect()
        {
            return false;
        }

        public override int GetHashCode()
        {
            return color.GetHashCode();
        }

        public override bool Equals(object obj)
        {
            ThemeSolidBrush brush = obj as ThemeSolidBrush;
            // Compares ARGB values, so a named color and an unnamed one with the same channels,
            // such as Color.Red and Color.FromArgb(255, 0, 0), are equal.
            return brush != null
                && (this.color.ToArgb() == brush.color.ToArgb());
        }

        public Color Color 
        { 
            get { return color; } 
            set { color = value; } 
        }
    }

    /// <summary>
    /// Used to expose gradient brushes
    /// </summary>
    internal abstract class ThemeGradientBrush : ThemeBrushBase
    {
        public override bool DependOnRect()
        {
            return true;
        }
    }

    /// <summary>
    /// Definition of a staf needed to implement linear gradient brushes
    /// </summary>
    internal abstract class ThemeLinearBrush : ThemeGradientBrush
    {
        /// <summary>
        /// Defaults are gamma correction on and an angle of 0 degrees.
        /// </summary>
        private const bool defGammaCorrection = true;
        private const float defAngle = 0f;

        private bool gammaCorrection = defGammaCorrection;
        private float angle = defAngle;

        protected override void EncodeValues(ValuesStore store)
        {
            store.Add(Utils.Utils.BoolToString(gammaCorrection));
            // The angle is written with the invariant culture so the stored text, for example
            // 22.5, reads back the same under any locale.
            store.Add(angle.ToString(CultureInfo.InvariantCulture));
        }

        protected override bool DecodeValues(ValuesStore store)
        {
            if (!store.Next()
                || !Utils.Utils.TryBoolFromString(store.Value, out gammaCorrection))
                return false;
            // Parsing with NumberStyles.Any and the invariant culture mirrors the encoding above.
            if (!store.Next()
                || !Single.TryParse(store.Value, NumberStyles.Any, CultureInfo.InvariantCulture, out angle))
                return false;
            return true;
        }

        public override void AssignFrom(ThemeBrushBase source)
        {
            ThemeLinearBrush tb = source as ThemeLinearBrush;
            if (tb != null)
            {
                gammaCorrection = tb.gammaCorrection;
                angle = tb.angle;
            }
        }

        public bool GammaCorrection {
            get { return gammaCorrection; }
            set { gammaCorrection = value; }
        }

        public float Angle
        { 
            get { return angle; } 
            set { angle = value;}
        }
    }

    /// <summary>
    /// Used to expose a 2 color linear gradient brush
    /// </summary>
    internal class ThemeTwoColorLinearBrush : ThemeLinearBrush
    {
        private static readonly Color defColor1 = Color.Transparent;
        private static readonly Color defColor2 = Color.Transparent;

        private Color color1 = defColor1;
        private Color color2 = defColor2;
        private Blend blend;

        public ThemeTwoColorLinearBrush()
        {
        }

        protected override void EncodeValues(ValuesStore store)
        {
            base.EncodeValues(store);
            store.Add(Utils.Utils.ColorToString(color1));
            store.Add(Utils.Utils.ColorToString(color2));
            store.Add(Utils.Utils.BlendToString(blend));
        }

        protected override bool DecodeValues(ValuesStore store)
        {
            // Base fields are read first because EncodeValues wrote them first.
            if (!base.DecodeValues(store)) return false;
            if (!store.Next()
                || !Utils.Utils.TryColorFromString(store.Value, out color1))
                return false;
            if (!store.Next()
                || !Utils.Utils.TryColorFromString(store.Value, out color2))
                return false;
            if (!store.Next()
                || !Utils.Utils.TryBlendFromString(store.Value, out blend))
                return false;
            return true;
        }

        public override void AssignFrom(ThemeBrushBase source)
        {
            base.AssignFrom(source);
            ThemeTwoColorLinearBrush tb = source as ThemeTwoColorLinearBrush;
            if (tb != null)
            {
                color1 = tb.color1;
                color2 = tb.color2;
                blend = tb.blend;
            }
        }

        public override Brush GetBrush(Rectangle brushRect)
        {
            // A zero width or height yields null, since LinearGradientBrush rejects an empty
            // rectangle.
            if (brushRect.Width == 0 || brushRect.Height == 0)
                return null;
            // When a blend is present it reshapes the transition between the two colors; a null
            // blend keeps the brush's default linear transition.
            LinearGradientBrush result = new LinearGradientBrush(brushRect, color1, color2, Angle);
            result.GammaCorrection = GammaCorrection;
            if (blend != null)
                result.Blend = blend;
            return result;
        }

        public override int GetHashCode()
        {
            // The angle is truncated to int for hashing, so 45.2 and 45.9 hash alike while Equals
            // still tells them apart.
            return (int)Angle ^ (GammaCorrection ? 1 : 0) ^ color1.GetHashCode() ^ color2.GetHashCode() ^ (blend == null ? 0 : blend.GetHashCode());
        }

        public override bool Equals(object obj)
        {
            ThemeTwoColorLinearBrush brush = obj as ThemeTwoColorLinearBrush;
            return brush != null && GammaCorrection == brush.GammaCorrection && Angle == brush.Angle
                && color1.ToArgb() == brush.color1.ToArgb()
                && color2.ToArgb() == brush.color2.ToArgb()
                && Utils.Utils.IsBlendEqual(blend, brush.blend);
        }

        public Color StartColor
        { 
            get { return color1; } 
            set { color1 = value; }
        }
        
        public Color EndColor
        { 
            get { return color2; } 
            set { color2 = value; }
        }

        public Blend Blend 
        { 
            get { return blend; } 
            set { blend = value; }
        }
    }

    /// <summary>
    /// Used to expose a multi color linear gradient brush
    /// </summary>
    internal class ThemeMultiColorLinearBrush : ThemeLinearBrush
    {
        private ColorBlend blend;
        
        protected override void EncodeValues(ValuesStore store)
        {
            base.EncodeValues(store);
            store.Add(Utils.Utils.ColorBlendToString(blend));
        }

        protected override bool DecodeValues(ValuesStore store)
        {
            if (!base.DecodeValues(store)) return false;
            if (!store.Next()
                || !Utils.Utils.TryColorBlendFromString(store.Value, out blend))
                return false;
            return true;
        }

        public override void AssignFrom(ThemeBrushBase source)
        {
            base.AssignFrom(source);
            ThemeMultiColorLinearBrush tb = source as ThemeMultiColorLinearBrush;
            if (tb != null)
            {
                blend = tb.blend;
            }
        }

        public override Brush GetBrush(Rectangle brushRect)
        {
            if (brushRect.Width == 0 || brushRect.Height == 0)
                return null;
            // White and Black are placeholders the constructor requires; setting
            // InterpolationColors replaces them with the stored multi-color blend.
            LinearGradientBrush result = new LinearGradientBrush(brushRect, Color.White, Color.Black, Angle);
            result.GammaCorrection = GammaCorrection;
            result.InterpolationColors = blend;
            return result;
        }

        public override int GetHashCode()
        {
            return (GammaCorrection ? 1 : 0) ^ (int)Angle ^ (blend == null ? 0 : blend.GetHashCode());
        }

        public override bool Equals(object obj)
        {
            ThemeMultiColorLinearBrush brush = obj as ThemeMultiColorLinearBrush;
            // Color blends are compared by content through Utils.IsColorBlendEqual rather than by
            // reference.
            return brush != null && GammaCorrection == brush.GammaCorrection && Angle == brush.Angle
                && Utils.Utils.IsColorBlendEqual(blend, brush.blend);
        }
        
        public ColorBlend InterpolationColors 
        { 
            get { return blend; } 
            set { blend = value; }
        }
    }
}
