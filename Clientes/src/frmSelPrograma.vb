' Shows the rows of the programas table as touch-panel buttons and records which one the user
' picks. The constructor sizes and colours the form, the Load event fills the panel from the
' database, and each button's click handler copies the chosen program's code, title and tag into
' the public fields before closing the dialog with OK. Callers read these fields after the dialog
' returns.
Option Compare Text

Public Class frmSelPrograma
    Dim ObjConexionBD As ConexionBD.ConexionBD
    Dim Utilidades_1 As Utilidades.Utilidades1
    Dim Colorear_fin As Redimensionar.Colorear
    ''' <summary>
    ''' These results are read by the caller after the dialog returns OK, and they keep their
    ''' defaults if the form closes without a pick.
    ''' </summary>
    Public codPrograma As Long = 0
    Public nomPrograma As String = ""
    Public versionPrograma As String = ""
    Dim conexion_peque As ConexionBD.ConexionBD

    Sub New(ByVal _bd As ConexionBD.ConexionBD, _ut As Utilidades.Utilidades1)

        ObjConexionBD = _bd
        Utilidades_1 = _ut
        ' Llamada necesaria para el Diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Dim Redimensionar1 As New Redimensionar.Redimensionar
        ' Scales the form from its design size to the primary screen's working area before it is
        ' coloured.
        Redimensionar1.CambiarTamaño(Me, Me.Width, Me.Height, Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)
        Colorear_fin = New Redimensionar.Colorear(ObjConexionBD.conexion, Utilidades_1.disco_num, Utilidades_1.proc)
        Colorear_fin.ColorearFormulario(Me)

    End Sub

    Private Sub frmSelFabric_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CargarPaneles()
    End Sub

    Private Sub CargarPaneles()
        Dim consulta As String

        ' Sorts by the table's second column descending, then by its third, so the order depends
        ' on column position rather than column name.
        consulta = "SELECT programas.* from programas order by 2 DESC,3"

        Dim dtr = ObjConexionBD.ConsultaBD_DataTableReader(consulta)
        Dim ultimo As Integer = 0
        Dim lista As New List(Of Object)
        While dtr.Read
            Dim version As String = ""
            ' The running row index drives the colour cycle in CrearObjPanelPrograma.
            objpanel_Programas = CrearObjPanelPrograma(dtr("programa"), dtr("codprogramas"), ultimo, version)
            AddHandler objpanel_Programas.ClickBoton, AddressOf Clickh_Programas
            lista.Add(objpanel_Programas)
            ultimo = ultimo + 1
        End While
        dtr.Close()
        panelProgramas.MostrarLista(lista)


    End Sub

    Private Sub Clickh_Programas(sender As Object, e As Object)
        Dim objAux As New PanelTactil.ObjetoPanel
        objAux = CType(e, PanelTactil.ObjetoPanel)
        ' e carries the clicked panel itself, so its Valor, caption and Tag map back to that row's
        ' codprogramas, programa and version.
        Me.codPrograma = CType(objAux.Valor, Integer)
        Me.nomPrograma = objAux.TextoBoton
        Me.versionPrograma = CType(objAux.Tag, String)
        ' Setting DialogResult on a modally shown form closes it and returns OK from ShowDialog.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Friend WithEvents objpanel_Programas As PanelTactil.ObjetoPanel

    Friend Function CrearObjPanelPrograma(ByVal titulo As String, ByVal Num As Integer, ByVal indice As Integer, version As String) As PanelTactil.ObjetoPanel
        Dim objColegio As New PanelTactil.ObjetoPanel
        objColegio.VisibleLabel = True
        objColegio.ColorMarcoBoton = Color.Silver
        Dim colorAux As Color
        ' Shades repeat every four buttons: the fifth button has index 4, and 4 Mod 4 = 0, so it
        ' gets Silver again.
        colorAux = cargarColorDefecto(indice Mod 4)
        ' A title containing COMPLETA in capitals, or premium in any case, replaces the cycled
        ' shade with yellow.
        If titulo.Contains("COMPLETA") Or LCase(titulo).Contains("premium") Then
            colorAux = Color.Yellow
        End If
        objColegio.ColorBoton = colorAux
        objColegio.AlineacionTextoLabel = ContentAlignment.MiddleLeft
        objColegio.ColorLetraLabel = Color.WhiteSmoke
        objColegio.ModoTamañoImagenPictureBox = PictureBoxSizeMode.Zoom
        objColegio.FuenteTextoBoton = New Font("Microsoft Sans Serif", 14, FontStyle.Bold)
        objColegio.TextoBoton = titulo
        CType(objColegio, Control).Tag = version
        CType(objColegio, Control).Anchor = AnchorStyles.Top + AnchorStyles.Right
        objColegio.Valor = Num
        Return objColegio
    End Function
    Public Function cargarColorDefecto(ByVal indice As Object) As Color
        Select Case indice
            Case 0 : Return Color.Silver
            Case 1 : Return Color.LightGray
            Case 2 : Return Color.Gainsboro
            Case 3 : Return Color.WhiteSmoke
            ' Any index outside 0 to 3 yields Nothing, which for a Color is Color.Empty.
            Case Else
                Return Nothing
        End Select
    End Function

End Class
