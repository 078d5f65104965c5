' Menu click handlers of the main MDI window for the customer, document-control and bank options.
' Each handler creates its target form, stores the option's name in the shared ModuloCodigo, and
' asks sentFuncion.Entrar_OpciondeMenu whether UsuCodigo may enter that option for EmpCodigo and
' NumSistemas; if not, it shows "Acceso Denegado" and returns. Most handlers then open the form
' through AbreForm and only afterwards pass its buttons to one of three Otorgarpermisos variants.
' The credit and debit handlers run that button check first and then show their form modally. The
' same four table-name literals go unchanged into every permission call.
Imports BD.Datos
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports SentDocumentosEntregados.DocumentosEntregas
Imports sentCotizaciones.cotizaciones
Imports SentCodeudores.Codeudores
Imports SentRangoComprobanteDetalle.RangoComprobantesDetalle
Imports Clientes.DebitosClientes
Imports Clientes.CobroCliente
Imports Clientes.Cliente
Imports SentCargoContacto.CargoContacto
Imports SentEstadoCivil.estadoCivil
Imports SentEmpresa.empresa
Imports Reportes.ReportesMDI
Imports SentCiudad.Ciudad
Imports SentPais.Pais
Imports SentDepartamento.Departamento
Imports SentMoneda.Moneda
Imports SentCotizacion.Cotizacion
Imports SentEjecutivoCta.EjecutivoCtadeCompras
Imports SentDocumentosDevueltos.DocumentosDevueltos
Imports SentIva.iva
Imports SentBancos.Bancos
Imports SentEstadoCheque.EstadoCheques
Imports SentIngresoCheques.IngresoCheque
Imports SentRangoComprobante.RComprobante
Imports SentChoferes.Chofer
Imports SentCobrador.Cobrador
Imports SentPuntoCobranza.PuntoCobranza
Imports SentRutas.Ruta
Imports SentParametros.Parametros
Imports SentContactoC.NombreContacto2
Imports SentMonedas.MonedaCotizacion
Imports WinPopup.Popup_Notice
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Net.Mail
Imports System.Math
Imports SentPagare.Pagare
Imports sentUsuarios.Usuario
Imports CrystalDecisions.Shared
Imports SentCobranzas.Cobranza
Imports SentSaldoCliente.SaldoCliente
Imports SentVentas.Ventas
Imports SentCambioEstadoChequeRecibido.CambioEstadoChequeRecibido
Imports SentSucursal.Sucursal
Imports SentClientesCtaBancaria.ClientesctaBancaria
Imports LaMarvin.Windows.Forms

