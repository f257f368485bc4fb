// Stand-in for the vendor's licence object. This build holds no licence keys and no key format: no
// installed licence is found and every runtime key is refused, so the evaluation check stays in force.
using System;
using System.ComponentModel;

namespace C1.Util.Licensing
{
	internal class ProductLicense
	{
		/// <summary>Runtime key to check; any key is refused, as no licence can be validated here.</summary>
		public string RuntimeKey
		{
			get { return null; }
			set { throw new LicenseException(typeof(ProductLicense), null, "The runtime key is not valid."); }
		}

		public string ProductCode { get { return null; } }

		public string Key { get { return null; } }

		public bool IsExpired { get { return true; } }

		/// <summary>The licence installed on this machine for the type's product: none.</summary>
		public static ProductLicense GetInstalledLicense(Type type)
		{
			return null;
		}
	}
}
