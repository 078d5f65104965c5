' Prints the cheque-exchange report for one exchange request picked by number. The form also shows
' a currency and exchange-rate panel and a gradient background whose colours and window state are
' kept in ElriVo.xml. On load it styles its direct child controls, resets the fields, reads the
' saved layout, and fetches the decimals and today's rate for the selected currency; the Closing
' handler writes the layout back. TextBox1 holds the typed number and its Tag holds the resolved
' key: a '*' search or validation fills the Tag, any text edit zeroes it, and Imprimir refuses to
' run while it is 0.
Imports System.Reflection.Assembly
Imports System.Xml
Imports BD.MSSQL
Partial Public Class ImprimirChequesCambiados
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Builds the report data set in InfChequesCambiados; sentFuncion below does every lookup,
    ''' validation and rate query on this form.
    ''' </summary>
    Dim SentInformes As New SentInformes.Informes
    Dim sentFuncion As New Funcion.Funcion
    Dim condiciones As String = ""
    Dim orden As String = ""
    Dim existencia As Long = 0
    Dim costo As Long = 0
    Dim moneda_informe As Long = 0
    Dim fechadesde As String = "01/01/"
    Dim fechahasta As String = "31/12/"
    Dim ann As New Funcion.Sistema
    Dim CargarDatos As Boolean = True
    Dim ds As New DataSet
    Dim DsMover As New DataSet
    ''' <summary>
    ''' Colour names last set by ColorChanged; the Closing handler saves whatever these hold at that
    ''' moment.
    ''' </summary>
    Dim Color1, Color2 As String
    ''' <summary>
    ''' Shared reader filled by cargarcombobox5; cargarcombobox3 declares its own local reader
    ''' instead.
    ''' </summary>
    Dim dr As SqlClient.SqlDataReader
    ''' <summary>
    ''' Set by DecimalMoneda whenever the report currency changes: decimales is the currency's own
    ''' DECIMALES, canDecimales the decimal count derived from it.
    ''' </summary>
    Dim decimales As Integer
    Dim canDecimales As Integer
    Dim modo As Integer
    Dim modalidad As Integer
    Dim VerCambiado As Integer = 0

#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

