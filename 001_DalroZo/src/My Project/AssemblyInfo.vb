Imports System.Reflection
Imports System.Runtime.InteropServices

' General information about the assembly (Login writes these into the EULA acceptance file).
<Assembly: AssemblyTitle("DalroZo")>
<Assembly: AssemblyDescription("Cable engineering: cable tables, interconnections, cable trays, filling and work progress")>
<Assembly: AssemblyCompany("DalroZo")>
<Assembly: AssemblyProduct("DalroZo")>
<Assembly: AssemblyCopyright("Copyright © DalroZo")>
<Assembly: AssemblyTrademark("")>
<Assembly: ComVisible(False)>
<Assembly: Guid("5d1e0b8a-3c1f-4f7e-9a57-2f4d6c8b1e21")>
<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("DalroZo.Tests")>
