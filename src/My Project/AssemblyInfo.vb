Imports System.Reflection
Imports System.Runtime.InteropServices

<Assembly: AssemblyTitle("FlowBackOffice")>
<Assembly: AssemblyDescription("Back office for field jobs")>
<Assembly: AssemblyProduct("FlowBackOffice")>
<Assembly: ComVisible(False)>

<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>
<Assembly: Runtime.CompilerServices.InternalsVisibleTo("FlowBackOffice.Tests")>
