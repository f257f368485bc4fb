// Stand-in for the obfuscator's marker attribute that the shared localization files carry; it has no effect.
using System;

namespace SmartAssembly.Attributes
{
	[AttributeUsage(AttributeTargets.All)]
	internal sealed class DoNotObfuscateTypeAttribute : Attribute
	{
	}
}
