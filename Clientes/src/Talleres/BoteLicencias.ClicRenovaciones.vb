' BoteLicencias' click on its grid of renewals (gridRegistros.CellClick), which no code handled: the
' Seleccionar cell marks the row for Button4's send ("SI") or unmarks it; the Procesado cell
' processes the renewal (a Clientes_Procesados row, then the copy to the host's server; the row is
' removed again when the copy fails); any other cell selects the customer for the host's screen.
Partial Public Class BoteLicencias

    Private Async Sub gridRegistros_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles gridRegistros.CellClick
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
        Dim fila As DataGridViewRow = gridRegistros.Rows(e.RowIndex)
        Dim codCliente As Long = CLng(fila.Cells("CodCliente").Value)
        Select Case gridRegistros.Columns(e.ColumnIndex).Name
            Case "Seleccionar"
                fila.Cells("Seleccionar").Value = If(CStr(fila.Cells("Seleccionar").Value) = "SI", "Seleccionar", "SI")
            Case "Procesado"
                If IsDBNull(fila.Cells("F_UltCompra").Value) Then Exit Sub
                Dim fechaCompra As Date = CDate(fila.Cells("F_UltCompra").Value)
                Dim codigo As Long = GuardarBoteClienteProcesado(codCliente, fechaCompra)
                If Await EnviarCuentaCorreos(fila, codCliente, fechaCompra, True) Then
                    fila.Cells("Procesado").Value = "SI"
                    fila.Cells("CodigoProcesado").Value = codigo
                Else
                    EliminarBoteClienteProcesado(codigo)
                End If
            Case Else
                CodClienteSeleccionado = codCliente
                RaiseEvent ClickCliente()
        End Select
    End Sub

End Class
