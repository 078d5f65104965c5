Option Strict Off
Option Explicit On

Namespace InformesDataSetTableAdapters

    ' The base of the table adapter that its other pieces (InitAdapter, Insert) and frmGrafico call and
    ' that was missing, in the shape of the generated SubInformesTableAdapter beside it: its fields,
    ' constructor, Adapter, Connection, ClearBeforeFill and Fill, which reads the columns of the
    ' Informes table (as InformesDataTable and Insert name them).
    Partial Public Class InformesTableAdapter

        Private WithEvents _adapter As Global.System.Data.OleDb.OleDbDataAdapter

        Private _connection As Global.System.Data.OleDb.OleDbConnection

        Private _commandCollection() As Global.System.Data.OleDb.OleDbCommand

        Private _clearBeforeFill As Boolean

        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub

        Protected Friend ReadOnly Property Adapter() As Global.System.Data.OleDb.OleDbDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property

        Friend ReadOnly Property Connection() As Global.System.Data.OleDb.OleDbConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
        End Property

        Protected ReadOnly Property CommandCollection() As Global.System.Data.OleDb.OleDbCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property

        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property

        Private Sub InitConnection()
            Me._connection = New Global.System.Data.OleDb.OleDbConnection()
            Me._connection.ConnectionString = Global.Clientes.My.MySettings.Default.InformesConnectionString
        End Sub

        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.OleDb.OleDbCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.OleDb.OleDbCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT Texto1, Texto2, Texto3, Texto4, Texto5, Texto6, Texto7, Texto8, Texto9, T"& _ 
                "exto10, Texto11, Texto12, Texto13, Texto14, Texto15, Texto16, Texto17, Texto18, "& _ 
                "Texto19, Texto20, Numerico1, Numerico2, Numerico3, Numerico4, Numerico5, Numeric"& _ 
                "o6, Numerico7, Numerico8, Numerico9, Numerico10, Numerico11, Numerico12, Numeric"& _ 
                "o13, Numerico14, Numerico15, Numerico16, Numerico17, Numerico18, Numerico19, Num"& _ 
                "erico20, Memo1, Fecha1, Fecha2, Fecha3, Fecha4, Fecha5, Numerico21, Numerico22, "& _ 
                "Texto21, Texto22, Texto23, Texto24, Texto25, Texto26, Texto27, Texto28, Texto29,"& _ 
                " Texto30, Texto31, Texto32, Texto33, Texto34, Texto35, Memo2, Memo3, Memo4, Memo"& _ 
                "5, Entero1, Entero2, Entero3, Doble1, Doble2, texto36, texto37, texto38, texto39"& _ 
                ", texto40, texto41, texto42, texto43, texto44, texto45 FROM Informes"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub

        Public Overloads Overridable Function Fill(ByVal dataTable As InformesDataSet.InformesDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function

    End Class

End Namespace
