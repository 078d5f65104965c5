' Switches the client form into invoice mode and hands invoices to electronic submission. The
' invoices button sets tipoventa, relabels the sales controls and lays out the grid.
' EnviaFacturaElectronica reserves a send id, records the query row and clears pending-cart rows,
' then calls EnviarTicketBai, EnviarVerifactu or both, according to the BASCOENVIO and
' BASVERIFACTUENVIO flags. Both senders save the electronic invoice first and read the shared
' tipoventa field, so they act further only while the form is in invoice mode, either submitting
' or marking the record pending.
Imports ConexionBD.ConexionBD
Imports FacturacionElectronicaPV
Imports PermisosEmpleado
Imports Funciones

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

#Region "   VARIABLES"
    'LOS IDS DE LAS BASES DE DATOS LOGICAMENTE SERAN SIEMPRE MAYORES DE 0, SI DEL PROGRAMA SALE CON EL VALOR DE 0 ES USO INCORRECTO DEL SOFTWARE
    Dim cargandodatos As Boolean
    ''' <summary>
    ''' Remembers the button highlighted by the last click, set just before tmrResaltoBoton starts.
    ''' </summary>
    Dim ultimoBotonPulsado As Button

#End Region
#Region "   PAINTED / VISIBLES / TAMAÑOS"

    Private Sub cmdFacturas_Click(sender As Object, e As EventArgs) Handles cmdFacturas.Click

        ' sender is Object, so .Name is resolved late at run time; restyling and relayout happen
        ' only when ComprobarBotonPulsado returns True, but resizing below always runs.
        If ComprobarBotonPulsado(CStr(sender.Name)) Then
            Call RestaurarColorBotones()
            sender.BackColor = frPresupuestos.BackColor
            ultimoBotonPulsado = CType(sender, Button)
            tmrResaltoBoton.Enabled = True
            ' Setting tipoventa here is what later lets EnviarTicketBai and EnviarVerifactu go
            ' past saving, since both check it against TEXTO_FACTURAS.
            tipoventa = TEXTO_FACTURAS
            Label11.Text = "FACTURAS"
            cmdNuevoPresupuesto.Text = "Nueva factura"
            cmdNuevoVentaTPV.Text = "Nueva factura TPV"
            cmdBuscarVenta.Text = "Buscar factura"
            lblInfoPendiente.Visible = VISIBLES
            txtPendiente.Visible = VISIBLES
            frPresupuestos.Visible = VISIBLES
            Call Pintar_FramePresupuestos()
            Call Pintar_FrameBuscarTicket()
            If cargandodatos Then
                frRegistros.Visible = VISIBLES
                ' Places the pending box 6 units above frRegistros, and the label is aligned to
                ' the same top.
                txtPendiente.Top = frRegistros.Top - txtPendiente.Height - 6
                lblInfoPendiente.Top = txtPendiente.Top
            End If
            ' Must follow Pintar_FrameBuscarTicket, which sets the grid height to fill the frame;
            ' this then shortens it so it ends MARGEN_GRID_VENTAS above the pending box.
            gridVentas.Height = txtPendiente.Top - gridVentas.Top - MARGEN_GRID_VENTAS
        End If

        Call CambiarTamañoBoton(sender)

    End Sub

    Private Sub Pintar_FrameBuscarTicket()

        frBuscaPresupuesto.Visible = VISIBLES

        ' Puts the grid one margin below the search button; the height then runs from there to the
        ' frame's height.
        gridVentas.Top = cmdBuscarVenta.Top + cmdBuscarVenta.Height + MARGEN_GRID_VENTAS

        gridVentas.Height = frPresupuestos.Height - gridVentas.Top

    End Sub
#End Region
#Region "   FUNCIONES Y SUBS"
    Private Function EsFacturaFicticiaYaEnviada(facturaFicticia As String, numidFactura As Long) As Boolean
        Dim respuesta As Boolean = False
        Dim consulta As String

        ' Single quotes in the type text are doubled so the value stays inside its SQL literal.
        consulta = "select idSerieEnviada from VentaElectronicaConsultas where Facficticia='" & Replace(facturaFicticia, "'", "''") & "' and numFactura='" & CStr(numidFactura) & "'"

        ' The shop filter is added only inside the client branch, so a shop id is ignored when the
        ' client id is not above CERO.
        If conexion.idCliente > CERO Then
            consulta = consulta & " and Cliente=" & CStr(conexion.idCliente)
            If conexion.tienda > CERO Then
                consulta = consulta & " and Tienda=" & CStr(conexion.tienda)
            End If
        End If

        Dim dt As DataTableReader = conexion.ConsultaBD_DataTableReader(consulta)
        ' Any matching row counts as already sent; the reader is closed before returning.
        If dt.Read() Then
            respuesta = VERDADERO
        End If
        dt.Close()

        Return respuesta

    End Function

    Private Sub EnviaFacturaElectronica(facturaFicticia As String, numidFactura As Long)
        ''''''''''''''''''''''''''''''''''''''''            ''''''''''''''''''''''''
        '                                                   '   IMPORTANTE
        '       FUNCION QUE ENVIA LAS FACTURAS ELECTRONICAS A TICKETBAI          '
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        Dim numeronuevo As Long = CERO

        ' numeronuevo starts at CERO and is used as the id for every later step; when this call
        ' returns False nothing is recorded or sent.
        If ObtenerNumidLibreparaenviofacturas(facturaFicticia, numidFactura, numeronuevo) Then

            Call InsertaVentaFactElectronicaConsulta(facturaFicticia, numidFactura, numeronuevo)

            ' Ponemos todas las facturas pendientes para que analizar si son enviables o no
            Call PonerTodasFacturasPendientes(facturaFicticia, numeronuevo)

            ' Both services can run for the same invoice if both flags are set, but only for the
            ' invoices type.
            If BASCOENVIO And facturaFicticia = TEXTO_FACTURAS Then
                Call EnviarTicketBai(numeronuevo, FALSO)
            End If
            If BASVERIFACTUENVIO And facturaFicticia = TEXTO_FACTURAS Then
                Call EnviarVerifactu(numeronuevo, FALSO)
            End If

        End If

    End Sub

    Public Sub EnviarTicketBai(numeronuevo As Long, esboleta As Boolean)
        Dim seriejamarcada As Boolean = FALSO
        Dim seriedefinitiva As Long = CERO
        Dim otra As New FacturacionElectronicaPV.ConexionNet(conexion.conexion)
        If BASCOENVIO = VERDADERO Then
            ' Takes the next consecutive number from the library and saves the electronic invoice
            ' under it before any send decision is made.
            seriedefinitiva = FacturacionElectronicaPV.FuncionesModificacionFacturas.ObtenerNumFacConsecutivo(otra)
            Call FacturacionElectronicaPV.FuncionesComunes.GuardarFacturaElectronica(otra, esboleta, seriedefinitiva, numeronuevo)
        End If

        If BASCOENVIO = VERDADERO Then
            If tipoventa = TEXTO_FACTURAS Then
                ' Sends at once only when numfacticbai equals PRIMERO, electronic invoicing is
                ' active and both certificate key and name are non-empty; otherwise the record is
                ' left pending for the library to handle.
                If numfacticbai = PRIMERO And FacturacionElectronicaActivada() And FacturacionElectronicaPV.FuncionesComunes.claveCertificadoTicketbai.Length > CERO And FacturacionElectronicaPV.FuncionesComunes.NombrecertificadoTicketbai.Length > CERO Then

                    If seriejamarcada = FALSO Then
                        Dim facturanormal As New FacturacionElectronicaPV.EnviarFacturaPV_F(otra, CStr(numeronuevo), esboleta)
                        facturanormal.Enviar()
                    End If
                Else
                    Call FacturacionElectronicaPV.FuncionesComunes.PonerEstadoPendiente(otra)
                End If
            End If
        End If

    End Sub

    Public Sub EnviarVerifactu(numeronuevo As Long, esboleta As Boolean)
        Dim seriejamarcada As Boolean = FALSO
        Dim seriedefinitiva As Long = CERO
        Dim otra As New FacturacionElectronicaPV.ConexionNet(conexion.conexion)
        If BASVERIFACTUENVIO = VERDADERO Then
            ' Same save step as for TicketBAI, using the Verifactu flag.
            seriedefinitiva = FacturacionElectronicaPV.FuncionesModificacionFacturas.ObtenerNumFacConsecutivo(otra)
            Call FacturacionElectronicaPV.FuncionesComunes.GuardarFacturaElectronica(otra, esboleta, seriedefinitiva, numeronuevo)
        End If
        If BASVERIFACTUENVIO = VERDADERO Then
            If tipoventa = TEXTO_FACTURAS Then
                ' Mirrors the TicketBAI rule with the Verifactu counter and certificate; a failed
                ' check marks the Verifactu record pending instead of sending.
                If numfacverifactu = PRIMERO And FacturacionElectronicaActivada() And FacturacionElectronicaPV.FuncionesComunes.claveCertificadoVeriFactu.Length > CERO And FacturacionElectronicaPV.FuncionesComunes.NombrecertificadoVeriFactu.Length > CERO Then

                    If seriejamarcada = FALSO Then
                        Dim facturanormal As New FacturacionElectronicaPV.EnviarFacturaVF_F(otra, CStr(numeronuevo), esboleta)
                        facturanormal.Enviar()
                    End If
                Else
                    Call FacturacionElectronicaPV.FuncionesComunes.PonerEstadoPendienteVeriFactu(otra)
                End If
            End If
        End If

    End Sub

    Private Sub PonerTodasFacturasPendientes(tipoventa As String, idbase As Long)

        Dim texto As String = ""
        ' Maps the sale type to the series code used in the pending-cart key; tickets use the
        ' literal "B", and an unmatched type leaves the code empty.
        Select Case (tipoventa)
            Case TEXTO_RECIBOS
                texto = RECIBOS
            Case TEXTO_TICKETS
                texto = "B"
            Case TEXTO_FACTURAS
                texto = FACTURAS
        End Select

        Dim lineaentera As String = ""
        Dim MAX_CARACTERES_POR_LINEA As Integer = 250
        Dim co As Integer = CERO
        Dim tamaño As Integer = CERO

        ' The delete key is id plus series, each followed by ScSemiComa, matching the first two
        ' fields of the keys built below.
        Call conexion.Delete_BD_Local(TablaCarritoPendiente, scID & CStr(idbase) & ScSemiComa & scserie & texto & ScSemiComa)

        If lineaentera.Length > CERO Then
            If (Len(lineaentera) > CERO) Then
                If (Len(lineaentera) Mod MAX_CARACTERES_POR_LINEA) > CERO Then
                    tamaño = Val(Len(lineaentera) / MAX_CARACTERES_POR_LINEA + 2)
                Else
                    tamaño = Val(Len(lineaentera) / MAX_CARACTERES_POR_LINEA)
                End If

                ' Y las que superan lo guardo despues sustituyendo
                Dim tamaño_min_uno As Integer = tamaño - 1
                For co = CERO To tamaño_min_uno
                    Dim linea_cortada As String = Trim(Mid(lineaentera, co * MAX_CARACTERES_POR_LINEA + 1, MAX_CARACTERES_POR_LINEA))
                    ' Each stored row key chains id, series, a 1-based counter and the text slice,
                    ' each ended by ScSemiComa.
                    Dim palabra_bd As String = scID & CStr(idbase) & ScSemiComa
                    palabra_bd = palabra_bd & scserie & texto & ScSemiComa
                    palabra_bd = palabra_bd & scContador & CStr(co + 1) & ScSemiComa
                    palabra_bd = palabra_bd & scTexto & linea_cortada & ScSemiComa

                    Call conexion.Insert_BD_Local(TablaCarritoPendiente, palabra_bd, "")
                Next co

            End If
        End If

    End Sub


#End Region
End Class
