Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Clientes

''' <summary>
''' Archivos > Tablas > Vendedor: a seller changed through the screen, on rows of a company of its
''' own (953) written here and removed afterwards.
''' </summary>
Public Class VendedorTests
    Implements IDisposable

    Private ReadOnly empresa As Long = Principal.EmpCodigo

    Public Sub New()
        Principal.EmpCodigo = 953
        Ejecutar(Borrado)
        Ejecutar("INSERT INTO USUARIO (CODUSUARIO, CODEMPRESA, NUMUSUARIO, DESUSUARIO) VALUES (9531, 953, '9531', 'USUARIO CINCUENTA')",
                 "INSERT INTO VENDEDOR (CODVENDEDOR, CODEMPRESA, NUMVENDEDOR, DESVENDEDOR, USUARIO) VALUES (9531, 953, 'V53', 'VENDEDOR CINCUENTA', 9531)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ejecutar(Borrado)
        Principal.EmpCodigo = empresa
    End Sub

    Private ReadOnly Property Borrado As String()
        Get
            Return New String() {"DELETE FROM AUDITORIATABLAS WHERE EMPRESA = 953", "DELETE FROM VENDEDOR WHERE CODEMPRESA = 953", "DELETE FROM USUARIO WHERE CODEMPRESA = 953"}
        End Get
    End Property

    Private Shared Sub Ejecutar(ByVal ParamArray sentencias() As String)
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            For Each sentencia As String In sentencias
                Using cmd As New SqlCommand(sentencia, cnn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        Finally
            cnn.Close()
        End Try
    End Sub

    Private Shared Function Campo(ByVal pantalla As Form, ByVal nombre As String) As Control
        Return pantalla.Controls.Find(nombre, True)(0)
    End Function

    Private Shared Sub Pulsar(ByVal pantalla As Form, ByVal nombre As String)
        CType(Campo(pantalla, nombre), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub Vendedor_ClearingTheUserSavesTheSellerWithNone()
        Dim vendedor As New Vendedor
        vendedor.Show()
        Try
            Pulsar(vendedor, "cmdPrimero")
            Assert.Equal("9531", Campo(vendedor, "TextBox10").Text)
            Pulsar(vendedor, "cmdModificar")
            Campo(vendedor, "TextBox10").Text = ""
            Assert.True(vendedor.ValidateChildren())
            Pulsar(vendedor, "cmdGrabar")
        Finally
            vendedor.Close()
        End Try
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            Using cmd As New SqlCommand("SELECT USUARIO FROM VENDEDOR WHERE CODVENDEDOR = 9531", cnn)
                Assert.Equal(DBNull.Value, cmd.ExecuteScalar())
            End Using
        Finally
            cnn.Close()
        End Try
    End Sub

End Class
