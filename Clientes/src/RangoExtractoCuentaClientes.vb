Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Range screen of the account statements by customer: customer
''' range ("*" searches) and dates; the data comes from SentInformes.InfExtractoCuentaClientes.
''' </summary>
Public Class RangoExtractoCuentaClientes
    Inherits System.Windows.Forms.Form
    Private SentInformes As New SentInformes.Informes
    Private sentFuncion As New Funcion.Funcion

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub Mensaje(ByVal mensaje_desplegar As String)
        If mensaje_desplegar = "0" Then Exit Sub
        WinPopup1.WinPopupTitulo = "ElriVo"
        WinPopup1.WinPopupMensaje = mensaje_desplegar
        WinPopup1.WinPopupAutoHide = True
        WinPopup1.WinPopupGosthSpeed = 25
        WinPopup1.WinPopupAutoShow = True
        WinPopup1.WinPopupGosth = True
    End Sub

    Public Sub Limpiar()
        TextBox1.Text = ""
        Label6.Text = ""
        TextBox2.Text = ""
        Label7.Text = ""
        Fecha1.Text = New Date(Now.Year, Now.Month, 1).ToString("dd/MM/yyyy")
        Fecha2.Text = Now.ToString("dd/MM/yyyy")
        Campo_clave_tablas = 0
    End Sub

    Public Sub texto()
        Tool.SetToolTip(cmdMostrar, "Muestra el Informe")
        Tool.SetToolTip(cmdLimpiar, "Limpia todos los criterios de seleccion")
    End Sub

    Private Sub RangoExtractoCuentaClientes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Limpiar()
        texto()
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then TextBox2.Focus()
        ' 42 is '*', which opens the lookup; the asterisk stays out of the box.
        If KeyAscii = 42 Then
            Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox1.Tag = Val(Campo_clave_tablas)
                TextBox1.Text = Campo_numero_tablas
                Label6.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        Me.Mensaje(sentFuncion.descripcion_rango(TextBox1, Label6, "NUMCLIENTE", "CLIENTES", "RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", EmpCodigo))
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then Fecha1.Focus()
        ' 42 is '*', which opens the lookup; the asterisk stays out of the box.
        If KeyAscii = 42 Then
            Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox2.Tag = Val(Campo_clave_tablas)
                TextBox2.Text = Campo_numero_tablas
                Label7.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        Me.Mensaje(sentFuncion.descripcion_rango(TextBox2, Label7, "NUMCLIENTE", "CLIENTES", "RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", EmpCodigo))
    End Sub

    Private Sub Fecha1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha1.KeyPress
        If Asc(e.KeyChar) = 13 Then Fecha2.Focus()
    End Sub

    Private Sub Fecha2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Fecha2.KeyPress
        If Asc(e.KeyChar) = 13 Then cmdMostrar.Focus()
    End Sub

    Private Sub cmdLimpiar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLimpiar.Click
        Limpiar()
    End Sub

    ''' <summary>
    ''' Shows the report only when the ranges are in order and the dates valid.
    ''' </summary>
    Private Sub cmdMostrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMostrar.Click
        If Me.Validaciones Then
            Informe()
        End If
    End Sub

    Public Function Validaciones() As Boolean
        If TextBox1.Text.Trim.Length <> 0 And TextBox2.Text.Trim.Length <> 0 Then
            If TextBox1.Text.Trim > TextBox2.Text.Trim Then
                Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
                TextBox2.Focus()
                Return False
            End If
        End If
        If Fecha1.FechaCadena = "" Then
            Mensaje("Ingrese una fecha válida (dd/mm/aaaa)")
            Fecha1.Focus()
            Return False
        End If
        If Fecha2.FechaCadena = "" Then
            Mensaje("Ingrese una fecha válida (dd/mm/aaaa)")
            Fecha2.Focus()
            Return False
        End If
        If Fecha1.FechaDate > Fecha2.FechaDate Then
            Mensaje("El Hasta no puede ser menor al desde. Favor Verifique....")
            Fecha2.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Loads the report with the data of the active company and shows it in a new viewer.
    ''' </summary>
    Public Sub Informe()
        Dim rpt As New Reportes.infExtractoCuentasClientes
        rpt.SetDataSource(SentInformes.InfExtractoCuentaClientes(EmpCodigo, EmpDescripcion, TextBox1.Text.Trim, TextBox2.Text.Trim, Fecha1.FechaDate, Fecha2.FechaDate))
        Dim v As New VerInformes
        v.MyCrystalReportViewer1.DisplayGroupTree = False
        v.MyCrystalReportViewer1.ReportSource = rpt
        v.WindowState = FormWindowState.Maximized
        v.Show()
    End Sub

End Class
