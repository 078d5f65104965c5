''' <summary>
''' Ayuda > Acerca de...: the program's name, its version (the date of the program file, as the main
''' window's title shows it), the company and the user at work.
''' </summary>
Public Class AcercaDe
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub AcercaDe_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "Elrivo - Clientes"
        Label2.Text = "Versión: " & System.IO.File.GetLastWriteTime(Application.ExecutablePath).ToString("dd.MM.yyyy.HHmm")
        Label3.Text = "Empresa: " & EmpDescripcion.Trim
        Label4.Text = "Usuario: " & UsuDescripcion.Trim
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        Me.Close()
    End Sub

End Class
