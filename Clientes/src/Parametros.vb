''' <summary>
''' What a search or entry dialog hands back: the chosen key (CodBuscar), the chosen ledger account
''' (CodBuscarCuenta, NumBuscarCuenta) or the VAT totals and their detail table of frmmagicIVA.
''' </summary>
Public Class Parametros
    Public CodBuscar As String = ""
    Public CodBuscarCuenta As String = ""
    Public NumBuscarCuenta As String = ""
    Public TotalImporte As Decimal
    Public TotalGrabada As Decimal
    Public TotalImpuesto As Decimal
    Public MagicIVATable As DataTable
End Class
