Imports System.Reflection
Imports System.Runtime.InteropServices

<Assembly: AssemblyTitle("torreVio")>
<Assembly: AssemblyProduct("torreVio")>
<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>
<Assembly: ComVisible(False)>
<Assembly: Runtime.CompilerServices.InternalsVisibleTo("torreVio.Tests")>
