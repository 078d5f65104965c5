Option Strict Off
Option Explicit On

' Report classes of the jobs only the older main windows (MdiClientes, MDI) offer, whose layouts (.rpt) are
' not in the repository: each names its layout like the generated classes beside it, and the data its
' screen hands to SetDataSource is what the Crystal Reports stand-in shows.

''' <summary>
''' Listado de Cargos del Contacto.
''' </summary>
Public Class infRangoCargoContacto
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infRangoCargoContacto.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infRangoCargoContacto.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Listado de Estados Civiles.
''' </summary>
Public Class infRangoEstadoCivil
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infRangoEstadoCivil.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infRangoEstadoCivil.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Listado de Tipos de Comprobantes.
''' </summary>
Public Class infRangoTipoComprobante
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infRangoTipoComprobante.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infRangoTipoComprobante.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Listado de Tipos de Forma de Cobro.
''' </summary>
Public Class infRangoTipoFormaCobro
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infRangoTipoFormaCobro.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infRangoTipoFormaCobro.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Listado de Tipos de Clientes.
''' </summary>
Public Class infRangoTipoCliente
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infRangoTipoCliente.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infRangoTipoCliente.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Listado de Cobradores.
''' </summary>
Public Class infRangoCobrador
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infRangoCobrador.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infRangoCobrador.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Listado de Vendedores.
''' </summary>
Public Class infRangoVendedor
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infRangoVendedor.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infRangoVendedor.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Listado de Países.
''' </summary>
Public Class infPais
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infPais.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infPais.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Listado de Zonas.
''' </summary>
Public Class infZona
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infZona.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infZona.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Listado de Departamentos.
''' </summary>
Public Class infDepartamento
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infDepartamento.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infDepartamento.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Listado de Ciudades.
''' </summary>
Public Class infCiudad
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infCiudad.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infCiudad.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Clientes por Vendedor (Créditos).
''' </summary>
Public Class infClientesCredito
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infClientesCredito.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infClientesCredito.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Clientes sin Movimientos.
''' </summary>
Public Class infClientesSinMovimiento
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infClientesSinMovimiento.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infClientesSinMovimiento.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Débitos por Cliente.
''' </summary>
Public Class infEstadisticoComprasClientes
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infEstadisticoComprasClientes.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infEstadisticoComprasClientes.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Resumen Saldo - Cliente.
''' </summary>
Public Class infExtractoResumenClientes
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infExtractoResumenClientes.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infExtractoResumenClientes.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Resumen Saldo - Cliente - Nuevo.
''' </summary>
Public Class infExtractoResumenClientesNuevo
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infExtractoResumenClientesNuevo.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infExtractoResumenClientesNuevo.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Resumen Saldo Cliente - Vendedor.
''' </summary>
Public Class infExtractoResumenVendedor
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infExtractoResumenVendedor.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infExtractoResumenVendedor.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Cheques Cobrados / No Cobrados.
''' </summary>
Public Class infChequesCobrados
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infChequesCobrados.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infChequesCobrados.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Detalle de Cheques Cambiados.
''' </summary>
Public Class infDetalleChequesCambiados
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infDetalleChequesCambiados.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infDetalleChequesCambiados.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class

''' <summary>
''' Resumen de Cheques Cambiados.
''' </summary>
Public Class infResumenChequesCambiados
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "infResumenChequesCambiados.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            Return "Reportes.infResumenChequesCambiados.rpt"
        End Get
        Set(ByVal value As String)
        End Set
    End Property
End Class
