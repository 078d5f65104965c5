Imports ConexionBD.ConexionBD
Imports Utilidades.Utilidades1
Imports System.IO
Imports Redimensionar
Imports Comprobaciones.Comprobaciones

Public Class frmPrincipal
    Dim seRellena As Boolean = False
    Dim bd1 As ConexionBD.ConexionBD
    Dim bindingsource1 As New BindingSource

    Public codigo As Long = -1
    Dim ruta_fich_signo_registro As String = ""
    Dim ut As Utilidades.Utilidades1
    Dim servidor As String = ResDin.Sondeos
    Dim cols As Redimensionar.Colorear

    Private Shared instancia As frmPrincipal

    Public Shared ReadOnly Property Instance(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades.Utilidades1) As frmPrincipal
        Get
            If (instancia Is Nothing) Then
                instancia = New frmPrincipal(_bd, _ut)
            Else
                instancia.Activate()
            End If
            Return instancia
        End Get
    End Property

    Private Sub frmPrincipal_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        instancia = Nothing
    End Sub


    Private Sub cmdSalir_Click(sender As Object, e As System.EventArgs) Handles cmdSalir.Click
        codigo = -1
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub New(ByVal _bd As ConexionBD.ConexionBD, ByVal _ut As Utilidades.Utilidades1)

        bd1 = _bd
        ut = _ut
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        Dim m_fr As New Redimensionar.Redimensionar
        m_fr.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)
        cols = New Redimensionar.Colorear(bd1.conexion, ut.disco_num, ut.proc)

        cols.ColorearFormulario(Me)
        If UCase(bd1.conexion.connectionstring).Contains("SELVINO") Then
            servidor = ResDin.Sondeos
        ElseIf UCase(bd1.conexion.connectionstring).Contains("SYLALIX") Then
            servidor = ResDin.Sondeos_dranorix
        End If

    End Sub

    Public Sub New()
        bd1 = ConexionBD.ConexionBD.AbrirConexion()
        ut = New Utilidades.Utilidades1(bd1.conexion, "000", ResDin.cadena_Us, ResDin.version, Application.StartupPath)
        InitializeComponent()
        Dim m_fr As New Redimensionar.Redimensionar
        m_fr.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)
        cols = New Redimensionar.Colorear(bd1.conexion, ut.disco_num, ut.proc)

        cols.ColorearFormulario(Me)

        If UCase(bd1.conexion.connectionstring).Contains("SELVINO") Then
            servidor = ResDin.Sondeos
        End If
    End Sub
    Private Sub frmPrincipal_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        Me.BackColor = cols.ObtenerColor_Barras

        ruta_fich_signo_registro = bd1.conexion.DataSource.Replace(System.IO.Path.GetFileName(bd1.conexion.DataSource), "") + "Utilidades\productos_rec_equiv.txt"
        colorcarPaneles()
        cargarDatosInicio()
        cargarImpuestos()

        rellerno_grid()
        gridSecciones_SelectionChanged()


        Panel3.Top = Panel1.Height + 1
        Panel2.Top = Panel1.Height + Panel3.Height + 2

    End Sub

    Public Sub colorcarPaneles()
        frOkCancel.Top = cmdAyuda.Top
        frOkCancel.Left = 0
        frOkCancel.Width = Me.ClientSize.Width

        cmdYoutube.Location = cmdAyuda.Location
        If servidor = ResDin.Sondeos Then
            cmdAyuda.Visible = False
            cmdYoutube.Visible = True
        End If
        If servidor = ResDin.Sondeos_dranorix Then
            cmdAyuda.Visible = True
            cmdYoutube.Visible = False
        End If
    End Sub

    Public Sub cargarImpuestos()
        Dim cadena As String
        cadena = "select distinct(impuesto) from configuracion_impuestos"

        Dim sqlReader As DataTableReader = bd1.ConsultaBD_DataTableReader(cadena)
        While sqlReader.Read
            If Not IsDBNull(sqlReader(0)) Then
                cmbImpuesto.Items.Add(sqlReader(0))
            End If
        End While

        sqlReader.Close()
    End Sub

    Private Sub cargarDatosInicio()
        Me.txtNombre.Text = ""
        txtBuscaNombre.Text = ""

        txtRecargo.Text = ""
        cmbImpuesto.Text = ""

        codigo = -1

    End Sub


