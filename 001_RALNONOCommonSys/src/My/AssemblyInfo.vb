Imports System.Reflection
Imports System.Runtime.InteropServices

<Assembly: AssemblyTitle("RALNONO.Common.Sys")>
<Assembly: AssemblyProduct("RALNONO.Common.Sys")>
<Assembly: ComVisible(False)>
<Assembly: Guid("180728ea-af2e-450a-a1c1-896e49fb9df3")>
<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>
