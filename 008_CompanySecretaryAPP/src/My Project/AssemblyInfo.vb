Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices

' General information about the program (My.Application.Info: the Software Information page, the R64_8 output).

<Assembly: AssemblyTitle("Lanviria Practice Manager")>
<Assembly: AssemblyDescription("Lanviria Practice Manager")>
<Assembly: AssemblyCompany("Lanviria")>
<Assembly: AssemblyProduct("Lanviria Practice Manager")>
<Assembly: AssemblyCopyright("Copyright © Lanviria")>
<Assembly: AssemblyTrademark("")>

<Assembly: ComVisible(False)>

' The tests drive the forms through their controls (Friend, as the designer declares them).
<Assembly: InternalsVisibleTo("008_CompanySecretaryAPP.Tests")>

<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>
