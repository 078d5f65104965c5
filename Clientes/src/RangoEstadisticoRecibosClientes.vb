Imports System.IO
Imports System.Xml

''' <summary>
''' For each client and kind of voucher, how many receipts were issued between two dates and their total.
''' Mostrar hands the typed ranges to SentInformes.InfEstadisticoRecibosClientes and shows the result in InfEstadisticoRecibosClientes.
''' </summary>
Public Class RangoEstadisticoRecibosClientes
    Inherits System.Windows.Forms.Form
    Private SentInformes As New SentInformes.Informes
    Private sentFuncion As New Funcion.Funcion
    Dim Color1 As String
    Dim Color2 As String

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub ColorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TopLeftColor.ColorChanged, BottomRightColor.ColorChanged
        Me.Refresh()
        Color1 = TopLeftColor.Color.Name.ToString
        Color2 = BottomRightColor.Color.Name.ToString
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim mybrush As Drawing.Brush = Nothing
        Try
            mybrush = New Drawing2D.LinearGradientBrush(Me.ClientRectangle, TopLeftColor.Color, BottomRightColor.Color, Drawing2D.LinearGradientMode.ForwardDiagonal)
            e.Graphics.FillRectangle(mybrush, Me.ClientRectangle)
        Catch
        Finally
            If Not mybrush Is Nothing Then mybrush.Dispose()
        End Try
    End Sub

    Private Sub RangoEstadisticoRecibosClientes_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Window state and colours kept in ElriVo.xml beside the program, under the keys RangoEstadisticoRecibosClientes,
    ''' RangoEstadisticoRecibosClientesColor1 and RangoEstadisticoRecibosClientesColor2.
    ''' </summary>
    Public Sub Configuraciones()
        Dim xmldoc As New XmlDocument
        xmldoc.Load(Path.Combine(Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location), "ElriVo.xml"))
        For Each Elemento As XmlNode In xmldoc.Item("configuration").Item("Usuario")
            If Elemento.Name = "add" Then
                Select Case Elemento.Attributes.GetNamedItem("key").Value
                    Case "RangoEstadisticoRecibosClientes"
                        If Elemento.Attributes.GetNamedItem("value").Value = "1" Then Me.WindowState = FormWindowState.Maximized
                    Case "RangoEstadisticoRecibosClientesColor1"
                        TopLeftColor.Color = Color.FromName(Elemento.Attributes.GetNamedItem("value").Value)
                    Case "RangoEstadisticoRecibosClientesColor2"
                        BottomRightColor.Color = Color.FromName(Elemento.Attributes.GetNamedItem("value").Value)
                End Select
            End If
        Next
    End Sub

    Private Sub RangoEstadisticoRecibosClientes_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim archivo As String = Path.Combine(Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location), "ElriVo.xml")
        Dim xmldoc As New XmlDocument
        xmldoc.Load(archivo)
        For Each Elemento As XmlNode In xmldoc.Item("configuration").Item("Usuario")
            If Elemento.Name = "add" Then
                Select Case Elemento.Attributes.GetNamedItem("key").Value
                    Case "RangoEstadisticoRecibosClientes"
                        Elemento.Attributes.GetNamedItem("value").Value = IIf(Me.WindowState = FormWindowState.Maximized, "1", "0")
                    Case "RangoEstadisticoRecibosClientesColor1"
                        If Color1 <> "" Then Elemento.Attributes.GetNamedItem("value").Value = Color1
                    Case "RangoEstadisticoRecibosClientesColor2"
                        If Color2 <> "" Then Elemento.Attributes.GetNamedItem("value").Value = Color2
                End Select
            End If
        Next
        xmldoc.Save(archivo)
    End Sub

    Public Sub Mensaje(ByVal mensaje_desplegar As String)
        If mensaje_desplegar = "0" Then
            Exit Sub
        End If
        WinPopup1.WinPopupTitulo = "ElriVo"
        WinPopup1.WinPopupMensaje = mensaje_desplegar
        WinPopup1.WinPopupAutoHide = True
        WinPopup1.WinPopupGosthSpeed = 25
        WinPopup1.WinPopupAutoShow = True
        WinPopup1.WinPopupGosth = True
    End Sub

    Public Sub Limpiar()
        Fecha1.ResetText()
        Fecha2.ResetText()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        TextBox4.Text = ""
        Label7.Text = ""
        Label8.Text = ""
        Label9.Text = ""
        Label10.Text = ""
        Campo_clave_tablas = 0
        Fecha1.Focus()
    End Sub

    Public Sub texto()
        Me.Label1.Text = "Desde Fecha"
        Me.Label2.Text = "Hasta Fecha"
        Me.Label3.Text = "Desde Cliente"
        Me.Label4.Text = "Hasta Cliente"
        Me.Label5.Text = "Desde Comprobante"
        Me.Label6.Text = "Hasta Comprobante"
        Tool.SetToolTip(cmdMostrar, "Muestra el Informe")
        Tool.SetToolTip(cmdLimpiar, "Limpia todos los criterios de seleccion")
    End Sub

    Private Sub RangoEstadisticoRecibosClientes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Limpiar()
        texto()
        Configuraciones()
    End Sub

    Private Sub Fecha1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha1.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            Fecha2.Focus()
        End If
    End Sub

    Private Sub Fecha2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha2.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            TextBox1.Focus()
        End If
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            TextBox2.Focus()
        End If
        If KeyAscii = 42 Then
            Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox1.Tag = Val(Campo_clave_tablas)
                TextBox1.Text = Campo_numero_tablas
                Label7.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        Me.Mensaje(sentFuncion.descripcion_rango(TextBox1, Label7, "NUMCLIENTE", "CLIENTES", "RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", EmpCodigo))
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            TextBox3.Focus()
        End If
        If KeyAscii = 42 Then
            Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox2.Tag = Val(Campo_clave_tablas)
                TextBox2.Text = Campo_numero_tablas
                Label8.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        Me.Mensaje(sentFuncion.descripcion_rango(TextBox2, Label8, "NUMCLIENTE", "CLIENTES", "RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", EmpCodigo))
    End Sub

    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            TextBox4.Focus()
        End If
        If KeyAscii = 42 Then
            Buscar_Tabla("TIPOCOMPROBANTE", "DESCOMPROBANTE", "CODTIPOCOMPRO", "NUMTIPOCOMPRO", "Buscar Comprobante", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox3.Tag = Val(Campo_clave_tablas)
                TextBox3.Text = Campo_numero_tablas
                Label9.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox3_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Validated
        Me.Mensaje(sentFuncion.descripcion_rango(TextBox3, Label9, "NUMTIPOCOMPRO", "TIPOCOMPROBANTE", "DESCOMPROBANTE", EmpCodigo))
    End Sub

    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            cmdMostrar.Focus()
        End If
        If KeyAscii = 42 Then
            Buscar_Tabla("TIPOCOMPROBANTE", "DESCOMPROBANTE", "CODTIPOCOMPRO", "NUMTIPOCOMPRO", "Buscar Comprobante", "", "", "", "", "", "", "", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox4.Tag = Val(Campo_clave_tablas)
                TextBox4.Text = Campo_numero_tablas
                Label10.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox4_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.Validated
        Me.Mensaje(sentFuncion.descripcion_rango(TextBox4, Label10, "NUMTIPOCOMPRO", "TIPOCOMPROBANTE", "DESCOMPROBANTE", EmpCodigo))
    End Sub

    Private Sub cmdLimpiar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLimpiar.Click
        Limpiar()
    End Sub

    Private Sub cmdMostrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMostrar.Click
        If Me.Validaciones Then
            InformeEstadisticoRecibosClientes()
        End If
    End Sub

    ''' <summary>
    ''' A range is checked only when both ends are typed; an empty end leaves that side open.
    ''' </summary>
    Public Function Validaciones() As Boolean
        If Fecha1.Mensaje <> "0" Then
            Mensaje(Fecha1.Mensaje)
            Fecha1.Focus()
            Return False
        End If
        If Fecha2.Mensaje <> "0" Then
            Mensaje(Fecha2.Mensaje)
            Fecha2.Focus()
            Return False
        End If
        If Fecha1.FechaCadena <> "" And Fecha2.FechaCadena <> "" Then
            If Fecha2.FechaDate < Fecha1.FechaDate Then
                Mensaje("La fecha desde debe ser Menor")
                Fecha1.Focus()
                Return False
            End If
        End If
        If TextBox1.Text.Trim.Length <> 0 And TextBox2.Text.Trim.Length <> 0 Then
            If TextBox1.Text.Trim > TextBox2.Text.Trim Then
                Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                TextBox2.Focus()
                Return False
            End If
        End If
        If TextBox3.Text.Trim.Length <> 0 And TextBox4.Text.Trim.Length <> 0 Then
            If TextBox3.Text.Trim > TextBox4.Text.Trim Then
                Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                TextBox4.Focus()
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' DsBalance.xsd, the layout of the report's data, ships beside the program.
    ''' </summary>
    Public Sub InformeEstadisticoRecibosClientes()
        Dim Archivo As New Funcion.Sistema
        Dim RutaFuente As String = Path.Combine(Archivo.AppPath(False), "DsBalance.xsd")

        Dim Reporte As New Reportes.InfEstadisticoRecibosClientes
        Reporte.SetDataSource(SentInformes.InfEstadisticoRecibosClientes(RutaFuente, EmpCodigo, EmpDescripcion, Fecha1.FechaCadena, Fecha2.FechaCadena, TextBox1.Text.Trim, TextBox2.Text.Trim, TextBox3.Text.Trim, TextBox4.Text.Trim))
        Dim verDialog As New VerInformes
        verDialog.MyCrystalReportViewer1.ReportSource = Reporte
        verDialog.WindowState = System.Windows.Forms.FormWindowState.Maximized
        verDialog.Show()
    End Sub
End Class
