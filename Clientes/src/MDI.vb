' Declares part of the MDI form class: a constructor that builds the designer-made controls, a
' Dispose override that releases the designer's component container, the WithEvents menu fields,
' and three helper objects created with each form instance. Option Strict Off lets code in this
' file use late binding and implicit narrowing conversions without compile errors. The many
' imported namespaces make their types usable here without qualification. Because the menu fields
' are WithEvents, any handler in this class with a Handles clause for them is wired up whenever a
' field is assigned.
Option Strict Off
Option Explicit On
Imports LaMarvin.Windows.Forms.ColorPicker
Imports Windows.WinPopup
Imports SentBancos.Bancos
Imports SentInformes.Informes
Imports SentCambioEstadoChequeRecibido.CambioEstadoChequeRecibido
Imports SentCargoContacto.CargoContacto
Imports SentCiudad.Ciudad
Imports SentClientes.Clientes
Imports SentClientesCtaBancaria.ClientesCtaBancaria
Imports SentCobrador.Cobrador
Imports SentCodeudores.Codeudores
Imports SentConfiguracion.Configuracion
Imports SentDocumentosEntregados.DocumentosEntregados
Imports sentCotizaciones.Cotizaciones
Imports SentDebitosCliente.DebitosCliente
Imports SentSaldoCliente.SaldoCliente
Imports SentVentas.Ventas
Imports SentIva.Iva
Imports CrystalDecisions.Windows.Forms
Imports SentDepartamento.Departamento
Imports SentDocumentosDevueltos.DocumentosDevueltos
Imports SentRangoComprobanteDetalle.RangoComprobanteDetalle
Imports SentEjecutivoCta.EjecutivoCta
Imports SentEmpresa.Empresa
Imports SentEstadoCheque.EstadoCheque
Imports SentEstadoCivil.EstadoCivil
Imports SentChoferes.Choferes
Imports SentRutas.Rutas
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports sentIngresoCheques.IngresoCheques
Imports SentMoneda.Moneda
Imports sentCotizacion.cotizacion
Imports sentMonedas.Monedas
Imports SentContactoC.Contacto
Imports SentPagare.Pagare
Imports SentPais.Pais
Imports SentParametros.Parametro
Imports sentUsuarios.Usuario
Imports SentPuntoCobranza.puntoCobranza
Imports SentSucursal.Sucursal
Imports SentRangoComprobante.RangoComprobante
Partial Public Class MDI
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Runs the Form base constructor first, so the underlying form state exists before
        ' InitializeComponent creates and attaches controls. Field initializers such as the three
        ' helper objects below also run right after this call and before InitializeComponent.
        MyBase.New()

        'Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        'Agregue cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    'Form invalida el método Dispose para limpiar la lista de componentes.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True, meaning Dispose was called
        ' in code. On the finalizer path those objects may already be collected and must not be
        ' touched.
        If disposing Then
            ' The check keeps Dispose from throwing a NullReferenceException when the component
            ' container was never created.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base Dispose is called on both the disposing and finalizing paths, and only after
        ' the container is released. This lets the Form free its window handle and child controls
        ' last.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Each WithEvents field below raises events to any method that names it in a Handles clause.
    ''' Assigning a new MenuItem to the field moves those handlers to the new item, and assigning
    ''' Nothing detaches them.
    ''' </summary>
    Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' A MainMenu is the menu-bar type that a Windows Forms Form shows through its Menu property.
    ''' The MenuItem fields around it are the entries that can be attached to such a menu.
    ''' </summary>
    Friend WithEvents menuMDICliente As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents Menuconfiguarcion As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem113 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem69 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem81 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem85 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem57 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem75 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuSalir As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem87 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem17 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem18 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem25 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem91 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem22 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem34 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem23 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem93 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem21 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem92 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem41 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem40 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem86 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem42 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem24 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem45 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem83 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem55 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem67 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem47 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem58 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem32 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem33 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem68 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem26 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem65 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem66 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem95 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem97 As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' These three helper objects are instance fields, so each MDI form gets its own copies. They
    ''' are created during construction, before InitializeComponent runs, so they exist before any
    ''' menu event can fire.
    ''' </summary>
    Dim sentInformes As New SentInformes.Informes
    Dim sentSistema As New Funcion.Sistema
    Dim sentFuncion As New Funcion.Funcion


End Class
