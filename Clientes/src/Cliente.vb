''' <summary>
''' Maintenance of the customers (CLIENTES) of the company, written like EstadoCheque, through
''' SentClientes.Clientes. TextBox1 holds CODCLIENTE, TextBox2 the customer number; the Zona,
''' Cobrador, Vendedor, Tipo de Cliente and Cuenta Contable boxes take numbers ("*" searches) and keep
''' the code in their Tag.
''' </summary>
Partial Public Class Cliente
    Inherits System.Windows.Forms.Form
    Dim sentfuncion As New Funcion.Funcion
    Dim sentCliente As New SentClientes.Clientes
    Dim CargarDatos As Boolean = True
    Dim ds As New DataSet
    Dim Posicion As Integer

#Region "Procedimientos para manipular el formulario"
    Public Sub HabilitarBotones()
        cmdNuevo.Enabled = True
        cmdModificar.Enabled = True
        cmdGrabar.Enabled = False
        cmdCancelar.Enabled = False
        cmdEliminar.Enabled = True
        cmdBuscar.Enabled = True
        cmdPrimero.Enabled = True
        cmdAnterior.Enabled = True
        cmdSiguiente.Enabled = True
        cmdUltimo.Enabled = True
    End Sub

    Public Sub DeshabilitarBotones()
        cmdNuevo.Enabled = False
        cmdModificar.Enabled = False
        cmdGrabar.Enabled = True
        cmdCancelar.Enabled = True
        cmdEliminar.Enabled = False
        cmdBuscar.Enabled = False
        cmdPrimero.Enabled = False
        cmdAnterior.Enabled = False
        cmdSiguiente.Enabled = False
        cmdUltimo.Enabled = False
    End Sub

    Public Sub Mensaje(ByVal mensaje_desplegar As String)
        If (mensaje_desplegar <> "0") Then
            WinPopup1.WinPopupTitulo = "ElriVo"
            WinPopup1.WinPopupMensaje = mensaje_desplegar
            WinPopup1.WinPopupAutoHide = True
            WinPopup1.WinPopupGosthSpeed = 25
            WinPopup1.WinPopupAutoShow = True
            WinPopup1.WinPopupGosth = True
        End If
    End Sub

    Public Sub VerificarDatos()
        If CargarDatos Then
            ds = sentCliente.DsRecorrerCodigo(Principal.EmpCodigo)
            CargarDatos = False
        End If
    End Sub

    Public Sub Limpiar()
        For Each caja As TextBox In New TextBox() {TextBox1, TextBox2, TextBox3, TextBox4, TextBox5, TextBox6, TextBox7, TextBox8, TextBox9, TextBox10, TextBox11, TextBox12, TextBox13, TextBox14, TextBox15, TextBox16, TextBox17, TextBox18, TextBox19, TextBox20, TextBox21}
            caja.Text = ""
            caja.Tag = 0
        Next
        Fecha1.Text = ""
        lblZona.Text = ""
        lblCobrador.Text = ""
        lblVendedor.Text = ""
        lblTipoCliente.Text = ""
        lblCuenta.Text = ""
        If ComboBox1.Items.Count = 0 Then ComboBox1.Items.AddRange(New Object() {"CONTADO", "CREDITO"})
        ComboBox1.SelectedIndex = 0
    End Sub

    Public Sub texto()
        Tool.SetToolTip(cmdNuevo, "Crea un registro nuevo")
        Tool.SetToolTip(cmdModificar, "Modifica un registro")
        Tool.SetToolTip(cmdGrabar, "Graba los datos introducidos")
        Tool.SetToolTip(cmdCancelar, "Cancela la acción actual")
        Tool.SetToolTip(cmdEliminar, "Elimina un registro")
        Tool.SetToolTip(cmdPrimero, "Se ubica en el primer registro")
        Tool.SetToolTip(cmdAnterior, "Se ubica en el registro anterior al actual")
        Tool.SetToolTip(cmdSiguiente, "Se ubica en el siguiente registro al actual")
        Tool.SetToolTip(cmdUltimo, "Se ubica en el último registro")
        Tool.SetToolTip(cmdBuscar, "Busca registros")
    End Sub

    Private Sub Cliente_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Limpiar()
        texto()
        HabilitarBotones()
        VerificarDatos()
        Ultimo()
    End Sub