#Region "rellerno_grid"

    Private Sub rellerno_grid()
        Dim sel As String = "SELECT codigo as 'Codigo_secc', nombre, Impuesto, RecargoEquiv from Configuracion_prod_recargo_equiv "
        sel = sel & " ORDER BY Nombre ASC"
        Dim dtb1 As DataTable = bd1.ConsultaBD_DataTable(sel)
        gridSecciones.DataSource = dtb1

        bindingsource1.DataSource = dtb1
    End Sub


    Private Sub gridSecciones_SelectionChanged()

        seRellena = False
        If gridSecciones.Rows.Count > 0 Then
            Dim fila As DataGridViewRow
            Dim indice As Long
            If gridSecciones.CurrentRow Is Nothing Then
                indice = 0
            Else
                indice = gridSecciones.CurrentRow.Index
            End If

            fila = gridSecciones.Rows.Item(indice)
            Me.codigo = fila.Cells("Codigo_secc").Value

            Me.txtNombre.Text = IIf(IsDBNull(fila.Cells("nombre").Value), "", fila.Cells("nombre").Value)

            Me.cmbImpuesto.Text = IIf(IsDBNull(fila.Cells("Impuesto").Value), "", fila.Cells("Impuesto").Value)
            Me.txtRecargo.Text = IIf(IsDBNull(fila.Cells("RecargoEquiv").Value), "", fila.Cells("RecargoEquiv").Value)
            txtBuscaNombre.Text = ""

            fila = Nothing
        Else

            cargarDatosInicio()

        End If
        seRellena = True
    End Sub


