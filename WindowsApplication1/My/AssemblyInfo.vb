Imports System.Reflection
Imports System.Runtime.InteropServices

<Assembly: AssemblyTitle("WindowsApplication1")>
<Assembly: AssemblyDescription("")>
<Assembly: AssemblyCompany("")>
<Assembly: AssemblyProduct("WindowsApplication1")>
<Assembly: AssemblyCopyright("")>
<Assembly: AssemblyTrademark("")>
<Assembly: ComVisible(False)>

<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>

' log4net (the language module logs through it) reads Log4NetConfig.xml in the program folder.
<Assembly: log4net.Config.XmlConfigurator(ConfigFile:="Log4NetConfig.xml", Watch:=True)>

' The tests (tests/Tests.vbproj) reach the program's modules and controls.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Tests")>
