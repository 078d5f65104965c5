Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Reflection
Imports System.Threading

''' <summary>
''' The workshop menu's jobs through its own code as the example Anfitrion opens it, on rows of
''' ot_duplicadas numbered 9871-9872, written here and removed afterwards. The screens it opens from
''' the host (histories, reprints) are the host's stand-ins. The customer screen and its search rest
''' on hidden values (RegistroGarraVio's ValoresProtegidos, Proyecto.Acceso): they cannot open here.
''' </summary>
Public Class MenuTalleresTests
    Implements IDisposable

    Private Const Borrado As String = "DELETE FROM ot_duplicadas WHERE numero IN (9871, 9872)"

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-ES")
        Ejecutar(Borrado)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            f.Close()
        Next
        Ejecutar(Borrado)
    End Sub

    Private Shared Function Ejecutar(ByVal sentencia As String) As Object
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            Using cmd As New SqlCommand(sentencia, cnn)
                Return cmd.ExecuteScalar()
            End Using
        Finally
            cnn.Close()
        End Try
    End Function

    Private Shared Function Control(ByVal f As Form, ByVal nombre As String) As Control
        Return f.Controls.Find(nombre, True)(0)
    End Function

    Private Shared Sub Pulsar(ByVal f As Form, ByVal nombre As String)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Control(f, nombre), New Object() {EventArgs.Empty})
    End Sub

    Private Shared Function AbrirMenu() As Form
        Dim menu As Form = Global.Anfitrion.Anfitrion.Abrir("frmMenuTalleres")
        menu.Show()
        Return menu
    End Function

    Private Shared Function Abiertas() As String()
        Return Application.OpenForms.Cast(Of Form)().Select(Function(f) f.Text).ToArray()
    End Function

    <Fact>
    Public Sub Menu_EmptiesTheDuplicatedWorkOrders_WhenItOpens()
        Ejecutar("INSERT INTO ot_duplicadas (numero, usuario) VALUES (9871, true), (9872, false)")
        AbrirMenu()
        Assert.Equal("9872", CStr(Ejecutar("SELECT CAST(numero AS VARCHAR(10)) FROM ot_duplicadas WHERE numero IN (9871, 9872)")))
    End Sub

    <Fact>
    Public Sub Menu_OpensTheHistoryOfEachDocument()
        Dim menu As Form = AbrirMenu()
        For Each boton As String In {"cmHistPresu", "cmdHistRecepcion", "cmdHistOTrabajo", "cmdHistFacturas", "cmdHistoricoAlbaranes"}
            Pulsar(menu, boton)
        Next
        Assert.Equal({"Histórico Alb", "Histórico Fac", "Histórico Pre", "Histórico Rec", "Histórico Tra"},
                     Abiertas().Where(Function(t) t.StartsWith("Histórico")).OrderBy(Function(t) t).ToArray())
    End Sub

    <Fact>
    Public Sub Menu_ReprintPanel_OpensTheReprintOfEachDocument()
        Dim menu As Form = AbrirMenu()
        Pulsar(menu, "cmdReimprimir")
        Assert.True(Control(menu, "frReimprimir").Visible)
        Assert.False(Control(menu, "cmdSalir").Visible)
        For Each boton As String In {"cmdReimpresionPresupuestos", "cmdReimpresionRecepcion", "cmdReimpresionOT", "cmdReimpresionFacturas", "cmdReimpresionAbonos", "cmdReimprimirAlbaranes"}
            Pulsar(menu, boton)
        Next
        Assert.Equal({"Reimpresión 1", "Reimpresión 2", "Reimpresión 3", "Reimpresión 4", "Reimpresión 5", "Reimpresión 6"},
                     Abiertas().Where(Function(t) t.StartsWith("Reimpresión")).OrderBy(Function(t) t).ToArray())
        Pulsar(menu, "cmdCierra")
        Assert.False(Control(menu, "frReimprimir").Visible)
        Assert.True(Control(menu, "cmdSalir").Visible)
    End Sub

End Class
