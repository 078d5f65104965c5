Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Threading

''' <summary>
''' ProductosRecargoEquiv's jobs through its form as the example Anfitrion opens it (with the host's objects), on
''' sections 951-954 written here and removed afterwards; and Emailer's mail as the example sends it.
''' </summary>
Public Class AnfitrionTests
    Implements IDisposable

    Private Const Borrado As String = "DELETE FROM configuracion_prod_recargo_equiv WHERE codigo BETWEEN 951 AND 954 OR nombre LIKE 'ANFITRION 95%'"

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-PY")
        Ejecutar(Borrado)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ejecutar(Borrado)
    End Sub

    Private Shared Function Ejecutar(ByVal sentencia As String, ByVal ParamArray valores() As Object) As Object
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            Using cmd As New SqlCommand(sentencia, cnn)
                For i As Integer = 0 To valores.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, valores(i))
                Next
                Return cmd.ExecuteScalar()
            End Using
        Finally
            cnn.Close()
        End Try
    End Function

    Private Shared Function Fila(ByVal nombre As String) As String
        Dim r As Object = Ejecutar("SELECT CAST(codigo AS VARCHAR(20)) + '|' + CAST(impuesto AS VARCHAR(20)) + '|' + CAST(recargoequiv AS VARCHAR(20)) FROM configuracion_prod_recargo_equiv WHERE nombre = @p0", nombre)
        Return If(r Is Nothing OrElse IsDBNull(r), Nothing, CStr(r))
    End Function

    Private Shared Function Control(ByVal f As Form, ByVal nombre As String) As Control
        Return f.Controls.Find(nombre, True)(0)
    End Function

    Private Shared Sub Pulsar(ByVal f As Form, ByVal nombre As String)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Control(f, nombre), New Object() {EventArgs.Empty})
    End Sub

    ' Closes the dialogs the form opens and keeps the type of each.
    Private Shared Function Cerrar(ByVal vistos As List(Of String)) As System.Windows.Forms.Timer
        Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                   If d.Modal Then
                                       vistos.Add(d.GetType().Name)
                                       d.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    <Fact>
    Public Sub Seccion_IsAddedAndFound()
        Ejecutar("INSERT INTO configuracion_prod_recargo_equiv (codigo, nombre, impuesto, recargoequiv) VALUES (951, 'ANFITRION 951', 5, 0.5)")
        Dim f As Form = Global.Anfitrion.Anfitrion.Abrir("ProductosRecargoEquiv")
        Try
            f.Show()
            Pulsar(f, "cmdNuevo")
            Control(f, "txtNombre").Text = "ANFITRION 952"
            Control(f, "cmbImpuesto").Text = "10"
            Control(f, "txtRecargo").Text = "1,4"
            Pulsar(f, "cmdGuardar")
            Assert.Matches("^\d+\|10\.00\|1\.400$", Fila("ANFITRION 952"))
            Control(f, "txtBuscaNombre").Text = "ANFITRION 952"
            Dim grid As DataGridView = CType(Control(f, "gridSecciones"), DataGridView)
            Assert.Equal(1, grid.Rows.Count)
            Assert.Equal("ANFITRION 952", grid.Rows(0).Cells("nombre").Value)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Seccion_IsChanged()
        Ejecutar("INSERT INTO configuracion_prod_recargo_equiv (codigo, nombre, impuesto, recargoequiv) VALUES (953, 'ANFITRION 953', 5, 0.5)")
        Dim f As Form = Global.Anfitrion.Anfitrion.Abrir("ProductosRecargoEquiv")
        Try
            f.Show()
            Control(f, "txtBuscaNombre").Text = "ANFITRION 953"
            GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Control(f, "gridSecciones"), New Object() {New DataGridViewCellEventArgs(0, 0)})
            Assert.Equal("ANFITRION 953", Control(f, "txtNombre").Text)
            Control(f, "txtNombre").Text = "ANFITRION 953 NUEVA"
            Control(f, "txtRecargo").Text = "1,4"
            Pulsar(f, "cmdGuardar")
            Assert.Null(Fila("ANFITRION 953"))
            Assert.Equal("953|5.00|1.400", Fila("ANFITRION 953 NUEVA"))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Seccion_WithoutNameIsRefused()
        Dim vistos As New List(Of String)
        Dim t As System.Windows.Forms.Timer = Cerrar(vistos)
        Dim f As Form = Global.Anfitrion.Anfitrion.Abrir("ProductosRecargoEquiv")
        Try
            f.Show()
            Dim antes As Object = Ejecutar("SELECT COUNT(*) FROM configuracion_prod_recargo_equiv")
            Pulsar(f, "cmdNuevo")
            Control(f, "cmbImpuesto").Text = "10"
            Pulsar(f, "cmdGuardar")
            Assert.Equal(1, vistos.Count)
            Assert.Equal(antes, Ejecutar("SELECT COUNT(*) FROM configuracion_prod_recargo_equiv"))
        Finally
            f.Close()
            t.Dispose()
        End Try
    End Sub

    ' Utilidades1 reports no licence: deleting shows the expired-module notice and the section stays.
    <Fact>
    Public Sub Seccion_DeleteShowsTheExpiredLicenceNotice()
        Ejecutar("INSERT INTO configuracion_prod_recargo_equiv (codigo, nombre, impuesto, recargoequiv) VALUES (954, 'ANFITRION 954', 5, 0.5)")
        Dim vistos As New List(Of String)
        Dim t As System.Windows.Forms.Timer = Cerrar(vistos)
        Dim f As Form = Global.Anfitrion.Anfitrion.Abrir("ProductosRecargoEquiv")
        Try
            f.Show()
            Pulsar(f, "cmdEliminar")
            Assert.Equal({"frmModCaducado"}, vistos)
            Assert.False(Control(f, "frEliminar").Visible)
            Assert.NotNull(Fila("ANFITRION 954"))
        Finally
            f.Close()
            t.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Emailer_MailIsReceivedWithItsSubjectRecipientAndAttachment()
        Dim m As MimeKit.MimeMessage = Global.Anfitrion.Anfitrion.EnviarCorreo()
        Assert.Equal("Ejemplo Anfitrion", m.Subject)
        Assert.Equal("cliente@elrivo.example", m.To.Mailboxes.Single().Address)
        Dim adjunto As MimeKit.MimePart = CType(m.Attachments.Single(), MimeKit.MimePart)
        Assert.Equal("Anfitrion-adjunto.txt", adjunto.FileName)
        Using s As New IO.StreamReader(adjunto.Content.Open())
            Assert.Equal("Adjunto del ejemplo Anfitrion.", s.ReadToEnd())
        End Using
    End Sub

    <Fact>
    Public Sub Emailer_KeepsTheAttachmentWhenNotToldToDeleteIt()
        Dim adjunto As String = IO.Path.Combine(IO.Path.GetTempPath(), "Anfitrion-adjunto.txt")
        Try
            Global.Anfitrion.Anfitrion.EnviarCorreo(False)
            Assert.True(IO.File.Exists(adjunto))
        Finally
            IO.File.Delete(adjunto)
        End Try
    End Sub

End Class
