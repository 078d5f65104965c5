' The family's other projects (frmClientes, frmClientesTalleres) set the licence controls' Friend
' fields, as the host's screens do; its tests do the same.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("FichaClientes")>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("MenuTalleres")>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Talleres.Tests")>