#End Region

    Private Sub txtNombre_GotFocus(sender As Object, e As System.EventArgs) Handles cmbImpuesto.GotFocus, txtNombre.GotFocus, txtRecargo.GotFocus
        sender.BackColor = Color.Yellow
    End Sub
    Private Sub txtNombre_LostFocus(sender As Object, e As System.EventArgs) Handles cmbImpuesto.LostFocus, txtNombre.LostFocus, txtRecargo.LostFocus
        sender.BackColor = Color.White
    End Sub
    Private Sub gridSecciones_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridSecciones.CellClick
        Dim fila As Long = e.RowIndex

        If fila < 0 Or fila >= gridSecciones.Rows.Count Then
            fila = -1
        End If

        If fila > -1 Then
            gridSecciones.ClearSelection()
            gridSecciones.CurrentCell = gridSecciones.Rows.Item(fila).Cells("nombre")
            gridSecciones.Refresh()

            gridSecciones_SelectionChanged()
        End If
    End Sub
    Private Function averiguo_ultimo_cod() As Long
        Dim cont As Long = 1
        Dim cad_ord_sql As String
        cad_ord_sql = "select max(codigo) as contador from configuracion_prod_recargo_equiv"
        Dim sqlReader As DataTableReader = bd1.ConsultaBD_DataTableReader(cad_ord_sql)
        If sqlReader.Read Then
            cont = IIf(IsDBNull(sqlReader("contador")), 0, sqlReader("contador"))
            cont += 1
        End If
        sqlReader.Close()
        Return cont
    End Function
    Private Sub cmdGuardar_Click(sender As System.Object, e As System.EventArgs) Handles cmdGuardar.Click
        If camposObligatorios() Then
            Dim sql As String = ""

            sql = sql & "nombre=" + Me.txtNombre.Text + ","
            sql = sql & "impuesto=" + cmbImpuesto.Text + ","
            sql = sql & "RecargoEquiv=" + txtRecargo.Text + ","


            If codigo = -1 Then
                codigo = averiguo_ultimo_cod()
                sql = sql & "codigo=" + CStr(codigo) + ","

                bd1.Insert_BD_Local("configuracion_prod_recargo_equiv", sql, "")
            Else

                bd1.Update_BD_Local("configuracion_prod_recargo_equiv", sql, "codigo=" + CStr(codigo))

            End If

            Call rellerno_grid()
            cargarOkCancel(False)

        End If
    End Sub
    Private Function camposObligatorios() As Boolean
        Dim ok As Boolean = False
        If Me.txtNombre.Text.Length > 0 Then
            ok = True
        Else
            MsgBox("Debe escribir el nombre del Grupo de Secciones.", MsgBoxStyle.Information, "Comprobación de campos obligatorios.")
            Me.txtNombre.Focus()
        End If
        Return ok
    End Function
    Private Sub cmdNuevo_Click(sender As System.Object, e As System.EventArgs) Handles cmdNuevo.Click
        cargarDatosInicio()
        Me.txtNombre.Focus()
        cargarOkCancel(True)
    End Sub
    Private Sub cmdEliminar_Click(sender As System.Object, e As System.EventArgs) Handles cmdEliminar.Click

        If ut.ObtenerTipoLic = ResDin.tol Then
            Dim f As New Avisos.frmModCaducado
            f.ShowDialog()

        Else

            frEliminar.Location = New System.Drawing.Point(0, 0)
            frEliminar.Size = Panel3.Size

            frEliminar.Visible = True

            lblDescripcion.Text = txtNombre.Text

            cmdEliminar.Visible = False
            cmdNuevo.Visible = False
            cmdSalir.Visible = False

        End If


    End Sub

    Private Sub cmdCancelarEliminar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelarEliminar.Click
        frEliminar.Visible = False
        cmdEliminar.Visible = True
        cmdNuevo.Visible = True
        cmdSalir.Visible = True
    End Sub

    Private Sub cmdEliminarProveedor_Click(sender As System.Object, e As System.EventArgs) Handles cmdEliminarProveedor.Click

        frEliminar.Visible = False
        bd1.Delete_BD_Local("configuracion_prod_recargo_equiv", "codigo=" & CStr(codigo))

        cargarDatosInicio()
        rellerno_grid()
        gridSecciones_SelectionChanged()

        cargarOkCancel(False)

        cmdEliminar.Visible = True
        cmdNuevo.Visible = True
        cmdSalir.Visible = True

    End Sub

    Private Sub cmdAyuda_Click(sender As System.Object, e As System.EventArgs) Handles cmdAyuda.Click

        If File.Exists(Application.StartupPath & "\Documentacion\" & LCase(Replace(lblTitulo.Text, " ", "")) + ".pdf") Then

            System.Diagnostics.Process.Start(Application.StartupPath & "\Documentacion\" & LCase(Replace(lblTitulo.Text, " ", "")) + ".pdf")

        Else

            MsgBox("El archivo de ayuda del programa está incompleto. Falta el archivo" + vbCrLf + LCase(Replace(lblTitulo.Text, " ", "")) + ".pdf." + vbCrLf + "Por favor envie email a info@rallatro.example comunicando la circunstancia." + vbCrLf + vbCrLf + "Esue debe estar en la ruta " + Application.StartupPath + "\Documentacion", MsgBoxStyle.Information, "Comprobación de ayuda en documento pdf")

        End If

    End Sub

    Private Sub cargarOkCancel(ByVal mostrar As Boolean)

        frOkCancel.Visible = mostrar
    End Sub


    Private Sub cmdCancelar_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancelar.Click
        cargarDatosInicio()
        gridSecciones_SelectionChanged()
        cargarOkCancel(False)
    End Sub

    Private Sub txtNombre_TextChanged(sender As Object, e As System.EventArgs) Handles txtNombre.TextChanged
        If seRellena = True Then
            cargarOkCancel(True)
        End If
    End Sub


    Private Sub txtBuscaNombre_TextChanged(sender As Object, e As System.EventArgs) Handles txtBuscaNombre.TextChanged
        Filtrar_DataGridView(sender.text, "nombre", gridSecciones)
    End Sub

    Function Filtrar_DataGridView(ByVal texto As String, ByVal campo As String, ByVal DataGridView As DataGridView) As Integer

        If bindingsource1.DataSource Is Nothing Then Return (0)
        ' muestra la cantidad de registros según el filtro utilizado
        ' El campo puede ser por ejemplo: [Numero]
        Try
            Dim filtro As String = String.Empty
            If texto.Length > 0 Then
                filtro = campo & " LIKE '%" + texto + "%'"
            End If
            bindingsource1.Filter = filtro
            DataGridView.DataSource = bindingsource1.DataSource
            Return (bindingsource1.Count)
        Catch ex As Exception
        End Try
        Return (0)

    End Function

    Private Sub cmdYoutube_Click(sender As Object, e As EventArgs) Handles cmdYoutube.Click
        System.Diagnostics.Process.Start("https://youtu.be/T9nQGvf-K_U")
    End Sub


    Private Function enUs() As Boolean


        Dim usado As Boolean = False
        Dim sqlReader As DataTableReader
        Dim cad_ord_sql As String

        cad_ord_sql = "select sum(art.cantidad) as cantidad from ("
        cad_ord_sql = cad_ord_sql & " select cantidad, codigo_P from albaran_linea "
        cad_ord_sql = cad_ord_sql & " union all select cantidad, codigo_P from albaranes_linea "
        cad_ord_sql = cad_ord_sql & ")  as art inner join productos as p on p.codigo =art.codigo_P"
        cad_ord_sql = cad_ord_sql & " where p.Codigo_rec_equiv =" & CStr(codigo)

        sqlReader = bd1.ConsultaBD_DataTableReader(cad_ord_sql)

        If sqlReader.Read Then
            If Not IsDBNull(sqlReader.Item("cantidad")) Then
                If sqlReader.Item("cantidad") > 0 Then
                    usado = True
                End If
            End If
        End If

        If usado = False Then

            cad_ord_sql = "select sum(art.cantidad) as cantidad from ("
            cad_ord_sql = cad_ord_sql & " select cantidad, codigo_P from albaran_linea_fut "
            cad_ord_sql = cad_ord_sql & " )  as art inner join productos as p on p.codigo =art.codigo_P"
            cad_ord_sql = cad_ord_sql & " where p.Codigo_rec_equiv =" & CStr(codigo)
            sqlReader = bd1.ConsultaBD_DataTableReader(cad_ord_sql)
            If sqlReader.Read Then
                If Not IsDBNull(sqlReader.Item("cantidad")) Then
                    If sqlReader.Item("cantidad") > 0 Then
                        usado = True
                    End If
                End If
            End If
        End If

        Return usado
    End Function

    Private Sub cmdColor_Click(sender As System.Object, e As System.EventArgs)

        Dim dialogoColor As New ColorDialog
        Dim c_elegido As String
        If dialogoColor.ShowDialog() = DialogResult.OK Then
            c_elegido = dialogoColor.Color.ToArgb
            If c_elegido.Length > 0 Then
                sender.Tag = c_elegido
                sender.BackColor = dialogoColor.Color
                If seRellena = True Then
                    cargarOkCancel(True)
                End If
            End If
        End If
    End Sub
    Private Sub cmdAñadirFoto_Click(sender As System.Object, e As System.EventArgs)

        Dim dialogoImagen As New OpenFileDialog
        dialogoImagen.Title = "Seleccione imagen para vacaciones del empleado " + Me.txtNombre.Text
        dialogoImagen.InitialDirectory = Application.StartupPath.ToString & "\Imagenes"
        dialogoImagen.Filter = "Archivos gif (*.gif) |*.gif|Archivos jpg (*.jpg)|*.jpg|Archivos bmp (*.bmp)|*.bmp"
        dialogoImagen.FilterIndex = 1
        dialogoImagen.RestoreDirectory = True
        Dim rutaFoto As String
        If dialogoImagen.ShowDialog() = DialogResult.OK Then
            rutaFoto = dialogoImagen.FileName
            If rutaFoto.Length > 0 Then
                Dim esValida As Boolean = esValidaFoto(rutaFoto)
                If esValida Then
                    sender.Tag = rutaFoto
                    sender.Load(rutaFoto)
                    If seRellena = True Then
                        cargarOkCancel(True)
                    End If
                Else
                    MsgBox("El tamaño de la imagen es superior a 75K, no se admite. Por favor utilice otra.", MsgBoxStyle.Information, "Cargar foto empleado.")
                End If
            End If
        End If
    End Sub
    Private Function esValidaFoto(ByVal dir_imagen_a_comprobar As String) As Boolean
        ' Comprueba el tamaño en Kbytes máximo: 75K permitido
        Dim bytesFoto As Long = FileLen(dir_imagen_a_comprobar)
        If bytesFoto > 75000 Then
            Return False
        Else
            Return True
        End If
    End Function

#Region "RBs de productos pedidos, futuros y recibidos, comprometidos"
    Private Sub rbpedidos_CheckedChanged(sender As System.Object, e As System.EventArgs)
        If seRellena = True Then
            cargarOkCancel(True)
        End If

    End Sub

#End Region

    Private Sub txtGrupoDescuento_Enter(sender As Object, e As EventArgs)

        If seRellena = True Then
        End If
    End Sub

    Private Sub txtEnLinea_LostFocus(sender As Object, e As EventArgs)
        If seRellena = True Then
        End If
    End Sub

    Private Sub txtRecargo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRecargo.KeyPress
        Dim comprueba As New Comprobaciones.Comprobaciones
        e.KeyChar = comprueba.textoNumerico(e.KeyChar, sender, 3)
    End Sub

    Private Sub txtRecargo_TextChanged(sender As Object, e As EventArgs) Handles txtRecargo.TextChanged
        If seRellena Then cargarOkCancel(True)
    End Sub

    Private Sub cmbImpuesto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbImpuesto.SelectedIndexChanged
        If seRellena Then cargarOkCancel(True)
    End Sub

End Class
