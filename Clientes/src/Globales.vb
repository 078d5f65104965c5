''' <summary>
''' Program-wide names some screens read unqualified that the Principal module does not hold: the
''' ledger-account mask of the TxtConta boxes, the decimals of amounts in the debt notice, and the
''' cashier's shift, collector, cash box and its opening that AccesoCajero sets when a cashier logs in.
''' </summary>
Public Module Globales
    ' Pattern of a ledger account number (# a digit, & a separator), as TxtConta's own default.
    Public FORMATOCUENTA As String = "#&##&##&##&###"
    Public g_Decimales As Integer = 2
    ' The cashier's session (AccesoCajero).
    Public CodTurno As Long
    Public NumTurno As String = ""
    Public DesTurno As String = ""
    Public CodCobrador As Long
    Public NumCobrador As String = ""
    Public DesCobrador As String = ""
    Public NumCaja As Long
    Public NumeroCaja As String = ""
    Public numapertura As Long
    ' Table of the persons already entered whose RUC the taxpayer look-up (RUC_SET) checks first.
    Public Const TABLACONSUTARUC As String = "CLIENTES"
End Module
