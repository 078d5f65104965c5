' MdiClientes hands these screens' search button to the permission call as cmdBuscarCodigo, the
' name its screens gave it; MDIClientes2 and MDI name the same button cmdBuscar.

Partial Class Cliente
    Friend ReadOnly Property cmdBuscarCodigo() As System.Windows.Forms.Button
        Get
            Return cmdBuscar
        End Get
    End Property
End Class

Partial Class Sucursal
    Friend ReadOnly Property cmdBuscarCodigo() As System.Windows.Forms.Button
        Get
            Return cmdBuscar
        End Get
    End Property
End Class

Partial Class TipoComprobante
    Friend ReadOnly Property cmdBuscarCodigo() As System.Windows.Forms.Button
        Get
            Return cmdBuscar
        End Get
    End Property
End Class
