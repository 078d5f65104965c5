''' <summary>
''' The Buscar dialog over the company's ledger accounts (PLANCUENTAS). CargarConoSinAsentables
''' lists them with an extra condition (" and asentable = 1" keeps the accounts that take entries);
''' ResultadoBusqueda gives the chosen account's key (CodBuscarCuenta) and number (NumBuscarCuenta).
''' </summary>
Public Class BuscarCuenta
    Inherits Buscar

    Public Sub CargarConoSinAsentables(ByVal condicion As String)
        Me.Name = "BuscarCuenta"
        FiltrarTodas = False
        Cargar_Datos(LeerTabla(Sentencia("PLANCUENTAS", "DESPLANCUENTA", "CODPLANCUENTA", "NUMPLANCUENTA", "1 = 1 " & condicion & " AND CODEMPRESA =", "", "", New String() {}, New String() {}, False)))
    End Sub

    Public Shadows ReadOnly Property ResultadoBusqueda() As Parametros
        Get
            Dim resultado As New Parametros
            If FilaSeleccionada IsNot Nothing Then
                resultado.CodBuscarCuenta = FilaSeleccionada(0).ToString.Trim
                resultado.NumBuscarCuenta = FilaSeleccionada(1).ToString.Trim
            End If
            Return resultado
        End Get
    End Property

End Class
