Imports System.Reflection

<Assembly: AssemblyTitle("SimplyShipping")>
<Assembly: AssemblyCompany("TELTATRA PELSALIA")>
<Assembly: AssemblyProduct("SimplyShipping")>
<Assembly: AssemblyCopyright("Copyright © TELTATRA PELSALIA")>

<Assembly: AssemblyVersion("3.4.242.1")>
<Assembly: AssemblyFileVersion("3.4.242.1")>
<Assembly: AssemblyInformationalVersion("3.4.242.1")>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Tests.VB")>
