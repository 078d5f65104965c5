' What frmClientes (frmClientes.CaducidadLicencias.vb, Button9) hands the licence registration panel and the panel
' had no place for: the customer's town and country.
Partial Public Class RegistroGarraVio

    Friend Poblacion_Cliente As String = ""
    Friend Pais_Cliente As String = ""

End Class