#End Region
    ''' <summary>
    ''' Keeps the colour names so the Closing handler can write them to ElriVo.xml.
    ''' </summary>
    Private Sub ColorChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged

        Me.Refresh()
        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString
    End Sub

    ''' <summary>
    ''' Paints the whole client area with a diagonal gradient from the top-left colour to the
    ''' bottom-right one. The empty Catch keeps a failed brush from breaking painting; for example,
    ''' a zero-sized client area while minimised makes the gradient brush throw. The Finally
    ''' disposes the brush only if it was created.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim b As Brush

        Try
            b = New Drawing2D.LinearGradientBrush(ClientRectangle, TopLeftColor.Color, _
                    BottomRightColor.Color, Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(b, ClientRectangle)
        Catch
        Finally
            If Not b Is Nothing Then b.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Forces a full repaint so the gradient is rebuilt for the new client size instead of leaving
    ''' stretched or stale areas.
    ''' </summary>
    Private Sub RangoEstadisticoCompras_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Reads ElriVo.xml from the executable's folder. Load throws if the file is missing. Each
    ''' "add" under configuration/Usuario needs both "key" and "value" attributes, or GetNamedItem
    ''' returns Nothing and the read fails.
    ''' </summary>
    Public Sub Configuraciones()
        ' Locates ElriVo.xml next to the running assembly, so the settings file must be deployed
        ' beside the executable.
        Dim a As System.Reflection.Assembly                        ' Creamos el objeto assembly
        a = System.Reflection.Assembly.GetExecutingAssembly()  ' El assembly obtine la localizacion exacta del ejecutable
        Dim nombre_fichero As String = a.Location   ' El string obtine la localizacion exacta del ejecutable incluyendo el nombre
        Dim dir As String = Nothing   ' Creamos un string
        dir = nombre_fichero                    ' Obtenemos la localizacion incluido el nombre del ejecutable
        dir = System.IO.Path.GetDirectoryName(nombre_fichero)  ' Obtenemos la localizacion sin el nombre del ejecutable

        Dim Directorio As New IO.FileInfo(dir & "\ElriVo.xml")
        Dim configuraciones_xml As New Xml.XmlDocument
        configuraciones_xml.Load(Directorio.FullName)

        Dim hijo As XmlNode
        For Each hijo In configuraciones_xml("configuration")("Usuario")
            If hijo.Name = "add" Then
                ' Value "1" means the form was last closed maximised; any other value opens it in
                ' normal state.
                If hijo.Attributes.GetNamedItem("key").Value = "RangoEstadoChequesCliente" Then

                    If hijo.Attributes.GetNamedItem("value").Value = "1" Then
                        Me.WindowState = FormWindowState.Maximized
                    Else
                        Me.WindowState = FormWindowState.Normal
                    End If
                End If
                If hijo.Attributes.GetNamedItem("key").Value = "RangoEstadoChequesClienteColor1" Then
                    ' Colours are stored by name; a hex name is rebuilt as an ARGB value.
                    Me.TopLeftColor.Color = ColorDesdeNombre(hijo.Attributes.GetNamedItem("value").Value.ToString)

                End If
                If hijo.Attributes.GetNamedItem("key").Value = "RangoEstadoChequesClienteColor2" Then
                    Me.BottomRightColor.Color = ColorDesdeNombre(hijo.Attributes.GetNamedItem("value").Value.ToString)

                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rewrites the three layout keys in ElriVo.xml. The file is reloaded here rather than kept
    ''' from Configuraciones, so any other keys it holds are written back unchanged. Keys that are
    ''' absent from the file are not added, so their settings are simply not saved.
    ''' </summary>
    Private Sub RangoEstadisticoCompras_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Dim a As System.Reflection.Assembly                        ' Creamos el objeto assembly
        a = System.Reflection.Assembly.GetExecutingAssembly()  ' El assembly obtine la localizacion exacta del ejecutable
        Dim nombre_fichero As String = a.Location   ' El string obtine la localizacion exacta del ejecutable incluyendo el nombre
        Dim dir As String = Nothing   ' Creamos un string
        dir = nombre_fichero                    ' Obtenemos la localizacion incluido el nombre del ejecutable
        dir = System.IO.Path.GetDirectoryName(nombre_fichero)  ' Obtenemos la localizacion sin el nombre del ejecutable

        Dim Directorio As New IO.FileInfo(dir & "\ElriVo.xml")
        Dim configuraciones_xml As New Xml.XmlDocument
        configuraciones_xml.Load(Directorio.FullName)

        Dim hijo As XmlNode
        For Each hijo In configuraciones_xml("configuration")("Usuario")
            If hijo.Name = "add" Then
                If hijo.Attributes.GetNamedItem("key").Value = "RangoEstadoChequesCliente" Then
                    ' Stores "1" for maximised and "0" otherwise, the pair that Configuraciones
                    ' reads back.
                    If Me.WindowState = FormWindowState.Maximized Then
                        hijo.Attributes.GetNamedItem("value").Value = "1"
                    Else
                        hijo.Attributes.GetNamedItem("value").Value = "0"
                    End If
                End If
                If hijo.Attributes.GetNamedItem("key").Value = "RangoEstadoChequesClienteColor1" Then
                    hijo.Attributes.GetNamedItem("value").Value = Color1
                End If
                If hijo.Attributes.GetNamedItem("key").Value = "RangoEstadoChequesClienteColor2" Then
                    hijo.Attributes.GetNamedItem("value").Value = Color2
                End If
            End If
        Next
        ' Save overwrites the file in place, so ElriVo.xml must be writable or closing raises an
        ' exception.
        configuraciones_xml.Save(Directorio.FullName)
    End Sub

    ''' <summary>
    ''' Restyles only the direct children of elControl, without recursion; called with Me, controls
    ''' nested inside group boxes keep their designer font and get no Escape handler. Sizes are the
    ''' application-wide Principal values plus a quarter point, so a TAMANO1 of 8 becomes 8.25.
    ''' </summary>
    Private Sub AsignarEventos(ByVal elControl As Control)

        Dim MiFuncion As New Funcion.Funcion
        Dim TAMANO1 As Single = Principal.TAMANO1 + 0.25
        Dim TAMANO2 As Single = Principal.TAMANO2 + 0.25
        Dim TAMANO3 As Single = Principal.TAMANO3 + 0.25
        Dim TAMANO4 As Single = Principal.TAMANO4 + 0.25



        Dim c As Control
        For Each c In elControl.Controls
            ' A ComboBox matches this block and also the one below; the later block runs last, so
            ' combo boxes end up with TAMANO3 and CONCOLOR3.
            If c.GetType.Name = "TextBox" Or c.GetType.Name = "RadioButton" Or c.GetType.Name = "TxtConta" Or c.GetType.Name = "ComboBox" Then
                c.Font = New System.Drawing.Font("Microsoft Sans Serif", TAMANO1, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                ' Principal.CONCOLORn is split into red, green and blue parts by the Funcion
                ' helpers and rebuilt as an opaque colour.
                c.ForeColor = System.Drawing.Color.FromArgb(CType(MiFuncion.ColorRed(Principal.CONCOLOR1), Byte), CType(MiFuncion.ColorGreen(Principal.CONCOLOR1), Byte), CType(MiFuncion.ColorBlue(Principal.CONCOLOR1), Byte))
            End If
            If c.GetType.Name = "Label" Or c.GetType.Name = "GroupBox" Then
                c.Font = New System.Drawing.Font("Microsoft Sans Serif", TAMANO2, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                c.ForeColor = System.Drawing.Color.FromArgb(CType(MiFuncion.ColorRed(Principal.CONCOLOR2), Byte), CType(MiFuncion.ColorGreen(Principal.CONCOLOR2), Byte), CType(MiFuncion.ColorBlue(Principal.CONCOLOR2), Byte))
            End If
            If c.GetType.Name = "CheckBox" Then
                c.Font = New System.Drawing.Font("Microsoft Sans Serif", TAMANO1, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                c.ForeColor = System.Drawing.Color.FromArgb(CType(MiFuncion.ColorRed(Principal.CONCOLOR4), Byte), CType(MiFuncion.ColorGreen(Principal.CONCOLOR4), Byte), CType(MiFuncion.ColorBlue(Principal.CONCOLOR4), Byte))
            End If
            If c.GetType.Name = "Button" Then
                c.Font = New System.Drawing.Font("Microsoft Sans Serif", TAMANO3, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                c.ForeColor = System.Drawing.Color.FromArgb(CType(MiFuncion.ColorRed(Principal.CONCOLOR3), Byte), CType(MiFuncion.ColorGreen(Principal.CONCOLOR3), Byte), CType(MiFuncion.ColorBlue(Principal.CONCOLOR3), Byte))
            End If
            If c.GetType.Name = "ComboBox" Then
                c.Font = New System.Drawing.Font("Microsoft Sans Serif", TAMANO3, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                c.ForeColor = System.Drawing.Color.FromArgb(CType(MiFuncion.ColorRed(Principal.CONCOLOR3), Byte), CType(MiFuncion.ColorGreen(Principal.CONCOLOR3), Byte), CType(MiFuncion.ColorBlue(Principal.CONCOLOR3), Byte))
            End If

            ' Each restyled control closes the form on Escape through Salir.
            AddHandler c.KeyPress, AddressOf Salir

        Next
    End Sub

    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' Keys.Escape is 27, the same code Asc returns for the Escape character, so the key-char
        ' comparison works.
        Dim tecla As Short = Asc(e.KeyChar)
        If tecla = Keys.Escape Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Shows text in the fading WinPopup1 notice; the string "0" shows nothing, which lets callers
    ''' pass a lookup result straight through when it has nothing to report.
    ''' </summary>
    Sub Mensaje(ByVal mensaje_desplegar As String)
        ' Este procedimiento tiene como objetivo mostrar los mensajes de advertencia según parametros
        If mensaje_desplegar <> "0" Then
            WinPopup1.WinPopupTitulo = "ElriVo"    'Titulo de la advertencia
            WinPopup1.WinPopupMensaje = mensaje_desplegar   ' Mensaje a mostrar
            WinPopup1.WinPopupAutoHide = True  ' Tiempo de desaparecion
            WinPopup1.WinPopupGosthSpeed = 25
            WinPopup1.WinPopupAutoShow = True
            WinPopup1.WinPopupGosth = True
        End If
    End Sub
    ''' <summary>
    ''' Clears only the exchange selection; the currency, rate and radio buttons stay as they are.
    ''' </summary>
    Sub LimpiarNuevo()
        Me.TextBox1.Text = ""
        Me.TextBox1.Tag = 0
        Me.Label2.Text = ""
        Me.Label4.text = ""
        Me.TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Full reset used on load. Refilling ComboBox5 fires its SelectedIndexChanged, which re-reads
    ''' the currency decimals and rate. Checking RadioButton3 runs its handler, which clears
    ''' TextBox1 again.
    ''' </summary>
    Sub Limpiar()
        Me.TextBox1.Text = ""
        Me.TextBox2.Text = ""
        ComboBox5.Items.Clear()
        cargarcombobox5()
        ComboBox5.Enabled = True
        RadioButton3.Checked = True
        RadioButton4.Checked = False
        ComboBox3.Items.Clear()
        Campo_clave_tablas = 0
        TextBox1.Focus()

    End Sub
    Private Sub cargarcombobox5()
        Dim indice As Integer = 0
        ' Lists the company's currencies and preselects the one with PRIORIDAD 1. If several have
        ' it the last one wins; if none does, index 0 is chosen and the Tag stays "0".
        dr = sentFuncion.lista_moneda(EmpCodigo)
        ComboBox5.Tag = "0"
        Do While dr.Read
            ComboBox5.Items.Add(dr.Item("DESMONEDA"))
            If dr.Item("PRIORIDAD") = 1 Then
                ComboBox5.Tag = dr.Item("CODMONEDA")
                indice = ComboBox5.Items.Count - 1
            End If
        Loop
        dr.Close()
        ' After Items.Clear the index is -1, so this assignment always raises
        ' SelectedIndexChanged, which replaces the Tag with the code looked up from the
        ' description.
        ComboBox5.SelectedIndex = indice
    End Sub
    ''' <summary>
    ''' Sets captions, fonts and tooltips that are not left to the designer; Label4 is shown in red
    ''' to mark the cheque's drawer.
    ''' </summary>
    Sub texto()
        Me.Label1.Text = "Cambio N°:"
        Me.Label2.Text = ""
        Me.Label4.Text = ""
        Me.Label3.Text = "Estado"
        Me.CheckBox3.Text = "Listar Todos"
        Me.RadioButton2.Checked = True
        Me.Label1.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label2.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label4.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label30.Text = "Moneda"
        Me.Label29.Text = "Cotización"
        Me.RadioButton1.Text = "Todos en Moneda del Informe"
        Me.RadioButton2.Text = "Totales en Moneda del Informe"
        Me.GroupBox3.Text = "Moneda del informe"
        Me.GroupBox5.Text = "Opciones"
        ' The rate box uses the application-wide decimal count for amounts, not the count of the
        ' selected currency.
        TxtMoneda1.TxtMonedaDecimales = CANDECIMALESIMPORTE
        Me.cmdMostrar.Text = "&Imprimir"
        Tool.SetToolTip(Me.cmdMostrar, "Imprime el cambio de cheque")
        Me.cmdLimpiar.Text = "&Limpiar"
        Tool.SetToolTip(Me.cmdLimpiar, "Limpia todos los criterios de seleccion")
    End Sub
    Private Sub cargarcombobox3()
        Dim db As New BD.ABD
        Dim cn As SqlClient.SqlConnection
        Dim cms As New SqlClient.SqlCommand
        Me.ComboBox3.Items.Add("TODOS")
        cn = db.Abrir
        Dim consulta As String = ""
        consulta = ""
        consulta = "SELECT CODESTADO AS CODIGO, " & _
                     "DESESTADO AS ESTADO " & _
                     "FROM ESTADOCHEQUE  " & _
                     "WHERE CODEMPRESA = @CODEMPRESA "

        Try
            cms = New SqlClient.SqlCommand(consulta, cn)
            cms.Parameters.AddWithValue("@CODEMPRESA", EmpCodigo)
            Dim dr As SqlClient.SqlDataReader
            dr = cms.ExecuteReader
            Try
                While dr.Read
                    ComboBox3.Items.Add(dr.Item("ESTADO"))
                End While
            Catch
            Finally
                ' The inner Finally closes the reader and the connection even if reading fails
                ' part way.
                dr.Close()
                cn.Close()
                db.Cerrar(cn)
            End Try
        Finally
        End Try
    End Sub
    Private Sub RangoEstadoChequeClientes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        AsignarEventos(Me)
        Limpiar()
        texto()
        Configuraciones()
        DecimalMoneda()
        MonedaCotizacion()
        TextBox1.Focus()
        RadioButton3.Checked = True

    End Sub
    ''' <summary>
    ''' Passes the table and column names to the BuscarCodigo dialog through the shared CodigoBus,
    ''' NumCodigoBus, DescripcionBus and NombreTablaBus variables. Campo_clave_tablas is zeroed
    ''' first, so a cancelled search leaves it at 0.
    ''' </summary>
    Sub BuscarCodigo(ByVal nombre_tabla As String, _
                 ByVal nombre_campo_descripcion As String, _
                 ByVal nombre_campo_codigo As String, _
                 ByVal nombre_campo_numcodigo As String, _
                 Optional ByVal ordenbusqueda As Long = 0)
        Dim buscador As New BuscarCodigo
        Campo_clave_tablas = 0
        CodigoBus = nombre_campo_codigo
        NumCodigoBus = nombre_campo_numcodigo
        DescripcionBus = nombre_campo_descripcion
        NombreTablaBus = nombre_tabla
        buscador.Text = nombre_tabla
        buscador.ShowDialog()
        If buscador.DialogResult = DialogResult.OK Then
            Dim res As Parametros = buscador.ResultadoBusqueda
            Campo_clave_tablas = res.CodBuscar
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
        buscador.Dispose()
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress

        Dim tecla As Short = Asc(e.KeyChar)
        ' Enter (13) moves focus to the print button, which runs TextBox1's validation on the way
        ' out.
        If tecla = 13 Then
            cmdMostrar.Focus()
        End If
        ' '*' (42) opens the search. RadioButton4 searches exchanges whose cheques are in
        ' CAJACHEQUESRECIBIDOS; otherwise it searches CHEQUERECIBIDO. Both exclude cheques that
        ' already have rows in CREDITOSCHEQUE.
        If tecla = 42 Then
            If RadioButton4.Checked Then
                Buscar_Tabla("CAMBIOCHEQUE CC INNER JOIN CAJACHEQUESRECIBIDOS CR ON CC.NUMCHEQUE = CR.NUMCHEQUE INNER JOIN BANCO B ON B.CODBANCO = CR.CODBANCO INNER JOIN ESTADOCHEQUE E ON E.CODESTADO = CR.CODESTADO" _
                             , "MAX(RTRIM(CR.LIBRADOR))", "CC.CODCAMBIO", "MAX(RTRIM(CR.NUMCHEQUE))", _
                             "Buscar Cheque", "(SELECT COUNT(NUMCHEQUE) FROM CREDITOSCHEQUE WHERE NUMCHEQUE = CR.NUMCHEQUE AND CODBANCO = CR.CODBANCO)= 0 AND CR.CODEMPRESA = ", "CC.CODCAMBIO,CC.NUMCAMBIO", "", "RTRIM(CC.NUMCAMBIO)", "Nro Cambio", "MAX(CONVERT(VARCHAR(10), CC.FECHACAMBIO, 103))", "Fecha Cambio", "", "", "", "", "")
            Else
                Buscar_Tabla("CAMBIOCHEQUE CC INNER JOIN CHEQUERECIBIDO CR ON CC.NUMCHEQUE = CR.NUMCHEQUE INNER JOIN BANCO B ON B.CODBANCO = CR.CODBANCO INNER JOIN ESTADOCHEQUE E ON E.CODESTADO = CR.CODESTADO" _
                             , "MAX(RTRIM(CR.LIBRADOR))", "CC.CODCAMBIO", "MAX(RTRIM(CR.NUMCHEQUE))", _
                             "Buscar Cheque", "(SELECT COUNT(NUMCHEQUE) FROM CREDITOSCHEQUE WHERE NUMCHEQUE = CR.NUMCHEQUE AND CODBANCO = CR.CODBANCO)= 0 AND CR.CODEMPRESA = ", "CC.CODCAMBIO,CC.NUMCAMBIO", "", "RTRIM(CC.NUMCAMBIO)", "Nro Cambio", "MAX(CONVERT(VARCHAR(10), CC.FECHACAMBIO, 103))", "Fecha Cambio", "", "", "", "", "")
            End If
            If Campo_clave_tablas <> "0" Then
                ' Text must be set before Tag: setting Text raises TextChanged, which zeroes the
                ' Tag, so the reverse order would lose the selected key.
                TextBox1.Text = Campo1_clave
                TextBox1.Tag = Campo_clave_tablas
                Label2.Text = Campo2_clave
                label4.text = Campo_descripcion_tablas
                TextBox1.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
                TextBox1.ForeColor = System.Drawing.Color.Red
                Label4.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
                Label4.ForeColor = System.Drawing.Color.Red
            End If
            ' Marking the key handled keeps the '*' out of the box.
            e.Handled = True
        End If
        If tecla = 0 Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' '*' searches clients and binds TextBox2 to the NUMCODIGO column of the returned row. Old
    ''' bindings are cleared first because a second binding on Text would throw. The data set must
    ''' contain a table named "Table" with that column.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim tecla As Short = Asc(e.KeyChar)
        If tecla = 13 Then
        End If
        If tecla = 42 Then

            Dim ds1 As New DataSet
            Buscar_Tabla_Ultimo("CLIENTES", "RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", "CODCLIENTE", "NUMCLIENTE", "Cliente", "", "", "", "", "", "", "", "", "", "", "")
            TextBox2.DataBindings.Clear()
            ds1.Dispose()
            ds1.Clear()
            ds1 = sentFuncion.DsRecorrerTabla("NUMCLIENTE", "CLIENTES", "CODCLIENTE", Campo_clave_tablas, EmpCodigo)
            TextBox2.DataBindings.Add(New Binding("Text", ds1, "Table.NUMCODIGO"))

            e.Handled = True
        End If
        If tecla = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
                TextBox2.Focus()
            Case Keys.Up
        End Select
    End Sub
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                TextBox1.Focus()
            Case Keys.Down
        End Select
    End Sub
    Private Sub cmdLimpiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLimpiar.Click
        LimpiarNuevo()
    End Sub

    Private Sub cmdMostrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMostrar.Click
        ' A Tag of 0 means the number was never resolved, either because it was never validated or
        ' because it was edited afterwards.
        If TextBox1.Tag = 0 Then
            Mensaje("Solicitud de cambio no encontrada, verifique...")
            Exit Sub
        End If
        InfChequesCambiados()
    End Sub
    Private Sub ArmarCondicion()
        condiciones = ""
    End Sub

    ''' <summary>
    ''' The lookup runs only while Tag is 0, that is, when the number was typed rather than picked
    ''' with '*'. A nonzero Tag stays until the text changes, LimpiarNuevo or a payment mode change resets it.
    ''' </summary>
    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated

        If TextBox1.TextLength > 0 Then
            If TextBox1.Tag = 0 Then
                ' Fills Label2 with the exchange date in style 103 (dd/mm/yyyy) and shows any
                ' message the lookup returns. The following call then resolves the typed number to
                ' its CODCAMBIO key.
                Mensaje(sentFuncion.descripcion_rango(TextBox1, Label2, "NUMCAMBIO", "CAMBIOCHEQUE", "CONVERT(VARCHAR(10),FECHACAMBIO, 103)", EmpCodigo))
                TextBox1.Tag = sentFuncion.Validar_Tabla("CODCAMBIO", "CAMBIOCHEQUE", "NUMCAMBIO", TextBox1.Text, EmpCodigo)
            Else
                Exit Sub
            End If

            If TextBox1.Tag = 0 Then
                Mensaje("Código de cambio no existe")
                TextBox1.Focus()
                Exit Sub
            End If

            ' An exchange links to either a collection or a cash-box entry; ISNULL turns a missing
            ' link into 0. With no entry, the drawer is taken from CHEQUERECIBIDO through the
            ' collection; otherwise from CAJACHEQUESRECIBIDOS through the entry.
            Dim cobranza As Integer = sentFuncion.Validar_Tabla("ISNULL(CODCOBRANZA,0)", "CAMBIOCHEQUE", "CODCAMBIO", TextBox1.Tag, EmpCodigo)
            Dim ingreso As Integer = sentFuncion.Validar_Tabla("ISNULL(CODINGRESO,0)", "CAMBIOCHEQUE", "CODCAMBIO", TextBox1.Tag, EmpCodigo)
            If ingreso = 0 Then
                Label4.Text = sentFuncion.Descripcion_Tabla("RTRIM(LIBRADOR)", "CHEQUERECIBIDO", "CODCOBRANZA", cobranza, EmpCodigo)
            Else

                Label4.Text = sentFuncion.Descripcion_Tabla("RTRIM(LIBRADOR)", "CAJACHEQUESRECIBIDOS", "CODINGRESO", ingreso, EmpCodigo)
            End If
            TextBox1.Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
            TextBox1.ForeColor = System.Drawing.Color.Red
        End If
    End Sub

    Private Sub TextBoX2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
    End Sub
    Sub DecimalMoneda()
        ' Any nonzero DECIMALES gives the global CANDECIMALESIMPORTE, not the currency's own
        ' figure. For example, DECIMALES 3 still yields CANDECIMALESIMPORTE, while 0 yields 0.
        decimales = sentFuncion.Descripcion_Tabla("DECIMALES", "MONEDA", "CODMONEDA", ComboBox5.Tag, EmpCodigo)
        If decimales = 0 Then
            canDecimales = 0
        Else
            canDecimales = CANDECIMALESIMPORTE
        End If
    End Sub
    ''' <summary>
    ''' Builds today's date as a zero-padded day, a zero-padded month and a four-digit year joined
    ''' by slashes, the form Moneda_Cotizacion receives here.
    ''' </summary>
    Private Function funFecha() As String
        Dim AnnFecha As String = Format(Now, "dd")
        AnnFecha &= "/" & Format(Now, "MM")
        AnnFecha &= "/" & Format(Now, "yyyy")
        Return AnnFecha
    End Function

    ''' <summary>
    ''' Gets today's rate for the currency in ComboBox5.Tag. The temporary binding copies the first
    ''' row's Cotizacion1Venta into the box, and clearing it at once keeps later typing from writing
    ''' back to the data set. An empty text makes the Decimal conversion throw, so the error box
    ''' appears, and then the Finally adds the missing-rate popup.
    ''' </summary>
    Private Sub MonedaCotizacion()
        Try
            Dim rs As New DataSet
            rs = sentFuncion.Moneda_Cotizacion(EmpCodigo, ComboBox5.Tag, funFecha)
            TxtMoneda1.DataBindings.Clear()

            TxtMoneda1.DataBindings.Add(New Binding("Text", rs, "Table.Cotizacion1Venta"))
            TxtMoneda1.DataBindings.Clear()
            Dim Dec As Decimal = TxtMoneda1.Text
            TxtMoneda1.TextoSQL(TxtMoneda1.Text)
        Catch ex As Exception
            MsgBox("Error" & vbCrLf & ex.Message)
        Finally
            If Me.TxtMoneda1.Text.Length = 0 Then
                Mensaje("No existe una cotización cargada para la fecha " + funFecha() + " , por favor ingrese una")
            End If
        End Try

    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox5.SelectedIndexChanged
        ' Skips the blank text that appears while the list is being cleared and refilled.
        If ComboBox5.Text.Trim.Length = 0 Then Exit Sub
        ComboBox5.Tag = sentFuncion.Validar_Tabla("CODMONEDA", "MONEDA", "DESMONEDA", ComboBox5.Text, EmpCodigo)
        DecimalMoneda()
        MonedaCotizacion()
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' Any edit, including one made by code, drops the resolved key so that validation runs
        ' again.
        TextBox1.Tag = 0
    End Sub
    ''' <summary>
    ''' The two radio buttons act as a pair by hand. Switching modes clears the selection, because a
    ''' key found in one cheque table does not belong to the other search.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked Then
            RadioButton3.Checked = False
            TextBox1.Text = ""
            TextBox1.Tag = 0
            Label2.Text = ""
            Label4.Text = ""
            TextBox1.Focus()
        End If
    End Sub
    Private Sub RadioButton3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton3.Checked Then
            RadioButton4.Checked = False
            TextBox1.Text = ""
            TextBox1.Tag = 0
            Label2.Text = ""
            Label4.Text = ""
            TextBox1.Focus()
        End If
    End Sub

    '-----INFORME CHEQUES CAMBIADOS-----

    ''' <summary>
    ''' Hands the report the cheques of the exchange request whose key TextBox1.Tag holds.
    ''' </summary>
    Private Sub InfChequesCambiados()
        Dim rpt As New Reportes.infChequesCambiados
        Dim ver As New VerInformes
        ' Val turns the Tag into a number, so a Tag of 0 would request exchange 0; the Click
        ' handler blocks that case.
        rpt.SetDataSource(SentInformes.InfChequesCambiados(EmpCodigo, EmpDescripcion, Val(TextBox1.Tag)))
        ver.MyCrystalReportViewer1.DisplayGroupTree = False
        ver.MyCrystalReportViewer1.ReportSource = rpt
        ver.WindowState = FormWindowState.Maximized
        ' The viewer is shown modelessly and maximised, so each print opens a separate report
        ' window.
        ver.Show()
    End Sub
End Class
