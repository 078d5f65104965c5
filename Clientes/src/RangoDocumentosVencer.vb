''' <summary>
''' Documentos a Vencer: the instalments with a balance of the clients of a range that fall due
''' between two dates (from today on).
''' </summary>
Public Class RangoDocumentosVencer
    Inherits System.Windows.Forms.Form
    Private SentInformes As New SentInformes.Informes
    Private sentFuncion As New Funcion.Funcion

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Sub Mensaje(ByVal mensaje_desplegar As String)
        If mensaje_desplegar <> "0" Then
            WinPopup1.WinPopupTitulo = "ElriVo"
            WinPopup1.WinPopupMensaje = mensaje_desplegar
            WinPopup1.WinPopupAutoHide = True
            WinPopup1.WinPopupGosthSpeed = 25
            WinPopup1.WinPopupAutoShow = True
            WinPopup1.WinPopupGosth = True
            WinPopup1.BringToFront()
        End If
    End Sub

    Private Sub RangoDocumentosVencer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        Tool.SetToolTip(Me.cmdMostrar, "Muestra el informe")
        Tool.SetToolTip(Me.cmdLimpiar, "Limpia los datos")
        Limpiar()
    End Sub

    Public Sub Limpiar()
        Fecha1.Text = Now.ToShortDateString
        Fecha2.Text = Now.AddDays(30).ToShortDateString
        TextBox1.Text = "" : Label20.Text = ""
        TextBox2.Text = "" : Label21.Text = ""
        Fecha1.Focus()
    End Sub

    Private Sub cmdLimpiar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLimpiar.Click
        Limpiar()
    End Sub

    Private Sub cmdMostrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMostrar.Click
        If Validaciones() Then
            InformeVencer()
        End If
    End Sub

    ''' <summary>
    ''' Each range is checked only when both ends are typed; an empty end leaves that side open.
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
        If Not sentFuncion.validated_rango_informe(TextBox1, TextBox2) Then
            Mensaje(sentFuncion.validacion_rango_informe(TextBox1, TextBox2))
            Return False
        End If
        Return True
    End Function

    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        Me.Mensaje(sentFuncion.descripcion_rango(TextBox1, Label20, "NUMCLIENTE", "CLIENTES", "RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", EmpCodigo))
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            Me.SelectNextControl(TextBox1, True, True, True, True)
        End If
        If KeyAscii = 42 Then
            Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox1.Text = Campo_numero_tablas
                Label20.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        Me.Mensaje(sentFuncion.descripcion_rango(TextBox2, Label21, "NUMCLIENTE", "CLIENTES", "RTRIM(APELLIDO)+' '+RTRIM(NOMBRE)", EmpCodigo))
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 13 Then
            Me.SelectNextControl(TextBox2, True, True, True, True)
        End If
        If KeyAscii = 42 Then
            Buscar_Tabla_Complejo("CLIENTES", "(RTRIM(APELLIDO)+' '+ RTRIM(NOMBRE))", "CODCLIENTE", "NUMCLIENTE", "Buscar Clientes", "", "", "", "RUC", "Ruc", "NUMCEDULA", "Cédula", "", "", "", "", "")
            If Campo_clave_tablas <> "0" Then
                TextBox2.Text = Campo_numero_tablas
                Label21.Text = Campo_descripcion_tablas
            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The instalments falling due between the dates.
    ''' </summary>
    Private Sub InformeVencer()
        Dim Direccion As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location) & "\DsBalance.xsd"
        Principal.Ver = New VerInformes
        Principal.reporte = New infRangoDocumentosVencer
        Principal.reporte.SetDataSource(SentInformes.InfRangoDocumentosVencer(Direccion, EmpCodigo, EmpDescripcion, Fecha1.FechaCadena, Fecha2.FechaCadena, TextBox1.Text.Trim, TextBox2.Text.Trim))
        Principal.Ver.MyCrystalReportViewer1.DisplayGroupTree = False
        Principal.Ver.MyCrystalReportViewer1.ReportSource = Principal.reporte
        Principal.Ver.Show()
    End Sub

End Class
