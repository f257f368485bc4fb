/*
 * Two attributes carry product data: one marks an assembly or class with a product code and GUID,
 * optionally flagged primary, and the other holds a single name string. GetProductInfoAttributes
 * reads the product attributes from the assembly of a given type, or from the executing assembly
 * when the type is null. For another assembly that defines its own attribute type under the same
 * full name and has the same public key token, it reads the three properties by reflection and
 * rebuilds local instances. GetPrimary then picks the first attribute flagged primary.
 */
using System;
using System.Reflection;
using System.Security.Permissions;
using System.Windows.Forms;
using System.Resources;
using System.Security;

namespace C1.Util.Licensing
{
	[AttributeUsage(AttributeTargets.Assembly | AttributeTargets.Class, Inherited = false, AllowMultiple = true)]
	[Obfuscation(Exclude = true, ApplyToMembers = true)]
	internal class C1ProductInfoAttribute : Attribute
	{
		private string _productCode;
		private string _productGUID;
		private bool _primary;

		/// <summary>
		/// With this constructor Primary stays false, so only the three-argument form can mark the
		/// primary product.
		/// </summary>
		public C1ProductInfoAttribute(string productCode, string productGUID)
		{
			_productCode = productCode;
			_productGUID = productGUID;
		}
		public string ProductCode
		{
			get { return _productCode; }
		}
		public string ProductGUID
		{
			get { return _productGUID; }
		}
		public bool Primary
		{
			get { return _primary; }
		}

		public C1ProductInfoAttribute(string productCode, string productGUID, bool primary)
		{
			_productCode = productCode;
			_productGUID = productGUID;
			_primary = primary;
		}

		public static C1ProductInfoAttribute[] GetProductInfoAttributes(Type type)
		{
			C1ProductInfoAttribute[] cpis = null;
			// A null type falls back to the executing assembly, which then takes the direct branch
			// below.
			var _asm = type == null ? Assembly.GetExecutingAssembly() : type.Assembly;

			// A2465: Displayed wrong about box if several C1 assemblies referenced in the project.
			if (_asm == Assembly.GetExecutingAssembly()) // U02643: dlls from nuget do not have Compiled or CompileThin attributes
			{
				cpis = _asm.GetCustomAttributes(typeof(C1ProductInfoAttribute), false) as
					C1ProductInfoAttribute[];
			}
			else
			{
				// An attribute class declared in another assembly is a distinct Type even with the
				// same full name, so the local typeof would not match it; the type is looked up by
				// name first.
				type = _asm.GetType("C1.Util.Licensing.C1ProductInfoAttribute", false);
				if (type == null)
				{
					// try original
					cpis = _asm.GetCustomAttributes(typeof(C1ProductInfoAttribute), false) as
						C1ProductInfoAttribute[];
				}
				else if (Convert.ToBase64String(_asm.GetName().GetPublicKeyToken()) ==
					Convert.ToBase64String(Assembly.GetExecutingAssembly().GetName().GetPublicKeyToken()))
				{
					// try obfuscated only for VelteNor assemblies
					var cabs = _asm.GetCustomAttributes(type, false) as Attribute[];
					if (cabs != null && cabs.Length > 0)
					{
						try
						{
							// Entries whose code or GUID comes back null stay null in the array,
							// and any reflection failure leaves the array only partly filled.
							cpis = new C1ProductInfoAttribute[cabs.Length];
							cpis.Initialize();
							for (int i = 0; i < cpis.Length; i++)
							{
								var tc = type.GetProperty("ProductCode");
								string productCode = tc.GetValue(cabs[i], null) as string;
								string productGUID = type.GetProperty("ProductGUID").GetValue(cabs[i], null) as string;
								if (productCode != null && productGUID != null)
								{
									// The value is unboxed directly, so it relies on the other
									// assembly's Primary property returning a bool.
									bool primary = (bool)type.GetProperty("Primary").GetValue(cabs[i], null);
									cpis[i] = new C1ProductInfoAttribute(productCode, productGUID, primary);
								}
							}
						}
						catch
						{ }
					}
				}
			}
			return cpis;
		}

		public static C1ProductInfoAttribute GetPrimary(Type type)
		{
			return C1ProductInfoAttribute.GetPrimary(C1ProductInfoAttribute.GetProductInfoAttributes(type));
		}

		/// <summary>
		/// Scans in array order and returns the first attribute with Primary set; a null array, an
		/// empty array or no primary entry all give null.
		/// </summary>
		public static C1ProductInfoAttribute GetPrimary(C1ProductInfoAttribute[] cpis)
		{
			C1ProductInfoAttribute cpi = null;
			if (cpis != null && cpis.Length > 0)
			{
				foreach (C1ProductInfoAttribute cpiTest in cpis)
				{
					if (cpiTest.Primary)
					{
						cpi = cpiTest;
						break;
					}
				}
			}
			return cpi;
		}

	}

	[AttributeUsage(AttributeTargets.All, Inherited = false)]
	[Obfuscation(Exclude = true, ApplyToMembers = true)]
	internal class C1AboutNameAttribute : System.Attribute
	{
		private string _aboutName;
		public C1AboutNameAttribute(string aboutName)
		{
			_aboutName = aboutName;
		}
		public string AboutName
		{
			get { return _aboutName; }
		}
	}
}
