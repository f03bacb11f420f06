Imports System.Reflection
Imports System.Runtime.InteropServices

<Assembly: AssemblyTitle("SelvaLia")>
<Assembly: AssemblyDescription("DJ Bingo")>
<Assembly: AssemblyCompany("BrilaLin")>
<Assembly: AssemblyProduct("SelvaLia")>
<Assembly: AssemblyCopyright("Copyright © BrilaLin")>
<Assembly: ComVisible(False)>
<Assembly: AssemblyVersion("2.1.0.0")>
<Assembly: AssemblyFileVersion("2.1.0.0")>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("SelvaLia.Tests")>
