' Assembly attributes of this library (the SDK writes none: GenerateAssemblyInfo is off). Program 001 DORVOVIK.NET
' opens the DORVOVIK forms of this library that are declared Friend (xPWC100011, xPWC270010, xPWC280010, xPWC290010).
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("DORVOVIK.NET")>
