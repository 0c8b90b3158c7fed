Imports System.Reflection
Imports System.Runtime.InteropServices

<Assembly: AssemblyTitle("HaigoCalc")>
<Assembly: AssemblyProduct("HaigoCalc")>
<Assembly: ComVisible(False)>
<Assembly: Guid("b3a453b1-044d-416e-bc45-c25350def6c1")>
<Assembly: AssemblyVersion("1.0.0.0")>
<Assembly: AssemblyFileVersion("1.0.0.0")>
