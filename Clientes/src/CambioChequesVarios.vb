' Declares the state of a Windows Forms form. It holds references to helper objects, in-memory
' DataTable and DataSet containers, two SqlDataReader slots, several scalar working values, and a
' long list of controls declared WithEvents. Every member shown is a field without an initializer,
' so each starts at its type's default (Nothing, 0 or False) until some method assigns it. Any
' method that uses a field must therefore run after the code that fills it. The SqlClient import
' lets the reader fields name SqlDataReader without a namespace.
Imports System.Data.SqlClient
Partial Public Class CambioChequesVarios
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' A class-level Dim declares a Private field, so these helper references are reachable only
    ''' inside the form; each is Nothing until assigned, and a member call before that throws
    ''' NullReferenceException.
    ''' </summary>
    Dim sentFuncion As Funcion.Funcion
    Dim sentfuncion2 As Funcion.Cadenas
    Dim sentCambioChequesVariosRecibidos As SentCambioEstadoChequeRecibido2018.CambioEstadoChequeRecibido2018
    Dim sentIva As SentIva.Iva
    Dim SentSaldoCliente As SentSaldoCliente.SaldoCliente
    Dim sentdetpc As SentDetallePc.DetPc
    Dim SentVentas As SentVentas.Ventas
    ''' <summary>
    ''' Both names share the As Object clause, so both are typed Object; member access on them is
    ''' resolved at run time (late binding), which compiles only with Option Strict Off and reports
    ''' a misspelled member only when that line executes.
    ''' </summary>
    Dim myDataSet, myDataSet2 As Object
    ''' <summary>
    ''' Each DataTable field starts as Nothing, so reading its Rows or Columns before a table is
    ''' created and assigned throws NullReferenceException.
    ''' </summary>
    Dim detCambioCheques As DataTable
    Dim detCambioChequesCA As DataTable
    Dim detCobranza, detPrecio As DataTable
    Dim CargarFormaPago As Integer
    Dim porcentaje_Iva As Decimal
    ''' <summary>
    ''' In VB.NET one As clause covers every name before it in the list, so Color1 and Color2 are
    ''' both String, and the Integer pairs that follow both start at 0.
    ''' </summary>
    Dim Color1, Color2 As String
    Dim Linea, Linea_2 As Integer
    Dim EstadoDetalle, EstadoDetalle2 As Integer
    Dim CargarDatos As Boolean
    Dim dsRecorrer As DataSet
    Dim dsMoverCambioCheques As DataSet
    ''' <summary>
    ''' A SqlDataReader kept in a field holds its connection busy until Close is called; without
    ''' Multiple Active Result Sets, another command on the same connection fails while this reader
    ''' stays open, so dr and dr2 must be closed before that connection is reused.
    ''' </summary>
    Dim dr As SqlDataReader
    Dim dr2 As SqlDataReader
    ''' <summary>
    ''' WithEvents lets methods subscribe through Handles clauses; assigning another grid to the
    ''' field moves those handlers from the old instance to the new one, and assigning Nothing
    ''' leaves none wired.
    ''' </summary>
    Friend WithEvents myDataGrid As DataGrid
    ''' <summary>
    ''' VB identifiers are case-insensitive, so mydatagrid2 differs from myDataGrid only by its
    ''' trailing 2; a new field whose name differs from an existing one only in case would not
    ''' compile.
    ''' </summary>
    Friend WithEvents mydatagrid2 As DataGrid
    Dim TablesAlreadyAdded As Boolean
    Dim codmoneda, tipocliente As Long
    Dim tipoPrecio As Integer
    ''' <summary>
    ''' Decimal keeps these values in base ten, so 0.1D + 0.2D equals 0.3D exactly, which Double
    ''' would not; mixing them with Double operands converts the result and can bring rounding back.
    ''' </summary>
    Dim precioventalista, ultimocostociva, preciofinal As Decimal
    Dim VencimientoFactura As Integer
    Dim PorcientoDescuento, LimiteCredito As Decimal
    Dim totalsaldo As Decimal
    Dim ControlLimite As Integer
    Dim ModificaPrecio As Integer
    Dim StockNegativo As Integer
    Dim cuentacuota As Long
    Dim fechaPV As String
    Dim decimales, canDecimales As Integer
    Dim numero As String
    Dim NumeroAnterior, diasVencimiento, Estado As Integer
    Dim existePXsucursal As Boolean
    Dim cantidadcuotas, frecuencia As Decimal
    Dim madre, madretabla As String
    Dim detCambioCheques2 As DataTable
    ''' <summary>
    ''' Each name here carries its own As clause, so ultimafila is Integer and ivaprueba is Decimal,
    ''' unlike the shared-clause lists above.
    ''' </summary>
    Dim ultimafila As Integer, ivaprueba As Decimal
    Dim m, con, ban As Integer
    ''' <summary>
    ''' Unlike the TxtMoneda fields declared WithEvents further down, txtPrecio and estadotxt are
    ''' plain fields, so Handles clauses cannot target them and any event wiring for them needs
    ''' AddHandler.
    ''' </summary>
    Dim txtPrecio As TxtMoneda.TxtMoneda
    Dim estadotxt As System.Windows.Forms.TextBox
    Dim porcen As Decimal
    Dim cotizacionMP As Decimal
    Dim TablaIva As DataTable
    Dim dsIva2 As DataSet
    Dim TablaDescuento As DataTable
    Dim dsDescuento As DataSet
    ''' <summary>
    ''' String fields start as Nothing, so calling an instance member such as Trim or Length on one
    ''' before assignment throws NullReferenceException, while the VB = operator and Len do not
    ''' throw on Nothing.
    ''' </summary>
    Dim sino, sinocheque, implx As String
    Dim ultimocosto As Decimal
    Dim sinodesc As String
    Dim ruc, cedula, direccion1, chequerechazado, chequenodepositado As String
    Dim tipoventaneta As Integer
    Dim sistema As Integer
    Dim cotizacion1, cotizacion2 As String
    ''' <summary>
    ''' Private and a class-level Dim give the same accessibility, so dtDetalle and
    ''' dtVentasAfectadas are no more restricted than the Dim fields above.
    ''' </summary>
    Private dtDetalle As DataTable
    Dim w As Integer
    Dim comisionable As String
    Dim banCaja As Integer
    Dim nroCaja As String
    Dim codCobranzaX As Integer
    Dim bancodCobranzaX As Integer
    Private dtVentasAfectadas As DataTable
    ''' <summary>
    ''' Names are case-insensitive, so codmoneda above and _codMoneda differ only by the underscore;
    ''' they are separate fields of different types (Long and String), and setting one leaves the
    ''' other unchanged. The same holds for cotizacion1 and cotizacion2 versus _cotizacion1 and
    ''' _cotizacion2.
    ''' </summary>
    Private _codMoneda As String
    Private _codCliente As String
    Private _numCliente As String
    Private desCliente As String
    Private _cotizacion1 As String
    Private _cotizacion2 As String
    ''' <summary>
    ''' Friend makes these controls reachable from any code in the same assembly, which can also
    ''' replace them; because they are WithEvents, a replacement picks up the Handles-bound handlers
    ''' automatically.
    ''' </summary>
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox42 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox41 As System.Windows.Forms.TextBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtFocus As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents dgDetalle As System.Windows.Forms.DataGrid
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' Controls typed from referenced assemblies, such as TxtMoneda.TxtMoneda and Fecha.Fecha,
    ''' expose only the members those types define, and they follow the same WithEvents rules as the
    ''' standard controls.
    ''' </summary>
    Friend WithEvents TxtMoneda1 As TxtMoneda.TxtMoneda
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rbCotizacion1Venta As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents rbCotizacion2Venta As System.Windows.Forms.RadioButton
    Friend WithEvents TxtMoneda2 As TxtMoneda.TxtMoneda
    Friend WithEvents TxtMoneda6 As TxtMoneda.TxtMoneda
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents rbCotizacion1Compra As System.Windows.Forms.RadioButton
    Friend WithEvents rbCotizacion2Compra As System.Windows.Forms.RadioButton
    Friend WithEvents TxtMoneda22 As TxtMoneda.TxtMoneda
    Friend WithEvents TxtMoneda23 As TxtMoneda.TxtMoneda
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TxtMoneda24 As TxtMoneda.TxtMoneda
    Friend WithEvents TextBox15 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox16 As System.Windows.Forms.TextBox
    Friend WithEvents TxtMonedaTemp As TxtMoneda.TxtMoneda
    Friend WithEvents TxtMonedaTemp2 As TxtMoneda.TxtMoneda
    Friend WithEvents TxtMonedaTemp3 As TxtMoneda.TxtMoneda
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents WinPopup1 As WinPopup.WinPopup
    Friend WithEvents Linea5 As System.Windows.Forms.Label
    Friend WithEvents Linea1 As System.Windows.Forms.Label
    Friend WithEvents Linea2 As System.Windows.Forms.Label
    Friend WithEvents Linea3 As System.Windows.Forms.Label
    Friend WithEvents Linea4 As System.Windows.Forms.Label
    Friend WithEvents Linea6 As System.Windows.Forms.Label
    Friend WithEvents BottomRightColor As LaMarvin.Windows.Forms.ColorPicker
    Friend WithEvents TopLeftColor As LaMarvin.Windows.Forms.ColorPicker
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdGrabar As System.Windows.Forms.Button
    Friend WithEvents cmdModificar As System.Windows.Forms.Button
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents Fecha2 As Fecha.Fecha
    Friend WithEvents Fecha1 As Fecha.Fecha
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Nuevo2 As System.Windows.Forms.PictureBox
    Friend WithEvents Volcar1 As System.Windows.Forms.PictureBox
    Friend WithEvents Copiar1 As System.Windows.Forms.PictureBox
    Friend WithEvents Zoom1 As System.Windows.Forms.PictureBox
    Friend WithEvents Borrar1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtMoneda12 As TxtMoneda.TxtMoneda
    Friend WithEvents TxtMoneda3 As TxtMoneda.TxtMoneda
    Friend WithEvents TxtMoneda4 As TxtMoneda.TxtMoneda
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents TxtMoneda5 As TxtMoneda.TxtMoneda
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtMoneda7 As TxtMoneda.TxtMoneda
    Friend WithEvents TxtMoneda8 As TxtMoneda.TxtMoneda
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TxtMoneda9 As TxtMoneda.TxtMoneda
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Fecha3 As Fecha.Fecha
    Friend WithEvents Fecha4 As Fecha.Fecha
    Friend WithEvents ColorPicker1 As LaMarvin.Windows.Forms.ColorPicker
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TxtMoneda10 As TxtMoneda.TxtMoneda
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox14 As System.Windows.Forms.TextBox
    Friend WithEvents TxtMoneda11 As TxtMoneda.TxtMoneda
    Friend WithEvents TxtMoneda13 As TxtMoneda.TxtMoneda
    Friend WithEvents TxtMoneda14 As TxtMoneda.TxtMoneda
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TxtMoneda15 As TxtMoneda.TxtMoneda
    Friend WithEvents TxtMoneda16 As TxtMoneda.TxtMoneda
    Friend WithEvents TextBox17 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox18 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox24 As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox26 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox27 As System.Windows.Forms.TextBox
    Friend WithEvents TxtMoneda17 As TxtMoneda.TxtMoneda
    Friend WithEvents TxtMoneda18 As TxtMoneda.TxtMoneda
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents TxtMoneda19 As TxtMoneda.TxtMoneda
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents TxtMoneda20 As TxtMoneda.TxtMoneda
    Friend WithEvents cmdNuevo As System.Windows.Forms.Button
    ''' <summary>
    ''' dgDetalle2 and txtFocus2 are separate fields from dgDetalle and txtFocus, so code written
    ''' for the first grid affects the second only if it names the second explicitly.
    ''' </summary>
    Friend WithEvents dgDetalle2 As System.Windows.Forms.DataGrid
    Friend WithEvents txtFocus2 As System.Windows.Forms.TextBox
    Friend WithEvents Volcar3 As System.Windows.Forms.PictureBox
    Friend WithEvents Nuevo3 As System.Windows.Forms.PictureBox
    Friend WithEvents Borrar3 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox30 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox31 As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Volcar4 As System.Windows.Forms.PictureBox
    Friend WithEvents Nuevo4 As System.Windows.Forms.PictureBox
    Friend WithEvents Borrar4 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents Fecha5 As Fecha.Fecha
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents TxtMoneda21 As TxtMoneda.TxtMoneda
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents TxtMoneda25 As TxtMoneda.TxtMoneda
    Friend WithEvents TextBox35 As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents TxtMoneda26 As TxtMoneda.TxtMoneda
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents TxtMoneda27 As TxtMoneda.TxtMoneda
    Friend WithEvents cmdBuscar2 As System.Windows.Forms.Button
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox28 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox29 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox36 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox38 As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents TextBox39 As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    ''' <summary>
    ''' A declared control field stays Nothing and off screen until an instance is created, assigned
    ''' and added to a Controls collection; declaring a new field here is not enough by itself to
    ''' show it.
    ''' </summary>
    Friend WithEvents TextBox40 As System.Windows.Forms.TextBox

End Class
