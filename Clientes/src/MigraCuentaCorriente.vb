Imports System.Data.SqlClient
Imports System.IO

''' <summary>
''' Procesos > Migración de Cuenta Corriente: writes the company's current account as it stands (each
''' instalment still to be collected: customer, invoice, instalment, due date and balance) to a
''' semicolon-separated file, for taking it to another system.
''' </summary>
Public Class MigraCuentaCorriente
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub MigraCuentaCorriente_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AsignarEventos(Me)
        TextBox1.Text = Path.Combine(Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location), "CuentaCorriente.csv")
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Label2.Text = Migrar(TextBox1.Text.Trim) & " cuotas migradas."
    End Sub

    ''' <summary>
    ''' Writes the pending instalments to archivo; returns how many.
    ''' </summary>
    Public Function Migrar(ByVal archivo As String) As Integer
        Dim datos As New DataTable
        Dim cnn As SqlConnection = New BD.ABD().Abrir
        Try
            Dim cmd As New SqlCommand("SELECT RTRIM(C.NUMCLIENTE) AS NUMCLIENTE, RTRIM(C.APELLIDO) + ' ' + RTRIM(C.NOMBRE) AS CLIENTE, RTRIM(V.NUMVENTA) AS NUMVENTA, " &
                                      "F.CODNUMEROCUOTA, F.FECHAVCTO, F.SALDOCUOTA FROM VENTAS V INNER JOIN FACTURACOBRAR F ON F.CODVENTA = V.CODVENTA " &
                                      "INNER JOIN CLIENTES C ON C.CODCLIENTE = V.CODCLIENTE WHERE V.CODEMPRESA = @EmpCodigo AND F.SALDOCUOTA > 0 " &
                                      "ORDER BY C.NUMCLIENTE, V.NUMVENTA, F.CODNUMEROCUOTA", cnn)
            cmd.Parameters.AddWithValue("@EmpCodigo", EmpCodigo)
            Dim da As New SqlDataAdapter(cmd)
            da.Fill(datos)
        Finally
            cnn.Close()
        End Try
        Using w As New StreamWriter(archivo, False, System.Text.Encoding.UTF8)
            w.WriteLine("CLIENTE;NOMBRE;FACTURA;CUOTA;VENCIMIENTO;SALDO")
            For Each fila As DataRow In datos.Rows
                w.WriteLine(fila("NUMCLIENTE") & ";" & fila("CLIENTE") & ";" & fila("NUMVENTA") & ";" & fila("CODNUMEROCUOTA") & ";" &
                            CDate(fila("FECHAVCTO")).ToString("dd/MM/yyyy") & ";" & CDec(fila("SALDOCUOTA")).ToString(System.Globalization.CultureInfo.InvariantCulture))
            Next
        End Using
        Return datos.Rows.Count
    End Function

End Class
