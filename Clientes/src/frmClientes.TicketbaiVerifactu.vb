' Decides whether a new sale may be opened from the customer form when TicketBAI or VeriFactu
' electronic invoicing is active, and positions the sale search panel. Each system has two checks.
' A company-level check reads the certificate and fiscal fields held in
' FacturacionElectronicaPV.FuncionesComunes. A customer-level check reads that customer's stored
' data by code. A failed check shows a modal warning form. The customer warning can still let the
' sale go ahead if it closes with resultadoAbrirFormularioAgenda.abrirFormulario.
Imports ConexionBD
Imports Utilidades
Imports System.Data.SqlClient

Imports EnvioEmail.enviarEmail
Imports VariablesGlobales.Variables_globales
Imports ImpresionVentas.Clases
Imports System.Drawing.Printing
Imports Microsoft.Reporting.WinForms
Imports PermisosEmpleado

Imports FacturacionElectronicaPV

Imports Clientes_Ventas
Imports Utilidades.Estilos
Imports PanelTactil.PanelTactil
Imports ConexionODBC
Imports Ventas.Cobros.frmCobrosVenta
Imports Redimensionar.ClaseRedimensionar
Imports System.Net.Mail

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    Private conBase As ConexionBD.ConexionBD
    ''' <summary>
    ''' Compared with DatosEmpresa before every check; when equal, no check runs and no sale is
    ''' opened.
    ''' </summary>
    Private Iniciales As String

    ''' <summary>
    ''' Returns True when the customer's TicketBAI data is complete, or when the warning dialog
    ''' closes with resultadoAbrirFormularioAgenda.abrirFormulario. Despite the name, True means the
    ''' sale may proceed.
    ''' </summary>
    Public Function ClienteIncompletoTicketbai(codigo As Long) As Boolean
        Dim conexion_net As New ConexionNet(conBase.conexion)
        Dim serie As String = ""
        Dim NumeroVenta As String = ""
        Dim fecha_hora As String = ""
        Dim importe As String = ""
        Dim numerofactura As String = ""
        Dim resultado As Boolean = False

        serie = FacturacionElectronicaPV.FuncionesComunes.ObtenerDatosTicketBaiClienteXCodigo(conexion_net, codigo, NumeroVenta, fecha_hora, importe, numerofactura)
        ' Series, date-time, amount and invoice number must all be non-empty; NumeroVenta is
        ' fetched but not part of the test.
        If serie.Length > 0 And fecha_hora.Length > 0 And importe.Length > 0 And numerofactura.Length > 0 Then
            resultado = True
        Else
            ' The warning covers the right half of the form at full height. For example, a
            ' 1024-wide form gives x = 512 and width 512; an odd width such as 1025 gives 512.5,
            ' which rounds to 512 on conversion.
            Dim localizacionFormularioAviso As New Point(Me.Width / 2, 0)
            Dim tamanioFormularioAviso As New Size(Me.Width / 2, Me.Height)
            Dim frAvisoClienteIncompleto As frmAvisoClienteIncompleto
            ' Reads the company name from the first row of the EMPRESA table in dtsImpresion, so
            ' that table needs at least one row.
            frAvisoClienteIncompleto = New frmAvisoClienteIncompleto(conBase.conexion, util.disco_num, util.proc, dtsImpresion.Tables("EMPRESA").Rows(0)("empresa"), localizacionFormularioAviso, tamanioFormularioAviso, codigo)
            Dim resultadoDialogo As DialogResult = frAvisoClienteIncompleto.ShowDialog()
            If resultadoDialogo = resultadoAbrirFormularioAgenda.abrirFormulario Then
                resultado = True
            End If
        End If
        Return resultado
    End Function

    Private Sub cmdNuevoPresupuesto_Click(sender As Object, e As EventArgs) Handles cmdNuevoPresupuesto.Click
        Dim resultado As Boolean = False
        ' The TicketBAI block runs first; its outcome can be overwritten by the VeriFactu block
        ' below.
        If conTicketbai Then
            If Me.Iniciales <> DatosEmpresa Then
                ' When the company setup is incomplete, the warning is shown and no sale opens.
                ' When it is complete, the customer check decides.
                If DatosIncompletosTicketbai() = False Then
                    If ClienteIncompletoTicketbai(codigo) Then
                        resultado = True
                    End If
                Else
                    resultado = False
                End If
            End If
        End If
        If conVerifactu Then
            If Me.Iniciales <> DatosEmpresa Then
                If DatosIncompletosVerifactu() = False Then
                    If ClienteIncompletoVerifactu(codigo) Then
                        resultado = True
                    End If
                Else
                    resultado = False
                End If
            End If
        End If

        ' Stays False when neither TicketBAI nor VeriFactu is on, or when the initials equal
        ' DatosEmpresa, so no sale opens in those cases. With both on, a pass in either block
        ' opens the sale, unless the VeriFactu company setup is incomplete.
        If resultado Then
            ' Cleared so the sale window opened next is not kept behind this form.
            Me.TopMost = False
            Dim aperturaVentas As New AbrirVentas
            aperturaVentas.AbreVenta(conBase, usuario, permisos, Iniciales, codigo)
            frAceptar()
        End If
    End Sub

    ''' <summary>
    ''' Returns True after showing a modal warning if any of the seven TicketBAI company fields is
    ''' empty. Returns False when they are all filled, when TicketBAI is off, or when the initials
    ''' equal DatosEmpresa.
    ''' </summary>
    Public Function DatosIncompletosTicketbai() As Boolean
        If Me.Iniciales <> DatosEmpresa Then
            If conTicketbai Then
                ' Or evaluates every operand, so all seven fields are read even after the first
                ' empty one is found.
                If FacturacionElectronicaPV.FuncionesComunes.claveCertificadoTicketbai.Length = 0 Or FacturacionElectronicaPV.FuncionesComunes.NombrecertificadoTicketbai.Length = 0 Or FacturacionElectronicaPV.FuncionesComunes.dniTicketbai.Length = 0 _
            Or FacturacionElectronicaPV.FuncionesComunes.tlfTicketbai.Length = 0 Or FacturacionElectronicaPV.FuncionesComunes.RazonTicketbai.Length = 0 Or FacturacionElectronicaPV.FuncionesComunes.CiudadTicketbai.Length = 0 Or FacturacionElectronicaPV.FuncionesComunes.ProvinciaTicketbai.Length = 0 Then
                    ' Unlike the customer warning, this one has a fixed 200×200 size at the form's
                    ' top-left corner.
                    Dim localizacionFormularioAviso As New Point(0, 0)
                    Dim tamanioFormularioAviso As New Size(200, 200)
                    Dim frAvisoTicketbai As frmAvisoTicketbai
                    frAvisoTicketbai = New frmAvisoTicketbai(conBase.conexion, util.disco_num, util.proc, dtsImpresion.Tables("EMPRESA").Rows(0)("empresa"), localizacionFormularioAviso, tamanioFormularioAviso)
                    frAvisoTicketbai.ShowDialog()
                    Return True
                End If
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' VeriFactu counterpart of ClienteIncompletoTicketbai, with a looser rule: importe and
    ''' numerofactura are fetched but not required.
    ''' </summary>
    Public Function ClienteIncompletoVerifactu(codigo As Long) As Boolean
        Dim conexion_net As New ConexionNet(conBase.conexion)
        Dim serie As String = ""
        Dim NumeroVenta As String = ""
        Dim fecha_hora As String = ""
        Dim importe As String = ""
        Dim numerofactura As String = ""
        Dim resultado As Boolean = False

        serie = FacturacionElectronicaPV.FuncionesComunes.ObtenerDatosVeriFactuClienteXCodigo(conexion_net, codigo, NumeroVenta, fecha_hora, importe, numerofactura)
        ' Only the series and the date-time must be non-empty for a VeriFactu customer to pass.
        If serie.Length > 0 And fecha_hora.Length > 0 Then
            resultado = True
        Else
            Dim localizacionFormularioAviso As New Point(Me.Width / 2, 0)
            Dim tamanioFormularioAviso As New Size(Me.Width / 2, Me.Height)
            Dim frAvisoClienteIncompleto As frmAvisoClienteIncompleto
            frAvisoClienteIncompleto = New frmAvisoClienteIncompleto(conBase.conexion, util.disco_num, util.proc, dtsImpresion.Tables("EMPRESA").Rows(0)("empresa"), localizacionFormularioAviso, tamanioFormularioAviso, codigo)
            Dim resultadoDialogo As DialogResult = frAvisoClienteIncompleto.ShowDialog()
            If resultadoDialogo = resultadoAbrirFormularioAgenda.abrirFormulario Then
                resultado = True
            End If
        End If
        Return resultado
    End Function

    ''' <summary>
    ''' Only the certificate password and certificate name are required for VeriFactu, against seven
    ''' fields for TicketBAI.
    ''' </summary>
    Public Function DatosIncompletosVerifactu() As Boolean
        If Me.Iniciales <> DatosEmpresa Then
            If conVerifactu Then
                If FacturacionElectronicaPV.FuncionesComunes.claveCertificadoVeriFactu.Length = 0 Or FacturacionElectronicaPV.FuncionesComunes.NombrecertificadoVeriFactu.Length = 0 Then
                    Dim localizacionFormularioAviso As New Point(0, 0)
                    Dim tamanioFormularioAviso As New Size(200, 200)
                    Dim frAvisoVeriFactu As frmAvisoVeriFactu
                    frAvisoVeriFactu = New frmAvisoVeriFactu(conBase.conexion, util.disco_num, util.proc, dtsImpresion.Tables("EMPRESA").Rows(0)("empresa"), localizacionFormularioAviso, tamanioFormularioAviso)
                    ' Returns True whatever the dialog result is, so closing this warning never
                    ' lets the sale open.
                    Dim resultadoDialogo As DialogResult = frAvisoVeriFactu.ShowDialog()
                    Return True
                End If
            End If
        End If
        Return False
    End Function

    Private Sub cmdBuscarVenta_Click(sender As Object, e As EventArgs) Handles cmdBuscarVenta.Click
        posicionBuscarVenta()
    End Sub

    ''' <summary>
    ''' Places the search panel at the top of frPresupuestos at full width and fits gridVentas into
    ''' the rest, with 10-pixel gaps. For example, with a container height of 600 and a panel height
    ''' of 80, the grid top is 90 and its height is 600 − 90 − 10 = 500.
    ''' </summary>
    Private Sub posicionBuscarVenta()
        frBuscaPresupuesto.Top = 0
        frBuscaPresupuesto.Left = 0
        frBuscaPresupuesto.Width = frPresupuestos.Width
        frBuscaPresupuesto.Visible = True

        gridVentas.Top = frBuscaPresupuesto.Height + 10
        gridVentas.Height = frPresupuestos.Height - gridVentas.Top - 10
    End Sub


End Class
