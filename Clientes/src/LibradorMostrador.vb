Imports System.Data.SqlClient

''' <summary>
''' Registers at the counter a cheque drawer (LIBRADOR) the cheque screens did not find: the
''' caller puts the typed number in TextBox2, the user gives the name in TextBox1, and Grabar
''' adds the drawer to the company and closes with OK, so that the caller reads it back by number.
''' </summary>
Public Class LibradorMostrador

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdGrabar.Click
        If TextBox2.Text.Trim = "" Or TextBox1.Text.Trim = "" Then
            Mensaje("Ingrese el número y el nombre del librador")
            Exit Sub
        End If
        If funcion.Validar_Tabla_cod_string("CODLIBRADOR", "LIBRADOR", "NUMLIBRADOR", TextBox2.Text.Trim, EmpCodigo) Then
            Mensaje("El librador ya existe")
            Exit Sub
        End If
        Dim cnn As SqlConnection = New BD.ABD().Abrir()
        Try
            Dim cmd As New SqlCommand("INSERT INTO LIBRADOR (CODLIBRADOR, CODEMPRESA, NUMLIBRADOR, DESLIBRADOR) VALUES (@CodLibrador, @EmpCodigo, @NumLibrador, @DesLibrador)", cnn)
            cmd.Parameters.AddWithValue("@CodLibrador", funcion.MaximoMas1("CODLIBRADOR", "LIBRADOR", cnn))
            cmd.Parameters.AddWithValue("@EmpCodigo", EmpCodigo)
            cmd.Parameters.AddWithValue("@NumLibrador", TextBox2.Text.Trim)
            cmd.Parameters.AddWithValue("@DesLibrador", TextBox1.Text.Trim)
            cmd.ExecuteNonQuery()
        Finally
            cnn.Close()
        End Try
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
