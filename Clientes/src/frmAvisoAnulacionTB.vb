' Shows a yes/no confirmation dialog that puts a number into its label text and takes its size and
' colors from the Redimensionar helpers. The caller reads DialogResult: Yes means accept and No
' means exit.
Imports ConexionBD
Imports Utilidades
Imports Redimensionar

Public Class frmAvisoAnulacionTB
    Dim ut As Utilidades1
    Dim bd As ConexionBD.ConexionBD
    Dim color As Colorear

    Public Sub New(_bd As ConexionBD.ConexionBD, _ut As Utilidades.Utilidades1, posicion As Point, tamaño As Size, numero As Long)

        ut = _ut
        bd = _bd
        ' ut and bd must be assigned before this call, because lanzarPrincipal builds Colorear
        ' from them.
        lanzarPrincipal(tamaño, posicion, numero)


    End Sub

    Public Sub lanzarPrincipal(tamaño As Size, posicion As Point, numero As Long)
        InitializeComponent()
        color = New Redimensionar.Colorear(bd.conexion, ut.disco_num, ut.proc)
        color.ColorearFormulario(Me)
        Dim moverform As Redimensionar.Redimensionar = New Redimensionar.Redimensionar
        moverform.CambiarTamaño(Me, Me.Width, Me.Height, tamaño.Width, tamaño.Height)
        ' Every "<>" in the label becomes the number's text, so numero 42 gives "42".
        Label1.Text = Label1.Text.Replace("<>", numero)
    End Sub

    Private Sub frmAvisoAnulacionTB_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Load runs after the constructor, so color is already set here.
        Me.BackColor = color.ObtenerColor_Barras
        Panel1.BackColor = color.ObtenerColor_Foco
    End Sub

    Private Sub cmdAceptar_Click(sender As Object, e As EventArgs) Handles cmdAceptar.Click
        ' Setting DialogResult before Close lets ShowDialog callers tell accept (Yes) from exit
        ' (No).
        Me.DialogResult = DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub cmd_Salir_Click(sender As Object, e As EventArgs) Handles cmd_Salir.Click
        Me.DialogResult = DialogResult.No
        Me.Close()

    End Sub
End Class
