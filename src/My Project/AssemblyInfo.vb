Imports System.Reflection
Imports System.Runtime.InteropServices

<Assembly: AssemblyTitle("DalsaRio")>
<Assembly: AssemblyDescription("Klient CTI serveru telefonní ústředny: stav linky, vytáčení a řízení hovorů, telefonní seznamy, historie hovorů a fronta call centra.")>
<Assembly: AssemblyCompany("")>
<Assembly: AssemblyProduct("DalsaRio")>
<Assembly: AssemblyCopyright("Copyright © DalsaRio")>
<Assembly: ComVisible(False)>

<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("DalsaRio.Tests")>
