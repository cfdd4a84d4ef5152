Imports System.Reflection
Imports System.Runtime.InteropServices

<Assembly: AssemblyTitle("MedicalEDA")>
<Assembly: AssemblyDescription("")>
<Assembly: AssemblyCompany("")>
<Assembly: AssemblyProduct("MedicalEDA")>
<Assembly: AssemblyCopyright("")>
<Assembly: AssemblyTrademark("")>
<Assembly: ComVisible(False)>

' Application.ProductVersion: the licence check and the update check (Update\Version.txt) read it.
<Assembly: AssemblyVersion("1.3.0.0")>
<Assembly: AssemblyFileVersion("1.3.0.0")>

' log4net reads Log4NetConfig.xml in the program folder and follows changes to it.
<Assembly: log4net.Config.XmlConfigurator(ConfigFile:="Log4NetConfig.xml", Watch:=True)>

' The tests (tests/Tests.vbproj) reach the program's modules.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Tests")>
