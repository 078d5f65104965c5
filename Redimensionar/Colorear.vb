' Colorear: stand-in for the maker's colour scheme of a machine (read from its own settings, which
' are not in the repository). It keeps the forms' own colours and gives the window colour for bars.
Imports System.Data.SqlClient

Public Class Colorear

    Private conexion As SqlConnection
    Private disco_num As String
    Private proc As String

    Public Sub New(ByVal cn As SqlConnection, ByVal _disco_num As String, ByVal _proc As String)
        conexion = cn
        disco_num = _disco_num
        proc = _proc
    End Sub

    Public ReadOnly Property ObtenerColor_Barras As Color
        Get
            Return SystemColors.Control
        End Get
    End Property

    Public Sub ColorearFormulario(ByVal formulario As Form)
    End Sub

End Class
