Imports System.Reflection
Imports System.Runtime.InteropServices

<Assembly: AssemblyTitle("StateCUI")>
<Assembly: AssemblyProduct("StateCUI")>
<Assembly: ComVisible(False)>
<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>
<Assembly: Runtime.CompilerServices.InternalsVisibleTo("statecui.Tests")>