Partial Public Class MDI
    Inherits System.Windows.Forms.Form



    '======================================Clientes=============================================
    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        ' The form is constructed before the access check, so a denied click still creates one
        ' instance; it is simply never opened.
        Dim frmCliente As New Cliente
        ' ModuloCodigo is shared by every handler and read by both permission calls, so it must be
        ' set before them; otherwise it would still hold the name of the previously clicked
        ' option.
        ModuloCodigo = "Clientes"


        ' Entrar_OpciondeMenu decides entry to the option as a whole; only a True result lets
        ' control reach the form.
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = False Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If

        ' The form is opened here, before its buttons are passed to the permission call below, so
        ' it is already on screen when that call runs.
        Me.AbreForm(frmCliente)
        ' The _sin_reporte variant receives eight buttons in a fixed order: first, previous, next
        ' and last navigation (passed as anterior, primero, siguiente, ultimo), then delete,
        ' search, new and modify, followed by the company code. A False result shows a message and
        ' exits, and the form opened above is left as it is.
        If sentFuncion.Otorgarpermisos_sin_reporte( _
        ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
        frmCliente.cmdAnterior, frmCliente.cmdPrimero, _
        frmCliente.cmdSiguiente, frmCliente.cmdUltimo, _
        frmCliente.cmdEliminar, frmCliente.cmdBuscar, _
        frmCliente.cmdNuevo, frmCliente.cmdModificar, EmpCodigo) = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If

    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        ' CobroCliente is not opened through AbreForm; it is shown modally further down, and only
        ' after both checks pass.
        Dim cobro As New CobroCliente
        ModuloCodigo = "Créditos"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = False Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        ' _sin_AlgunBoton receives seven buttons, the same order as _sin_reporte but with no
        ' modify button. Because this check runs before ShowDialog, a False result means the form
        ' is never displayed.
        If sentFuncion.Otorgarpermisos_sin_AlgunBoton( _
        ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
        cobro.cmdAnterior, cobro.cmdPrimero, _
        cobro.cmdSiguiente, cobro.cmdUltimo, _
        cobro.cmdEliminar, cobro.cmdBuscar, _
        cobro.cmdNuevo, EmpCodigo) = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If
        ' ShowDialog blocks this handler until the user closes the form. Dispose then releases it,
        ' because a form closed after ShowDialog is hidden rather than disposed automatically.
        cobro.ShowDialog()
        cobro.Dispose()

    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        ' Same flow as the credit option: both checks come first, then a modal display, then
        ' disposal.
        Dim DebitoCliente As New DebitosClientes
        ModuloCodigo = "Débitos"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = False Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If

        ' This form supplies cmdBuscarCodigo rather than cmdBuscar in the search position. The
        ' argument order is otherwise identical to the customer handler.
        If sentFuncion.Otorgarpermisos_sin_reporte( _
        ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
        DebitoCliente.cmdAnterior, DebitoCliente.cmdPrimero, _
        DebitoCliente.cmdSiguiente, DebitoCliente.cmdUltimo, _
        DebitoCliente.cmdEliminar, DebitoCliente.cmdBuscarCodigo, _
        DebitoCliente.cmdNuevo, DebitoCliente.cmdModificar, EmpCodigo) = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If
        ' The dialog is disposed as soon as it returns, so the instance cannot be reused after
        ' this handler ends.
        DebitoCliente.ShowDialog()
        DebitoCliente.Dispose()

    End Sub

    Private Sub MenuItem27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem27.Click
        ' Codeudores follows the open-then-check order used by the customer form, not the modal
        ' pattern.
        Dim codeu As New Codeudores
        ModuloCodigo = "Codeudor"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = False Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        Me.AbreForm(codeu)

        ' Search is again supplied as cmdBuscarCodigo; the remaining seven buttons match the
        ' standard _sin_reporte order.
        If sentFuncion.Otorgarpermisos_sin_reporte( _
        ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
        codeu.cmdAnterior, codeu.cmdPrimero, _
        codeu.cmdSiguiente, codeu.cmdUltimo, _
        codeu.cmdEliminar, codeu.cmdBuscarCodigo, _
        codeu.cmdNuevo, codeu.cmdModificar, EmpCodigo) = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If

    End Sub
    '=========================================Clientes======================================================

    '========================Control de Documentos======================================================

    Private Sub MenuItem29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem29.Click
        ' Report range forms like this one use Otorgarpermisos_reportes, which receives only the
        ' form's cmdMostrar button besides the identifying codes.
        Dim facturas As New RangoFacturasaCobrarporFecha()
        ModuloCodigo = "Control de Documentos"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = False Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        Me.AbreForm(facturas)

        ' A False result leaves the report form open and only shows a message; cmdMostrar is the
        ' only control of the form that this call receives.
        If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", facturas.cmdMostrar, EmpCodigo) = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If
    End Sub

    Private Sub MenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem31.Click
        ' This is the pagaré-by-date report form; it follows the same report pattern as the
        ' invoice range above.
        Dim pagares As New RangoPagareporFecha
        ' This literal is the only identifier of the option given to both access calls, so editing
        ' it changes which option they are asked about.
        ModuloCodigo = "Pagaré por Fecha"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = False Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        Me.AbreForm(pagares)

        ' As with every report form here, only cmdMostrar is handed to the permission call.
        If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", pagares.cmdMostrar, EmpCodigo) = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If
    End Sub

    Private Sub MenuItem33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem33.Click
        ' Forms that maintain records, such as this cheque-state change form, use the eight-button
        ' _sin_reporte variant instead of the report variant.
        Dim Cambio As New CambioEstadoChequeRecibido
        ModuloCodigo = "Cambio de Estado de Cheque"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = False Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        Me.AbreForm(Cambio)

        ' Search is supplied as cmdBuscarCodigo for this form, in the sixth button position.
        If sentFuncion.Otorgarpermisos_sin_reporte( _
        ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
        Cambio.cmdAnterior, Cambio.cmdPrimero, _
        Cambio.cmdSiguiente, Cambio.cmdUltimo, _
        Cambio.cmdEliminar, Cambio.cmdBuscarCodigo, _
        Cambio.cmdNuevo, Cambio.cmdModificar, EmpCodigo) = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If


    End Sub

    Private Sub MenuItem34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem34.Click
        ' NombreContacto2 is opened through AbreForm before its buttons reach the permission call,
        ' like the other maintenance forms.
        Dim NomC As New NombreContacto2
        ModuloCodigo = "Contaco del Cliente"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = False Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        Me.AbreForm(NomC)

        ' Argument order matches the other _sin_reporte calls, with cmdBuscarCodigo as the search
        ' button.
        If sentFuncion.Otorgarpermisos_sin_reporte( _
        ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
        NomC.cmdAnterior, NomC.cmdPrimero, _
        NomC.cmdSiguiente, NomC.cmdUltimo, _
        NomC.cmdEliminar, NomC.cmdBuscarCodigo, _
        NomC.cmdNuevo, NomC.cmdModificar, EmpCodigo) = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If
    End Sub

    Private Sub MenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem36.Click
        ' The account-statement report form takes the report pattern: entry check, open, then a
        ' cmdMostrar-only permission call.
        Dim extracto As New RangoExtractoCuentasClientes
        ModuloCodigo = "Extracto de Cuentas por Tipo de Cliente"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = False Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        Me.AbreForm(extracto)

        ' When this call returns False, the user sees a message but the statement form stays open,
        ' because it was opened on the line before.
        If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", extracto.cmdMostrar, EmpCodigo) = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If
    End Sub


    Private Sub MenuItem38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem38.Click
        ' F is only the local name for the RangoCobroFecha report form; the flow is the same
        ' report pattern.
        Dim F As New RangoCobroFecha
        ModuloCodigo = "Rango de Cobros por Fecha"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = False Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        Me.AbreForm(F)

        ' Only F.cmdMostrar is passed, so this call deals with just that one control of the form.
        If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", F.cmdMostrar, EmpCodigo) = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If
    End Sub

    Private Sub MenuItem39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem39.Click
        ' This report form for collections by payment method uses the same entry-check, open and
        ' report-permission sequence.
        Dim cobros As New RangoCobrosRealizados
        ModuloCodigo = "Rango de Cobros por Forma de Cobro"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = False Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        Me.AbreForm(cobros)

        ' The button argument sits in the same position as in the other report calls, right before
        ' the company code.
        If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", cobros.cmdMostrar, EmpCodigo) = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If
    End Sub

    Private Sub MenuItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem42.Click
        ' TipoComprobante supplies cmdBuscar, not cmdBuscarCodigo, in the search position, as the
        ' customer form does.
        Dim tipoC As New TipoComprobante
        ModuloCodigo = "Tipo de Comprobante"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = False Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        Me.AbreForm(tipoC)
        ' A False result shows the message with the form already open; the handler ends at that
        ' point either way.
        If sentFuncion.Otorgarpermisos_sin_reporte( _
        ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
        tipoC.cmdAnterior, tipoC.cmdPrimero, _
        tipoC.cmdSiguiente, tipoC.cmdUltimo, _
        tipoC.cmdEliminar, tipoC.cmdBuscar, _
        tipoC.cmdNuevo, tipoC.cmdModificar, EmpCodigo) = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If
    End Sub

    Private Sub MenuItem41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem41.Click
        ' The cheque-state catalogue form is built before the entry check, like every other form
        ' in this file.
        Dim estadoC As New EstadoCheque
        ModuloCodigo = "Estado de Cheques"

        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = False Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        Me.AbreForm(estadoC)

        ' Search is supplied as cmdBuscarCodigo for this form.
        If sentFuncion.Otorgarpermisos_sin_reporte( _
        ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
        estadoC.cmdAnterior, estadoC.cmdPrimero, _
        estadoC.cmdSiguiente, estadoC.cmdUltimo, _
        estadoC.cmdEliminar, estadoC.cmdBuscarCodigo, _
        estadoC.cmdNuevo, estadoC.cmdModificar, EmpCodigo) = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If
    End Sub

    '=============================================BANCOS======================================================


    Private Sub MenuItem40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem40.Click
        ' Banco follows the maintenance pattern and supplies cmdBuscar in the search position.
        Dim frmBanco As New Banco
        ModuloCodigo = "Banco"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = False Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        Me.AbreForm(frmBanco)

        ' Eight buttons followed by EmpCodigo, in the same order as the customer handler.
        If sentFuncion.Otorgarpermisos_sin_reporte( _
        ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
        frmBanco.cmdAnterior, frmBanco.cmdPrimero, _
        frmBanco.cmdSiguiente, frmBanco.cmdUltimo, _
        frmBanco.cmdEliminar, frmBanco.cmdBuscar, _
        frmBanco.cmdNuevo, frmBanco.cmdModificar, EmpCodigo) = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If
    End Sub


    Private Sub MenuItem44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem44.Click
        ' The received-cheque range is a report form, so it uses the report permission variant.
        Dim rangoChe As New RangoChequeRecibido
        ModuloCodigo = "Rango de Cheque Recibido"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = False Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        Me.AbreForm(rangoChe)

        ' Only rangoChe.cmdMostrar is passed; a False result shows a message and leaves the form
        ' open.
        If sentFuncion.Otorgarpermisos_reportes(ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", rangoChe.cmdMostrar, EmpCodigo) = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If
    End Sub

    Private Sub MenuItem45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem45.Click
        ' The credit-card type catalogue uses the maintenance pattern: open first, then the
        ' eight-button check.
        Dim tarjeta As New tipotarjeta
        ModuloCodigo = "Tipo de Tarjeta de Crédito"
        If sentFuncion.Entrar_OpciondeMenu(UsuCodigo, ModuloCodigo, EmpCodigo, NumSistemas) = False Then
            MsgBox("Acceso Denegado", MsgBoxStyle.Critical, "Control de Acceso")
            Exit Sub
        End If
        Me.AbreForm(tarjeta)

        ' Search is supplied as cmdBuscarCodigo; the remaining arguments match the other
        ' _sin_reporte calls in this file.
        If sentFuncion.Otorgarpermisos_sin_reporte( _
        ModuloCodigo, NumSistemas, UsuCodigo, "MODULOS", "USUARIO", "SISTEMAS", "MODULOUSUARIO", _
        tarjeta.cmdAnterior, tarjeta.cmdPrimero, _
        tarjeta.cmdSiguiente, tarjeta.cmdUltimo, _
        tarjeta.cmdEliminar, tarjeta.cmdBuscarCodigo, _
        tarjeta.cmdNuevo, tarjeta.cmdModificar, EmpCodigo) = False Then
            MsgBox("Usuario no tiene Permiso", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If
    End Sub

End Class
