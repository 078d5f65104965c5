''' <summary>
''' The maker's delivery-sheet detail data part (SentDetallePc, table DETPC). CambioChequesVarios
''' declares a field of this type and calls none of its members.
''' </summary>
Public Class DetPc
End Class
