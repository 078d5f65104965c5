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

    End Class

    Public Class OleDbDataAdapter

        Private adaptador As SqlDataAdapter

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnectionString As String)
            adaptador = New SqlDataAdapter(selectCommandText, selectConnectionString)
        End Sub

        Public Function Fill(ByVal dataSet As DataSet, ByVal startRecord As Integer, ByVal maxRecords As Integer, ByVal srcTable As String) As Integer
            Return adaptador.Fill(dataSet, startRecord, maxRecords, srcTable)
        End Function

    End Class

End Namespace
