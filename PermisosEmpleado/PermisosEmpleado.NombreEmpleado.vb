' Members of PermisosEmpleado that the "Talleres" family's small screens call (Clientes/src:
' frmEnviarEmail, frmAvisosTalleres sign their mails with it), written from their callers.
Partial Public Class PermisosEmpleado

    ' The employee's name, as the host sets it ("" until then).
    Public nombre As String = ""

End Class
