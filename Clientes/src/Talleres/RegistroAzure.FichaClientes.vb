' What frmClientes (frmClientes.BoteVisores.vb, Button12) hands the licence registration panel and the panel
' had no place for: the customer's country and telephone.
Partial Public Class RegistroAzure

    Friend paisCliente As String = ""
    Friend telefonoCliente As String = ""

End Class
