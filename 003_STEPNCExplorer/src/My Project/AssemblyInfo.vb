' General Information about an assembly is controlled through the following 
' set of attributes. Change these attribute values to modify the information
' associated with an assembly.

' Review the values of the assembly attributes

<Assembly: System.Reflection.AssemblyTitle("STEPNCExplorer")> 
<Assembly: System.Reflection.AssemblyDescription("")> 
<Assembly: System.Reflection.AssemblyCompany("STEPNCExplorer developers")> 
<Assembly: System.Reflection.AssemblyProduct("STEPNCExplorer")> 
<Assembly: System.Reflection.AssemblyCopyright("Copyright (c)")> 
<Assembly: System.Reflection.AssemblyTrademark("")> 

<Assembly: System.Runtime.InteropServices.ComVisible(False)>

'The following GUID is for the ID of the typelib if this project is exposed to COM
<Assembly: System.Runtime.InteropServices.Guid("913cdf9a-854f-450e-86fb-96caad809f07")> 

' Version information for an assembly consists of the following four values:
'
'      Major Version
'      Minor Version 
'      Build Number
'      Revision
'
' You can specify all the values or you can default the Build and Revision Numbers 
' by using the '*' as shown below:
' <Assembly: AssemblyVersion("1.0.*")> 

<Assembly: System.Reflection.AssemblyVersion("1.0.0.0")> 
<Assembly: System.Reflection.AssemblyFileVersion("1.0.0.0")> 
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("STEPNCExplorer.Tests")>
