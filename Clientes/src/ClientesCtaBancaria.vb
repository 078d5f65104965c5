Imports System.IO
Imports System.Xml
Imports System.Reflection
Partial Public Class ClientesCtaBancaria
    Inherits System.Windows.Forms.Form
    Dim sentfuncion As New Funcion.Funcion
    Dim ser As New BD.ABD
    Dim CargarDatos As Boolean = True
    Dim ds As New DataSet
    Dim DsMover As New DataSet
    Dim color1, color2 As String
#Region " Windows Form Designer generated code "

    Private Sub ColorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
    TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        Me.Refresh()
        color1 = TopLeftColor.Color.Name.ToString
        color2 = BottomRightColor.Color.Name.ToString
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        Dim pincel As Brush

        Try
            pincel = New Drawing2D.LinearGradientBrush(Me.ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(pincel, Me.ClientRectangle)
        Catch
        Finally
            If Not pincel Is Nothing Then pincel.Dispose()
        End Try

    End Sub
#End Region

#Region "Configuraciones del estado del Formulario"
    Public Sub Configuraciones()
        ' Lee del archivo de configuración el estado de la ventana
        ' y los colores del fondo
        Dim fileConfig As System.IO.FileInfo
        Dim miEnsamblado As Assembly
        Dim miStringLocalizacionEXE As String
        miEnsamblado = Assembly.GetExecutingAssembly
        miStringLocalizacionEXE = miEnsamblado.Location
        miStringLocalizacionEXE = System.IO.Path.GetDirectoryName(miStringLocalizacionEXE)

        fileConfig = New System.IO.FileInfo(miStringLocalizacionEXE & "\ElriVo.xml")
        Dim docXML As New Xml.XmlDocument
        docXML.Load(fileConfig.FullName)
        Dim nodoXML As XmlNode

        For Each nodoXML In docXML.Item("configuration").Item("Usuario")

            If (nodoXML.Name = "add") Then
                If nodoXML.Attributes.GetNamedItem("key").Value = "ClientesCtaBancaria" Then
                    If nodoXML.Attributes.GetNamedItem("value").Value = "1" Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Normal
                    End If
                End If
                If nodoXML.Attributes.GetNamedItem("key").Value = "ClientesCtaBancariaColor1" Then
                    TopLeftColor.Color = Color.FromName(nodoXML.Attributes.GetNamedItem("value").Value.ToString)
                End If
                If nodoXML.Attributes.GetNamedItem("key").Value = "ClientesCtaBancariaColor2" Then
                    BottomRightColor.Color = Color.FromName(nodoXML.Attributes.GetNamedItem("value").Value.ToString)
                End If
            End If

        Next

    End Sub

    Private Sub ClientesCtaBancaria_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim fileConfig As System.IO.FileInfo
        Dim miEnsamblado As Assembly
        Dim miStringLocalizacionEXE As String
        miEnsamblado = Assembly.GetExecutingAssembly
        miStringLocalizacionEXE = miEnsamblado.Location
        miStringLocalizacionEXE = System.IO.Path.GetDirectoryName(miStringLocalizacionEXE)
        fileConfig = New System.IO.FileInfo(miStringLocalizacionEXE & "\ElriVo.xml")

        Dim docXML As New XmlDocument
        docXML.Load(fileConfig.FullName)
        Dim nodoXML As XmlNode

        For Each nodoXML In docXML.Item("configuration").Item("Usuario")

            If (nodoXML.Name = "add") Then
                If nodoXML.Attributes.GetNamedItem("key").Value = "ClientesCtaBancaria" Then
                    If Me.WindowState = FormWindowState.Maximized Then
                        nodoXML.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        nodoXML.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                If nodoXML.Attributes.GetNamedItem("key").Value = "ClientesCtaBancariaColor1" Then
                    nodoXML.Attributes.GetNamedItem("value").Value = color1
                End If
                If nodoXML.Attributes.GetNamedItem("key").Value = "ClientesCtaBancariaColor2" Then
                    nodoXML.Attributes.GetNamedItem("value").Value = color2
                End If
            End If

        Next
        docXML.Save(fileConfig.FullName)
    End Sub

    Private Sub ClientesCtaBancaria_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Refresh()
    End Sub

#End Region

#Region "Procedimientos para dar Estilo al Formulario"

    Private Sub AsignarEventos(ByVal elControl As Control)
        Dim funcion As New Funcion.Funcion

        ' Cambiando Estilo al form
        ' De acuerdo a la resolusion de pantall
        Dim tam1, tam2, tam3, tam4 As Single
        tam1 = Principal.TAMANO1 + 0.25
        tam2 = Principal.TAMANO2 + 0.25
        tam3 = Principal.TAMANO3 + 0.25
        tam4 = Principal.TAMANO4 + 0.25

        Dim miControl As Control
        For Each miControl In elControl.Controls
            AddHandler miControl.KeyPress, AddressOf Salir

            If miControl.GetType.Name = "TextBox" Or miControl.GetType.Name = "RadioButton" Or miControl.GetType.Name = "ComboBox" Then
                miControl.Font = New Font("Microsoft Sans Serif", tam1, FontStyle.Regular, GraphicsUnit.Point, 0)
                miControl.ForeColor = System.Drawing.Color.FromArgb(funcion.ColorRed(Principal.CONCOLOR1), funcion.ColorGreen(Principal.CONCOLOR1), funcion.ColorBlue(Principal.CONCOLOR1))
            End If
            If miControl.GetType.Name = "Label" Or miControl.GetType.Name = "GroupBox" Then
                miControl.Font = New Font("Microsoft Sans Serif", tam2, FontStyle.Regular, GraphicsUnit.Point, 0)
                miControl.ForeColor = System.Drawing.Color.FromArgb(funcion.ColorRed(Principal.CONCOLOR2), funcion.ColorGreen(Principal.CONCOLOR2), funcion.ColorBlue(Principal.CONCOLOR2))
            End If
            If miControl.GetType.Name = "CheckBox" Then
                miControl.Font = New Font("Microsoft Sans Serif", tam1, FontStyle.Regular, GraphicsUnit.Point, 0)
                miControl.ForeColor = System.Drawing.Color.FromArgb(funcion.ColorRed(Principal.CONCOLOR4), funcion.ColorGreen(Principal.CONCOLOR4), funcion.ColorBlue(Principal.CONCOLOR4))
            End If
            If miControl.GetType.Name = "Button" Then
                miControl.Font = New Font("Microsoft Sans Serif", tam3, FontStyle.Regular, GraphicsUnit.Point, 0)
                miControl.ForeColor = System.Drawing.Color.FromArgb(funcion.ColorRed(Principal.CONCOLOR3), funcion.ColorGreen(Principal.CONCOLOR3), funcion.ColorBlue(Principal.CONCOLOR3))
            End If
        Next
    End Sub
#End Region
#Region "Procedimientos para manipular el formulario"
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim tecla As System.Int16 = Asc(e.KeyChar)
        If tecla = 27 Then Me.Close()
    End Sub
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
            ds.Clear()
            ds = DsRecorrerCodigo(Principal.EmpCodigo)
            AsignarDataBinds(ds)
            CargarDatos = False
        End If
    End Sub
    Public Sub Limpiar()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        TextBox4.Tag = 0
        Label5.Text = ""
        TextBox5.Text = ""
        TextBox5.Tag = 0
        Label6.Text = ""
    End Sub
    Public Sub texto()
        Label1.Text = "Nro. de Cuenta"
        Label2.Text = "Titular"
        Label3.Text = "Cliente"
        Label4.Text = "Banco"
        cmdNuevo.Text = "&Nuevo"
        cmdModificar.Text = "&Modificar"
        cmdGrabar.Text = "&Grabar"
        cmdCancelar.Text = "&Cancelar"
        cmdEliminar.Text = "&Eliminar"
        cmdBuscar.Text = "&Buscar"
        cmdPrimero.Text = "&Primero"
        cmdAnterior.Text = "&Anterior"
        cmdSiguiente.Text = "&Siguiente"
        cmdUltimo.Text = "&Ultimo"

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

        TextBox1.Visible = False
    End Sub
    Private Sub ClientesCtaBancaria_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Limpiar()
        texto()
        Configuraciones()
        HabilitarBotones()
        VerificarDatos()
        cmdNuevo.Focus()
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
        Try
            DeshabilitarBotones()
            Limpiar()
            TextBox2.Focus()
        Catch Ex As Exception
            Mensaje("Ha ocurrido un error grave!!")
        Finally
        End Try
    End Sub
    Public Sub Modificar()
        If (TextBox1.Text.Trim = "") Then Exit Sub
        Try
            TextBox2.ReadOnly = True
            DeshabilitarBotones()
            cmdGrabar.Text = "&Grabar Mod."
            TextBox3.Focus()
        Catch
        Finally
        End Try
    End Sub
    Public Sub Grabar()
        If TextBox2.Text.Trim = "" Then
            Mensaje("Ingrese un número de cuenta")
            TextBox2.Focus()
            Exit Sub
        Else
            If TextBox3.Text.Trim = "" Then
                Mensaje("Ingrese el titular de la cuenta")
                TextBox3.Focus()
                Exit Sub
            End If
            If Val(TextBox4.Tag) = 0 Then
                Mensaje("Ingrese un cliente")
                TextBox4.Focus()
                Exit Sub
            End If
            If Val(TextBox5.Tag) = 0 Then
                Mensaje("Ingrese un banco")
                TextBox5.Focus()
                Exit Sub
            End If
            If cmdGrabar.Text = "&Grabar" Then
                If InsertarRegistro(TextBox2.Text.Trim, TextBox3.Text.Trim, Val(TextBox4.Tag), Val(TextBox5.Tag), Principal.UsuCodigo, Principal.EmpCodigo) Then
                    Mensaje("Registro guardado correctamente")
                Else
                    Mensaje("El registro no se ha guardado")
                    Exit Sub
                End If
            Else
                If ModificarRegistro(Val(TextBox1.Text), TextBox3.Text.Trim, Val(TextBox4.Tag), Val(TextBox5.Tag), Principal.UsuCodigo) Then
                    Mensaje("Registro Modificado")
                Else
                    Mensaje("Registro No se Modifico")
                    Exit Sub
                End If
            End If
            TextBox2.ReadOnly = False
            HabilitarBotones()
            cmdNuevo.Focus()
            CargarDatos = True
            If (cmdGrabar.Text = "&Grabar Mod.") Then
                cmdGrabar.Text = "&Grabar"
            Else
                Limpiar()
                VerificarDatos()
                Me.BindingContext(ds, "Table").Position = Me.BindingContext(ds, "Table").Count - 1
                AsignarDataBinds(ds)
            End If
        End If
    End Sub

    Public Sub Cancelar()
        TextBox2.ReadOnly = False
        HabilitarBotones()
        cmdNuevo.Focus()
        CargarDatos = True
        If (cmdGrabar.Text = "&Grabar Mod.") Then
            cmdGrabar.Text = "&Grabar"
        Else
            Limpiar()
            VerificarDatos()
        End If
    End Sub

    Public Sub Eliminar()
        If Val(TextBox1.Text) <> 0 Then
            Dim dlg As New frmMensaje
            dlg.lblMensaje.Text = "Esta seguro de eliminar el registro?"
            dlg.ShowDialog()
            If dlg.DialogResult = Windows.Forms.DialogResult.Yes Then
                If EliminarRegistro(Val(TextBox1.Text)) Then
                    Limpiar()
                    CargarDatos = True
                    VerificarDatos()
                    Mensaje("Registro Eliminado")
                Else
                    Mensaje("Registro no fue Eliminado")
                End If
            End If
        End If
        cmdNuevo.Focus()
    End Sub

    Public Sub Primero()
        VerificarDatos()
        Me.BindingContext(ds, "Table").Position = 0
        AsignarDataBinds(ds)
    End Sub

    Public Sub Anterior()
        VerificarDatos()
        Me.BindingContext(ds, "Table").Position -= 1
        AsignarDataBinds(ds)
    End Sub

    Public Sub Siguiente()
        VerificarDatos()
        Me.BindingContext(ds, "Table").Position += 1
        AsignarDataBinds(ds)
    End Sub

    Public Sub Ultimo()
        VerificarDatos()
        Me.BindingContext(ds, "Table").Position = Me.BindingContext(ds, "Table").Count - 1
        AsignarDataBinds(ds)
    End Sub

    Public Sub Buscar()
        MdBuscador.Buscar_Tabla("CLIENTESCTABANCARIA", "TITULAR", "CODCTABANCARIA", "NUMCUENTA", "Buscar Cuenta Bancaria", "", "", "", "", "", "", "", "", "", "", "", "")
        If MdBuscador.Campo_clave_tablas <> 0 Then
            TextBox1.Text = MdBuscador.Campo_clave_tablas
            AsignarDataBindsBuscarCodigo(MdBuscador.Campo_clave_tablas)
        End If
    End Sub

    Private Sub AsignarDataBinds(ByVal ds As DataSet)
        Me.TextBox1.DataBindings.Clear()
        TextBox1.DataBindings.Add(New Binding("Text", ds, "Table.CODCTABANCARIA"))
        TextBox1.DataBindings.Clear()
        AsignarDataBindsBuscarCodigo(Val(TextBox1.Text))
    End Sub

    Private Sub AsignarDataBindsBuscarCodigo(ByVal parametro_busqueda As Long)
        Me.TextBox2.DataBindings.Clear()
        Me.TextBox3.DataBindings.Clear()
        Me.TextBox4.DataBindings.Clear()
        Me.TextBox5.DataBindings.Clear()

        DsMover.Dispose()
        DsMover.Clear()
        DsMover = DsRecorrerDescripcion(parametro_busqueda, Principal.EmpCodigo)
        TextBox2.DataBindings.Add(New Binding("Text", DsMover, "Table.NUMCUENTA"))
        TextBox3.DataBindings.Add(New Binding("Text", DsMover, "Table.TITULAR"))
        TextBox4.DataBindings.Add(New Binding("Text", DsMover, "Table.NUMCLIENTE"))
        TextBox5.DataBindings.Add(New Binding("Text", DsMover, "Table.NUMBANCO"))
        TextBox2.DataBindings.Clear()
        TextBox3.DataBindings.Clear()
        TextBox4.DataBindings.Clear()
        TextBox5.DataBindings.Clear()
        ValidarCliente()
        ValidarBanco()
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim tecla As New System.Int16
        tecla = Asc(e.KeyChar)
        Dim texto_permitido As Object = "abcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZáéíóúÁÉÍÓÚ/&#@0123456789" & Chr(Keys.Back) & Chr(Keys.Enter) & " "
        If InStr(texto_permitido, Chr(tecla)) = 0 Then
            tecla = 0
        Else
            If tecla = Keys.Enter Then TextBox3.Focus()
        End If
        If tecla = 0 Then e.Handled = True
    End Sub

    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim tecla As New System.Int16
        tecla = Asc(e.KeyChar)
        Dim texto_permitido As Object = "abcdefghijklmnñopqrstuvwxyzABCDEFGHIJKLMNÑOPQRSTUVWXYZáéíóúÁÉÍÓÚ/&#@0123456789" & Chr(Keys.Back) & Chr(Keys.Enter) & " "
        If InStr(texto_permitido, Chr(tecla)) = 0 Then
            tecla = 0
        Else
            If tecla = Keys.Enter Then TextBox4.Focus()
        End If
        If tecla = 0 Then e.Handled = True
    End Sub

    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        Dim tecla As System.Int16 = Asc(e.KeyChar)
        If tecla = Keys.Enter Then
            TextBox5.Focus()
        End If
        ' El asterisco abre el buscador en lugar de escribirse.
        If tecla = 42 Then
            MdBuscador.Buscar_Tabla("CLIENTES", "RTRIM(RTRIM(APELLIDO)+ ', '+RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "", "", "", "", "", "", "", "", "")
            If MdBuscador.Campo_clave_tablas <> 0 Then
                TextBox4.Tag = MdBuscador.Campo_clave_tablas
                TextBox4.Text = MdBuscador.Campo_numero_tablas
                Label5.Text = MdBuscador.Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        Dim tecla As System.Int16 = Asc(e.KeyChar)
        If tecla = Keys.Enter Then
            If cmdGrabar.Enabled = True Then
                cmdGrabar.Focus()
            Else
                cmdNuevo.Focus()
            End If
        End If
        ' El asterisco abre el buscador en lugar de escribirse.
        If tecla = 42 Then
            MdBuscador.Buscar_Tabla("BANCO", "DESBANCO", "CODBANCO", "NUMBANCO", "Buscar Banco", "", "", "", "", "", "", "", "", "", "", "", "")
            If MdBuscador.Campo_clave_tablas <> 0 Then
                TextBox5.Tag = MdBuscador.Campo_clave_tablas
                TextBox5.Text = MdBuscador.Campo_numero_tablas
                Label6.Text = MdBuscador.Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox5.Focus()
            Case Keys.Down
                TextBox3.Focus()
        End Select
    End Sub
    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox2.Focus()
            Case Keys.Down
                TextBox4.Focus()
        End Select
    End Sub
    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox3.Focus()
            Case Keys.Down
                TextBox5.Focus()
        End Select
    End Sub
    Private Sub TextBox5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox5.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox4.Focus()
            Case Keys.Down
                TextBox2.Focus()
        End Select
    End Sub

    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        If cmdGrabar.Enabled = True And cmdGrabar.Text = "&Grabar" And TextBox2.Text.Trim <> "" Then
            If sentfuncion.Validar_Tabla("CODCTABANCARIA", "CLIENTESCTABANCARIA", _
                                         "NUMCUENTA", TextBox2.Text.Trim, _
                                         Principal.EmpCodigo) = 0 Then
                Mensaje("Código Nuevo!!!")
                TextBox3.Focus()
            Else
                Mensaje("Código Existe..!!!")
                Limpiar()
                TextBox2.Focus()
            End If
        End If
    End Sub

    Private Sub TextBox4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Validated
        If cmdGrabar.Enabled = True And TextBox4.Text.Trim <> "" Then
            If Not ValidarCliente() Then
                Mensaje("El cliente no existe, ingrese otro")
                TextBox4.Focus()
            End If
        End If
    End Sub

    Private Function ValidarCliente() As Boolean
        TextBox4.Tag = 0
        Label5.Text = ""
        If TextBox4.Text.Trim = "" Then Return False
        TextBox4.Tag = sentfuncion.Validar_Tabla("CODCLIENTE", "CLIENTES", "NUMCLIENTE", TextBox4.Text.Trim, Principal.EmpCodigo)
        If Val(TextBox4.Tag) = 0 Then Return False
        Label5.Text = sentfuncion.Descripcion_Tabla("RTRIM(APELLIDO)+', '+RTRIM(NOMBRE)", "CLIENTES", "CODCLIENTE", TextBox4.Tag.ToString, Principal.EmpCodigo)
        Return True
    End Function

    Private Sub TextBox5_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox5.Validated
        If cmdGrabar.Enabled = True And TextBox5.Text.Trim <> "" Then
            If Not ValidarBanco() Then
                Mensaje("El banco no existe, ingrese otro")
                TextBox5.Focus()
            End If
        End If
    End Sub

    Private Function ValidarBanco() As Boolean
        TextBox5.Tag = 0
        Label6.Text = ""
        If TextBox5.Text.Trim = "" Then Return False
        TextBox5.Tag = sentfuncion.Validar_Tabla("CODBANCO", "BANCO", "NUMBANCO", TextBox5.Text.Trim, Principal.EmpCodigo)
        If Val(TextBox5.Tag) = 0 Then Return False
        Label6.Text = sentfuncion.Descripcion_Tabla("DESBANCO", "BANCO", "CODBANCO", TextBox5.Tag.ToString, Principal.EmpCodigo)
        Return True
    End Function


#Region "Acceso a datos"
    Private Function DsRecorrerCodigo(ByVal cod_empresa As Long) As DataSet
        Dim cnn As SqlClient.SqlConnection = ser.Abrir()
        Dim da As New SqlClient.SqlDataAdapter("SELECT CODCTABANCARIA FROM CLIENTESCTABANCARIA WHERE CODEMPRESA = @CODEMPRESA ORDER BY CODCTABANCARIA", cnn)
        da.SelectCommand.Parameters.AddWithValue("@CODEMPRESA", cod_empresa)
        Dim dsCodigo As New DataSet
        Try
            da.Fill(dsCodigo)
        Finally
            cnn.Close()
        End Try
        Return dsCodigo
    End Function

    Private Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Long, ByVal cod_empresa As Long) As DataSet
        Dim cnn As SqlClient.SqlConnection = ser.Abrir()
        Dim da As New SqlClient.SqlDataAdapter("SELECT RTRIM(A.NUMCUENTA) AS NUMCUENTA, RTRIM(A.TITULAR) AS TITULAR, " & _
                                               "ISNULL(RTRIM(C.NUMCLIENTE), '') AS NUMCLIENTE, ISNULL(RTRIM(B.NUMBANCO), '') AS NUMBANCO " & _
                                               "FROM CLIENTESCTABANCARIA A " & _
                                               "LEFT OUTER JOIN CLIENTES C ON A.CODCLIENTE = C.CODCLIENTE " & _
                                               "LEFT OUTER JOIN BANCO B ON A.CODBANCO = B.CODBANCO " & _
                                               "WHERE A.CODCTABANCARIA = @CODCTABANCARIA AND A.CODEMPRESA = @CODEMPRESA", cnn)
        da.SelectCommand.Parameters.AddWithValue("@CODCTABANCARIA", codigo_de_busqueda)
        da.SelectCommand.Parameters.AddWithValue("@CODEMPRESA", cod_empresa)
        Dim dsDescripcion As New DataSet
        Try
            da.Fill(dsDescripcion)
        Finally
            cnn.Close()
        End Try
        Return dsDescripcion
    End Function

    Private Function InsertarRegistro(ByVal numCuenta As String, ByVal titular As String, ByVal codCliente As Long, ByVal codBanco As Long, ByVal codUsuario As Long, ByVal codEmpresa As Long) As Boolean
        Dim cnn As SqlClient.SqlConnection = ser.Abrir()
        Dim codigo As Long = sentfuncion.MaximoMas1("CODCTABANCARIA", "CLIENTESCTABANCARIA", cnn)
        If codigo = 0 Then codigo = 1
        Try
            Dim cmd As New SqlClient.SqlCommand("INSERT INTO CLIENTESCTABANCARIA(CODCTABANCARIA, CODCLIENTE, CODBANCO, NUMCUENTA, TITULAR, CODUSUARIO, CODEMPRESA, FECGRA) " & _
                                                "VALUES (@CODCTABANCARIA, @CODCLIENTE, @CODBANCO, @NUMCUENTA, @TITULAR, @CODUSUARIO, @CODEMPRESA, GETDATE())", cnn)
            cmd.Parameters.AddWithValue("@CODCTABANCARIA", codigo)
            cmd.Parameters.AddWithValue("@CODCLIENTE", codCliente)
            cmd.Parameters.AddWithValue("@CODBANCO", codBanco)
            cmd.Parameters.AddWithValue("@NUMCUENTA", numCuenta)
            cmd.Parameters.AddWithValue("@TITULAR", titular)
            cmd.Parameters.AddWithValue("@CODUSUARIO", codUsuario)
            cmd.Parameters.AddWithValue("@CODEMPRESA", codEmpresa)
            cmd.ExecuteNonQuery()
        Catch
            Return False
        Finally
            cnn.Close()
        End Try
        Return True
    End Function

    Private Function ModificarRegistro(ByVal codigo As Long, ByVal titular As String, ByVal codCliente As Long, ByVal codBanco As Long, ByVal codUsuario As Long) As Boolean
        Dim cnn As SqlClient.SqlConnection = ser.Abrir()
        Try
            Dim cmd As New SqlClient.SqlCommand("UPDATE CLIENTESCTABANCARIA SET TITULAR = @TITULAR, CODCLIENTE = @CODCLIENTE, CODBANCO = @CODBANCO, " & _
                                                "CODUSUARIO = @CODUSUARIO, FECGRA = GETDATE() WHERE CODCTABANCARIA = @CODCTABANCARIA", cnn)
            cmd.Parameters.AddWithValue("@TITULAR", titular)
            cmd.Parameters.AddWithValue("@CODCLIENTE", codCliente)
            cmd.Parameters.AddWithValue("@CODBANCO", codBanco)
            cmd.Parameters.AddWithValue("@CODUSUARIO", codUsuario)
            cmd.Parameters.AddWithValue("@CODCTABANCARIA", codigo)
            cmd.ExecuteNonQuery()
        Catch
            Return False
        Finally
            cnn.Close()
        End Try
        Return True
    End Function

    Private Function EliminarRegistro(ByVal codigo As Long) As Boolean
        Dim cnn As SqlClient.SqlConnection = ser.Abrir()
        Try
            Dim cmd As New SqlClient.SqlCommand("DELETE FROM CLIENTESCTABANCARIA WHERE CODCTABANCARIA = @CODCTABANCARIA", cnn)
            cmd.Parameters.AddWithValue("@CODCTABANCARIA", codigo)
            cmd.ExecuteNonQuery()
        Catch
            Return False
        Finally
            cnn.Close()
        End Try
        Return True
    End Function
#End Region

End Class
