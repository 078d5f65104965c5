Imports System.IO
Imports System.Xml

''' <summary>
''' Configuración del Sistema: the settings of OndaNet.xml beside the program (configuration/Usuario:
''' PC, user, company, branch, system, decimals, the screens' sizes and colours), one row a key.
''' Grabar writes them back and reads them again into Principal's globals.
''' </summary>
Public Class Configuracion
    Inherits System.Windows.Forms.Form

    Public Archivo As String = Path.Combine(Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location), "OndaNet.xml")
    Private datos As New DataTable

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub Configuracion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        datos = New DataTable
        datos.Columns.Add("Clave")
        datos.Columns.Add("Valor")
        Dim doc As New XmlDocument
        doc.Load(New FileInfo(Archivo).FullName)
        For Each nodo As XmlNode In doc("configuration")("Usuario")
            If nodo.Name = "add" Then
                datos.Rows.Add(nodo.Attributes.GetNamedItem("key").Value, nodo.Attributes.GetNamedItem("value").Value)
            End If
        Next
        DataGridView1.DataSource = datos
        DataGridView1.Columns(0).ReadOnly = True
    End Sub

    Private Sub cmdGrabar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrabar.Click
        DataGridView1.EndEdit()
        Dim doc As New XmlDocument
        doc.Load(New FileInfo(Archivo).FullName)
        For Each nodo As XmlNode In doc("configuration")("Usuario")
            If nodo.Name = "add" Then
                For Each fila As DataRow In datos.Rows
                    If fila("Clave").ToString = nodo.Attributes.GetNamedItem("key").Value Then
                        nodo.Attributes.GetNamedItem("value").Value = fila("Valor").ToString.Trim
                    End If
                Next
            End If
        Next
        doc.Save(New FileInfo(Archivo).FullName)
        Principal.LeerConfiguracion(Archivo)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
