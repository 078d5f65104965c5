' Stand-in for System.Data.OleDb, which Mono does not implement (its classes throw "OleDb is not
' implemented", and a half-built connection brings the process down from its finalizer). A project
' whose code makes OLE DB objects compiles this file in (<Compile Include>): Visual Basic takes the
' project's own type before the framework's. Called members only.
' The OLE DB drivers themselves (Jet/ACE for Access files) are Windows components that can't be had:
' such a connection keeps its connection string and can't be opened. An adapter given a SQL Server
' connection string reaches that database through SqlClient.
Imports System.Data.Common
Imports System.Data.SqlClient

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Inherits DbConnection

        Private cadena As String

        Public Sub New(ByVal connectionString As String)
            cadena = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return cadena
            End Get
            Set(ByVal value As String)
                cadena = value
            End Set
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return ConnectionState.Closed
            End Get
        End Property

        Public Overrides Sub Open()
            Throw New NotSupportedException("El controlador OLE DB de esta conexión no está disponible: " & cadena)
        End Sub

        Public Overrides Sub Close()
        End Sub

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return ""
            End Get
        End Property

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Throw New NotSupportedException()
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Throw New NotSupportedException()
        End Function

        ' frmClientes.HistoricoVehiculos.vb takes its vehicles' database from a ConexionBD (AbrirConexion): the same
        ' server's connection string, under OLE DB.
        Public Shared Narrowing Operator CType(ByVal bd As Global.ConexionBD.ConexionBD) As OleDbConnection
            Return New OleDbConnection(bd.conexion.ConnectionString)
        End Operator

    End Class

    ' A command with ? markers bound by position, in the order its parameters are added.
    Public Class OleDbCommand
        Implements IDisposable

        Public ReadOnly CommandText As String
        Public ReadOnly Connection As OleDbConnection
        Public ReadOnly Parameters As New OleDbParameterCollection

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        ' Runs on an open connection only: opening one needs the OLE DB driver, which is not here.
        Public Function ExecuteNonQuery() As Integer
            Connection.Open()
            Return 0
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Valores As New List(Of Object)

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Valores.Add(value)
        End Sub
    End Class

    Public Class OleDbDataAdapter

        Private adaptador As SqlDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnectionString As String)
            adaptador = New SqlDataAdapter(selectCommandText, selectConnectionString)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal startRecord As Integer, ByVal maxRecords As Integer, ByVal srcTable As String) As Integer
            Return adaptador.Fill(dataSet, startRecord, maxRecords, srcTable)
        End Function

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            Me.New(selectCommandText, selectConnection.ConnectionString)
        End Sub

        ' The command's ? markers become SqlClient's @p0, @p1 ... with its values.
        Public Sub New(ByVal selectCommand As OleDbCommand)
            Dim partes() As String = selectCommand.CommandText.Split("?"c)
            Dim texto As String = partes(0)
            For i As Integer = 1 To partes.Length - 1
                texto &= "@p" & (i - 1) & partes(i)
            Next
            adaptador = New SqlDataAdapter(texto, selectCommand.Connection.ConnectionString)
            For i As Integer = 0 To selectCommand.Parameters.Valores.Count - 1
                adaptador.SelectCommand.Parameters.AddWithValue("@p" & i, If(selectCommand.Parameters.Valores(i), DBNull.Value))
            Next
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Return adaptador.Fill(dataTable)
        End Function

    End Class

End Namespace
