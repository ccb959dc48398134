' Every class of the part is Friend: its example and tests reach them as the export engine does.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("GGExport.Tests")>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("GGExport.Example")>