#End Region

    Private Sub cmdNuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNuevo.Click
        Nuevo()
    End Sub
    Private Sub cmdModificar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        Modificar()
    End Sub
    Private Sub cmdGrabar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        Grabar()
    End Sub
    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Cancelar()
    End Sub
    Private Sub cmdEliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        Eliminar()
    End Sub
    Private Sub cmdPrimero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrimero.Click
        Primero()
    End Sub
    Private Sub cmdAnterior_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnterior.Click
        Anterior()
    End Sub
    Private Sub cmdSiguiente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSiguiente.Click
        Siguiente()
    End Sub
    Private Sub cmdUltimo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUltimo.Click
        Ultimo()
    End Sub
    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        Buscar()
    End Sub

    Public Sub Nuevo()
        DeshabilitarBotones()
        Limpiar()
        cmdGrabar.Text = "&Grabar"
        TextBox2.Focus()
    End Sub

    Public Sub Modificar()
        If (TextBox1.Text.Trim = "") Then Exit Sub
        TextBox2.ReadOnly = True
        DeshabilitarBotones()
        cmdGrabar.Text = "&Grabar Mod."
        TextBox3.Focus()
    End Sub

    Public Sub Grabar()
        If TextBox2.Text.Trim = "" Then
            Mensaje("Ingrese un Código")
            TextBox2.Focus()
            Exit Sub
        End If
        If TextBox3.Text.Trim = "" And TextBox4.Text.Trim = "" Then
            Mensaje("Ingrese el nombre o el apellido")
            TextBox3.Focus()
            Exit Sub
        End If
        If Fecha1.Mensaje <> "0" Then
            Mensaje(Fecha1.Mensaje)
            Fecha1.Focus()
            Exit Sub
        End If
        For Each caja As TextBox In New TextBox() {TextBox13, TextBox14, TextBox15, TextBox16, TextBox17}
            ValidarReferencia(caja)
            If caja.Text.Trim <> "" And Val(caja.Tag) = 0 Then
                caja.Focus()
                Exit Sub
            End If
        Next
        Dim fechaIngreso As String = Fecha1.FechaCadena
        If fechaIngreso = "" Then fechaIngreso = Now.ToString("dd/MM/yyyy")
        Dim limite As String = CStr(Val(TextBox18.Text.Replace(".", "").Replace(",", ".")))
        Dim porcentaje As String = CStr(Val(TextBox19.Text.Replace(",", ".")))
        If cmdGrabar.Text = "&Grabar" Then
            If sentfuncion.Validar_Tabla("CODCLIENTE", "CLIENTES", "NUMCLIENTE", TextBox2.Text.Trim, Principal.EmpCodigo) <> 0 Then
                Mensaje("Código Existe..!!!")
                TextBox2.Focus()
                Exit Sub
            End If
            Dim codigo As Integer = sentCliente.Insertar(TextBox2.Text.Trim, TextBox3.Text.Trim, TextBox4.Text.Trim, Principal.UsuCodigo, Principal.EmpCodigo, CStr(Val(TextBox17.Tag)), Val(TextBox13.Tag), Val(TextBox14.Tag), Val(TextBox15.Tag), Val(TextBox16.Tag), TextBox5.Text.Trim, TextBox6.Text.Trim, TextBox7.Text.Trim, TextBox8.Text.Trim, TextBox9.Text.Trim, TextBox10.Text.Trim, TextBox11.Text.Trim, TextBox12.Text.Trim, limite, fechaIngreso, porcentaje, TextBox21.Text.Trim, Val(TextBox20.Text), ComboBox1.Text)
            If codigo = 0 Then
                Mensaje("El registro no se ha guardado")
                Exit Sub
            End If
            TextBox1.Text = codigo
            Mensaje("Registro guardado correctamente")
        Else
            If sentCliente.Modificar(Val(TextBox1.Text), TextBox2.Text.Trim, TextBox3.Text.Trim, TextBox4.Text.Trim, Principal.UsuCodigo, Principal.EmpCodigo, CStr(Val(TextBox17.Tag)), Val(TextBox13.Tag), Val(TextBox14.Tag), Val(TextBox15.Tag), Val(TextBox16.Tag), TextBox5.Text.Trim, TextBox6.Text.Trim, TextBox7.Text.Trim, TextBox8.Text.Trim, TextBox9.Text.Trim, TextBox10.Text.Trim, TextBox11.Text.Trim, TextBox12.Text.Trim, limite, fechaIngreso, porcentaje, TextBox21.Text.Trim, Val(TextBox20.Text), ComboBox1.Text) Then
                Mensaje("Registro Modificado")
            Else
                Mensaje("Registro No se Modifico")
                Exit Sub
            End If
        End If
        TextBox2.ReadOnly = False
        cmdGrabar.Text = "&Grabar"
        HabilitarBotones()
        CargarDatos = True
        VerificarDatos()
        Mostrar(Val(TextBox1.Text))
        cmdNuevo.Focus()
    End Sub

    Public Sub Cancelar()
        TextBox2.ReadOnly = False
        cmdGrabar.Text = "&Grabar"
        HabilitarBotones()
        Limpiar()
        CargarDatos = True
        VerificarDatos()
        Mover(Posicion)
        cmdNuevo.Focus()
    End Sub

    Public Sub Eliminar()
        If Val(TextBox1.Text) <> 0 Then
            Dim dlg As New frmMensaje
            dlg.lblMensaje.Text = "Esta seguro de eliminar el registro?"
            dlg.ShowDialog()
            If dlg.DialogResult = Windows.Forms.DialogResult.Yes Then
                If sentCliente.Eliminar(TextBox1.Text) Then
                    Limpiar()
                    CargarDatos = True
                    VerificarDatos()
                    Mover(Posicion - 1)
                    Mensaje("Registro Eliminado")
                Else
                    Mensaje("Registro no fue Eliminado")
                End If
            End If
            dlg.Dispose()
        End If
        cmdNuevo.Focus()
    End Sub

    Public Sub Primero()
        VerificarDatos()
        Mover(0)
    End Sub
    Public Sub Anterior()
        VerificarDatos()
        Mover(Posicion - 1)
    End Sub
    Public Sub Siguiente()
        VerificarDatos()
        Mover(Posicion + 1)
    End Sub
    Public Sub Ultimo()
        VerificarDatos()
        Mover(ds.Tables(0).Rows.Count - 1)
    End Sub

    Public Sub Buscar()
        MdBuscador.Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")
        If MdBuscador.Campo_clave_tablas <> "0" Then
            VerificarDatos()
            Mostrar(Val(MdBuscador.Campo_clave_tablas))
        End If
    End Sub

    ''' <summary>
    ''' Moves to a row of the company's codes (kept within the list) and shows it.
    ''' </summary>
    Private Sub Mover(ByVal fila As Integer)
        Dim filas As Integer = ds.Tables(0).Rows.Count
        If filas = 0 Then
            Limpiar()
            Exit Sub
        End If
        If fila < 0 Then fila = 0
        If fila > filas - 1 Then fila = filas - 1
        Posicion = fila
        AsignarDatos(ds.Tables(0).Rows(fila).Item("CODCLIENTE"))
    End Sub

    ''' <summary>
    ''' Shows one customer by its internal code and keeps the list position on it.
    ''' </summary>
    Public Sub Mostrar(ByVal codigo As Long)
        For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
            If Val(ds.Tables(0).Rows(i).Item("CODCLIENTE")) = codigo Then Posicion = i
        Next
        AsignarDatos(codigo)
    End Sub

    Private Sub AsignarDatos(ByVal codigo As Long)
        Dim DsMover As DataSet = sentCliente.DsRecorrerDescripcion(codigo, Principal.EmpCodigo)
        Limpiar()
        If DsMover.Tables(0).Rows.Count = 0 Then Exit Sub
        Dim fila As DataRow = DsMover.Tables(0).Rows(0)
        TextBox1.Text = codigo
        TextBox2.Text = fila.Item("NUMCLIENTE").ToString
        TextBox3.Text = fila.Item("NOMBRE").ToString
        TextBox4.Text = fila.Item("APELLIDO").ToString
        TextBox5.Text = fila.Item("NUMCEDULA").ToString
        TextBox6.Text = fila.Item("RUC").ToString
        TextBox7.Text = fila.Item("DIRECCION").ToString
        TextBox8.Text = fila.Item("TELEFONO").ToString
        TextBox9.Text = fila.Item("CELULAR").ToString
        TextBox10.Text = fila.Item("FAX").ToString
        TextBox11.Text = fila.Item("EMAIL").ToString
        TextBox12.Text = fila.Item("WEB").ToString
        TextBox13.Text = fila.Item("NUMZONA").ToString
        TextBox13.Tag = Val(fila.Item("CODZONA").ToString)
        lblZona.Text = fila.Item("DESZONA").ToString
        TextBox14.Text = fila.Item("NUMCOBRADOR").ToString
        TextBox14.Tag = Val(fila.Item("CODCOBRADOR").ToString)
        lblCobrador.Text = fila.Item("DESCOBRADOR").ToString
        TextBox15.Text = fila.Item("NUMVENDEDOR").ToString
        TextBox15.Tag = Val(fila.Item("CODVENDEDOR").ToString)
        lblVendedor.Text = fila.Item("DESVENDEDOR").ToString
        TextBox16.Text = fila.Item("NUMTIPOCLIENTE").ToString
        TextBox16.Tag = Val(fila.Item("CODTIPOCLIENTE").ToString)
        lblTipoCliente.Text = fila.Item("DESTIPOCLIENTE").ToString
        TextBox17.Text = fila.Item("NUMPLANCUENTA").ToString
        TextBox17.Tag = Val(fila.Item("CODPLANCUENTA").ToString)
        lblCuenta.Text = fila.Item("DESPLANCUENTA").ToString
        If Not IsDBNull(fila.Item("LIMCREDITO")) Then TextBox18.Text = Format(fila.Item("LIMCREDITO"), "#,##0")
        Fecha1.Text = fila.Item("FECHAINGRESO").ToString
        If Not IsDBNull(fila.Item("PORCENTAJE")) Then TextBox19.Text = CDec(fila.Item("PORCENTAJE")).ToString
        TextBox20.Text = fila.Item("DIASVENCIMIENTO").ToString
        If ComboBox1.Items.Contains(fila.Item("CONDICIONVENTA").ToString.ToUpper) Then ComboBox1.Text = fila.Item("CONDICIONVENTA").ToString.ToUpper
        TextBox21.Text = fila.Item("OBSERVACION").ToString
    End Sub

    ' Table, code, number and description columns of each lookup box (Zona, Cobrador, Vendedor,
    ' Tipo de Cliente, Cuenta Contable); the box's Tag keeps the code, its label the description.
    Private Function Referencia(ByVal caja As Object) As String()
        If caja Is TextBox13 Then Return New String() {"ZONA", "CODZONA", "NUMZONA", "DESZONA", "Buscar Zona"}
        If caja Is TextBox14 Then Return New String() {"COBRADOR", "CODCOBRADOR", "NUMCOBRADOR", "DESCOBRADOR", "Buscar Cobrador"}
        If caja Is TextBox15 Then Return New String() {"VENDEDOR", "CODVENDEDOR", "NUMVENDEDOR", "DESVENDEDOR", "Buscar Vendedor"}
        If caja Is TextBox16 Then Return New String() {"TIPOCLIENTE", "CODTIPOCLIENTE", "NUMTIPOCLIENTE", "DESTIPOCLIENTE", "Buscar Tipo de Cliente"}
        Return New String() {"PLANCUENTAS", "CODPLANCUENTA", "NUMPLANCUENTA", "DESPLANCUENTA", "Buscar Cuenta Contable"}
    End Function

    Private Function Etiqueta(ByVal caja As Object) As Label
        If caja Is TextBox13 Then Return lblZona
        If caja Is TextBox14 Then Return lblCobrador
        If caja Is TextBox15 Then Return lblVendedor
        If caja Is TextBox16 Then Return lblTipoCliente
        Return lblCuenta
    End Function

    ' Looks up the typed number of a lookup box: its code goes to the Tag, its name to the label.
    Private Sub ValidarReferencia(ByVal caja As TextBox)
        Dim r() As String = Referencia(caja)
        caja.Tag = 0
        Etiqueta(caja).Text = ""
        If caja.Text.Trim = "" Then Exit Sub
        Dim codigo As Long = Val(sentfuncion.Validar_Tabla(r(1), r(0), r(2), caja.Text.Trim, Principal.EmpCodigo))
        If codigo = 0 Then
            Mensaje("El código " & caja.Text.Trim & " no existe")
        Else
            caja.Tag = codigo
            Etiqueta(caja).Text = sentfuncion.Descripcion_Tabla(r(3), r(0), r(1), codigo, Principal.EmpCodigo)
        End If
    End Sub

    Private Sub Referencia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox13.KeyPress, TextBox14.KeyPress, TextBox15.KeyPress, TextBox16.KeyPress, TextBox17.KeyPress
        ' 42 is "*", which opens the search of the box's table.
        If Asc(e.KeyChar) = 42 Then
            Dim r() As String = Referencia(sender)
            MdBuscador.Buscar_Tabla(r(0), r(3), r(1), r(2), r(4), "", "", "", "", "", "", "", "", "", "", "", "")
            If MdBuscador.Campo_clave_tablas <> "0" Then
                CType(sender, TextBox).Tag = Val(MdBuscador.Campo_clave_tablas)
                CType(sender, TextBox).Text = MdBuscador.Campo_numero_tablas
                Etiqueta(sender).Text = MdBuscador.Campo_descripcion_tablas
            End If
            e.Handled = True
        ElseIf Asc(e.KeyChar) = Keys.Enter Then
            Me.SelectNextControl(CType(sender, Control), True, True, False, True)
        End If
    End Sub

    Private Sub Referencia_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox13.Validated, TextBox14.Validated, TextBox15.Validated, TextBox16.Validated, TextBox17.Validated
        If cmdGrabar.Enabled Then ValidarReferencia(CType(sender, TextBox))
    End Sub

    Private Sub Campo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress, TextBox3.KeyPress, TextBox4.KeyPress, TextBox5.KeyPress, TextBox6.KeyPress, TextBox7.KeyPress, TextBox8.KeyPress, TextBox9.KeyPress, TextBox10.KeyPress, TextBox11.KeyPress, TextBox12.KeyPress, TextBox18.KeyPress, TextBox19.KeyPress, TextBox20.KeyPress, Fecha1.KeyPress, ComboBox1.KeyPress
        If Asc(e.KeyChar) = Keys.Enter Then Me.SelectNextControl(CType(sender, Control), True, True, False, True)
    End Sub

End Class
