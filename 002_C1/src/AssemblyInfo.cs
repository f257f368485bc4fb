using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System;
using System.Resources;

//
// General Information about an assembly is controlled through the following 
// set of attributes. Change these attribute values to modify the information
// associated with an assembly.
//
[assembly: AssemblyTitle("VelteNor C1Ssrs")]
[assembly: AssemblyDescription("VelteNor .NET Windows Forms Controls")]
[assembly: AssemblyProduct("VelteNor C1Ssrs")]
[assembly: AssemblyCopyright("Copyright © VelteNor, a division of GrapeCity 1987-2017")]
[assembly: AssemblyCompany("VelteNor a division of GrapeCity")]
[assembly: AssemblyVersion("4.0.20173.282")]
[assembly: AssemblyFileVersion("4.0.20173.282")]
[assembly: AssemblyInformationalVersion(AssemblyInfo.InformationalVersion)]

[assembly: NeutralResourcesLanguage("en")]
[assembly: CLSCompliant(false)]
[assembly: ComVisible(false)]
[assembly: System.Runtime.InteropServices.Guid("684FB72C-5C93-40FA-A9B7-B8FA271EDB42")]

/// <summary>
/// Version text of this build, as AssemblyInformationalVersion above reads it.
/// </summary>
internal static class AssemblyInfo
{
	internal const string InformationalVersion = "4.0.20173.282";
}
