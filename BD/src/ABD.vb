' Opens SQL Server connections with a connection string read from Total.xml beside the executing
' assembly. After each open that actually happens, it writes a running count back into that file.
' Leer and Grabar each reload the file, and both Abrir overloads call Leer before every open
' attempt.
Imports System.Data.SqlClient
Imports System.Xml
Public Class ABD
	Dim cnn As SqlConnection = New SqlConnection
	''' <summary>
	''' Per-instance count of opens, starting at zero, which Grabar writes over the file's Total
	''' value; a fresh instance's first open writes "1".
	''' </summary>
	Dim actual As Long
	Private Nombre As String
	Private Base As String
	Private Conect As String
	Public Function Abrir() As SqlConnection
		Call Leer()
		' An already open connection is returned as it is, without a new Leer result being applied
		' or Grabar counting again.
		If cnn.State = ConnectionState.Closed Then
			cnn.ConnectionString = Conect
			cnn.Open()
			Grabar()
		End If
		Abrir = cnn
	End Function

	' Opens the caller's own connection with the configured string; one already open stays as it is.
	Public Sub Abrir(ByRef sqlc As SqlConnection)
		Call Leer()
		If sqlc.State = ConnectionState.Closed Then
			sqlc.ConnectionString = Conect
			sqlc.Open()
			Grabar()
		End If
	End Sub

	Public Sub Cerrar(ByRef a As SqlConnection)
		a.Close()
	End Sub

	Public Sub Leer()
		Dim selection As XmlNode
		Dim u As String = System.Reflection.Assembly.GetExecutingAssembly().Location

		Dim file As New IO.FileInfo(System.IO.Path.GetDirectoryName(u) & "\Total.xml")

		Dim doc As New XmlDocument
		doc.Load(file.FullName)
		For Each selection In doc("configuration")("Usuario")
			If selection.Name = "add" Then
				' When several add entries have the key Conect, the last one wins.
				If selection.Attributes.GetNamedItem("key").Value = "Conect" Then
					Conect = selection.Attributes.GetNamedItem("value").Value
				End If
			End If
		Next selection
	End Sub

	Public Sub Grabar()
		Dim selection As XmlNode
		Dim u As String = System.Reflection.Assembly.GetExecutingAssembly().Location

		Dim file As New IO.FileInfo(System.IO.Path.GetDirectoryName(u) & "\Total.xml")

		Dim doc As New XmlDocument
		doc.Load(file.FullName)
		For Each selection In doc("configuration")("Usuario")
			If selection.Name = "add" Then
				If selection.Attributes.GetNamedItem("key").Value = "Total" Then
					actual = actual + 1
					selection.Attributes.GetNamedItem("value").Value = actual.ToString
				End If
			End If
		Next selection
		' The whole document is rewritten, even when no Total entry matched.
		doc.Save(file.FullName)
	End Sub


End Class
